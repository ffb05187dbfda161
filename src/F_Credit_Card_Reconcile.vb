Public Class F_Credit_Card_Reconcile

#Region " Class Level Declarations "

    Private maBillStartDate As Date
    Private mbAmortized As Boolean = False
    Private mbDatesCalculated As Boolean = False
    Private mbHasMap As Boolean = False
    Private mbInfoChanged As Boolean
    Private mcNextScheduledPayment As Decimal
    Private meMapAmountCol As M_Enums.MapAmountCol         '  Whether the map for the downloaded file uses one transaction amount column or both a debit and a credit column
    ''' <summary>
    ''' -1 means the column is not mapped; these are set only when a file is opened.
    ''' </summary>
    Private miDateColumn As Integer = -1
    Private miDescriptionColumn As Integer = -1
    Private miDebitColumn As Integer = -1
    Private miCreditColumn As Integer = -1
    Private moActiveControl As Control = dtpClosingDate
    Private moCreditCard As C_Credit_Card
    ''' <summary>
    ''' The same colour marks ticked activity rows and downloaded rows already matched.
    ''' </summary>
    Private mrXColor As Color = Color.LightSalmon
    Private mtCreditCardKey As String = String.Empty
    Private moNT As New C_NumericTextbox

#End Region

#Region " Windows Form Code "

    Private Sub F_Credit_Card_Reconcile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        '   ****************************************************************
        '   This procedure checks if the user has entered an activity
        '   before closing the window, and asks what should be done with it

        '   Parameter List:
        '       sender As Object
        '       e As System.Windows.Forms.FormClosingEventArgs

        '   Return Value: None
        '   ****************************************************************

        Dim lKeepData As Integer = M_Common.KeepChangedData(Me, mbInfoChanged, "")

        ' From the case bodies: 0 means save, 1 discard, 2 stay on the form.
        Select Case lKeepData

            Case 0
                '   User wants to save the new data - don't close the window until validation has completed OK
                If Not SavedOK() Then
                    ' A failed or declined save keeps the form open, so the entered statement is
                    ' not lost.
                    e.Cancel = True
                Else
                    '   Make sure that the interface is set correctly
                    M_Common.moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
                    Me.DialogResult = Windows.Forms.DialogResult.OK
                End If

            Case 1
                '   User does not want to save the new data
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Case 2
                '   User wants to cancel the exit procedure
                lvwActivity.Focus()
                e.Cancel = True

        End Select

        '   Save the window state and position
        With M_Common.LocalINIValues
            .CrCReconWindowState = Me.WindowState
            ' When maximized, only the state is saved; the stored size and position from an
            ' earlier close are kept.
            If Me.WindowState = FormWindowState.Maximized Then
                '   Don't save the Left, Top, Height and Width because the "restore size" window is not useful
            Else
                ' A minimized window is restored first, so the bounds read below are the normal
                ' ones rather than the minimized position, and it is saved as Normal.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                    .CrCReconWindowState = FormWindowState.Normal
                End If
                .CrCReconTop = Me.Top
                .CrCReconLeft = Me.Left
                .CrCReconHeight = Me.Height
                .CrCReconWidth = Me.Width
            End If
            ' Runs on every close attempt, including ones cancelled above.
            .WriteINI()
        End With

    End Sub

    Private Sub F_Credit_Card_Reconcile_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        '   ****************************************************************
        '   This procedure handles the KeyDown event for this form

        '   Parameter List:
        '       ByVal sender As Object
        '       e As System.Windows.Forms.KeyEventArgs

        '   Return Value: None
        '   ****************************************************************

        If e.Control = True Then
            If e.Shift = True Then
                Select Case e.KeyCode

                End Select
            Else
                '   Ctrl key combination
                Select Case e.KeyCode
                    Case Keys.V
                        '   Make sure that the ActiveControl is always an editable Textbox
                        Select Case Me.ActiveControl.Name
                            ' These names must match the designer's Name values; Ctrl+V in any
                            ' other control is left alone.
                            Case "txtFeesCharged", "txtInterestCharged", "txtNewBalance", "txtPreviousBalance"
                                moNT.ValidateCtrlV(DirectCast(Me.ActiveControl, TextBox))
                        End Select
                End Select
            End If
        Else
            Select Case e.KeyCode
                Case Keys.Escape
                    ' KeyPreview is set on the form, so Escape is seen here before the focused
                    ' control, and the key press is suppressed.
                    e.SuppressKeyPress = True
                    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
                    Me.Close()
            End Select
        End If
    End Sub

    Private Sub F_Credit_Card_Reconcile_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '   ****************************************************************
        '   This procedure handles the Load event for this form

        '   Parameter List:
        '       ByVal sender As Object
        '       e As System.EventArgs

        '   Return Value: None
        '   ****************************************************************

        With M_Common.LocalINIValues
            ' All four at -1 means nothing has been stored yet.
            If .CrCReconTop = -1 And .CrCReconLeft = -1 And .CrCReconHeight = -1 And .CrCReconWidth = -1 Then
                '   There are no stored values - ini file was locally created or was deleted, so center the window
                Me.CenterToScreen()
            Else
                '   Set the last used window size and location
                Me.Height = .CrCReconHeight
                Me.Width = .CrCReconWidth
                ' A negative stored position is not used; the window is centred at the saved size
                ' instead.
                If .CrCReconTop < 0 Or .CrCReconLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .CrCReconTop
                    Me.Left = .CrCReconLeft
                    Me.WindowState = .CrCReconWindowState
                End If
            End If
        End With

        ResizeRubberColumn()
        ListActivity()

        ' moCreditCard is assigned inside ListActivity, so ListActivity must run before this
        ' check.
        If Not moCreditCard.HasMap Then
            btnOpen.Enabled = False
            btnClear.Enabled = False
            lblHasMap.Text = "Does not have a transaction file map"
        End If

    End Sub

    Private Sub F_Credit_Card_Reconcile_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Shown runs after Load, whose control assignments fired the change handlers. Clearing the
        ' flag here stops the form counting as edited before the user touches it.
        mbInfoChanged = False
    End Sub

#End Region

#Region " Control Events "

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click

        '   ****************************************************************
        '   This procedure handles the click event for the Show Info
        '   button

        '   Parameter List:
        '       ByVal sender As System.Object
        '       ByVal e As System.EventArgs

        '   Return Value: None
        '   ****************************************************************

        Dim ofrm As New F_Credit_Card_Company_Info

        '   Give the new form the credit card key so that the new information is saved against the correct credit card
        ofrm.CreditCardKey = mtCreditCardKey

        ofrm.Show(Me)

        ' The owner's last control is focused first, then the modeless info form, so the info form
        ' ends up in front with focus.
        moActiveControl.Focus()
        ofrm.Focus()

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        '   ****************************************************************
        '   This procedure handles the Click event for the btnOK button

        '   Parameter List:
        '       ByVal sender As Object

        '   Return Value: None
        '   ****************************************************************

        Dim lbCheck As Boolean = True
        Dim lbHasCheck As Boolean = False

        '   Only save the statement if at least one transaction has been checked
        For Each litem As ListViewItem In lvwActivity.Items
            If litem.SubItems(5).Text = "X" Then
                lbHasCheck = True
                Exit For
            End If
        Next

        ' lbCheck is always True, so this tests whether any row is ticked. With none ticked, the
        ' form closes with Cancel and saves nothing, without a message.
        If lbHasCheck = lbCheck Then

            ' SavedOK resets mbInfoChanged before Me.Close runs the FormClosing handler.
            If Not SavedOK() Then
                Exit Sub
            End If

            '   Make sure that the interface is set correctly
            M_Common.moF_MDIMain.ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

            ' Only cards that were not amortized when the form opened get this comparison.
            If mbAmortized = False Then
                Dim loPayments As New List(Of C_Unscheduled_Payment)
                Dim liNextScheduledPayment As Decimal

                ' An empty list makes loPayments(0) throw. The catch treats that as no scheduled
                ' payment, so the amount is 0.
                loPayments = moCreditCard.PaymentsAfterDate(dtpClosingDate.Value)
                Try
                    mcNextScheduledPayment = loPayments(0).Amount
                Catch ex As Exception
                    mcNextScheduledPayment = 0
                End Try

                liNextScheduledPayment = M_Common.DecimalFromText(txtNewBalance.Text)

                '   Compare it with the calculated next payment and warn the user if they are different
                If liNextScheduledPayment <> mcNextScheduledPayment Then
                    Dim sMsg As New C_StringBuilder
                    sMsg.AppendString("The next payment ")
                    sMsg.AppendString("(")
                    sMsg.AppendString(M_Common.MoneyFormat(mcNextScheduledPayment, False, 2, False))
                    sMsg.AppendString(")")
                    sMsg.AppendString(" is not the same as the statement new balance ")
                    sMsg.AppendString("(")
                    sMsg.AppendString(M_Common.MoneyFormat(liNextScheduledPayment, False, 2, False))
                    sMsg.AppendString(")")
                    MessageBox.Show(sMsg.FullText, "Reconcile Credit Card Statement", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If

            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' The closing handler is then passed no pending change for this cancel.
            mbInfoChanged = False
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

        Me.Close()

    End Sub

    Private Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click

        '   ****************************************************************
        '   This procedure handles the Click event for the button
        '   that downloads transactions

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.EventArgs

        '   Return Value: None
        '   ****************************************************************

        Dim lsTransactionFilePath As String = String.Empty
        Dim loFF As New C_Folders_And_Files

        If loFF.BrowseForFile(".csv", "Delimited File (CSV)|*.csv", "Transaction File", lsTransactionFilePath) Then

            txtDownloadFile.Text = IO.Path.GetFileName(lsTransactionFilePath)

            M_Common.TurnOnHourglass()

            '   Get the credit card and the map for the downloaded CSV file
            Dim loCreditCard As C_Credit_Card = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

            Dim lCreateDTL As New C_Populate_Transaction_Listview

            lCreateDTL.FilePath = lsTransactionFilePath
            '   The map for the downloaded file 
            lCreateDTL.FirstRowOfData = loCreditCard.FirstRowOfData
            lCreateDTL.DateColumn = loCreditCard.DateColumn
            lCreateDTL.CheckNumberColumn = loCreditCard.CheckNumberColumn
            lCreateDTL.DescriptionColumn = loCreditCard.DescriptionColumn
            lCreateDTL.CategoryColumn = loCreditCard.CategoryColumn
            lCreateDTL.DebitColumn = loCreditCard.DebitColumn
            lCreateDTL.CreditColumn = loCreditCard.CreditColumn
            lCreateDTL.StatusColumn = loCreditCard.StatusColumn

            lCreateDTL.PopulateListview(lvwTransactions)

            ' On a load error the Open button stays enabled, so another file can be tried.
            If lCreateDTL.AnError Then
                M_Common.TurnOnArrow()
                M_Common.DisplayError(lCreateDTL.ErrorMsg, "Error", False)
                lvwTransactions.Focus()
                Exit Sub
            End If

            '   Set the column numbers in the downloaded file
            Dim lbHasDebit As Boolean = False
            Dim lbHasCredit As Boolean = False
            Dim liCol As Integer = -1

            '   Find the correct column numbers for the checks
            If loCreditCard.DateColumn > 0 Then
                liCol += 1
                miDateColumn = liCol
            End If
            If loCreditCard.CheckNumberColumn > 0 Then
                liCol += 1
            End If
            If loCreditCard.DescriptionColumn > 0 Then
                liCol += 1
                miDescriptionColumn = liCol
            End If
            If loCreditCard.CategoryColumn > 0 Then
                liCol += 1
            End If
            If loCreditCard.DebitColumn > 0 Then
                liCol += 1
                miDebitColumn = liCol
                lbHasDebit = True
            End If
            If loCreditCard.CreditColumn > 0 Then
                liCol += 1
                miCreditColumn = liCol
                lbHasCredit = True
            End If
            loCreditCard = Nothing

            '   Whether the map has a single transaction amount column or separate debit and credit columns
            If lbHasDebit = True AndAlso lbHasCredit Then
                meMapAmountCol = M_Enums.MapAmountCol.DebitAndCredit
            Else
                meMapAmountCol = M_Enums.MapAmountCol.Amount
            End If

            Dim lclsListview As New C_Listview
            Dim loArray As New C_Arrays

            '   Make an array of the existing transaction amounts
            Dim ldExisting(-1) As Decimal
            For Each litem As ListViewItem In lvwActivity.Items
                loArray.AddDecimalToArray(ldExisting, M_Common.DecimalFromText(litem.SubItems(6).Text))
            Next
            Dim lbUsed(ldExisting.GetUpperBound(0)) As Boolean

            Dim lbCheckMe As Boolean = False
            Dim ldDLFAmount As Decimal = 0
            Dim liStart As Integer
            Dim liPosition As Integer = 0
            '   Go from the bottom of the entries until you find it, because that
            '   is the most likely place to find it.
            For lRow As Integer = lvwTransactions.Items.Count - 1 To 0 Step -1
                ' The column numbers passed here are listview positions worked out above, not the
                ' column numbers in the CSV file.
                With New C_Download_CC_Transaction(lvwTransactions.Items(lRow), miDateColumn, miDescriptionColumn, miDebitColumn, miCreditColumn, meMapAmountCol)

                    ldDLFAmount = M_Common.DecimalFromText(.Amount)

                    lbCheckMe = False

                    '   Find whether the amount in the DLF has already been entered, starting at the bottom
                    liStart = ldExisting.GetUpperBound(0)
                    While liStart >= 0
                        If Not lbUsed(liStart) AndAlso ldExisting(liStart) = ldDLFAmount Then
                            lbCheckMe = True
                            liPosition = liStart
                            Exit While
                        End If
                        liStart -= 1
                    End While

                    If lbCheckMe Then
                        '   Mark the activity in the listview as already uploaded,
                        '   otherwise the same transaction can be repeatedly added
                        lclsListview.SetBackcolor(lvwTransactions.Items(lRow), mrXColor)
                        ' ClearSelectedItem toggles the tick rather than setting it, so it is only
                        ' called for a row that is not already ticked. It works on
                        ' SelectedItems(0) and clears the selection afterwards, so only this one
                        ' row is selected on each pass.
                        If lvwActivity.Items(liPosition).SubItems(5).Text <> "X" Then
                            lvwActivity.Items(liPosition).Selected = True
                            ClearSelectedItem()
                        End If
                        '   Mark this slot as used because otherwise the same amount cannot be checked twice
                        lbUsed(liPosition) = True
                    End If

                End With

            Next

            M_Common.TurnOnArrow()
            ' Disabled after one load so the same file cannot tick its matches a second time;
            ' Clear enables it again.
            btnOpen.Enabled = False
            lvwTransactions.Focus()

        End If

    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        txtDownloadFile.Text = ""
        ' ListView.Clear removes the columns as well as the items.
        lvwTransactions.Clear()

        ' The rows are cleared before ListActivity runs, so it finds no ticks to restore. Every
        ' tick is dropped and mbInfoChanged ends up False.
        lvwActivity.Items.Clear()
        ListActivity()
        CalculateDifference()

        ' mbHasMap was set by ListActivity, which the line above has just run.
        btnOpen.Enabled = mbHasMap

        lvwActivity.Focus()
    End Sub

    Private Sub Control_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
        txtFeesCharged.TextChanged, txtInterestCharged.TextChanged, txtNewBalance.TextChanged, _
        txtPreviousBalance.TextChanged, dtpClosingDate.ValueChanged, dtpPaymentDue.ValueChanged

        mbInfoChanged = True

    End Sub

    Private Sub lvwActivity_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwActivity.DoubleClick

        '   ****************************************************************
        '   This procedure handles the double-click event for the 
        '   activity listviewitem

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.EventArgs

        '   ****************************************************************

        If lvwActivity.SelectedItems.Count > 0 Then
            ClearSelectedItem()
        End If

    End Sub

    Private Sub lvwActivity_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwActivity.SizeChanged

        '   ****************************************************************
        '   This procedure handles the SizeChanged event for the activity listview

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.EventArgs

        '   Return Value: None
        '   ****************************************************************

        ResizeRubberColumn()

    End Sub

    Private Sub Numeric_Textbox_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        txtFeesCharged.LostFocus, txtInterestCharged.LostFocus, txtNewBalance.LostFocus, txtPreviousBalance.LostFocus

        '   ****************************************************************
        '   This procedure handles the LostFocus event for the numeric
        '   Textboxes

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.EventArgs

        '   ****************************************************************

        With CType(sender, TextBox)
            ' Reformatting to two decimals and recalculating keeps the difference label in step
            ' with the boxes.
            .Text = M_Common.MoneyFormat(M_Common.DecimalFromText(.Text), False, 2, False)
        End With
        CalculateDifference()

    End Sub

    Private Sub Numeric_Textbox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles _
        txtFeesCharged.KeyDown, txtInterestCharged.KeyDown, txtNewBalance.KeyDown, txtPreviousBalance.KeyDown

        '   ****************************************************************
        '   This procedure handles the KeyDown event for the Numeric
        '   Textboxes

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.Windows.Forms.KeyEventArgs

        '   ****************************************************************

        moNT.ValidateKeystroke(CType(sender, TextBox), e, True, True)

    End Sub

    Private Sub Textbox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
            lvwActivity.GotFocus, txtFeesCharged.GotFocus, txtInterestCharged.GotFocus, _
            txtNewBalance.GotFocus, txtPreviousBalance.GotFocus, dtpClosingDate.GotFocus, _
            dtpPaymentDue.GotFocus

        '   ****************************************************************
        '   This procedure handles the GotFocus event for the textboxes

        '   Parameter List:
        '       ByVal sender As Object
        '       ByVal e As System.EventArgs

        '   ****************************************************************

        If TypeOf (sender) Is TextBox Then
            DirectCast(sender, TextBox).SelectAll()
        End If
        ' The list and date pickers are tracked too, so btnInfo can return focus to whichever was
        ' last used.
        moActiveControl = DirectCast(sender, Control)

    End Sub

#End Region

#Region " Public Property Setters "

    Public WriteOnly Property Amortized() As Boolean
        Set(ByVal value As Boolean)

            '   ****************************************************************
            '   This property identifies if the credit card had been
            '   amortized before this form was loaded
            '
            '   Parameter List:
            '       By Val value As Boolean

            '   ****************************************************************

            mbAmortized = value

        End Set
    End Property

    Public WriteOnly Property BillStartDate() As Date
        Set(ByVal value As Date)

            '   ****************************************************************
            '   This property identifies the start of the bill period, and
            '   is used to delete any further records if the credit card is unamortized.
            '
            '   Parameter List:
            '       By Val value As Date

            '   ****************************************************************

            maBillStartDate = value

        End Set
    End Property

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)

            '   ****************************************************************
            '   This property sets the credit card key to be edited

            '   Parameter List:
            '       ByVal value As String
            '
            '   Return Value: None
            '   ****************************************************************

            mtCreditCardKey = Value

        End Set
    End Property

#End Region

#Region " Class Procedures "

    Private Sub CalculateDifference()

        '   ****************************************************************
        '   This procedure calculates and shows the difference

        '   Parameter List:
        '       None

        '   Return Value: None
        '   ****************************************************************

        Dim liDifference As Decimal = 0

        '   Work out the total number of selected transactions
        For Each loItem As ListViewItem In lvwActivity.Items
            If loItem.SubItems(5).Text = "X" Then
                liDifference += M_Common.DecimalFromText(loItem.SubItems(6).Text)
            End If
        Next

        ' The statement balances when previous − new + fees + interest + ticked amounts = 0.
        ' Example: 500.00 − 650.00 + 10.00 + 5.00 + 135.00 = 0, with the ticked amounts totalling
        ' 135.00.
        liDifference = M_Common.DecimalFromText(txtPreviousBalance.Text) - M_Common.DecimalFromText(txtNewBalance.Text) _
                        + M_Common.DecimalFromText(txtFeesCharged.Text) + M_Common.DecimalFromText(txtInterestCharged.Text) _
                        + liDifference

        lblDifference.Text = M_Common.MoneyFormat(liDifference, True, 2, False)

        ' The total is Decimal, so the comparison with zero is exact; any difference of a cent or
        ' more shows in red.
        If liDifference = 0 Then
            lblDifference.ForeColor = Color.Black
        Else
            lblDifference.ForeColor = Color.Red
        End If

    End Sub

    Private Sub ClearSelectedItem()

        '   ****************************************************************
        '   This procedure toggles the selected item checked value

        '   Parameter List:
        '       None

        '   Return Value: None
        '   ****************************************************************

        Dim lLV As New C_Listview

        ' At least one item must be selected; both callers make sure of that.
        With lvwActivity.SelectedItems(0)
            If .SubItems(5).Text = "X" Then
                '   Uncheck the selected item
                .SubItems(5).Text = " "
                '   Indicate that the row is not checked by restoring the row's normal background
                If .Index Mod 2 = 0 Then
                    lLV.SetBackcolor(lvwActivity.SelectedItems(0), M_Common.grAltLedgerLines)
                Else
                    lLV.SetBackcolor(lvwActivity.SelectedItems(0), Color.White)
                End If
            Else
                '   Check the selected item
                .SubItems(5).Text = "X"
                '   Indicate that the selected row is checked by giving the row a colored background
                lLV.SetBackcolor(lvwActivity.SelectedItems(0), mrXColor)
            End If
        End With
        mbInfoChanged = True
        CalculateDifference()
        ' Clearing the selection keeps SelectedItems(0) meaningful for the next call in the
        ' matching loop.
        lvwActivity.SelectedItems.Clear()

    End Sub

    Private Sub ListActivity()

        '   ****************************************************************
        '   This procedure shows the credit card transactions activity
        '
        '   Parameter List:
        '       None

        '   Return Value: None
        '   ****************************************************************

        Dim htCheckedActivities As New Hashtable

        If lvwActivity.Items.Count > 0 Then
            '   Save the selected transactions
            For Each oItem As ListViewItem In lvwActivity.Items
                If oItem.SubItems(5).Text = "X" Then
                    ' Ticks are remembered by the transaction key in Tag, so they survive the list
                    ' being rebuilt. Hashtable.Add throws if two rows carry the same key.
                    htCheckedActivities.Add(oItem.Tag.ToString, "X")
                End If
            Next
        End If

        '   Get the credit card
        Dim loCreditCard As C_Credit_Card = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

        moCreditCard = loCreditCard
        mbHasMap = loCreditCard.HasMap
        btnOpen.Enabled = mbHasMap
        txtCardName.Text = loCreditCard.CardName

        '   Load the next credit card billing period
        With New C_DateMethods

            ' Dates and previous balance are filled only on the first call, so later refreshes
            ' through UpdateTheForm or Clear keep what the user typed.
            If mbDatesCalculated = False Then
                dtpClosingDate.Value = loCreditCard.GetMostRecentClosingDate.BaseDate
                dtpPaymentDue.Value = loCreditCard.GetNextPaymentDueDate.BaseDate
                txtPreviousBalance.Text = M_Common.MoneyFormat(loCreditCard.GetLastStatementNewBalance, False, 2, False)
                mbDatesCalculated = True
            End If

        End With

        lvwActivity.BeginUpdate()
        lvwActivity.Items.Clear()

        Dim olOutgoCategories As New C_Outgo_Categorys(M_Common.gtApp_Outgo_Categories_Path)
        Dim loCategory As C_Outgo_Category = Nothing
        Dim loLV As New C_Listview
        Dim liAlternate As Integer = -1

        For Each loTransaction As C_Credit_Cards_Transaction In loCreditCard.NewActivity
            Dim litmX As New ListViewItem
            With litmX
                ' Column 0 is hidden (width 0). Subitem 5 holds the tick as "X" or " ", and
                ' subitem 6 holds the amount; the other procedures rely on these indexes.
                .SubItems(0).Text = " "
                .SubItems.Add(loTransaction.TransactionDate.ToShortDateString)
                .SubItems.Add(loTransaction.Description)
                .SubItems.Add(loTransaction.Memo)
                '   Show the category if it exists in the category file
                loCategory = olOutgoCategories.ItemByKey(loTransaction.OutgoCategoryKey)
                If loCategory Is Nothing Then
                    .SubItems.Add(" ")
                Else
                    .SubItems.Add(loCategory.Name)
                End If
                .SubItems.Add(" ")
                .SubItems.Add(M_Common.MoneyFormat(loTransaction.Amount, True, 2, False))
                .Tag = loTransaction.Key
            End With

            liAlternate += 1
            ' liAlternate starts at -1, so the first row, index 0, gets the alternate colour.
            If liAlternate Mod 2 = 0 Then
                loLV.SetBackcolor(litmX, M_Common.grAltLedgerLines)
            End If

            lvwActivity.Items.Add(litmX)

        Next

        If htCheckedActivities.Count > 0 Then
            '   Restore the checked checkboxes and the backcolors
            For Each oItem As ListViewItem In lvwActivity.Items
                ' A ticked row whose transaction is no longer in NewActivity simply disappears
                ' with its tick.
                If htCheckedActivities.ContainsKey(oItem.Tag.ToString) Then
                    oItem.SubItems(5).Text = "X"
                    loLV.SetBackcolor(oItem, mrXColor)
                End If
            Next
            ' Filling the dates and boxes above fires Control_ValueChanged. The flag is set again
            ' here: True only when restored ticks carry unsaved work forward.
            mbInfoChanged = True
        Else
            mbInfoChanged = False
        End If

        lvwActivity.EndUpdate()
        loCreditCard = Nothing
    End Sub

    Private Sub ResizeRubberColumn()

        '   ****************************************************************
        '   This procedure resizes the column in the activity listview
        '   to make the listview rubber fit into the listview

        '   Parameter List:
        '       None

        '   Return Value: None
        '   ****************************************************************

        Dim lLV As New C_Listview
        ' Column 2 is Description, which takes up the spare width.
        lLV.ResizeColumn(lvwActivity, 2)    '   Description

    End Sub

    Private Function SavedOK() As Boolean

        '   ****************************************************************
        '   This routine makes sure that the data is okay before saving it
        '
        '   Parameter List:
        '       None
        '   
        '   Return Value: Boolean - True if the data was validated and saved,
        '       False if the save should be cancelled.
        '   ****************************************************************

        Dim lbReturnValue As Boolean = False
        Dim loStringBuilder As New C_StringBuilder

        loStringBuilder.AppendString("Are these dates correct?")
        loStringBuilder.AppendChars(vbCrLf, 1)
        loStringBuilder.AppendChars(vbCrLf, 1)
        loStringBuilder.AppendString("Closing date: ")
        loStringBuilder.AppendString(dtpClosingDate.Value.ToShortDateString)
        loStringBuilder.AppendChars(vbCrLf, 1)
        loStringBuilder.AppendString("Payment due: ")
        loStringBuilder.AppendString(dtpPaymentDue.Value.ToShortDateString)

        ' No is the default button, so pressing Enter does not confirm the dates.
        Select Case MessageBox.Show(loStringBuilder.FullText, "Reconcile Credit Card", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
            Case Windows.Forms.DialogResult.No
                dtpClosingDate.Focus()
                Return lbReturnValue
        End Select

        Dim loDateMethods As New C_DateMethods

        ' A due date on the closing date itself is rejected as well as an earlier one.
        If loDateMethods(dtpPaymentDue.Value) <= loDateMethods(dtpClosingDate.Value) Then
            M_Common.DisplayError("The payment due date must be after the closing date", "Error", False)
            dtpPaymentDue.Focus()
            Return lbReturnValue
        End If

        ' This reads back the label text, so it reflects the last CalculateDifference call, made
        ' when a numeric box lost focus or a tick was toggled.
        If M_Common.DecimalFromText(lblDifference.Text) <> 0 Then
            If M_Common.UserIsSerious(Me, "The difference is not zero.", "Reconcile", True, False) = False Then
                lvwActivity.Focus()
                Return lbReturnValue
            End If
        End If

        '   Get the credit card
        Dim lCCs As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim loCreditCard As C_Credit_Card = lCCs.ItemByKey(mtCreditCardKey)

        Dim lNewBalance As Decimal = M_Common.DecimalFromText(txtNewBalance.Text)
        ' This uses the stored card's Amortized flag, not the value passed in. A new balance of
        ' zero or less removes the payments after maBillStartDate and clears the flag.
        If lNewBalance <= 0D AndAlso loCreditCard.Amortized Then
            '   Remove any existing non-bill payments
            loCreditCard.RemoveAllPaymentsAfter(maBillStartDate)
            loCreditCard.Amortized = False
        End If

        '   Save the statement record
        Dim loStatement As New C_Credit_Cards_Statement

        loStatement.NewBalance = lNewBalance
        loStatement.ClosingDate = dtpClosingDate.Value
        loStatement.PaymentDueDate = dtpPaymentDue.Value

        loCreditCard.AddStatement(loStatement)

        '   Save the reconciled checks
        Dim loCCTransactions As New C_Credit_Cards_Transactions(loCreditCard.TransactionsFilePath)
        Dim loCCTransaction As C_Credit_Cards_Transaction = Nothing
        Dim liPosition As Integer = 0

        For Each litem As ListViewItem In lvwActivity.Items
            '   Find the transaction and add it
            If litem.SubItems(5).Text = "X" Then
                liPosition = loCCTransactions(litem.Tag.ToString)
                loCCTransaction = loCCTransactions.Item(liPosition)
                loCCTransaction.StatementKey = loStatement.Key
                loCCTransactions.Item(liPosition) = loCCTransaction
            End If
        Next

        ' Nothing for a Decimal is 0, so if parsing fails no interest transaction is added.
        Dim ldInterest As Decimal = Nothing

        Try
            ldInterest = M_Common.DecimalFromText(txtInterestCharged.Text)
        Catch ex As Exception
            '   Cancel the exception, the default value is okay
        End Try

        Dim loOutgoCategory As New C_Outgo_Categorys(M_Common.gtApp_Outgo_Categories_Path)

        '   Save the interest charge
        If ldInterest > 0D Then
            loCCTransaction = New C_Credit_Cards_Transaction

            With loCCTransaction
                .Description = "Interest"
                .StatementKey = loStatement.Key
                .TransactionDate = dtpClosingDate.Value
                .TransType = M_Enums.LedgerTransType.FinanceCharge
                .OutgoCategoryKey = loOutgoCategory.InterestKey
                .Amount = ldInterest
            End With
            loCCTransactions.Add(loCCTransaction, True)
        End If

        Dim ldFees As Decimal = Nothing

        Try
            ldFees = M_Common.DecimalFromText(txtFeesCharged.Text)
        Catch ex As Exception
            '   Cancel the exception, the default value is okay
        End Try

        ' Fees follow the same rule as interest: positive only.
        If ldFees > 0D Then
            loCCTransaction = New C_Credit_Cards_Transaction

            With loCCTransaction
                .Description = "Fees"
                .StatementKey = loStatement.Key
                .TransactionDate = dtpClosingDate.Value
                .TransType = M_Enums.LedgerTransType.Fee
                .OutgoCategoryKey = loOutgoCategory.FeesKey
                .Amount = ldFees
            End With
            loCCTransactions.Add(loCCTransaction, True)
        End If
        loOutgoCategory = Nothing

        ' Nothing is written until both saves; every earlier check can still return False with no
        ' change on disk.
        loCCTransactions.Save()
        loCCTransactions = Nothing

        lCCs.Save()
        lCCs = Nothing

        mbInfoChanged = False

        lbReturnValue = True

        Return lbReturnValue

    End Function

    Friend Sub UpdateTheForm()
        ' ListActivity does not compute the difference, so it is recalculated after the list is
        ' rebuilt.
        ListActivity()
        CalculateDifference()
    End Sub

#End Region

End Class
