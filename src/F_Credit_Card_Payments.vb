Public Class F_Credit_Card_Payments

#Region "Constructors and Control Event Handlers"

    ' ************************************************************************************************
    ' Constructors and Control Event Handlers
    ' ************************************************************************************************
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub 'New

#End Region 'Constructors and Control Event Handlers

#Region "Event Handlers"

    ' ************************************************************************************************
    ' Event Handlers
    ' ************************************************************************************************
    Private Sub F_Credit_Card_List_All_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The pay-bills list lives only while this dialog is open. It is emptied and written back
        ' on close, and only when it holds items, so an empty file is not rewritten.
        If moPBCCS.Count > 0 Then

            moPBCCS.Clear()
            moPBCCS.Save()

        End If

    End Sub

    Private Sub F_List_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview is set on the form, so Escape closes it even while the list view has focus.
        If e.KeyCode = Keys.Escape Then Me.Close()

    End Sub

    Private Sub F_List_Credit_Cards_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The list must be filled before ConfigureButtons, which reads the selected row and the
        ' item count.
        Call Me.ListCreditCards()
        Call Me.ConfigureButtons()

        ' With nothing in the pay-bills list there is nothing for the checklist to show, so its
        ' icon is hidden.
        If moPBCCS.Count > 0 Then
            moPBCCS.Sort()
        Else
            Me.picChecklist.Visible = False
        End If

    End Sub

    Private Sub F_List_Credit_Card_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' Cleared once the dialog is visible, so InfoChanged reports only changes the user makes
        ' after opening.
        Me.mbInfoChanged = False

    End Sub

    Private Sub btnPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPayments.Click

        Dim FCCPS As New F_Credit_Card_Payment_Schedule

        With FCCPS
            ' A selected row is required. ConfigureButtons enables this button only when a row is
            ' selected and that row is not amortized. The Tag holds the card key.
            .Key = Me.lvwCards.SelectedItems(0).Tag.ToString
            ' Subitem indexes follow the designer column order: 4 Pymt Due, 5 New Bal, 7 New Chgs,
            ' 10 Unbal Amt.
            .txtPaymentDue.Text = Me.lvwCards.SelectedItems(0).SubItems(4).Text
            .StatementBalance = M_Common.DecimalFromText(Me.lvwCards.SelectedItems(0).SubItems(5).Text)
            .NewActivity = M_Common.DecimalFromText(Me.lvwCards.SelectedItems(0).SubItems(7).Text)
            .Uncovered = M_Common.DecimalFromText(Me.lvwCards.SelectedItems(0).SubItems(10).Text)
            .ShowDialog()
            If .ChangesMade Then
                Me.mbInfoChanged = True
                ' The list is rebuilt, and ListCreditCards reselects the same row index.
                Me.ListCreditCards()
            End If
        End With
        FCCPS.Dispose()

        Me.lvwCards.Focus()

        Call Me.ConfigureButtons()
        ' moCF must have been set through CallingForm before any payment change, or this call
        ' fails.
        Me.moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")

    End Sub

    Private Sub lvwCards_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCards.MouseDoubleClick
        ' PerformClick goes through the button, so a disabled Payments button (amortized card)
        ' ignores the double-click.
        If Me.lvwCards.SelectedItems.Count > 0 Then
            Me.btnPayments.PerformClick()
        End If
    End Sub

    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCards.SelectedIndexChanged

        Call Me.ConfigureButtons()

    End Sub

    Private Sub picChecklist_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picChecklist.Click

        Dim AUTO_PAY As Boolean = True

        Dim FCCCP As New F_Credit_Card_Charged_Payments
        Dim l_tlvwItem As ListViewItem

        For Each l_tPBCC As C_Pay_Bills_Credit_Card In moPBCCS.Items

            l_tlvwItem = New ListViewItem
            With l_tlvwItem
                .SubItems(0).Text = l_tPBCC.CardName
                .SubItems.Add(l_tPBCC.BillName)
                .SubItems.Add(l_tPBCC.DueDate.ToShortDateString)

                Select Case l_tPBCC.AutoPayment
                    ' Compares the Boolean against True. Any other value leaves a blank cell
                    ' rather than an empty one.
                    Case AUTO_PAY
                        .SubItems.Add("Yes")
                    Case Else
                        .SubItems.Add(" ")
                End Select

                .SubItems.Add(M_Common.MoneyFormat(l_tPBCC.Amount, True, 2, False))

            End With

            FCCCP.lvwCards.Items.Add(l_tlvwItem)

        Next

        ' Shown modeless and owned by this dialog, so it stays above it. Its rows are a snapshot
        ' and are not refreshed if payments change later.
        FCCCP.Show(CType(Me, IWin32Window))

    End Sub

    Private Sub picClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picClear.Click

        ' *************************************************************************************************
        ' [Event handler called when picClear is clicked.]
        ' *************************************************************************************************

        Call Me.ClearPayments()

    End Sub

    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click

        ' ******************************************************************************************
        ' [Event handler called when the picPrint is clicked.]
        ' ******************************************************************************************

        Dim lsHeading As String

        ' Get print parameters from user.
        ' ********************************************************************************************
        Dim ltSB As New C_StringBuilder
        ' Two-line heading: a title, then the print time and date.
        ltSB.AppendString("All Credit Cards")
        ltSB.AppendString(vbNewLine)
        ltSB.AppendString("Printed: ")
        ltSB.AppendString(Now.ToShortTimeString)
        ltSB.AppendString(" ")
        ltSB.AppendString(Now.ToShortDateString)
        lsHeading = ltSB.FullText

        ' A False result means the user cancelled, so nothing is printed.
        If M_Common.GetPrintParameters(CType(Me, Form), lsHeading, True) = False Then
            Me.lvwCards.Focus()
            Exit Sub
        End If

        ' Populate print source with list from listview
        ' *********************************************************************************************
        Dim l_tCTLTLB As New C_ConvertListviewToListbox(lvwCards, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        Dim moPSCreditCards As New C_Print_Source(l_tCTLTLB(False))
        l_tCTLTLB = Nothing

        With moPSCreditCards
            .HeaderText = lsHeading
            .CenterHeaderText = LocalINIValues.PrintCenterHeading
            .FooterText = gtPreparedWith
        End With

        ' Use print source to print data.
        ' *********************************************************************************************
        Dim objFPW As New F_Print_Window

        With objFPW
            .DocumentName = lsHeading
            .Go(CType(moPSCreditCards, C_Print_Source), CType(Me, Form))
        End With

        Me.lvwCards.Focus()

    End Sub

#End Region 'Event Handlers

#Region "Method Setters"

    ' ************************************************************************************************
    ' Method Setters
    ' ************************************************************************************************
    Public WriteOnly Property BillStartDate() As Date
        Set(ByVal value As Date)
            ' This is the cutoff for deleting scheduled payments and is shown in the confirmation
            ' text, so it must be set before the dialog is shown.
            Me.maBillStartDate = value
        End Set
    End Property

    ''' <summary>
    ''' Required before any payment change or clear, since both refresh the main window through
    ''' moCF.
    ''' </summary>
    Public WriteOnly Property CallingForm() As F_MDIMain
        Set(ByVal value As F_MDIMain)
            Me.moCF = value
        End Set
    End Property

    ''' <summary>
    ''' Used only on the first fill, to preselect this card's row.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal Value As String)
            Me.mtCreditCardKey = Value
        End Set
    End Property

#End Region 'Method Setters

#Region "Method Getters"

    ' ************************************************************************************************
    ' Method Getters
    ' ************************************************************************************************
    Public ReadOnly Property InfoChanged() As Boolean
        Get
            Return Me.mbInfoChanged
        End Get
    End Property

#End Region 'Method Getters

#Region "Methods"

    ' ************************************************************************************************
    ' Methods
    ' ************************************************************************************************
    Private Sub ClearPayments()

        ' *************************************************************************************************
        ' [Clear payments from selected credit card.]
        ' *************************************************************************************************

        Dim tsbTemp As New C_StringBuilder
        tsbTemp.AppendString("All payments scheduled to be paid on")
        tsbTemp.AppendString(vbNewLine)
        tsbTemp.AppendString("or after ")
        tsbTemp.AppendString(Me.maBillStartDate.ToShortDateString)
        tsbTemp.AppendString(" will be deleted")
        ' Nothing is changed unless the user confirms.
        If M_Common.UserIsSerious(CType(Me, Form), tsbTemp.FullText, "Serious?", True, True) = False Then
            Me.lvwCards.Focus()
            Exit Sub
        End If
        tsbTemp = Nothing

        ' Get index of card in credit card file.
        ' *********************************************************************************************
        Dim lCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        ' picClear is enabled only with a selected row whose Sched Pymts column is nonzero.
        Dim lnIndex As Integer = lCreditCards.IndexOf(Me.lvwCards.SelectedItems(0).Tag.ToString)
        Dim ltCreditCard As C_Credit_Card = lCreditCards.Item(lnIndex)

        ltCreditCard.RemoveAllPaymentsAfter(Me.maBillStartDate)
        ' Once payments are removed, the card is no longer treated as amortized. It shows a
        ' computed unbalanced amount again, and the Payments button becomes available.
        ltCreditCard.Amortized = False
        lCreditCards.Item(lnIndex) = ltCreditCard
        ' The whole card file is rewritten, then the list and the main window's Allowance panel
        ' are refreshed.
        lCreditCards.Save()
        ltCreditCard = Nothing
        Me.mbInfoChanged = True
        Call Me.ListCreditCards()
        Me.lvwCards.Focus()
        Call Me.ConfigureButtons()
        Call Me.moCF.ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
        Me.lvwCards.Focus()

    End Sub

    Private Sub ConfigureButtons()

        ' *************************************************************************************************
        ' Configure the buttons based on the state of the grid.
        ' *************************************************************************************************

        If Me.lvwCards.SelectedItems.Count > 0 Then

            ' This depends on the exact text written in ListCreditCards for amortized cards.
            ' Changing either string breaks the check.
            Dim lbAmortized As Boolean = (Me.lvwCards.SelectedItems(0).SubItems(10).Text = "(Amortized)")
            If lbAmortized Then
                If lbAmortized = True Then
                    Me.btnPayments.Enabled = False
                End If
            Else
                Me.btnPayments.Enabled = True
            End If

            ' Column 9 is Sched Pymts. With nothing scheduled there is nothing to delete.
            If M_Common.DecimalFromText(Me.lvwCards.SelectedItems(0).SubItems(9).Text) = 0 Then
                Me.picClear.Enabled = False
            Else
                Me.picClear.Enabled = True
            End If

        Else
            Me.btnPayments.Enabled = False
            Me.picClear.Enabled = False
        End If

        If Me.lvwCards.Items.Count > 0 Then
            Me.picPrint.Enabled = True
        Else
            Me.picPrint.Enabled = False
        End If

    End Sub

    Private Sub ListCreditCards()

        ' ****************************************************************************************************
        ' List credit cards for the period that ends on the date supplied.
        ' ****************************************************************************************************

        Dim AMORTIZED As Boolean = True

        Dim lPeriodEnd = (New C_DateMethods)(Me.maBillStartDate)
        Dim lCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim ltStatement As New C_Credit_Cards_Statement
        Dim lSpecialFocuses As New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path)
        Dim ltSpecialFocus As C_Special_Focus = Nothing
        Dim lSavings As New C_Savings(M_Common.gtApp_Savings_Path)
        Dim ltSaving As C_Saving = Nothing
        Dim ldPreviousBalance As Decimal = 0
        Dim ldPaymentsMade As Decimal = 0
        Dim ldScheduledPayments As Decimal = 0
        Dim ldTotalUnmatched As Decimal = 0
        Dim ldPastDuePayments As Decimal = 0
        Dim lnIndex As Integer = -1
        Try
            ' SelectedIndices(0) throws when nothing is selected, leaving -1 to mark the first
            ' fill.
            lnIndex = Me.lvwCards.SelectedIndices(0)
        Catch ex As Exception
            ' Do nothing.
        End Try
        Dim ldNewCharges As Decimal = 0
        Dim ldRefunds As Decimal = 0
        Dim ldRefundsNextStmt As Decimal = 0
        Dim ldInadvancePayments As Decimal = 0

        ' Paired with EndUpdate so the list is not redrawn for each row.
        Me.lvwCards.BeginUpdate()
        Me.lvwCards.Items.Clear()

        Dim lListview As New C_Listview

        ' Populate listview with credit cards.
        For Each ltCreditCard As C_Credit_Card In lCreditCards.Items

            ' Only add the active cards.
            If Not ltCreditCard.Active Then
                Continue For
            End If

            ' Initialize the values.
            ldPreviousBalance = 0
            ldPaymentsMade = 0

            ' Get the new activity later on because we have to check for advance payments.
            Dim lcNewActivity As C_Credit_Cards_New_Activity = ltCreditCard.NewActivityAmount
            ' Get the amount of current payments amount.
            ldScheduledPayments = ltCreditCard.ScheduledPaymentsAmount

            Dim llvwItem As New ListViewItem
            ' Needed so the red ForeColor set on the single unbalanced cell takes effect.
            llvwItem.UseItemStyleForSubItems = False
            With llvwItem
                .SubItems(0).Text = ltCreditCard.CardName
                .SubItems.Add(ltCreditCard.StatementClosingDay.ToString)
                .SubItems.Add(ltCreditCard.PaymentDueDay.ToString)
                ' Four placeholders for columns 3 to 6 (Stmt Issued, Pymt Due, New Bal, Paid). The
                ' statement branch overwrites them by index, and later Adds land at column 7
                ' onward.
                .SubItems.Add(" ")
                .SubItems.Add(" ")
                .SubItems.Add(" ")
                .SubItems.Add(" ")

                ' Get any new charges.
                ldNewCharges = lcNewActivity.NewCharges

                ' Get any recent refunds, those that occurred since the last statement.
                ldRefunds = lcNewActivity.RefundsLastStmt

                ' Get refunds after the last statement.
                ldRefundsNextStmt = lcNewActivity.RefundsNextStmt

                If ltCreditCard.HasStatement Then
                    ltStatement = ltCreditCard.LastStatement
                    If ltStatement.HasBeenPaid Then

                        ' Check if the balance got paid.
                        ldInadvancePayments = ltStatement.NewBalance - ltCreditCard.PaymentsMade(ltStatement.ClosingDate) - ldRefunds

                        ' Example: NewBalance 500, payments since closing 300 and refunds 50 give
                        ' 150, which is added to new charges. A negative result is left alone.
                        If ldInadvancePayments > 0 Then
                            ' If payments were made after the bill was paid, then those payments were based
                            ' on payment amounts before those charges are made. So, add those excess payments
                            ' to the new charges.
                            ldNewCharges += ldInadvancePayments
                        ElseIf ldInadvancePayments < 0 Then
                            ' Possible error in making payments, payments were more than actual amount
                            ' or unrecognized refunds posted.
                            ' We'll handle it on the account register.
                        Else
                            ' Best case scenario.
                        End If

                        ' Reset those values for accurate calculation later.
                        ldRefunds = 0

                    Else
                        ' An unpaid statement fills columns 3 to 6 and feeds the previous balance
                        ' and payments into the unbalanced amount.
                        .SubItems(3).Text = ltStatement.ClosingDate.ToShortDateString
                        .SubItems(4).Text = ltStatement.PaymentDueDate.ToShortDateString
                        ldPreviousBalance = ltStatement.NewBalance
                        .SubItems(5).Text = M_Common.MoneyFormat(ldPreviousBalance, False, 2, True)
                        ldPaymentsMade = ltCreditCard.PaymentsMade(ltStatement.ClosingDate)
                        .SubItems(6).Text = M_Common.MoneyFormat(ldPaymentsMade, False, 2, True)
                    End If
                End If

                ' Add the new charges, refunds and scheduled payments.
                .SubItems.Add(M_Common.MoneyFormat(ldNewCharges, False, 2, True))
                ' Only next-statement refunds are displayed. Last-statement refunds enter only the
                ' unbalanced formula.
                .SubItems.Add(M_Common.MoneyFormat(ldRefundsNextStmt, False, 2, True))
                .SubItems.Add(M_Common.MoneyFormat(ldScheduledPayments, False, 2, True))

                ' If the bill has been amortized, then that's the only thing to display.
                If ltCreditCard.Amortized = AMORTIZED Then
                    ' Replaces the number in column 10, which ConfigureButtons matches by this
                    ' exact text.
                    .SubItems.Add("(Amortized)")
                Else
                    ' Get any amount of the balance that isn't covered by a scheduled payment.
                    ldTotalUnmatched = ldPreviousBalance - ldRefunds - ldPaymentsMade + (ldNewCharges - ldRefundsNextStmt) - ldScheduledPayments
                    ' Example: previous balance 500, refunds 20, paid 200, new charges 150, next
                    ' refunds 30, scheduled 300 gives 500 - 20 - 200 + 120 - 300 = 100 unbalanced.
                    If ldTotalUnmatched > 0 Then
                        ' Unmatched payments due.
                        .SubItems.Add(M_Common.MoneyFormat(ldTotalUnmatched, False, 2, False))

                    ElseIf ldTotalUnmatched < 0 Then
                        ' Credit is due (added to the credit card). 
                        ' Don't show negative payment due if there is no unpaid previous balance.
                        If ldPreviousBalance <= 0 Then
                            ' There is no need to show the calculated unmatched amount for no activity or only promotional credits.
                            .SubItems.Add(" ")
                        Else
                            .SubItems.Add(M_Common.MoneyFormat(ldTotalUnmatched, False, 2, True))
                        End If

                    Else
                        ' Nothing to show.
                        .SubItems.Add(" ")
                    End If
                End If

                ' Highlight an unbalanced or amortized amount.
                If ldTotalUnmatched <> 0 Or ltCreditCard.Amortized Then
                    ' At this point the last subitem is column 10, Unbal Amt.
                    llvwItem.SubItems(llvwItem.SubItems.Count - 1).ForeColor = Color.Red
                End If

                ' Add the ledger balance.
                If ltCreditCard.LedgerBalance <> 0 Then
                    ' A zero balance shows as blank.
                    .SubItems.Add(M_Common.MoneyFormat(ltCreditCard.LedgerBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                ' Add the linked ledger name and balance.
                Dim ldLinkedLedgerBalance As Decimal = 0
                ' Every branch adds exactly one subitem, so column 13 stays aligned with the
                ' Linked Bal header.
                If ltCreditCard.IsLinkedToALedger Then
                    Select Case ltCreditCard.LinkLedgerType

                        Case LedgerType.SpecialFocus
                            ltSpecialFocus = lSpecialFocuses.ItemByKey(ltCreditCard.LinkLedgerKey)
                            .SubItems.Add(ltSpecialFocus.GetNameWithStatus)
                            ldLinkedLedgerBalance = ltSpecialFocus.LedgerBalance
                            ltSpecialFocus = Nothing

                        Case LedgerType.Savings
                            ltSaving = lSavings.ItemByKey(ltCreditCard.LinkLedgerKey)
                            .SubItems.Add(ltSaving.GetNameWithStatus)
                            ldLinkedLedgerBalance = ltSaving.LedgerBalance
                            ltSaving = Nothing

                        Case Else
                            .SubItems.Add(" ")

                    End Select
                Else
                    .SubItems.Add(" ")
                End If

                ' Add the amount of the linked account balance used to pay this bill. 
                If ldLinkedLedgerBalance <> 0 Then
                    .SubItems.Add(M_Common.MoneyFormat(ldLinkedLedgerBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                ' The key in Tag is what the Payments, clear and reselect code look up. The row
                ' position is not used for that.
                .Tag = ltCreditCard.Key

            End With

            Me.lvwCards.Items.Add(llvwItem)

        Next

        ' Applied after all rows are added, since alternate shading depends on the final row
        ' order.
        lListview.SetListviewAltLines(Me.lvwCards, True, 2)
        Me.lvwCards.EndUpdate()

        ' If the key is not found, or the saved index is past the end after the list shrinks, the
        ' exception is swallowed and no row is selected.
        Try
            ' Check for first time selection.
            If lnIndex < 0 Then
                ' Check if a credit card has been selected.
                If Me.mtCreditCardKey.Length > 0 Then
                    lnIndex = lListview.FindInTag(Me.lvwCards, Me.mtCreditCardKey, False)
                    Me.lvwCards.Items(lnIndex).Selected = True
                End If
            Else
                ' Select the saved index that was here before.
                Me.lvwCards.Items(lnIndex).Selected = True
            End If
        Catch ex As Exception
            ' Do nothing
        End Try

    End Sub

#End Region 'Methods

#Region "Module Level Constants"

    ' ************************************************************************************************
    ' Module Level Constants
    ' ************************************************************************************************

#End Region 'Module Level Constants

#Region "Module Level Variables"

    ' ************************************************************************************************
    ' Module Level Variables
    ' ************************************************************************************************
    Private maBillStartDate As Date 'This is assigned the last day of the data register.
    Private mbInfoChanged As Boolean
    Private moCF As F_MDIMain
    ''' <summary>
    ''' Loaded when the form is constructed, and cleared when the form closes.
    ''' </summary>
    Private moPBCCS As New C_Pay_Bills_Credit_Cards(M_Common.gtApp_Pay_Bills_CC_Path)
    Private mtCreditCardKey As String = String.Empty

#End Region 'Module Level Variables

End Class
