''' <summary>
''' Lets the user confirm and record one batch of upcoming payments, each shown as a row in a
''' grouped list whose checkbox means "paid". Load restores the window layout, builds the list from
''' the payments file through ListPayments, and reapplies any check numbers, memos and cards
''' remembered from a cancelled session. Checking a row may open a card or check-number dialog and
''' writes the answer back to the shared payments collection. OK runs BillsPaidOK, which posts
''' ledger, card and register transactions for every row and saves them all at the end. Closing
''' without OK offers to remember the user's checks and then deletes the payments file. The parallel
''' arrays miColumnIndex and miPatternType, indexed by row position, tie each row to its payment
''' method and pattern.
''' </summary>
Public Class F_Pay_Bills
    Private maTransactionDate As Date
    ''' <summary>
    ''' Positions of rows that ListPayments checked itself (set-aside, automatic deduction and
    ''' automatic credit card). lvwPayments_ItemChecked re-checks these rows, and
    ''' RememberCheckedItems leaves them out.
    ''' </summary>
    Private miPreCheckedIndexes As New List(Of Integer)
    ''' <summary>
    ''' Set to True only by the Cancel answer in RememberCheckedItems, which tells FormClosing to
    ''' keep the form open.
    ''' </summary>
    Private mbCancelled As Boolean = False
    ''' <summary>
    ''' Set just before btnOK closes the form, so FormClosing returns OK and skips the remember
    ''' prompt and the file delete.
    ''' </summary>
    Private mbClickedOK As Boolean = False
    Private mbIgnoreClick As Boolean = False    'to stop recursive events when the check 
    'or credit card is removed and the line item is unchecked
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Scratch holder for whichever card MakePayments or PayWithCreditCard is currently posting to.
    ''' </summary>
    Private moCreditCard As New C_Credit_Card
    Private moLedgers As C_Ledgers = Nothing
    Private moCreditCards As C_Credit_Cards = Nothing
    Private moNonCheckEntries As C_Transaction_Register_Entries = Nothing
    ''' <summary>
    ''' Shared "current payment". Many methods overwrite it, and MakePayments reads it without
    ''' taking a key, so BillsPaidOK must set it for a row before it calls MakePayments for that
    ''' row.
    ''' </summary>
    Private moPayment As New C_Payment
    Private moPayments As C_Payments = Nothing
    ''' <summary>
    ''' Filled by RememberCheckedItems and exposed through UserCheckedItems. The No answer to the
    ''' remember prompt leaves it empty.
    ''' </summary>
    Private moUserCheckedItems As New List(Of C_UserCheckedItem)
    ''' <summary>
    ''' mcNonCheckRegisterEntry is the sum of the four method totals worked out in ListPayments.
    ''' BillsPaidOK posts it as a single Add entry to the transaction register.
    ''' </summary>
    Private mcOutgo, mcNonCheckRegisterEntry, mcRemaining As Decimal
    Private mcTotalAvailable As Decimal = 0
    ''' <summary>
    ''' Both arrays start empty (upper bound -1). ListPayments appends one value per row in the
    ''' order the rows are added, so row N's column and pattern are at index N.
    ''' </summary>
    Private miColumnIndex(-1), miPatternType(-1) As Integer
    ''' <summary>
    ''' Must be set through PaymentsFilePath before Load runs. Load reads the payments from this
    ''' file, and a close without OK deletes it.
    ''' </summary>
    Private mtPaymentsPath As String = String.Empty

    Private Sub F_Pay_Bills_FormClosing(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' The window layout is saved on every close, whether or not the bills were paid.
        With LocalINIValues
            .PayBillsWindowState = Me.WindowState
            ' For a maximized window only the state is written, so the last normal bounds stay in
            ' the file. A minimized window is first restored so that the normal-state bounds are
            ' the ones recorded.
            If Not Me.WindowState = FormWindowState.Maximized Then
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                .PayBillsWindowState = FormWindowState.Normal
                .PayBillsTop = Me.Top
                .PayBillsLeft = Me.Left
                .PayBillsHeight = Me.Height
                .PayBillsWidth = Me.Width
            End If
            .WriteINI()
        End With
        ' btnOK has already saved everything, so only the dialog result is set here.
        If mbClickedOK = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            ' Reset before each prompt, so an earlier Cancel does not block a later close.
            mbCancelled = False
            RememberCheckedItems()
            If mbCancelled = True Then
                e.Cancel = True
            Else
                ' Reached when the user answers Yes or No, or when no rows were checked by hand.
                ' Each of these ends the session and removes the payments file.
                System.IO.File.Delete(mtPaymentsPath)
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            End If
        End If
    End Sub

    Private Sub F_Pay_Bills_KeyDown(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape goes through Close, so it takes the same FormClosing path as the Close
            ' button, including the remember prompt.
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Pay_Bills_Load(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles MyBase.Load
        Dim laNumbers() As Integer
        Dim laTexts() As String
        Dim loGroup As ListViewGroup

        With LocalINIValues
            ' The value -1 in all four positions marks a layout that was never saved. A negative
            ' top or left on its own also falls back to centering, but the saved size is kept.
            If .PayBillsTop = -1 AndAlso .PayBillsLeft = -1 AndAlso .PayBillsHeight = -1 AndAlso .PayBillsWidth = -1 Then
                Me.CenterToScreen()
            Else
                Me.Height = .PayBillsHeight
                Me.Width = .PayBillsWidth
                If .PayBillsTop < 0 OrElse .PayBillsLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .PayBillsTop
                    Me.Left = .PayBillsLeft
                    Me.WindowState = .PayBillsWindowState
                End If
            End If
        End With

        'Add the list view groups
        laNumbers = DirectCast([Enum].GetValues(GetType(ProjectionGroup)), Int32())
        ' One list group is added per ProjectionGroup value, in enum order. Header and name come
        ' from the same index of the two parallel arrays.
        laTexts = [Enum].GetNames(GetType(ProjectionGroup))
        For liInnerLoopCounter As Integer = 0 To laNumbers.GetUpperBound(0)
            loGroup = New ListViewGroup
            loGroup.Header = ">>>  " & SplitEnumName(laTexts(liInnerLoopCounter), False) & "  "
            ' The group name is the numeric enum value as a string. ListPayments uses it to look
            ' up a row's group, and several handlers turn it back into a ProjectionGroup with
            ' Convert.ToInt32.
            loGroup.Name = laNumbers(liInnerLoopCounter).ToString
            lvwPayments.Groups.Add(loGroup)
        Next
        loGroup = Nothing

        ' The ledgers, cards and transaction register are held for the whole session. BillsPaidOK
        ' adds to them and saves all of them at once.
        Me.moPayments = New C_Payments(mtPaymentsPath)
        Me.moLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        Me.moCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        Me.moNonCheckEntries = New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
        Me.cmbContacts.DisplayMember = "DisplayText"
        Me.cmbOtherCards.DisplayMember = "DisplayText"
        PopulateContacts(Me.cmbContacts)
        PopulateCreditCards(Me.cmbOtherCards, False, "")
        ' An empty combo box disables its Show button. btnContacts re-enables the contact button
        ' after a contact is added.
        If Me.cmbContacts.Items.Count <= 0 Then
            Me.btnShowContact.Enabled = False
        End If
        If Me.cmbOtherCards.Items.Count <= 0 Then
            Me.btnShowCreditCard.Enabled = False
        Else
            Me.cmbOtherCards.SelectedIndex = 0
        End If
        ' ListPayments needs Available, Outgo and the bill-paying date text already set, because
        ' it shows the totals and parses that date.
        ListPayments()
        SetDoneButton()
    End Sub

    Private Sub F_Pay_Bills_Shown(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles Me.Shown
        ' From here on, a check change made by the user opens dialogs and updates the payment.
        Me.mbLoadingForm = False
    End Sub

    Private Sub cmnuList_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles cmnuList.Opening
        ' The Info item follows btnInfo, which lvwPayments_SelectedIndexChanged enables by group
        ' and pattern.
        If Me.lvwPayments.SelectedItems.Count > 0 Then
            Me.cmnuList_CopyAmount.Enabled = True
            Me.cmnuList_Info.Enabled = Me.btnInfo.Enabled
        Else
            Me.cmnuList_CopyAmount.Enabled = False
            Me.cmnuList_Info.Enabled = False
        End If
    End Sub

    Private Sub cmnuList_CopyAmount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuList_CopyAmount.Click
        Dim liPaymentIndex As Integer

        ' The row's Tag holds the payment key. The value copied is the raw ProjectedAmount, not
        ' the formatted text shown in the cell.
        liPaymentIndex = Me.moPayments.IndexOf(Me.lvwPayments.SelectedItems(0).Tag.ToString)
        Me.moPayment = Me.moPayments.Item(liPaymentIndex)
        CopyToClipboard(Me.moPayment.ProjectedAmount.ToString, "")
    End Sub

    Private Sub cmnuList_Info_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuList_Info.Click
        DisplayInfo()
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnPrintSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrintSave.Click
        Dim laHeaders() As String = {}
        Dim laValues() As String = {}
        Dim loArray As New C_Arrays
        Dim lcPrintSource As C_Print_Source
        Dim lcSB As C_StringBuilder
        Dim ltPrint As String
        Dim liLongestHeader As Integer = 0
        Dim liLongestValue As Integer = 0
        Dim loPrintForm As New F_Print_Window
        Dim loPrintList As C_ConvertListviewToListbox
        Dim loOwner As Form

        ' Each header is a label's text with a colon added. The values come from the matching text
        ' boxes in the same order, so index i of both arrays forms one line.
        loArray.AddStringToArray(laHeaders, Me.lblBillPayingDate.Text & ":")
        loArray.AddStringToArray(laHeaders, Me.lblTotalAvailable.Text & ":")
        loArray.AddStringToArray(laHeaders, Me.lblRemaining.Text & ":")
        loArray.AddStringToArray(laHeaders, Me.lblCheckRegisterEntry.Text & ":")
        loArray.AddStringToArray(laHeaders, Me.lblNonCheckRegisterEntry.Text & ":")
        loArray.AddStringToArray(laHeaders, Me.lblSFAndSavingPayments.Text & ":")

        loArray.AddStringToArray(laValues, Me.txtBillPayingDate.Text)
        loArray.AddStringToArray(laValues, Me.txtAvailable.Text)
        loArray.AddStringToArray(laValues, Me.txtRemaining.Text)
        loArray.AddStringToArray(laValues, Me.txtByCheck.Text)
        loArray.AddStringToArray(laValues, Me.txtByAuto.Text)
        loArray.AddStringToArray(laValues, Me.txtBySetAside.Text)
        loArray = Nothing
        'Figure out the longest string on each side
        For liInnerLoopCounter As Integer = 0 To laHeaders.GetUpperBound(0)
            If laHeaders(liInnerLoopCounter).Length > liLongestHeader Then
                liLongestHeader = laHeaders(liInnerLoopCounter).Length
            End If
            If laValues(liInnerLoopCounter).Length > liLongestValue Then
                liLongestValue = laValues(liInnerLoopCounter).Length
            End If
        Next
        liLongestHeader += 1    'Add a space after the longest
        ' Headers are padded on the right to the longest length plus one, and values on the left
        ' to the longest value, so the amounts line up on the right. For example, with headers of
        ' 5 and 10 characters the header width is 11, and with values "1.00" and "100.00" "1.00"
        ' becomes "  1.00".
        For liInnerLoopCounter As Integer = 0 To laHeaders.GetUpperBound(0)
            laHeaders(liInnerLoopCounter) = laHeaders(liInnerLoopCounter).PadRight(liLongestHeader, " "c)
            laValues(liInnerLoopCounter) = laValues(liInnerLoopCounter).PadLeft(liLongestValue, " "c)
            laHeaders(liInnerLoopCounter) &= laValues(liInnerLoopCounter)
        Next
        lcSB = New C_StringBuilder
        ' A newline goes between lines only, so the text has no trailing newline.
        For liInnerLoopCounter As Integer = 0 To laHeaders.GetUpperBound(0)
            lcSB.AppendString(laHeaders(liInnerLoopCounter))
            If liInnerLoopCounter < laHeaders.GetUpperBound(0) Then
                lcSB.AppendString(vbNewLine)
            End If
        Next
        ltPrint = lcSB.FullText
        lcSB = Nothing

        loOwner = Me
        ' A False result means the user backed out of the print settings, so nothing is printed.
        If GetPrintParameters(loOwner, ltPrint, True) = False Then
            Me.lvwPayments.Focus()
            Exit Sub
        End If
        ' The list view, with its current checks and amounts, is turned into the print body. The
        ' aligned summary becomes both the header and the document name.
        loPrintList = New C_ConvertListviewToListbox(Me.lvwPayments, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        lcPrintSource = New C_Print_Source(loPrintList.GetListBox(False))
        loPrintList = Nothing
        lcPrintSource.HeaderText = ltPrint
        lcPrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        lcPrintSource.FooterText = gtPreparedWith
        loPrintForm.DocumentName = ltPrint
        loOwner = Me
        loPrintForm.Go(lcPrintSource, loOwner)
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        DisplayInfo()
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnShowContact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowContact.Click
        Dim loForm As F_Contact
        Dim ltOrgName As String

        If Me.cmbContacts.Items.Count > 0 Then
            loForm = New F_Contact
            loForm.Mode = EventMode.DisplayOnly
            loForm.ContactKey = ComboboxItemTagAsString(Me.cmbContacts)
            ltOrgName = loForm.Name
            loForm.ShowDialog()
            ' The contact list is rebuilt after the dialog, so any change made in the contact form
            ' shows in the combo box.
            PopulateContacts(cmbContacts)
            If loForm.txtName.Text.Trim <> ltOrgName Then
                SelectComboBoxItem(Me.cmbContacts, loForm.txtName.Text.Trim)
            End If
        Else
            Beep()
        End If
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnContacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContacts.Click
        Dim loForm As New F_Contact

        loForm.Mode = EventMode.NewEvent
        ' The combo box is refreshed and the new contact selected only if the contact form reports
        ' OK.
        If loForm.ShowDialog = Windows.Forms.DialogResult.OK Then
            PopulateContacts(Me.cmbContacts)
            SelectComboBoxItem(Me.cmbContacts, loForm.txtName.Text.Trim)
            Me.btnShowContact.Enabled = True
        End If
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnShowCreditCard_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnShowCreditCard.Click
        Dim loCreditCard As F_Credit_Card_Company_Info

        If Me.cmbOtherCards.Items.Count > 0 Then
            loCreditCard = New F_Credit_Card_Company_Info
            loCreditCard.CreditCardKey = ComboboxItemTagAsString(Me.cmbOtherCards)
            loCreditCard.ShowDialog()
        Else
            Beep()
        End If
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim loUserCheckedItems As C_UserCheckedItems
        ' The remembered-items store is cleared only after BillsPaidOK succeeds, so a later
        ' session starts with no leftover checks.
        If BillsPaidOK() = True Then
            loUserCheckedItems = New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
            loUserCheckedItems.Clear()
            loUserCheckedItems.Save()
            Me.mbClickedOK = True
            Me.Close()
        End If
    End Sub

    Private Sub lvwPayments_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwPayments.ItemChecked
        Dim loListViewItem As ListViewItem
        Dim liPaymentIndex As Integer
        Dim loResult As DialogResult

        loListViewItem = e.Item
        ' A locked row is simply forced back to checked, with none of the recolouring or dialogs
        ' below.
        If Me.miPreCheckedIndexes.Contains(loListViewItem.Index) Then
            loListViewItem.Checked = True
        Else
            Me.lvwPayments.BeginUpdate()
            ' The name cell goes black when checked and blue when unchecked. This happens even
            ' during loading and for programmatic unchecks.
            Select Case loListViewItem.Checked
                Case True
                    loListViewItem.SubItems(1).ForeColor = Color.Black
                Case False
                    loListViewItem.SubItems(1).ForeColor = Color.Blue
            End Select
            Me.lvwPayments.EndUpdate()
            ' mbIgnoreClick stops the unchecks made below from opening dialogs again or clearing
            ' the data that was just handled.
            If Me.mbLoadingForm = False AndAlso Me.mbIgnoreClick = False Then
                liPaymentIndex = Me.moPayments.IndexOf(loListViewItem.Tag.ToString)
                Me.moPayment = Me.moPayments.Item(liPaymentIndex)
                ' Only manual credit-card rows (column 8) and check rows (column 9) ask for
                ' details. Other rows only recolour and update the OK button.
                Select Case Me.miColumnIndex(loListViewItem.Index)
                    Case 8  'HowPaid.CreditCard
                        ' A payment that already has a card assigned needs no card choice, so
                        ' checking or unchecking it changes no data.
                        If Me.moPayment.HasCreditCardAssigned = False Then
                            Select Case loListViewItem.Checked
                                Case True
                                    If Me.moCreditCards.CountOfActive > 0 Then
                                        Dim loSelectCC As New F_Select_Credit_Card()
                                        loSelectCC.txtPayment.Text = loListViewItem.SubItems(1).Text
                                        Select Case loSelectCC.ShowDialog
                                            Case Windows.Forms.DialogResult.OK
                                                Me.moPayment.CreditCardUsedForPayment = loSelectCC.CreditCardKey
                                                ' moPayment is written back at the same index, so
                                                ' later lookups by key see the chosen card.
                                                Me.moPayments.Item(liPaymentIndex) = Me.moPayment
                                            Case Windows.Forms.DialogResult.Cancel
                                                ' When the user cancels the card choice, the row is
                                                ' unchecked again, so a checked manual credit-card
                                                ' row always has a card.
                                                Me.mbIgnoreClick = True
                                                loListViewItem.Checked = False
                                                Me.mbIgnoreClick = False
                                        End Select
                                    Else
                                        DisplayError("There is no credit card available to pay this bill", "Error", False)
                                        Me.mbIgnoreClick = True
                                        loListViewItem.Checked = False
                                        Me.mbIgnoreClick = False
                                    End If
                                Case False
                                    ' Unchecking clears the card key, so a later
                                    ' RememberCheckedItems does not store a stale card.
                                    Me.moPayment.CreditCardUsedForPayment = String.Empty
                                    Me.moPayments.Item(liPaymentIndex) = Me.moPayment
                            End Select
                        End If
                    Case 9  'HowPaid.Check
                        Select Case loListViewItem.Checked
                            Case True
                                Dim loCheck As New F_Enter_Check_Number
                                ' The check number and memo are kept on the payment. MakePayments
                                ' later copies them into the register entry.
                                loResult = loCheck.ShowDialog()
                                If loResult = Windows.Forms.DialogResult.OK Then
                                    Me.moPayment.CheckNumber = loCheck.txtCheckNumber.Text
                                    Me.moPayment.CheckMemo = loCheck.txtMemo.Text
                                    Me.moPayments.Item(liPaymentIndex) = Me.moPayment
                                Else
                                    Me.mbIgnoreClick = True
                                    loListViewItem.Checked = False
                                    Me.mbIgnoreClick = False
                                End If
                            Case False
                                Me.moPayment.CheckNumber = String.Empty
                                Me.moPayment.CheckMemo = String.Empty
                                Me.moPayments.Item(liPaymentIndex) = Me.moPayment
                        End Select
                End Select
                ' Runs after every user check or uncheck, so OK is enabled exactly when every row
                ' is checked.
                SetDoneButton()
            End If
        End If
    End Sub

    Private Sub lvwPayments_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.Resize
        Dim loList As New C_Listview
        ' Called on every resize of the list, with column index 1, the name column.
        loList.ResizeColumn(Me.lvwPayments, 1)
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.SelectedIndexChanged
        Dim loGroup As ProjectionGroup
        Dim loItem As ListViewItem

        If Me.lvwPayments.SelectedItems.Count > 0 Then
            loItem = Me.lvwPayments.SelectedItems(0)
            ' The group is recovered from its numeric name. Bill rows with a compound pattern and
            ' rows outside the bill and card-payment groups have no info window. When nothing is
            ' selected, the button keeps its last state.
            loGroup = Convert.ToInt32(loItem.Group.Name)
            Select Case loGroup
                Case ProjectionGroup.BillPayments
                    If miPatternType(loItem.Index) = PatternType.Compound Then
                        Me.btnInfo.Enabled = False
                    Else
                        Me.btnInfo.Enabled = True
                    End If
                Case ProjectionGroup.CreditCardPayments
                    Me.btnInfo.Enabled = True
                Case Else
                    Me.btnInfo.Enabled = False
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Available, Outgo and PaymentsFilePath must be set before the form is shown, because Load and
    ''' ListPayments read them.
    ''' </summary>
    Public WriteOnly Property Available() As Decimal
        Set(ByVal value As Decimal)
            Me.mcTotalAvailable = value
        End Set
    End Property

    Public WriteOnly Property Outgo() As Decimal
        Set(ByVal value As Decimal)
            Me.mcOutgo = value
        End Set
    End Property

    Public WriteOnly Property PaymentsFilePath() As String
        Set(ByVal value As String)
            Me.mtPaymentsPath = value
        End Set
    End Property

    Public WriteOnly Property Remaining() As Decimal
        Set(ByVal value As Decimal)
            Me.mcRemaining = value
        End Set
    End Property

    ''' <summary>
    ''' Only meaningful after the form closes. It holds the rows remembered on the Yes answer, and
    ''' is empty otherwise.
    ''' </summary>
    Public ReadOnly Property UserCheckedItems() As List(Of C_UserCheckedItem)
        Get
            Return Me.moUserCheckedItems
        End Get
    End Property
#Region "Private Methods"
    ''' <summary>
    ''' Returns True only when every check passes and all transactions were posted and saved. Any
    ''' early exit returns False and leaves all files untouched.
    ''' </summary>
    Private Function BillsPaidOK() As Boolean
        Dim lbOK As Boolean = False
        Dim lbProceed As Boolean = True

        ' Runs first, so a missing card stops the whole process before any confirmation prompt.
        If CreditCardAvailable() = True Then
            ' The sign is read from the displayed text of Available minus Outgo. A leading minus
            ' asks for a second confirmation, and declining jumps to the end with False.
            If Me.txtRemaining.Text.StartsWith("-") Then
                Dim lbUserIsSerious As Boolean
                lbUserIsSerious = UserIsSerious(Me, "Paying these bills will result in a negative unallocated balance", _
                    "Pay Bills", True, True)
                If lbUserIsSerious = False Then
                    Me.lvwPayments.Focus()
                    GoTo TheEnd
                End If
            End If
            ' A second guard that matches SetDoneButton, in case OK is reached while some rows are
            ' unchecked.
            If Me.lvwPayments.CheckedItems.Count <> Me.lvwPayments.Items.Count Then
                DisplayError("Not all payment rows have been checked as paid", "Error", False)
                Me.lvwPayments.Focus()
            Else
                Dim lbUserIsSerious As Boolean = UserIsSerious(Me, "Record all of these payments?", "Pay Bills", False, False)
                If lbUserIsSerious = False Then
                    Me.lvwPayments.Focus()
                Else
                    Dim loNonCheckEntry As New C_Transaction_Register_Entry
                    Dim loLinkedToBills As C_Bills = Nothing
                    Dim loLinkedToBill As C_Bill = Nothing
                    Dim loLinkedToCreditCards As C_Credit_Cards = Nothing
                    Dim loLinkedToCreditCard As C_Credit_Card = Nothing
                    Dim loSpecialFocuses As C_Special_Focuses = Nothing
                    Dim loSavings As C_Savings = Nothing
                    Dim lsLinkLedgerName As String = String.Empty
                    Dim loLVI As ListViewItem = Nothing

                    ' One Add entry carries the combined total of set-aside, automatic, online,
                    ' card and check amounts, dated and cleared on the bill-paying date.
                    ' Individual withdrawals are added per row in MakePayments.
                    loNonCheckEntry.Amount = Me.mcNonCheckRegisterEntry
                    loNonCheckEntry.Description = "From all bills being paid"
                    loNonCheckEntry.EntryDate = maTransactionDate
                    loNonCheckEntry.DateCleared = maTransactionDate
                    loNonCheckEntry.TransType = LedgerTransType.Add
                    Me.moNonCheckEntries.Add(loNonCheckEntry)
                    loLinkedToBills = New C_Bills(gtApp_Bills_Path)
                    loLinkedToBill = Nothing
                    loLinkedToCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
                    loLinkedToCreditCard = Nothing
                    loSpecialFocuses = New C_Special_Focuses(gtApp_Special_Focus_Path)
                    loSavings = New C_Savings(gtApp_Savings_Path)
                    lsLinkLedgerName = String.Empty
                    loLVI = Nothing
                    ' Walks the rows from last to first. Each row sets moPayment first, because
                    ' MakePayments and PayWithCreditCard post against that payment.
                    For liInnerLoopCounter As Integer = (Me.lvwPayments.Items.Count - 1) To 0 Step -1
                        loLVI = Me.lvwPayments.Items(liInnerLoopCounter)
                        Me.moPayment = Me.moPayments.ItemByKey(loLVI.Tag.ToString)
                        ' Card-paid rows (columns 6 and 8) are charged to the chosen card by
                        ' PayWithCreditCard, and they skip the cushion funding and register
                        ' entries done in MakePayments.
                        Select Case Me.miColumnIndex(loLVI.Index)
                            Case 6, 8    'HowIsPaid.CreditCard, HowIsPaid.AutomaticCreditCard
                                '6 = HowPaid.AutomaticCreditCard, 8 = HowPaid.CreditCard
                                PayWithCreditCard(loLVI)
                            Case Else
                                ' Set-aside groups are internal moves. MakePayments funds them in
                                ' full from the cushion and adds no register withdrawal.
                                Dim loGroup As ProjectionGroup = Convert.ToInt32(loLVI.Group.Name)
                                Select Case loGroup
                                    Case ProjectionGroup.Allowance, ProjectionGroup.SinkingFundSetAsides, _
                                            ProjectionGroup.SavingSetAsides
                                        'False = Don't create credit card transaction, 
                                        'True = Internal entry, "" = No link key,LedgerType.Cushion = Link type not applicable
                                        MakePayments(loLVI, False, True, String.Empty, LedgerType.Cushion, String.Empty)
                                    Case ProjectionGroup.BillPayments
                                        loLinkedToBill = New C_Bill
                                        ' If the bill is linked to a special-focus or savings
                                        ' ledger, that ledger's key, type and display name are
                                        ' passed on, so MakePayments draws on it before the
                                        ' cushion.
                                        loLinkedToBill = loLinkedToBills.ItemByKey(Me.moPayment.ObjectKey)
                                        Select Case loLinkedToBill.IsLinkedToALedger
                                            Case True
                                                Select Case loLinkedToBill.LinkLedgerType
                                                    Case LedgerType.SpecialFocus
                                                        lsLinkLedgerName = loSpecialFocuses.ItemByKey(loLinkedToBill.LinkLedgerKey).GetNameWithStatus
                                                    Case LedgerType.Savings
                                                        lsLinkLedgerName = loSavings.ItemByKey(loLinkedToBill.LinkLedgerKey).GetNameWithStatus
                                                End Select
                                                'False = Don't create credit card transaction, 
                                                'False = Not an internal amount (Is bill paid)
                                                MakePayments(loLVI, False, False, loLinkedToBill.LinkLedgerKey, loLinkedToBill.LinkLedgerType, lsLinkLedgerName)
                                            Case False
                                                'False = Don't create credit card transaction, 
                                                'False = Not an internal amount (Is bill paid), "" = No link key, 
                                                'LedgerType.Cushion = Link type not applicable
                                                MakePayments(loLVI, False, False, String.Empty, LedgerType.Cushion, String.Empty)
                                        End Select
                                        loLinkedToBill = Nothing
                                    Case ProjectionGroup.CreditCardPayments
                                        ' moCreditCards receives the payment transactions and is
                                        ' saved below. loLinkedToCreditCards is a separate copy
                                        ' used here only to read link settings.
                                        If Me.moCreditCards Is Nothing Then
                                            Me.moCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
                                        End If
                                        loLinkedToCreditCard = New C_Credit_Card
                                        ' The payment's ObjectKey is a card key in this group.
                                        ' MakePayments also uses it to post the payment to that
                                        ' card.
                                        loLinkedToCreditCard = loLinkedToCreditCards.ItemByKey(Me.moPayment.ObjectKey)
                                        Select Case loLinkedToCreditCard.IsLinkedToALedger
                                            Case True
                                                Select Case loLinkedToCreditCard.LinkLedgerType
                                                    Case LedgerType.SpecialFocus
                                                        lsLinkLedgerName = loSpecialFocuses.ItemByKey(loLinkedToCreditCard.LinkLedgerKey).GetNameWithStatus
                                                    Case LedgerType.Savings
                                                        lsLinkLedgerName = loSavings.ItemByKey(loLinkedToCreditCard.LinkLedgerKey).GetNameWithStatus
                                                End Select
                                                'True = Create credit card transaction, 
                                                'False = Not an internal amount (Is bill paid)
                                                MakePayments(loLVI, True, False, loLinkedToCreditCard.LinkLedgerKey, loLinkedToCreditCard.LinkLedgerType, lsLinkLedgerName)
                                            Case False
                                                'True = Create credit card transaction, 
                                                'False = Not an internal amount (Is bill paid), "" = No link key, 
                                                'LedgerType.Cushion = Link type not applicable
                                                MakePayments(loLVI, True, False, String.Empty, LedgerType.Cushion, String.Empty)
                                        End Select
                                End Select
                        End Select
                    Next
                    ' Nothing is written until every row has been processed. These four
                    ' collections then save one after another.
                    Me.moPayments.Save()
                    Me.moLedgers.Save()
                    Me.moCreditCards.Save()
                    Me.moNonCheckEntries.Save()
                    loLinkedToBill = Nothing
                    loLinkedToBills = Nothing
                    loLinkedToCreditCard = Nothing
                    loLinkedToCreditCards = Nothing
                    loSpecialFocuses = Nothing
                    loSavings = Nothing
                    lbOK = True
                End If
            End If
        Else
            Me.lvwPayments.Focus()
        End If
TheEnd:
        Return lbOK
    End Function

    Private Function CreditCardAvailable() As Boolean
        Dim lbOK As Boolean = True
        Dim loPaymentsWithoutACreditCard As New List(Of String)

        For Each loListViewItem As ListViewItem In Me.lvwPayments.Items
            ' Only manual credit-card rows (column 8) are counted. Automatic credit-card rows
            ' (column 6) are not checked here.
            If Me.miColumnIndex(loListViewItem.Index) = 8 Then  'HowIsPaid.CreditCard
                loPaymentsWithoutACreditCard.Add(loListViewItem.SubItems(1).Text)
            End If
        Next
        ' This fails only when such rows exist and there is no active card. The message lists each
        ' row's name and picks singular or plural wording from the count.
        If loPaymentsWithoutACreditCard.Count > 0 AndAlso Me.moCreditCards.CountOfActive <= 0 Then
            lbOK = False
            Dim loSB As New C_StringBuilder
            Select Case loPaymentsWithoutACreditCard.Count
                Case 1
                    loSB.AppendString("There is no credit card available to pay this bill:")
                Case Else
                    loSB.AppendString("There is no credit card available to pay these bills:")
            End Select
            loSB.AppendString(vbNewLine)
            loSB.AppendString(vbNewLine)
            For liInnerLoopCounter As Integer = 0 To (loPaymentsWithoutACreditCard.Count - 1)
                loSB.AppendString(loPaymentsWithoutACreditCard(liInnerLoopCounter))
                loSB.AppendString(vbNewLine)
            Next
            loSB.AppendString(vbNewLine)
            loSB.AppendString(vbNewLine)
            loSB.AppendString("Either add a credit card or change the ")
            Select Case loPaymentsWithoutACreditCard.Count
                Case 1
                    loSB.AppendString("bill's How Paid selection")
                Case Else
                    loSB.AppendString("bills' How Paid selections")
            End Select
            DisplayError(loSB.FullText, "Error", False)
            loSB = Nothing
        End If
        Return lbOK
    End Function

    Private Sub DisplayBillInfo(ByVal Key As String)
        Dim loBillInfo As F_Bill_Info

        loBillInfo = New F_Bill_Info
        loBillInfo.BillKey = Key
        loBillInfo.ShowDialog()
    End Sub

    Private Sub DisplayCreditCardInfo(ByVal Key As String)
        Dim loCreditCard As F_Credit_Card_Company_Info

        loCreditCard = New F_Credit_Card_Company_Info
        loCreditCard.CreditCardKey = Key
        loCreditCard.ShowDialog()
    End Sub

    ''' <summary>
    ''' Does nothing when no row is selected. Compound bill rows and groups other than bill and card
    ''' payments open no window.
    ''' </summary>
    Private Sub DisplayInfo()
        Dim loGroup As ProjectionGroup
        Dim loItem As ListViewItem

        If Me.lvwPayments.SelectedItems.Count > 0 Then
            loItem = Me.lvwPayments.SelectedItems(0)
            Me.moPayment = Me.moPayments.ItemByKey(loItem.Tag.ToString)
            loGroup = Convert.ToInt32(loItem.Group.Name)
            Select Case loGroup
                Case ProjectionGroup.BillPayments
                    If Me.miPatternType(loItem.Index) = PatternType.Compound Then
                        Exit Sub
                    Else
                        Me.DisplayBillInfo(Me.moPayment.ObjectKey)
                    End If
                Case ProjectionGroup.CreditCardPayments
                    Me.DisplayCreditCardInfo(Me.moPayment.ObjectKey)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' The background matches the list's. A negative amount turns the text red, and a zero or
    ''' positive amount leaves the current ForeColor as it is.
    ''' </summary>
    Private Sub DisplayValue(ByVal TBox As TextBox, ByVal Amount As Decimal)
        'If we pass a textbox and an amount, this will handle all of the low level 
        'code to set and format values
        TBox.Text = MoneyFormat(Amount, False, 2, False)
        TBox.BackColor = Me.lvwPayments.BackColor
        If Amount < 0 Then
            TBox.ForeColor = Color.Red
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds every row from moPayments and appends one entry per row to miColumnIndex and
    ''' miPatternType. It also sums the amounts by method into four totals and reapplies any
    ''' remembered checks.
    ''' </summary>
    Private Sub ListPayments()
        Dim loUserCheckedItems As New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
        Dim loUserCheckedItem As C_UserCheckedItem = Nothing
        Dim lc30DayBaseDate As New C_Date
        Dim lcAutoDeduction, lcBySetAside As Decimal
        Dim lcByCheck, lcOnline As Decimal
        Dim liColumnIndex As Integer = 0
        Dim loListViewItem As ListViewItem = Nothing
        Dim loTempColumnList As New C_Arrays
        Dim loDueDate As New C_Date

        ' The payments are sorted before the rows are built, so row order and array order both
        ' follow that sort.
        Me.moPayments.Sort()
        ' txtBillPayingDate must already hold a date string that Convert.ToDateTime accepts, or
        ' the list is never built.
        lc30DayBaseDate.BaseDate = Convert.ToDateTime(txtBillPayingDate.Text)
        lcBySetAside = 0
        lcAutoDeduction = 0
        lcOnline = 0
        lcByCheck = 0
        Me.lvwPayments.BeginUpdate()
        Me.lvwPayments.Items.Clear()
        For Each loPayment As C_Payment In Me.moPayments.Items
            loListViewItem = New ListViewItem
            loListViewItem.UseItemStyleForSubItems = False
            With loListViewItem
                ' The group is found by the same numeric name that Load gave it.
                .Group = Me.lvwPayments.Groups(Convert.ToInt32(loPayment.ProjGroup).ToString)
                .SubItems(0).Text = String.Empty    ' 0 = checkbox
                .SubItems.Add(loPayment.Name)       ' 1 = name
                .SubItems.Add(loPayment.DueDate.ToShortDateString)  ' 2 = Due date
                ' The last-statement cell turns the warning colour when the closing date plus one
                ' month falls on or before the bill-paying date, compared through SortDateString.
                If loPayment.HasLastStatement = True Then
                    .SubItems.Add(loPayment.LastStatementClosingDate.ToShortDateString())  ' 3 = Last statement
                    loDueDate.BaseDate = loPayment.LastStatementClosingDate
                    loDueDate.AddMonths(1)
                    If loDueDate.SortDateString <= lc30DayBaseDate.SortDateString Then
                        loListViewItem.SubItems(loListViewItem.SubItems.Count - 1).ForeColor = F_MDIMain.mrAmountWarningForecolor
                    End If
                Else
                    .SubItems.Add(" ")
                End If
                ' Eight blank cells fill columns 4 to 11. Columns 4 to 6 (set aside, automatic,
                ' automatic card) are light blue, 7 and 8 (online, card) coral, and 9 to 11
                ' (check, money order, other) burlywood.
                For liSubLoop As Integer = 1 To 8
                    .SubItems.Add(" ")
                    Select Case liSubLoop
                        Case 1, 2, 3
                            loListViewItem.SubItems(loListViewItem.SubItems.Count - 1).BackColor = Color.LightBlue
                        Case 4, 5
                            loListViewItem.SubItems(loListViewItem.SubItems.Count - 1).BackColor = Color.LightCoral
                        Case 6, 7, 8
                            loListViewItem.SubItems(loListViewItem.SubItems.Count - 1).BackColor = Color.BurlyWood
                    End Select
                Next
                ' The chosen column decides where the amount appears and which total it joins.
                ' Set-aside, automatic deduction and automatic card rows are checked at once and
                ' later locked.
                Select Case loPayment.ProjGroup
                    Case ProjectionGroup.Allowance, ProjectionGroup.SinkingFundSetAsides, ProjectionGroup.SavingSetAsides
                        liColumnIndex = 4   'By set aside
                        lcBySetAside += loPayment.ProjectedAmount
                        loListViewItem.Checked = True
                    Case Else
                        Select Case loPayment.HowIsPaid
                            Case HowPaid.AutomaticDeduction
                                liColumnIndex = 5   'By auto
                                lcAutoDeduction += loPayment.ProjectedAmount
                                loListViewItem.Checked = True
                            Case HowPaid.AutomaticCreditCard
                                liColumnIndex = 6   'By auto credit card
                                lcAutoDeduction += loPayment.ProjectedAmount
                                loListViewItem.Checked = True
                            Case HowPaid.Online
                                liColumnIndex = 7   'By online
                                lcOnline += loPayment.ProjectedAmount
                            ' Manual card amounts are added to the online total, and money-order
                            ' and other amounts to the check total.
                            Case HowPaid.CreditCard
                                liColumnIndex = 8   'By credit card
                                lcOnline += loPayment.ProjectedAmount
                            Case HowPaid.Check
                                liColumnIndex = 9   'By check
                                lcByCheck += loPayment.ProjectedAmount
                            Case HowPaid.MoneyOrder
                                liColumnIndex = 10   'Money order
                                lcByCheck += loPayment.ProjectedAmount
                            Case HowPaid.Other
                                liColumnIndex = 11   'Other
                                lcByCheck += loPayment.ProjectedAmount
                        End Select
                End Select
                ' Only the row's method column shows the amount. MakePayments and
                ' PayWithCreditCard read it back from this cell with Convert.ToDecimal.
                .SubItems(liColumnIndex).Text = MoneyFormat(loPayment.ProjectedAmount, False, 2, False)
                ' The payment key in Tag is how every handler finds the row's payment again.
                .Tag = loPayment.Key
            End With
            Me.lvwPayments.Items.Add(loListViewItem)

            ' The index recorded is the row just added, which is the last one in the list.
            Select Case loListViewItem.Checked
                Case True
                    Me.miPreCheckedIndexes.Add(Me.lvwPayments.Items.Count - 1)
                Case False
                    ' Rows remembered from a previous cancelled session get back their check
                    ' number, memo and card, and are checked again. mbLoadingForm is still True,
                    ' so no dialogs open. loPayment is the payments list's own entry, so the
                    ' restored values stay in the list.
                    If loUserCheckedItems.Exists(loPayment.ProjGroup, loPayment.ObjectKey) Then
                        loUserCheckedItem = loUserCheckedItems.ItemByObjectKey(loPayment.ObjectKey)
                        loPayment.CheckNumber = loUserCheckedItem.CheckNumber
                        loPayment.CheckMemo = loUserCheckedItem.CheckMemo
                        loPayment.CreditCardUsedForPayment = loUserCheckedItem.CreditCardKey
                        loListViewItem.Checked = True
                    End If
            End Select
            loListViewItem = Nothing
            ' These appends happen once per row, after the row is added, so array index and row
            ' index stay in step.
            loTempColumnList.AddIntegerToArray(Me.miPatternType, loPayment.TypeOfPattern)
            loTempColumnList.AddIntegerToArray(Me.miColumnIndex, liColumnIndex)
        Next
        Me.lvwPayments.EndUpdate()
        ' Remembered items are cleared once they have been reapplied. They last only one session
        ' unless RememberCheckedItems saves them again.
        loUserCheckedItems.Clear()
        loUserCheckedItems.Save()
        loUserCheckedItems = Nothing
        txtBillPayingDate.BackColor = Me.lvwPayments.BackColor
        Me.maTransactionDate = Convert.ToDateTime(txtBillPayingDate.Text)
        Me.DisplayValue(Me.txtAvailable, Me.mcTotalAvailable)
        ' Remaining is worked out here as Available minus Outgo. BillsPaidOK reads its sign from
        ' this text box.
        Me.DisplayValue(Me.txtRemaining, Me.mcTotalAvailable - Me.mcOutgo)
        Me.DisplayValue(Me.txtBySetAside, lcBySetAside)
        Me.DisplayValue(Me.txtByAuto, lcAutoDeduction)
        Me.DisplayValue(Me.txtByOnline, lcOnline)
        Me.DisplayValue(Me.txtByCheck, lcByCheck)
        ' Computed after all rows are read. It is the amount of the single Add entry that
        ' BillsPaidOK posts to the register.
        Me.mcNonCheckRegisterEntry = lcBySetAside + lcAutoDeduction + lcOnline + lcByCheck
    End Sub

    ''' <summary>
    ''' Funds the current payment's ledger and then pays out of it. It uses moPayment, which the
    ''' caller must set. It reads the cushion ledger and the payment's ledger, both found by parent
    ''' key, and writes them back. It optionally posts a payment to a card and adds a register
    ''' withdrawal for the non-card methods.
    ''' </summary>
    Private Sub MakePayments(ByVal Lvi As ListViewItem, Optional ByVal ACreditCard As Boolean = False, _
        Optional ByVal InternalItem As Boolean = False, Optional ByVal LinkKey As String = "", _
        Optional ByVal LinkType As LedgerType = LedgerType.Cushion, Optional ByVal LinkName As String = "")
        Dim liCushionLedgerIndex As Integer = Me.moLedgers.IndexOfParent(strCUSHION_KEY)
        Dim loCushionLedger As C_Ledger = Me.moLedgers.Item(liCushionLedgerIndex)
        Dim lsPaymentKey As String = Me.moPayment.ObjectKey
        Dim liLedgerIndex As Integer = Me.moLedgers.IndexOfParent(lsPaymentKey)
        Dim loLedger As C_Ledger = Me.moLedgers.Item(liLedgerIndex)
        Dim lsAccountName As String = New C_Ledger_Parent_Name(Lvi, loLedger.ParentKey).ParentNameByProjectionGroup
        Dim liColumn As Integer = Me.miColumnIndex(Lvi.Index)
        ' The amount comes from the row's method column, the same value that ListPayments
        ' formatted into it.
        Dim lcAmount As Decimal = Convert.ToDecimal(Lvi.SubItems(liColumn).Text)
        Dim lcBillPayingAmount As Decimal
        Dim lsMemo As String = String.Empty
        Dim loTransactions As C_Ledgers_Transaction

        ' Internal items are set-aside moves. Bill payments are funded from the cushion and also
        ' paid out to a register.
        If InternalItem = True Then
            lsMemo = "Fund ledger"
        Else
            lsMemo = "Fund bill payment"
        End If

        Dim liLedgerIndex2 As Integer = 0
        Dim loLedger2 As C_Ledger = Nothing
        Select Case InternalItem
            Case True
                lcBillPayingAmount = lcAmount
            Case False
                ' Only the shortfall is funded. With an amount of 100 and a ledger balance of 30,
                ' 70 is needed. If the balance is 100 or more, the value is zero or negative and
                ' no funding is posted.
                lcBillPayingAmount = lcAmount - loLedger.CurrentBalance
                ' A linked special-focus or savings ledger pays first, but only when it has a
                ' positive balance.
                If lcBillPayingAmount > 0 AndAlso LinkKey.Length > 0 Then
                    'Use funds from the l & s first
                    liLedgerIndex2 = Me.moLedgers.IndexOfParent(LinkKey)
                    loLedger2 = Me.moLedgers.Item(liLedgerIndex2)
                    If loLedger2.CurrentBalance > 0 Then
                        Dim lcLsAmount As Decimal = 0
                        Dim loTransaction As C_Ledgers_Transaction
                        Dim loTransactionCushion As C_Ledgers_Transaction
                        ' The linked ledger gives the smaller of the shortfall and its balance.
                        ' With a 70 shortfall and a balance of 50, 50 comes from it and 20 is left
                        ' for the cushion. With a balance of 90, all 70 comes from it and 0 is
                        ' left.
                        If lcBillPayingAmount - loLedger2.CurrentBalance < 0 Then
                            lcLsAmount = lcBillPayingAmount
                            lcBillPayingAmount = 0
                        Else
                            lcLsAmount = loLedger2.CurrentBalance
                            lcBillPayingAmount -= lcLsAmount
                        End If

                        loTransaction = New C_Ledgers_Transaction
                        loTransaction.Amount = lcLsAmount
                        loTransaction.Description = "Move to " & lsAccountName
                        loTransaction.Memo = lsMemo
                        loTransaction.TransactionDate = Me.maTransactionDate
                        loTransaction.TransType = LedgerTransType.Withdraw

                        loTransactionCushion = New C_Ledgers_Transaction
                        loTransactionCushion.Amount = lcLsAmount
                        loTransactionCushion.Description = "From " & LinkName
                        loTransactionCushion.Memo = lsMemo
                        loTransactionCushion.TransactionDate = Me.maTransactionDate
                        loTransactionCushion.TransType = LedgerTransType.Add

                        ' The amount is withdrawn from the linked ledger and added to the
                        ' payment's ledger, both dated on the bill-paying date.
                        loLedger2.AddTransaction(loTransaction)
                        loLedger.AddTransaction(loTransactionCushion)
                    End If
                End If
        End Select
        ' Whatever is still short moves from the cushion ledger into the payment's ledger.
        ' Internal items always move their full amount this way.
        If lcBillPayingAmount > 0 Then
            Dim loTransaction As C_Ledgers_Transaction

            loTransaction = New C_Ledgers_Transaction
            loTransaction.Amount = lcBillPayingAmount
            loTransaction.Description = "Move to " & lsAccountName
            loTransaction.Memo = lsMemo
            loTransaction.TransactionDate = Me.maTransactionDate
            loTransaction.TransType = LedgerTransType.Withdraw

            loTransactions = New C_Ledgers_Transaction
            loTransactions.Amount = lcBillPayingAmount
            loTransactions.Description = "From " & strCUSHION
            loTransactions.Memo = lsMemo
            loTransactions.TransactionDate = Me.maTransactionDate
            loTransactions.TransType = LedgerTransType.Add

            loCushionLedger.AddTransaction(loTransaction)
            loLedger.AddTransaction(loTransactions)
        End If

        ' The payout is the full row amount, dated on the due date, whatever the ledger balance
        ' was. The description names the check register for column 9 and the transaction register
        ' otherwise.
        If InternalItem = False Then
            'Now all of the funding is completed, withdraw the amount from the fund ledger
            Dim lsDescription As String = "To "
            Select Case Me.miColumnIndex(Lvi.Index)
                Case 9  'HowPaid.Check
                    lsDescription &= "check"
                Case Else
                    lsDescription &= "transaction"
            End Select
            lsDescription &= " register"
            Dim loEntry As New C_Ledgers_Transaction
            With loEntry
                .Amount = lcAmount
                .Description = lsDescription
                Select Case Me.moPayment.TypeOfPattern
                    Case PatternType.Unpredictable
                        .Memo = "Pay " & Me.moPayment.Name
                    Case Else
                        .Memo = "Make payment"
                End Select
                .TransactionDate = Me.moPayment.DueDate
                .TransType = LedgerTransType.Withdraw
            End With

            loLedger.AddTransaction(loEntry)
        End If
        ' The changed ledgers are written back by index. The linked ledger is written back only if
        ' it was looked up.
        Me.moLedgers.Item(liCushionLedgerIndex) = loCushionLedger
        Me.moLedgers.Item(liLedgerIndex) = loLedger
        If loLedger2 IsNot Nothing Then
            Me.moLedgers.Item(liLedgerIndex2) = loLedger2
        End If
        ' A card-payment row posts a negative Payment to the card whose key is the payment's
        ' ObjectKey and marks that card paid for the due date.
        If ACreditCard = True Then
            'register entries
            Dim loCreditCardEntry As New C_Credit_Cards_Transaction
            With loCreditCardEntry
                .Amount = -lcAmount
                .Description = "Payment"
                .OutgoCategoryKey = Me.moPayment.OutgoCategoryKey
                .TransactionDate = Me.moPayment.DueDate
                .TransType = LedgerTransType.Payment
            End With
            Me.moCreditCard = Me.moCreditCards.ItemByKey(lsPaymentKey)
            Me.moCreditCard.AddTransaction(loCreditCardEntry, True)
            Me.moCreditCard.MarkAsPaid(Me.moPayment.DueDate, lcAmount, Me.moPayment.DueDate)
        End If
        ' Non-internal rows paid by automatic deduction, online, check, money order or other get a
        ' register withdrawal. Check rows carry the number entered in the check dialog.
        If InternalItem = False Then
            Select Case Me.miColumnIndex(Lvi.Index)
                Case 5, 7, 9, 10, 11  '5 = auto deduction, 7 = online, 9 = check, 10 = money order, 11 = other
                    Dim loNonCheckEntry As New C_Transaction_Register_Entry
                    With loNonCheckEntry
                        .Amount = lcAmount
                        .CheckNumber = Me.moPayment.CheckNumber
                        .Description = lsAccountName
                        Select Case Me.moPayment.TypeOfPattern
                            Case PatternType.Unpredictable
                                .Memo = Me.moPayment.Name
                            Case Else
                                .Memo = Me.moPayment.CheckMemo
                        End Select
                        .EntryDate = Me.moPayment.DueDate
                        .TransType = LedgerTransType.Withdraw
                    End With
                    Me.moNonCheckEntries.Add(loNonCheckEntry)
                Case 6, 8  '6 = auto creditcard, 8 = CreditCard
                    'Do nothing, account registers are handled in the credit card section 
                    'over in PayWithCreditCard
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Charges the row amount to the card chosen for the payment, then moves up to that amount from
    ''' the payment's fund ledger to the card's ledger. It does not use the cushion, and only what
    ''' the fund ledger holds is moved.
    ''' </summary>
    Private Sub PayWithCreditCard(ByVal Lvi As ListViewItem)
        Dim loLedgers As C_Ledger
        Dim lcBalance, lcCardAmount As Decimal
        Dim lsPaymentKey As String
        Dim lsMemo As String
        Dim loCreditCardEntry As C_Credit_Cards_Transaction
        Dim liLedgerIndex As Integer
        Dim liColumn As Integer

        Me.moPayment = Me.moPayments.ItemByKey(Lvi.Tag.ToString)
        liColumn = Me.miColumnIndex(Lvi.Index)
        ' The amount is parsed from the row's method cell, column 6 or 8.
        lcCardAmount = Convert.ToDecimal(Lvi.SubItems(liColumn).Text)
        loCreditCardEntry = New C_Credit_Cards_Transaction
        With loCreditCardEntry
            .Amount = lcCardAmount
            .Description = "Paid " & Me.moPayment.Name
            .TransactionDate = Me.moPayment.DueDate
            .OutgoCategoryKey = Me.moPayment.OutgoCategoryKey
            .TransType = LedgerTransType.Charge
        End With
        ' For rows that never opened the card dialog, such as automatic card rows, the card key
        ' must already be on the payment.
        Me.moCreditCard = Me.moCreditCards.ItemByKey(Me.moPayment.CreditCardUsedForPayment)
        Me.moCreditCard.AddTransaction(loCreditCardEntry, True)

        lsPaymentKey = Me.moPayment.ObjectKey
        liLedgerIndex = Me.moLedgers.IndexOfParent(lsPaymentKey)
        loLedgers = Me.moLedgers.Item(liLedgerIndex)
        lcBalance = loLedgers.CurrentBalance
        ' With no positive balance, only the card charge is posted and no ledger money moves.
        If lcBalance > 0 Then
            ' Caps the move at the card amount. With a balance of 150 and an amount of 100, 100
            ' moves. With a balance of 40, 40 moves.
            If lcBalance - lcCardAmount > 0 Then
                lcBalance = lcCardAmount
            End If
            ' The card ledger is found by the card key as its parent, as the fund ledger is by the
            ' payment key.
            Dim liCardLedgerIndex As Integer = Me.moLedgers.IndexOfParent(Me.moPayment.CreditCardUsedForPayment)
            Dim loCardLedger As C_Ledger = Me.moLedgers.Item(liCardLedgerIndex)
            Dim loFund As C_Ledgers_Transaction
            lsMemo = "To " & Me.moCreditCard.CardName
            loFund = New C_Ledgers_Transaction
            With loFund
                .Amount = lcBalance
                .Description = lsMemo
                .Memo = "Payment made with credit card"
                .TransactionDate = Me.moPayment.DueDate
                .TransType = LedgerTransType.Withdraw
            End With
            Dim loCard As New C_Ledgers_Transaction
            With loCard
                .Amount = lcBalance
                .Description = "From " & Lvi.SubItems(1).Text
                .Memo = "Made bill payment"
                .TransactionDate = Me.moPayment.DueDate
                .TransType = LedgerTransType.Add
            End With
            ' The fund ledger withdrawal and the card ledger addition use the same amount and due
            ' date, and both ledgers are written back by index.
            loLedgers.AddTransaction(loFund)
            Me.moLedgers.Item(liLedgerIndex) = loLedgers
            loCardLedger.AddTransaction(loCard)
            Me.moLedgers.Item(liCardLedgerIndex) = loCardLedger
        End If
    End Sub

    ''' <summary>
    ''' Collects the rows the user checked by hand, with their check number, memo and card, and asks
    ''' whether to keep them for the next session. Yes replaces the stored set, No drops them, and
    ''' Cancel sets mbCancelled and returns.
    ''' </summary>
    Private Sub RememberCheckedItems()
        Dim loUserCheckedItem As C_UserCheckedItem = Nothing
        Dim loUserCheckedItems As C_UserCheckedItems

        Me.moUserCheckedItems.Clear()
        For Each loLVI As ListViewItem In Me.lvwPayments.Items
            ' Locked pre-checked rows are skipped, because ListPayments checks them again on its
            ' own.
            If Me.miPreCheckedIndexes.Contains(loLVI.Index) = False AndAlso loLVI.Checked = True Then
                loUserCheckedItem = New C_UserCheckedItem
                loUserCheckedItem.ProjectionGrp = Convert.ToInt32(loLVI.Group.Name)
                Me.moPayment = Me.moPayments.ItemByKey(loLVI.Tag.ToString)
                loUserCheckedItem.ObjectKey = Me.moPayment.ObjectKey
                loUserCheckedItem.CheckNumber = Me.moPayment.CheckNumber
                loUserCheckedItem.CheckMemo = Me.moPayment.CheckMemo
                loUserCheckedItem.CreditCardKey = Me.moPayment.CreditCardUsedForPayment
                Me.moUserCheckedItems.Add(loUserCheckedItem)
                Me.moPayment = Nothing
            End If
        Next
        ' With no hand-checked rows there is no prompt, and the store stays as ListPayments left
        ' it, already cleared.
        If Me.moUserCheckedItems.Count > 0 Then
            Select Case MessageBox.Show("Remember the " & Me.moUserCheckedItems.Count.ToString & " items that you have checked?", _
                "Pay Bills", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)
                Case Windows.Forms.DialogResult.Yes
                    loUserCheckedItems = New C_UserCheckedItems(gtApp_User_Checked_Items_Path)
                    loUserCheckedItems.Clear()
                    For Each loUserCheckedItem In Me.moUserCheckedItems
                        loUserCheckedItems.Add(loUserCheckedItem)
                    Next
                    loUserCheckedItems.Save()
                    loUserCheckedItems = Nothing
                ' No clears only the in-memory list. The stored file was already cleared during
                ' loading.
                Case Windows.Forms.DialogResult.No
                    Me.moUserCheckedItems.Clear()
                ' Cancel leaves the form open through FormClosing, with all checks unchanged.
                Case Windows.Forms.DialogResult.Cancel
                    mbCancelled = True
                    Me.lvwPayments.Focus()
                    Exit Sub
            End Select
        End If
        loUserCheckedItem = Nothing
    End Sub

    ''' <summary>
    ''' OK is enabled only when the list has at least one row and every row is checked. An empty
    ''' list keeps it disabled.
    ''' </summary>
    Private Sub SetDoneButton()
        If Me.lvwPayments.Items.Count > 0 AndAlso Me.lvwPayments.CheckedItems.Count = Me.lvwPayments.Items.Count Then
            Me.btnOK.Enabled = True
        Else
            Me.btnOK.Enabled = False
        End If
    End Sub
#End Region
End Class
