''' <summary>
''' Shows every saving in a list view with its schedule, amount, ledger balance and any linked bill,
''' card or income, then adds a totals row, and can print that list. The caller may set SavingKey
''' before the form loads; Load calls ListSavings, which highlights the matching row, and then
''' clears the key. ListSavings reads the savings, incomes, bills and cards afresh from their file
''' paths on each call. The Tag on each row holds the saving key, which is how a row is found for
''' selection.
''' </summary>
Public Class F_Savings_List_All
    ''' <summary>
    ''' Set to False at construction and again when the form is shown; InfoChanged reports it to the
    ''' caller.
    ''' </summary>
    Private mbInfoChanged As Boolean

    Private moPaymentsStartDate As C_Date

    ''' <summary>
    ''' Key of the saving to select after listing; it is empty when no row should be preselected.
    ''' </summary>
    Private mtSavingKey As String

    Public Sub New()
        MyBase.New()

        mbInfoChanged = False
        mtSavingKey = String.Empty

        InitializeComponent()
    End Sub

    Private Sub F_Saving_List_All_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key press stops Escape from also reaching the focused control before
            ' the form closes.
            e.SuppressKeyPress = True

            Me.Close()
        End If
    End Sub

    Private Sub F_Saving_List_All_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.ListSavings()

        ' Cleared after listing, so the key only affects the first fill.
        Me.mtSavingKey = String.Empty
    End Sub

    Private Sub F_Saving_List_All_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Me.mbInfoChanged = False
    End Sub

    Public ReadOnly Property InfoChanged As Boolean
        Get
            Return (mbInfoChanged)
        End Get
    End Property

    Public WriteOnly Property PaymentsStartDate As C_Date
        Set(value As C_Date)
            moPaymentsStartDate = value
        End Set
    End Property

    Public WriteOnly Property SavingKey As String
        Set(value As String)
            Me.mtSavingKey = value
        End Set
    End Property

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
        Dim tsb As New C_StringBuilder
        Dim tdocName As String

        ' The title has two lines, the word Savings and then the print time and date; it serves as
        ' the page header and the document name.
        tsb.AppendString("Savings")
        tsb.AppendString(ControlChars.NewLine)
        tsb.AppendString("Printed: ")
        tsb.AppendString(Now.ToShortTimeString)
        tsb.AppendString(" ")
        tsb.AppendString(Now.ToShortDateString)
        tdocName = tsb.FullText

        ' If the print parameters come back False, printing is abandoned and focus goes back to
        ' the list.
        If Not GetPrintParameters(Me, tdocName, True) Then
            Me.lvwSavings.Focus()
            Exit Sub
        End If

        ' Converts the visible list view rows, including the totals row, into printable text using
        ' the spacing and font size from the local settings.
        Dim toLVBox As New C_ConvertListviewToListbox(Me.lvwSavings, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim toListStuff As C_PrintString_List = toLVBox.Value(False)
        Dim toPrintData As New C_Print_Source(toListStuff)
        toPrintData.HeaderText = tdocName
        toPrintData.CenterHeaderText = LocalINIValues.PrintCenterHeading
        toPrintData.FooterText = gtPreparedWith

        Dim toPrint As New F_Print_Window
        toPrint.DocumentName = tdocName
        toPrint.Go(toPrintData, Me)

        Me.lvwSavings.Focus()
    End Sub

    Private Sub ListSavings()
        Dim toLine As ListViewItem
        Dim toSaving As C_Saving
        Dim toLVItem As ListViewItem
        Dim tbIncluded As Boolean = True
        Dim toIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim toIncome As C_Income = Nothing
        Dim toBills As New C_Bills(gtApp_Bills_Path)
        Dim toBill As C_Bill = Nothing
        Dim toCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim toCard As C_Credit_Card = Nothing
        Dim tsLinkedItemKey As String = String.Empty
        Dim toSavings As New C_Savings(gtApp_Savings_Path)
        Dim toLVMgr As New C_Listview
        Dim tdTotalLedgerBal As Decimal = 0D

        Me.lvwSavings.BeginUpdate()
        Me.lvwSavings.Items.Clear()

        ' Each row adds sub-items in a fixed order: shown flag, start date, type, ending,
        ' funded-on, amount, set-aside limit, ledger balance, linked bill or card, and income.
        ' Every branch below adds exactly one sub-item per column so the columns stay aligned.
        For Each toSaving In toSavings.Items
            toLine = New ListViewItem
            With toLine
                ' A new item starts with one sub-item, so this sets the item's own text to the
                ' name.
                .SubItems(Me.chdrName.Index).Text = toSaving.GetNameWithStatus
                If toSaving.Shown = tbIncluded = True Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                .SubItems.Add(toSaving.LifeSpan.StartDate.ToShortDateString)
                .SubItems.Add([Enum].GetName(GetType(SavingsType), toSaving.TypeOfSavings))

                ' Unscheduled savings have no ending, so that column is left blank.
                If toSaving.TypeOfSavings = SavingsType.Unscheduled Then
                    .SubItems.Add(" ")
                Else
                    Select Case toSaving.LifeSpan.LifespanEnd
                        Case LifespanEnding.NoEndDate
                            .SubItems.Add("No end date")

                        Case LifespanEnding.OccursNTimes
                            .SubItems.Add("Occurs " & toSaving.LifeSpan.OccursTimes.ToString & " times")

                        Case LifespanEnding.StopDate
                            .SubItems.Add("Stops on " & toSaving.LifeSpan.StopDate.ToShortDateString)

                    End Select
                End If

                ' Percent savings show the amount with a percent sign and no funded-on value,
                ' while Fixed savings show money and the funded-on enum name. Any other type
                ' leaves all three columns blank.
                Select Case toSaving.TypeOfSavings
                    Case SavingsType.Percent
                        toIncome = toIncomes.ItemByKey(toSaving.IncomeKey)
                        .SubItems.Add(" ")
                        .SubItems.Add(toSaving.Amount.ToString & "%")
                        ' A limit of zero or less means no limit, shown as a blank.
                        If toSaving.SetAsideLimit <= 0 Then
                            .SubItems.Add(" ")
                        Else
                            .SubItems.Add(MoneyFormat(toSaving.SetAsideLimit, False, 2, False))
                        End If

                    Case SavingsType.Fixed
                        .SubItems.Add(SplitEnumName([Enum].GetName(GetType(FundedOn), toSaving.FundedOn), False))
                        .SubItems.Add(MoneyFormat(toSaving.Amount, False, 2, False))
                        If toSaving.SetAsideLimit <= 0 Then
                            .SubItems.Add(" ")
                        Else
                            .SubItems.Add(MoneyFormat(toSaving.SetAsideLimit, False, 2, False))
                        End If

                    Case Else
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                End Select

                If toSaving.LedgerBalance <> 0 Then
                    .SubItems.Add(MoneyFormat(toSaving.LedgerBalance, False, 2, False))
                Else
                    .SubItems.Add(" ")
                End If
                ' Zero balances show as blank but are still summed, which leaves the total
                ' unchanged.
                tdTotalLedgerBal += toSaving.LedgerBalance

                ' Bills are checked before cards, so a ledger linked to both shows only the bill.
                ' The linked item's key is read back from tsLinkedItemKey.
                If toBills.LedgerIsLinked(toSaving.Key, tsLinkedItemKey) = True Then
                    toBill = toBills.ItemByKey(tsLinkedItemKey)
                    .SubItems.Add(toBill.GetNameWithStatus)
                    toBill = Nothing
                ElseIf toCards.LedgerIsLinked(toSaving.Key, tsLinkedItemKey) = True Then
                    toCard = toCards.ItemByKey(tsLinkedItemKey)
                    .SubItems.Add(toCard.GetCardNameWithStatus)
                    toCard = Nothing
                Else
                    .SubItems.Add(" ")
                End If

                ' An empty income key means no income is linked; otherwise the income name is
                ' looked up by that key.
                If toSaving.IncomeKey.Length > 0 Then
                    toIncome = toIncomes.ItemByKey(toSaving.IncomeKey)
                    .SubItems.Add(toIncome.GetNameWithStatus)
                    toIncome = Nothing
                Else
                    .SubItems.Add(" ")
                End If

                ' The saving key in Tag lets SelectItemByTag find this row later.
                .Tag = toSaving.Key
            End With
            Me.lvwSavings.Items.Add(toLine)
            toLine = Nothing
        Next
        toIncomes = Nothing
        toIncomes = Nothing
        toBills = Nothing
        toBill = Nothing
        toCards = Nothing
        toCard = Nothing

        If Me.lvwSavings.Items.Count > 0 Then
            If Me.mtSavingKey.Length > 0 Then
                toLVMgr.SelectItemByTag(Me.lvwSavings, Me.mtSavingKey, True)
            Else
                ClearListviewFocus(Me.lvwSavings)
            End If

            ' The totals row starts with an empty item text at sub-item 0, and the loop adds one
            ' sub-item per column. Column index 6 therefore lands at sub-item 7, the set-aside
            ' limit column, and index 7 lands at sub-item 8, the ledger balance column, which
            ' matches where the data rows put their balance.
            toLVItem = New ListViewItem
            For iColIndex As Integer = 0 To Me.lvwSavings.Columns.Count - 1
                Me.lvwSavings.Sorting = SortOrder.None

                Select Case iColIndex
                    Case 6
                        toLVItem.SubItems.Add("Total")

                    Case 7
                        toLVItem.SubItems.Add(MoneyFormat(tdTotalLedgerBal, False, 2, False))

                    Case Else
                        toLVItem.SubItems.Add(" ")
                End Select
            Next

            ' Alternate-line shading runs before the totals row is added, so that row is not
            ' included in it.
            toLVMgr.SetListviewAltLines(Me.lvwSavings, True, 2)

            Me.lvwSavings.Items.Add(toLVItem)
        End If

        Me.lvwSavings.EndUpdate()
    End Sub
End Class
