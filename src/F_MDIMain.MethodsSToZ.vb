' Helpers for the main window: they rename the spending-money labels, keep the subtotal and expand
' menu checks paired, colour balance labels, open the modal edit dialogs, choose and slide out the
' visible panel, and write a zipped copy of the data folder. ShowCurrentPanel is the hub:
' SetSubtotal and ShowOptions call it, and it rebuilds the projection before it fills and raises
' the chosen panel. The budget collections are loaded from the global file paths each time a
' method needs them, rather than kept in memory between calls. Zipping with contact info stripped
' overwrites the live bill and credit card files, so ZipRestore must run afterwards on every path
' to put the originals back.
Imports System.IO
Imports Ionic.Zip

Partial Public Class F_MDIMain
    Inherits Form

    'Group Show/Hide

    'Width of Slider panels

    'Current panel tracking

    'Warning color forecolor variable

#Region " Static Labels"

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Change all the static labeling for spending money.
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Friend Sub SetSpendingMoneyName()
        ' --> This sub over-writes / changes the SPENDING MONEY everywhere 
        ' --> if the user defined name for SPENDING MONEY

        'default the SPENDING_MONEY value
        If LocalINIValues.SpendingMoneyName.Length > 0 Then
            ' A user-defined name from the local settings wins; an empty setting falls back to the
            ' built-in default.
            gtSpendingMoneyName = LocalINIValues.SpendingMoneyName
        Else
            gtSpendingMoneyName = strSPENDING_MONEY
        End If

        Dim lsFixedName As String
        ' Only the first character is upper-cased and the rest, plus the suffix, is lower-cased.
        ' For example, "ALLOWANCE" gives "A" + "allowance set asides" = "Allowance set asides".
        ' The other labels below get the name unchanged.
        lsFixedName = gtSpendingMoneyName.Substring(0, 1).ToUpper() + (gtSpendingMoneyName.Substring(1) + " set asides").ToLower
        'Main ui
        mnuProjection_Budget_Charts_SpendingMoney.Text = lsFixedName

        'Hub screen
        lblHubAccount_SpendingMoney.Text = gtSpendingMoneyName

        'Button bar
        tlpTooltip.SetToolTip(btnBudget_Allowance, gtSpendingMoneyName)

        'Items menu
        mnuProjection_Budget_Items_Allowance.Text = gtSpendingMoneyName

        'Allowance screen
        lblAllowance_Title.Text = gtSpendingMoneyName

    End Sub

#End Region

#Region "Common"


    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Set a subtotal option
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SetSubtotal(ByVal TheSubtotal As Subtotal,
                            Optional ByVal RepopulateProjection As Boolean = True)

        ' While mbIgnoreClick is set, the call does nothing at all: no menu change, no save and no
        ' repopulation.
        If Not mbIgnoreClick Then
            ' Each single category flips its Subtotal check and then sets its Expand check to the
            ' opposite of the new value, so the two items of a pair are never both checked. For
            ' example, Income subtotal unchecked becomes checked, and Income expand becomes
            ' unchecked.
            Select Case TheSubtotal
                Case F_MDIMain.Subtotal.Income
                    Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked
                    Me.mnuProjection_Spreadsheet_Expand_Income.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked
                Case F_MDIMain.Subtotal.Bills
                    Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked
                    Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked
                Case F_MDIMain.Subtotal.CreditCards
                    Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
                    Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked
                Case F_MDIMain.Subtotal.SpecialFocus
                    Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked
                    Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked

                Case F_MDIMain.Subtotal.Savings
                    Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked
                    Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = Not Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked

                ' CheckAll and UncheckAll set all five pairs at once instead of toggling, so
                ' repeating them leaves the menus as they are.
                Case F_MDIMain.Subtotal.CheckAll
                    Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = True
                    Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = True
                    Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = True
                    Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = True
                    Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = True

                    Me.mnuProjection_Spreadsheet_Expand_Income.Checked = False
                    Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = False
                    Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = False
                    Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = False
                    Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = False

                Case F_MDIMain.Subtotal.UncheckAll
                    Me.mnuProjection_Spreadsheet_Subtotal_Income.Checked = False
                    Me.mnuProjection_Spreadsheet_Subtotal_Bills.Checked = False
                    Me.mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = False
                    Me.mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = False
                    Me.mnuProjection_Spreadsheet_Subtotal_Saving.Checked = False

                    Me.mnuProjection_Spreadsheet_Expand_Income.Checked = True
                    Me.mnuProjection_Spreadsheet_Expand_Bills.Checked = True
                    Me.mnuProjection_Spreadsheet_Expand_CreditCards.Checked = True
                    Me.mnuProjection_Spreadsheet_Expand_SpecialFocus.Checked = True
                    Me.mnuProjection_Spreadsheet_Expand_Saving.Checked = True

            End Select

            ' The settings are saved even when the caller asks for no repopulation. An enum value
            ' not listed above changes no menu but is still saved and redrawn.
            SaveSubtotalSettings()

            If RepopulateProjection Then
                Me.lvwProjection_Projection.BeginUpdate()
                ' Repopulating shows the panel that was showing. BeginUpdate/EndUpdate hold
                ' back list view redraws while the projection is rebuilt.
                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance)
                ' Passing Allowance makes ShowCurrentPanel show the remembered panel, not the
                ' allowance page.
                Me.lvwProjection_Projection.EndUpdate()
            End If
        End If
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Set a balance color
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SetTotalColor(ByVal Balance As Decimal,
                              ByVal LBox As Label,
                              Optional ByVal Uncovered As Boolean = False)

        'this tells us to give the user a warning if the balance is not equal to
        '$0 - else nothing

        Const cSpecial As Boolean = True
        ' The label is reset to black first, so a balance that has gone back into range loses an
        ' earlier warning colour.
        LBox.ForeColor = Me.mrBlack
        ' In uncovered mode any non-zero balance gets the warning colour, because that amount
        ' should come out to zero. Otherwise only a negative balance does: -5 is flagged either
        ' way, and +5 is flagged only when Uncovered is True.
        Select Case Uncovered
            Case cSpecial
                If Balance <> 0 Then
                    LBox.ForeColor = Me.mrAmountWarningForecolor
                End If
            Case Else
                If Balance < 0 Then
                    LBox.ForeColor = Me.mrAmountWarningForecolor
                End If
        End Select
    End Sub

#End Region

#Region "Contacts Methods"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Start contacts
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SetupContact()
        ' The dialog opens at the contact currently selected in the main combo box; SelectedIndex
        ' is -1 when nothing is selected.
        Dim lForm As F_Contacts
        lForm = New F_Contacts
        lForm.ListIndex = Me.cmbContacts_Contacts.SelectedIndex
        ' C_GreyOutForm is built just before the modal call and C_ClearForm just after it.
        ' ShowDialog blocks until the dialog closes, so the pair brackets the whole modal session.
        ' The other dialog methods below use the same pattern.
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub
#End Region

#Region "Bills"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Edit the bill information
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ShowBillsInfo(ByVal BillKey As String)
        Dim lForm As F_Bill_Info
        lForm = New F_Bill_Info
        ' The key must be set before ShowDialog, because the dialog receives it only through this
        ' property.
        lForm.BillKey = BillKey
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub
#End Region

#Region "Credit Cards"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Edit the credit card information
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ShowCreditCardInfo(ByVal CreditCardKey As String)
        Dim lForm As F_Credit_Card_Company_Info
        lForm = New F_Credit_Card_Company_Info
        ' The card key is passed through a property before the dialog opens, as with bills.
        lForm.CreditCardKey = CreditCardKey
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub

#End Region

#Region "Panels"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Received who wants to show and which item is selected and shows the proper
    ''' item - The default is the Allowance Panel
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Friend Sub ShowCurrentPanel(Optional ByVal OverridePanel As M_Enums.ShownMainPanel = M_Enums.ShownMainPanel.Allowance,
                                Optional ByVal OutgoCategoryKey As String = "",
                                Optional ByVal BillKey As String = "")

        'Allows the linking of items
        'copies and controls
        'to be in sync
        Application.DoEvents()

        'Call the updater for the projection
        PopulateProjection()

        'Hide sliders
        HideSliders()

        ' The placeholder is replaced only in the Tools case, so that is the only branch that
        ' moves focus to a real control.
        Dim lThisContol As New Control
        Dim lThisPanel As M_Enums.ShownMainPanel
        ' Allowance, the default, means show the remembered panel. This method reads
        ' moCurrentPanel but never sets it.
        If OverridePanel = M_Enums.ShownMainPanel.Allowance Then
            lThisPanel = Me.moCurrentPanel
        Else
            lThisPanel = OverridePanel
        End If

        Select Case lThisPanel
            'Prepare screens
            Case M_Enums.ShownMainPanel.BalanceSheet
                Call PopulatePage_BalanceSheet()
                Me.pnlBalanceSheet.BringToFront()
            Case M_Enums.ShownMainPanel.Bills
                'they only slide out
                Call PopulatePage_Bills(OutgoCategoryKey)
                SlideOutSlider(Me.pnlBills)
            Case M_Enums.ShownMainPanel.Contacts
                'the contacts screen is universal for all passed screens
                Call PopulatePage_Contacts("", "")
                Me.pnlContacts.BringToFront()
            Case M_Enums.ShownMainPanel.CreditCards
                'they only slide out
                Call PopulatePage_CreditCards()
                SlideOutSlider(Me.pnlCreditCards)

            Case M_Enums.ShownMainPanel.DTIRatio
                Call PopulatePage_DTIRatio()
                Me.pnlDTIRatio.BringToFront()
            Case M_Enums.ShownMainPanel.HubAccount
                Call PopulatePage_HubAccount()
                'they only slide out
                SlideOutSlider(Me.pnlCheckingAccount)

            Case M_Enums.ShownMainPanel.Income
                'they only slide out
                Call PopulatePage_Income()
                SlideOutSlider(Me.pnlIncome)

            ' SpendingMoney shares the Allowance page. Allowance reaches this branch only when it
            ' is the remembered panel, because the check above replaces it with moCurrentPanel.
            Case M_Enums.ShownMainPanel.Allowance,
                 M_Enums.ShownMainPanel.SpendingMoney
                Call PopulatePage_Allowance()
                SlideOutSlider(Me.pnlAllowance)

            ' Projection needs no populate call of its own, because PopulateProjection has already
            ' run at the top of this method.
            Case M_Enums.ShownMainPanel.Projection
                Me.pnlLookAhead.BringToFront()
            Case M_Enums.ShownMainPanel.Saving
                'they only slide out
                Call PopulatePage_Saving()
                SlideOutSlider(Me.pnlSaving)
            Case M_Enums.ShownMainPanel.SpecialFocus
                'they only slide out
                Call PopulatePage_SpecialFocus()
                SlideOutSlider(Me.pnlSinkingFund)

            Case M_Enums.ShownMainPanel.Tools
                Call PopulatePage_Calculators()
                lThisContol = Me.lvwCalculators_Links
                Me.pnlCalculators.BringToFront()
            Case M_Enums.ShownMainPanel.Support
                Me.pnlSupport.BringToFront()
        End Select

        Try
            ' Any exception from setting focus is swallowed, so a failed focus never stops the
            ' panel from being shown.
            lThisContol.Focus()
        Catch ex As System.Exception
            'do nothing
        End Try

    End Sub

#End Region

#Region "File Methods"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Set a budget
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Friend Sub ShowDataSet(ByVal DSName As String,
                           ByVal DSCheckingAccount As String)
        'assign the global data set name
        gtCurrentDataSetName = DSName

        'Show the credit name
        Dim lsTemp As String = DSCheckingAccount.Trim

        ' The title is the fixed prefix plus the budget name. For example, "Home" with account "
        ' Checking " gives "... - Home (Checking)".
        Me.Text = "A Real Budget - " & DSName

        ' The account text is trimmed first, so an account made only of spaces adds no brackets.
        If lsTemp.Length > 0 Then
            Me.Text = Me.Text & " (" & lsTemp & ")"
        End If
    End Sub

#End Region

#Region "Ledgers"

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Set a ledgers information
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ShowLedgers(Optional ByVal RowKey As String = "")
        Dim lForm As F_Ledgers
        lForm = New F_Ledgers
        lForm.RowKey = RowKey
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub

#End Region

#Region "Printing"

    Private Sub ShowMonthlyDate(ByRef Calendar As MonthCalendar, ByRef TheListview As Windows.Forms.ListView, ByVal DateIndex As Integer)
        ' Only the first selected row is used, and its sub-item at DateIndex must hold text that
        ' Convert.ToDateTime can parse under the current culture.
        If TheListview.SelectedItems.Count > 0 Then
            'set the date
            Dim lDate As New C_DateMethods
            ' Calendar.SetDate selects that one day in the month calendar.
            Calendar.SetDate(Convert.ToDateTime(TheListview.SelectedItems(0).SubItems(DateIndex).Text))
        Else
            'has never been set - set to today
            Calendar.SetDate(Now)
        End If
    End Sub

#End Region

#Region "Options"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Show options
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ShowOptions()
        Dim lForm As F_Options
        lForm = New F_Options
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        ' The current panel is repainted only when the options dialog returns OK, so that changed
        ' settings show; Cancel leaves the screen as it is.
        If lForm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            ShowCurrentPanel()
        End If
        Dim loClearForm As New C_ClearForm(Me)
    End Sub
#End Region

#Region "Previous Credit Card Statements"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Edit the credit card Statement information
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ShowPreviousCCStatements(ByVal CreditCardKey As String)
        Dim lForm As F_Credit_Card_Statements
        lForm = New F_Credit_Card_Statements
        ' The card key is handed to the statements dialog before it opens.
        lForm.CreditCardKey = CreditCardKey
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub

#End Region

#Region "Sliders"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Bring a slider panel to the front and slide it out to its full width
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SlideOutSlider(ByRef Slider As Panel)
        ' The width grows in steps of 10: 1, 11, 21 and so on, stopping at the last step not
        ' greater than miSidePanelWidth. With a width of 95 the panel ends at 91. If
        ' miSidePanelWidth is below 1, the loop does not run and the width stays as it was.
        For liWidth As Integer = 1 To miSidePanelWidth Step 10
            Slider.Width = liWidth
        Next
        ' Raised once it has a width: under Mono a zero-width panel has no mapped window to raise.
        Slider.BringToFront()
    End Sub
#End Region

#Region "Spending Money"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Switch whether the allowance is shown
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SwitchAllowanceIncludeFlag()
        ' The spending-money file is read fresh. Only the entry at index 0 is used, so the file
        ' must hold at least one entry.
        Dim lSpendingMoneys As New C_Spending_Moneys(gtApp_Spending_Money_Path)
        Dim lSpendingMoney As C_Spending_Money = lSpendingMoneys(0)
        ' The Shown flag is inverted, written back to index 0 and saved at once, so the toggle is
        ' kept on disk without any separate save step.
        lSpendingMoney.Shown = Not lSpendingMoney.Shown
        lSpendingMoneys(0) = lSpendingMoney
        lSpendingMoneys.Save()
    End Sub
#End Region

#Region "Groups"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Switch the show/hide groups flag and menu text
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub SwitchShowHideGroups()
        ' The menu text names the action the next click will take: while groups are shown, it
        ' reads "Hide groups".
        Const cShow As Boolean = True
        mbShowGroups = Not mbShowGroups
        Select Case mbShowGroups
            Case cShow
                Me.mnuProjection_Spreadsheet_ShowGroups.Text = "Hide groups"
            Case Else
                Me.mnuProjection_Spreadsheet_ShowGroups.Text = "Show groups"
        End Select
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Toggle the groups and refresh the projection
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ToggleShowGroups()
        ' The flag is flipped before the projection is rebuilt, so PopulateProjection already sees
        ' the new setting.
        SwitchShowHideGroups()
        PopulateProjection()
    End Sub
#End Region

#Region "Projection"

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Update/set credit card balance
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub UpdateCreditCardBalance()
        ' Only the reminder label is changed here. It is shown when the reminder option is on and
        ' at least one card's expected payment does not match what is scheduled.
        Const cAdvanced As Boolean = True

        Dim lCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        ' One mismatched card is enough to set this flag; later cards cannot clear it.
        Dim lbNeedsAdjust As Boolean = False

        'credit cards
        For Each lCC As C_Credit_Card In lCreditCards.Items
            'is this a CC that could have a statement - has it been amortized
            If lCC.Active AndAlso Not lCC.Amortized Then
                Dim lStmtBalance As Decimal = 0
                Dim lStmtPayments As Decimal = 0

                Dim lNewActivities As C_Credit_Cards_New_Activity = lCC.NewActivityAmount
                Dim lScheduler As Decimal = lCC.ScheduledPaymentsAmount

                'NEW CHARGES
                Dim liNewCharges As Decimal = lNewActivities.NewCharges
                Dim ldRefundsLastStmt As Decimal = lNewActivities.RefundsLastStmt
                Dim ldRefundsNextStmt As Decimal = lNewActivities.RefundsNextStmt

                ' get the last statement info
                If lCC.HasStatement Then
                    ' If the last statement is paid, any balance left on it is folded into new
                    ' charges. If it is unpaid, its balance and the payments made since its
                    ' closing date are used directly.
                    Dim lLastStatement As C_Credit_Cards_Statement = lCC.LastStatement

                    'is the supposed last statement actually the last statement?
                    'basically make sure it hasn't been paid
                    If lLastStatement.HasBeenPaid Then
                        Dim ldBalance As Decimal

                        'new balance minus payments made minus refunds
                        ldBalance = lLastStatement.NewBalance - lCC.PaymentsMade(lLastStatement.ClosingDate) - ldRefundsLastStmt

                        'if a credit balance - ignore it, otherwise add it to the new activities
                        If ldBalance > 0 Then
                            liNewCharges += ldBalance
                        End If

                        'set the default last refund to 0
                        ldRefundsLastStmt = 0

                    Else
                        'just grab the credit card balance from the last stmt
                        lStmtBalance = lLastStatement.NewBalance

                        'see if we made any payments that will show up on the pending stmt
                        lStmtPayments = lCC.PaymentsMade(lLastStatement.ClosingDate)
                    End If
                End If

                'get our delta amount
                Dim ldDelta As Decimal = lStmtBalance - ldRefundsLastStmt - lStmtPayments + (liNewCharges - ldRefundsNextStmt) - lScheduler

                'an adjust is needed if the delta is not zero
                If ldDelta <> 0 Then
                    lbNeedsAdjust = True
                End If
            End If

        Next

        ' With the reminder option off, the label is hidden even when an adjustment is needed.
        Select Case LocalINIValues.ShowAdjustReminder
            Case cAdvanced
                If lbNeedsAdjust Then
                    Me.lblProjection_Adjust.Visible = True
                Else
                    Me.lblProjection_Adjust.Visible = False
                End If
            Case Else
                Me.lblProjection_Adjust.Visible = False
        End Select

    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Update the ledger summary page
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Friend Sub UpdateLedgerSummary()
        Dim ldCushionAccount As Decimal = 0
        Dim ldSpendingMoney As Decimal = 0
        Dim ldBillAccount As Decimal = 0
        Dim ldCreditCardAccount As Decimal = 0
        Dim ldSpecialFocus As Decimal = 0
        Dim ldSavings As Decimal = 0

        ' Ledgers are read fresh from file on every call, so the totals match what is saved on
        ' disk.
        Dim lLedgers As New C_Ledgers(gtApp_Ledgers_Path)

        'ledgers
        For Each ldgr As C_Ledger In lLedgers.Items
            ' Balances are summed by ledger type. A ledger of any type not listed falls into no
            ' bucket and is left out of the grand total as well.
            Select Case ldgr.TypeOfLedger
                Case M_Enums.LedgerType.Cushion
                    ldCushionAccount += ldgr.CurrentBalance
                Case M_Enums.LedgerType.SpendingMoney
                    ldSpendingMoney += ldgr.CurrentBalance
                Case M_Enums.LedgerType.Bill
                    ldBillAccount += ldgr.CurrentBalance
                Case M_Enums.LedgerType.CreditCard
                    ldCreditCardAccount += ldgr.CurrentBalance
                Case M_Enums.LedgerType.SpecialFocus
                    ldSpecialFocus += ldgr.CurrentBalance
                Case M_Enums.LedgerType.Savings
                    ldSavings += ldgr.CurrentBalance
            End Select
        Next

        ' Every total is shown with 2 decimal places.
        Const liDecimal As Integer = 2

        Me.lblHubAccount_CushionTotal.Text = MoneyFormat(ldCushionAccount, False, liDecimal, False)
        Me.lblHubAccount_SpendingMoneyTotal.Text = MoneyFormat(ldSpendingMoney, False, liDecimal, False)
        Me.lblHubAccount_BillsTotal.Text = MoneyFormat(ldBillAccount, False, liDecimal, False)
        Me.lblHubAccount_CreditCardsTotal.Text = MoneyFormat(ldCreditCardAccount, False, liDecimal, False)
        Me.lblHubAccount_SpecialFocusTotal.Text = MoneyFormat(ldSpecialFocus, False, liDecimal, False)
        Me.lblHubAccount_SavingsTotal.Text = MoneyFormat(ldSavings, False, liDecimal, False)

        Dim ldLedgerBalancesTotal As Decimal
        ' The grand total is the sum of the six buckets, so it always matches the labels shown
        ' above it.
        ldLedgerBalancesTotal = ldCushionAccount + ldSpendingMoney + ldBillAccount + ldCreditCardAccount + ldSpecialFocus + ldSavings

        Me.lblHubAccount_LedgerBalancesTotal.Text = MoneyFormat(ldLedgerBalancesTotal, False, liDecimal, False)

        ' No Uncovered argument is given, so each label is flagged only when its total is
        ' negative, not merely non-zero.
        SetTotalColor(ldCushionAccount, Me.lblHubAccount_CushionTotal)
        SetTotalColor(ldSpendingMoney, Me.lblHubAccount_SpendingMoneyTotal)
        SetTotalColor(ldBillAccount, Me.lblHubAccount_BillsTotal)
        SetTotalColor(ldCreditCardAccount, Me.lblHubAccount_CreditCardsTotal)
        SetTotalColor(ldSpecialFocus, Me.lblHubAccount_SpecialFocusTotal)
        SetTotalColor(ldSavings, Me.lblHubAccount_SavingsTotal)
        SetTotalColor(ldLedgerBalancesTotal, Me.lblHubAccount_LedgerBalancesTotal)

    End Sub

#End Region

#Region "Write a Check"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Write a check - throw away stuff
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub WriteACheck()
        Dim lForm As F_Write_A_Check
        lForm = New F_Write_A_Check
        Dim loGreyOutForm As New C_GreyOutForm(Me)
        ' The check-writing dialog gets no key and returns nothing that this method uses.
        lForm.ShowDialog(Me)
        Dim loClearForm As New C_ClearForm(Me)
    End Sub
#End Region

#Region "Zip"
    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Zip the budget space into a single file, optionally without contact info
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ZipDataSet()
        ' The message box default (Button1) is Yes, which strips contact info. No keeps it, and
        ' Cancel skips the whole method.
        Dim lbClearContactInfo As Boolean = True
        Dim lsBillsCopy As String
        Dim lsCreditCardsCopy As String
        Dim lsTempBase As String
        Dim lKey As C_Key
        Dim lsTempFolder As String
        Dim lBackup As C_Backup_Data_Set
        Dim lZip As ZipFile
        Dim lsZipName As String
        Dim lResult As DialogResult = MessageBox.Show("Delete all bill and credit card contact info from the zipped budget space file?", "Zip Budget Space", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1)

        If lResult <> Windows.Forms.DialogResult.Cancel Then
            If lResult = Windows.Forms.DialogResult.No Then
                lbClearContactInfo = False
            End If

            ' The backups sit beside the live files with ".copy" appended, and ZipRestore reads
            ' them back from those same paths.
            lsBillsCopy = gtApp_Bills_Path & ".copy"
            lsCreditCardsCopy = gtApp_Credit_Card_Path & ".copy"

            If lbClearContactInfo Then
                'keep a copy of the bills and clear their contact info
                File.Delete(lsBillsCopy)
                ' If there is no bills file, no backup is made. ZipRestore then deletes the file
                ' that Save creates below and does not replace it, so the folder ends up with no
                ' bills file again.
                If File.Exists(gtApp_Bills_Path) Then File.Copy(gtApp_Bills_Path, lsBillsCopy)

                Dim lBills As New C_Bills(gtApp_Bills_Path)
                ' The items are copied to a list and the collection is cleared before they are put
                ' back blanked. This keeps the collection from being changed while it is being
                ' enumerated.
                Dim lBillList As New List(Of C_Bill)
                For Each lBill As C_Bill In lBills.Items
                    lBillList.Add(lBill)
                Next
                lBills.Items.Clear()
                For Each lBill As C_Bill In lBillList
                    lBill.AccountNumber = String.Empty
                    lBill.Address = String.Empty
                    lBill.Contact = String.Empty
                    lBill.Email = String.Empty
                    lBill.Telephone = String.Empty
                    lBill.URL = String.Empty
                    lBill.LogonID = String.Empty
                    lBill.Password = String.Empty
                    lBill.Notes = String.Empty
                    lBills.Items.Add(lBill)
                Next
                ' Save overwrites the live bills file with the blanked data. From here until
                ' ZipRestore runs, the only full copy is the ".copy" file.
                lBills.Save()
                lBills = Nothing
                lBillList = Nothing

                'keep a copy of the credit cards and clear their contact info
                File.Delete(lsCreditCardsCopy)
                If File.Exists(gtApp_Credit_Card_Path) Then File.Copy(gtApp_Credit_Card_Path, lsCreditCardsCopy)

                ' Credit cards follow the same backup, blank and save steps as bills, and their
                ' CardItems lists are emptied as well.
                Dim lCreditCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
                Dim lCreditCardList As New List(Of C_Credit_Card)
                For Each lCC As C_Credit_Card In lCreditCards.Items
                    lCreditCardList.Add(lCC)
                Next
                lCreditCards.Items.Clear()
                For Each lCC As C_Credit_Card In lCreditCardList
                    lCC.CompanyName = String.Empty
                    lCC.DisputeAddress = String.Empty
                    lCC.EmergencyContact = String.Empty
                    lCC.Email = String.Empty
                    lCC.Telephone = String.Empty
                    lCC.URL = String.Empty
                    lCC.LogonID = String.Empty
                    lCC.Password = String.Empty
                    lCC.Notes = String.Empty
                    lCC.CardItems.Clear()
                    lCreditCards.Items.Add(lCC)
                Next
                lCreditCards.Save()
                lCreditCards = Nothing
                lCreditCardList = Nothing
            End If

            TurnOnHourglass()

            'find an unused temporary folder
            lsTempBase = Path.GetTempPath() & "IC_Backup_"
            ' Candidate folder names are tried in turn, and IncrementKey gives the next candidate,
            ' until one does not exist yet. That folder is created, so the backup never writes
            ' into an existing folder.
            lKey = New C_Key
            lsTempFolder = String.Empty
            Do
                lsTempFolder = lsTempBase & lKey.Key
                If Not Directory.Exists(lsTempFolder) Then
                    Directory.CreateDirectory(lsTempFolder)
                    Exit Do
                End If
                lKey.IncrementKey()
            Loop
            lKey = Nothing

            ' The data folder is copied into the temp folder, passing the strip flag on. Its .gz
            ' output is what gets zipped.
            lBackup = New C_Backup_Data_Set(gtApp_Data_Folder, lsTempFolder, lbClearContactInfo)
            ' On failure the temp folder is removed and the originals are restored before the
            ' error is shown, because the Finally below is not reached from here.
            If lBackup.AnError Then
                Directory.Delete(lsTempFolder, True)
                If lbClearContactInfo Then
                    ZipRestore(lsBillsCopy, lsCreditCardsCopy)
                End If
                DisplayError("Unable to create a temporary backup of the budget space: " & lBackup.ErrorMsg, "Error", False)
                Exit Sub
            End If

            Try
                lZip = New ZipFile
                Dim lFolder As New DirectoryInfo(lsTempFolder)
                ' Only .gz files are added, each placed at the root of the archive because the
                ' archive directory is an empty string.
                For Each lFile As FileInfo In lFolder.GetFiles("*.gz")
                    lZip.AddFile(lFile.FullName, "")
                Next

                ' The suggested file name is built from the budget name, the status text if there
                ' is any, and "Backup", with spaces changed to underscores. For example, "Home"
                ' with no status gives "Home_Budget_Space_Backup.zip".
                lsZipName = gtCurrentDataSetName & " Budget Space"
                If Me.lblStaticStatus.Text.Length > 0 Then
                    lsZipName = lsZipName & " - " & Me.lblStaticStatus.Text
                End If
                lsZipName &= " Backup"
                lsZipName = lsZipName.Replace(" ", "_")
                lsZipName &= ".zip"

                ' The pointer is set back to the arrow before the save dialog opens, so the user
                ' does not pick a file under the hourglass.
                TurnOnArrow()

                Dim lDialog As New SaveFileDialog
                lDialog.AddExtension = True
                lDialog.CheckFileExists = False
                lDialog.CheckPathExists = True
                lDialog.Filter = "Compressed file (*.zip)|*.zip"
                lDialog.FilterIndex = 0
                lDialog.FileName = lsZipName
                lDialog.OverwritePrompt = True
                lDialog.RestoreDirectory = True
                lDialog.ShowHelp = False
                lDialog.SupportMultiDottedExtensions = True
                lDialog.Title = "Save Zipped Budget Space"
                lDialog.ValidateNames = True
                ' Nothing is written if the user cancels; the temp folder and the original files
                ' are still cleaned up and restored by the Finally.
                If lDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                    lZip.Save(lDialog.FileName)
                End If
                lDialog = Nothing
                lZip = Nothing

                ' The bare name would resolve against the current folder, where the user may
                ' just have saved the zip, so the temp folder is named.
                Try
                    File.Delete(Path.Combine(lsTempFolder, lsZipName))
                Catch ex As Exception
                    'do nothing
                End Try
            Finally
                ' The temp folder is removed with its .gz files whether or not the zip was saved,
                ' and a save that throws, e.g. on a full disk, still gets the originals put back.
                Directory.Delete(lsTempFolder, True)
                If lbClearContactInfo Then
                    ZipRestore(lsBillsCopy, lsCreditCardsCopy)
                End If
            End Try
        End If
    End Sub

    ''' ----------------------------------------------------------------------------
    ''' <summary>
    ''' Put the original bills and credit cards files back
    ''' </summary>
    ''' ----------------------------------------------------------------------------
    Private Sub ZipRestore(ByVal billsFileCopy As String, ByVal creditcardsFileCopy As String)
        ' Each live file is deleted before the copy because File.Copy will not overwrite. The
        ' backup is copied back only if it exists and is then removed, so running this again finds
        ' no ".copy" files.
        File.Delete(gtApp_Bills_Path)
        If File.Exists(billsFileCopy) Then File.Copy(billsFileCopy, gtApp_Bills_Path)
        File.Delete(billsFileCopy)
        File.Delete(gtApp_Credit_Card_Path)
        If File.Exists(creditcardsFileCopy) Then File.Copy(creditcardsFileCopy, gtApp_Credit_Card_Path)
        File.Delete(creditcardsFileCopy)
    End Sub
#End Region

End Class
