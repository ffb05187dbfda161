''' <summary>
''' Shows, for each outgo category, how much went out through bill payments and through credit card
''' transactions, either for all history or for a chosen date range. Loading the form and pressing
''' Apply both run PopulateListview, which sums every payments file and credit card transactions
''' file per category and then adds percent columns and a totals row. Any change to the range
''' controls clears the list and enables Apply, so the totals shown always match the current
''' selection. The ignore-change flag holds those handlers off while the form loads and while
''' PopulateListview sets the pickers itself.
''' </summary>
Public Class F_History_Outgo_Categories
    'Shows history by outgo category and not by any other item

#Region " Declarations "

    ''' <summary>
    ''' Starts as True so that radio and picker events raised while the form is being built and
    ''' first filled do not clear the list.
    ''' </summary>
    Private mbIgnoreChange As Object = True
    Private maFirstDate As Date
    Private maLastDate As Date

#End Region

#Region " Form events "

    ''' <summary>
    ''' Escape closes the form; suppressing the key press stops it reaching the focused control.
    ''' </summary>
    Private Sub F_History_Outgo_Categories_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If

    End Sub

    Private Sub F_History_Category_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        'Load the credit card history
        Me.PopulateListview()

    End Sub

    ''' <summary>
    ''' Only now are control change events allowed to act.
    ''' </summary>
    Private Sub F_History_Outgo_Categories_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        'Now turn on changes
        mbIgnoreChange = False

    End Sub

#End Region

#Region " Control changes "

    Private Sub btnApply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnApply.Click

        'Apply data

        If Me.DatesOK Then
            ' Apply is disabled after a refill and is enabled again only by Control_Changed.
            Me.PopulateListview()
            Me.btnApply.Enabled = False
            Me.lvwHistory.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Any range change empties the list so that stale totals are never shown. Changing a picker
    ''' also selects the date range option, which raises this handler once more with the same
    ''' result.
    ''' </summary>
    Private Sub Control_Changed(sender As Object, e As EventArgs) _
    Handles rdoAll.CheckedChanged, rdoDateRange.CheckedChanged, dtpFrom.ValueChanged, dtpTo.ValueChanged

        'Control changes

        If Not mbIgnoreChange Then
            Me.btnApply.Enabled = True
            Me.lvwHistory.Items.Clear()
            If TypeOf CType(sender, Control) Is DateTimePicker Then
                Me.rdoDateRange.Checked = True
            End If
        End If

    End Sub

#End Region

#Region " Prints "

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click

        'Button clicked, so just print the form

        Me.PrintIt()

    End Sub

#End Region

#Region " Dates "

    ''' <summary>
    ''' Returns True at once when all history is selected; otherwise the from value must not come
    ''' after the to value, as judged by the C_DateMethods default member.
    ''' </summary>
    Private Function DatesOK() As Boolean

        'Validate dates-all done

        Dim bReturn As Boolean = True
        Dim aC_Dates As C_DateMethods

        If Me.rdoAll.Checked Then Return bReturn

        'Date range?
        aC_Dates = New C_DateMethods
        If aC_Dates(Me.dtpFrom.Value) > aC_Dates(Me.dtpTo.Value) Then
            M_Common.DisplayError("The to date must be on or after the from date", "Error", False)
            Me.dtpTo.Focus()
            bReturn = False
        End If

        Return bReturn

    End Function


#End Region

#Region " Populate listview "

    ''' <summary>
    ''' Columns are filled as 0 category name, 1 bill amount, 2 bill percent, 3 card amount, 4 card
    ''' percent, 5 category total, 6 total percent. Percents can only be worked out once every
    ''' category has been summed, so they are filled in a second pass over the rows.
    ''' </summary>
    Private Overloads Sub PopulateListview()

        'Load history tab by outgo category

        Dim aC_OutgoCategoryList As C_Outgo_Categorys
        Dim aaPaymentsFilesList As List(Of String)
        Dim atPayments As List(Of C_Payment)
        Dim aC_Payment As C_Payment
        Dim aC_CreditCard As C_Credit_Card
        Dim aC_CreditCards As C_Credit_Cards
        Dim atTransactions As List(Of C_Credit_Cards_Transaction)
        Dim aC_Transaction As C_Credit_Cards_Transaction
        Dim asBillDataMinimumDueDate As String
        Dim asBillDataMaximumDueDate As String

        M_Common.TurnOnHourglass()

        'Get objects
        aC_OutgoCategoryList = New C_Outgo_Categorys(M_Common.gtApp_Outgo_Categories_Path)
        aaPaymentsFilesList = New C_Payment_Files().FilePaths
        atPayments = New List(Of C_Payment)
        aC_CreditCards = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        atTransactions = New List(Of C_Credit_Cards_Transaction)
        ' An empty text marks that no qualifying bill payment has been found yet, so the first one
        ' found sets the minimum and the maximum.
        asBillDataMinimumDueDate = String.Empty
        asBillDataMaximumDueDate = String.Empty

        'Scroll data
        Me.lvwHistory.BeginUpdate()
        Me.lvwHistory.Items.Clear()

        Dim aiBillTotal As Decimal = 0
        Dim aiBillsTotal As Decimal = 0
        Dim aiCreditCardTotal As Decimal = 0
        Dim aiCreditCardsTotal As Decimal = 0
        Dim aiTotal As Decimal = 0
        Dim aiGrandTotal As Decimal = 0
        Dim abAddItem As Boolean = False
        Dim aL_DateProperties As C_DateProperties = New C_DateProperties
        Dim aL_Listview As C_Listview = New C_Listview
        Dim aC_ListItem As ListViewItem
        Dim aiPercent As Decimal
        Dim aBillsPercentTotal As Decimal
        Dim aCreditCardsPercentTotal As Decimal
        Dim aiPercentTotal As Decimal

        'Loop thru outgo categories
        For Each aC_OutgoCategory As C_Outgo_Category In aC_OutgoCategoryList.ItemsSorted

            ' Per-category sums are reset here, while the Bills, CreditCards and Grand totals run
            ' across all categories.
            aiBillTotal = 0.00
            aiCreditCardTotal = 0.00
            aiTotal = 0.00

            'Do bills loop
            For Each asBankFilePath As String In aaPaymentsFilesList
                ' Each payments file is read again for every category and only that category's
                ' payments are returned.
                atPayments = New C_Payments(asBankFilePath).ItemsByOutgoCategory(aC_OutgoCategory.Key)
                For Each aC_Payment In atPayments

                    If Me.rdoAll.Checked Then
                        abAddItem = True
                    Else
                        If aL_DateProperties.DateWithinRange(aC_Payment.DueDate, Me.dtpFrom.Value, Me.dtpTo.Value) Then
                            abAddItem = True
                        Else
                            abAddItem = False
                        End If
                    End If

                    If abAddItem Then
                        ' Only payments in the bill payments projection group are counted; other
                        ' payments in the category are skipped.
                        If aC_Payment.ProjGroup = M_Enums.ProjectionGroup.BillPayments Then
                            aiBillTotal += aC_Payment.ProjectedAmount
                            aiTotal += aC_Payment.ProjectedAmount
                            ' Due dates are compared as sort-date text, so the earliest and latest
                            ' follow string ordering. Only bill payments set this range, never
                            ' card transactions.
                            If asBillDataMinimumDueDate.Length <= 0 Then
                                asBillDataMinimumDueDate = aC_Payment.DueDateSortDate
                            ElseIf aC_Payment.DueDateSortDate < asBillDataMinimumDueDate Then
                                asBillDataMinimumDueDate = aC_Payment.DueDateSortDate
                            End If
                            If asBillDataMaximumDueDate.Length <= 0 Then
                                asBillDataMaximumDueDate = aC_Payment.DueDateSortDate
                            ElseIf aC_Payment.DueDateSortDate > asBillDataMaximumDueDate Then
                                asBillDataMaximumDueDate = aC_Payment.DueDateSortDate
                            End If
                        End If
                    End If
                Next
            Next

            'Go thru each credit card file
            For Each aC_CreditCard In aC_CreditCards.Items

                'Get list of all transactions for the outgo category and loop thru them
                atTransactions = New C_Credit_Cards_Transactions(aC_CreditCard.TransactionsFilePath).ItemsByOutgoCategory(aC_OutgoCategory.Key)
                For Each aC_Transaction In atTransactions

                    'See if we are supposed to use this date
                    If Me.rdoAll.Checked Then
                        abAddItem = True
                    Else
                        If aL_DateProperties.DateWithinRange(aC_Transaction.TransactionDate, Me.dtpFrom.Value, Me.dtpTo.Value) Then
                            abAddItem = True
                        Else
                            abAddItem = False
                        End If
                    End If
                    ' Card transactions are included whenever all history is selected, or, for a
                    ' range, only when DateWithinRange accepts the transaction date.
                    If abAddItem Then
                        aiCreditCardTotal += aC_Transaction.Amount
                        aiTotal += aC_Transaction.Amount
                    End If
                Next
            Next

            ' A category with no positive total gets no row but is still added to the running
            ' totals below.
            If aiTotal > 0 Then
                aC_ListItem = New ListViewItem
                With aC_ListItem
                    .SubItems(0).Text = aC_OutgoCategory.Name
                    If aiBillTotal <= 0 Then
                        .SubItems.Add(" ")
                    Else
                        .SubItems.Add(M_Common.MoneyFormat(aiBillTotal, False, 2, False))
                    End If
                    ' The blank percent cells are placeholders that are filled in by the percent
                    ' pass.
                    .SubItems.Add(" ")
                    If aiCreditCardTotal <= 0 Then
                        .SubItems.Add(" ")
                    Else
                        .SubItems.Add(M_Common.MoneyFormat(aiCreditCardTotal, False, 2, False))
                    End If
                    .SubItems.Add(" ")
                    .SubItems.Add(M_Common.MoneyFormat(aiTotal, False, 2, False))
                    .SubItems.Add(" ")
                End With
                Me.lvwHistory.Items.Add(aC_ListItem)
            End If

            'Add to total
            aiBillsTotal += aiBillTotal
            aiCreditCardsTotal += aiCreditCardTotal
            aiGrandTotal += aiTotal

        Next

        'Toggle background color of alternate lines
        aL_Listview.SetListviewAltLines(Me.lvwHistory, False, 2)

        'Get percents
        aiPercent = 0
        aBillsPercentTotal = 0
        aCreditCardsPercentTotal = 0
        aiPercentTotal = 0

        'Do loop thru items
        For Each aC_ListItem In Me.lvwHistory.Items

            ' A blank amount cell gets no percent. For example, a bill amount of 30.00 against a
            ' bills total of 120.00 gives (30 / 120) * 100 = 25.0.
            aiTotal = M_Common.DecimalFromText(aC_ListItem.SubItems(1).Text)
            If aiTotal > 0 Then
                aiPercent = (aiTotal / aiBillsTotal) * 100
                aC_ListItem.SubItems(2).Text = aiPercent.ToString("N1")
                aBillsPercentTotal += aiPercent
            End If

            aiTotal = M_Common.DecimalFromText(aC_ListItem.SubItems(3).Text)
            If aiTotal > 0 Then
                aiPercent = (aiTotal / aiCreditCardsTotal) * 100
                aC_ListItem.SubItems(4).Text = aiPercent.ToString("N1")
                aCreditCardsPercentTotal += aiPercent
            End If

            aiTotal = M_Common.DecimalFromText(aC_ListItem.SubItems(5).Text)
            ' Every row has a positive total, so each one gets a share of the grand total.
            aiPercent = (aiTotal / aiGrandTotal) * 100
            aC_ListItem.SubItems(6).Text = aiPercent.ToString("N1")
            aiPercentTotal += aiPercent

        Next

        'Add a total line
        If Me.lvwHistory.Items.Count > 0 Then
            Dim aC_LineItem As New ListViewItem
            With aC_LineItem
                .SubItems(0).Text = " "
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
                .SubItems.Add("---------------------")
            End With
            Me.lvwHistory.Items.Add(aC_LineItem)

            'Add total
            Dim aC_TotalItem As New ListViewItem
            With aC_TotalItem
                .SubItems(0).Text = " "
                .SubItems.Add(M_Common.MoneyFormat(aiBillsTotal, False, 2, False))
                ' The percent totals are sums of the rounded-for-display values, so they can
                ' differ slightly from 100.0.
                .SubItems.Add(aBillsPercentTotal.ToString("N1"))
                .SubItems.Add(M_Common.MoneyFormat(aiCreditCardsTotal, False, 2, False))
                .SubItems.Add(aCreditCardsPercentTotal.ToString("N1"))
                .SubItems.Add(M_Common.MoneyFormat(aiGrandTotal, False, 2, False))
                .SubItems.Add(aiPercentTotal.ToString("N1"))
            End With
            Me.lvwHistory.Items.Add(aC_TotalItem)
        End If

        'Turn on
        Me.lvwHistory.EndUpdate()

        'Set date range?
        If Me.rdoAll.Checked Then
            ' Holding changes off stops the picker assignments below from clearing the list and
            ' selecting the date range option.
            mbIgnoreChange = True
            With New C_DateMethods
                Try
                    ' After an all-history load, the pickers show the earliest and latest bill due
                    ' dates found. Any exception from BuildDate is swallowed, and the pickers keep
                    ' their earlier values.
                    Me.dtpFrom.Value = .BuildDate(asBillDataMinimumDueDate)
                    Me.dtpTo.Value = .BuildDate(asBillDataMaximumDueDate)
                Catch aE_Exception As Exception

                    'Don't do anything
                End Try
            End With
            mbIgnoreChange = False
        End If

        'Turn off
        M_Common.TurnOnArrow()

    End Sub

#End Region

#Region " Prints "

    ''' <summary>
    ''' The document name, made of the form title and the picker dates, is used as the print
    ''' settings title, the page header and the print window's document name.
    ''' </summary>
    Private Overloads Sub PrintIt()

        'Prep and print the listview

        Dim aC_SB As New C_StringBuilder()
        Dim asDocumentName As String

        'Display print form
        aC_SB.AppendString(Me.Text)
        aC_SB.AppendString(vbCrLf)
        aC_SB.AppendString("Date range ")
        aC_SB.AppendString(Me.dtpFrom.Value.ToShortDateString)
        aC_SB.AppendString(" to ")
        aC_SB.AppendString(Me.dtpTo.Value.ToShortDateString)
        asDocumentName = aC_SB.FullText
        ' When GetPrintParameters returns False nothing is printed and focus goes back to the
        ' list.
        If M_Common.GetPrintParameters(Me, asDocumentName, True) = False Then
            Me.lvwHistory.Focus()
            Exit Sub
        End If

        'Get array
        Dim aC_ListToListbox As C_ConvertListviewToListbox = _
            New C_ConvertListviewToListbox(Me.lvwHistory, _
                                           M_Common.LocalINIValues.PrintColumnSpacing, _
                                           M_Common.LocalINIValues.PrintFontSize, True)
        ' The listview rows are turned into printable text lines using the column spacing and font
        ' size from the local settings.
        Dim aC_Print_Source As C_Print_Source = New C_Print_Source(aC_ListToListbox.Item(False))
        aC_Print_Source.HeaderText = asDocumentName
        aC_Print_Source.CenterHeaderText = M_Common.LocalINIValues.PrintCenterHeading
        aC_Print_Source.FooterText = M_Common.gtPreparedWith

        'Set printform
        With New F_Print_Window
            .DocumentName = asDocumentName
            ' Go receives this form along with the print source.
            .Go(aC_Print_Source, Me)

            'Make sure we have an object in palce to gain focus
            Me.lvwHistory.Focus()
        End With

    End Sub

#End Region

End Class
