' Fills the main form's list views for the calculator-links, contacts, credit-card, DTI,
' hub-account, income, savings and special-focus pages from store objects built on paths in
' M_Common, and holds helpers for the projection grid, the reorder dialogs and saved window
' settings. Each populate method clears its list between BeginUpdate and EndUpdate, adds one
' ListViewItem per record with the record's Key in Tag, and then enables buttons from the
' resulting row count. Each reorder dialog is shown modally between a C_GreyOutForm and a
' C_ClearForm, and its ChangesMade result decides whether anything is refreshed.
' SaveControlProperties and SetControlProperties move the same settings in opposite directions
' through M_Common.LocalINIValues.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form
#Region "Methods"
#Region "Populate Methods"
#Region "Populate Pages"
#Region "Populate Page: Calculator Links"
    ''' <summary>
    ''' Lists each contact's Name and URL from the contacts store, keeping the contact Key in Tag.
    ''' Sorting is Ascending while rows are added, so they go in alphabetically, and it is set back
    ''' to None at the end so later additions keep their insert position.
    ''' </summary>
    Private Sub PopulatePage_Calculators()
        Dim objListViewItem As ListViewItem

        lvwCalculators_Links.BeginUpdate()

        lvwCalculators_Links.Items.Clear()
        lvwCalculators_Links.Sorting = SortOrder.Ascending

        Dim oContacts As New C_Contacts(M_Common.gtApp_Contacts_Path)
        For Each oContact In oContacts.Items(False)
            objListViewItem = New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oContact.Name
                .SubItems.Add(oContact.URL)
                .Tag = oContact.Key
            End With
            lvwCalculators_Links.Items.Add(objListViewItem)
        Next

        lvwCalculators_Links.EndUpdate()
        ' Items(0) on an empty list would throw, so the first row is selected and focused only
        ' when something was loaded; because sorting is still Ascending here, that row is the
        ' alphabetically first name.
        If lvwCalculators_Links.Items.Count > 0 Then
            lvwCalculators_Links.Items(0).Selected = True
            lvwCalculators_Links.Items(0).Focused = True
        End If


        lvwCalculators_Links.Sorting = SortOrder.None
    End Sub
#End Region 'Populate Page: Calculator Links
#Region "Populate Page: Contacts"
    ''' <summary>
    ''' Fills three lists (contacts, bills, credit cards) on the contacts page. A non-empty LoginID
    ''' filters all three by that login and overrides their letter combos; a non-empty Key is
    ''' scrolled into view in the contacts list.
    ''' </summary>
    Private Sub PopulatePage_Contacts(Optional ByVal Key As String = "", Optional ByVal LoginID As String = "")
        Const IsActive As Boolean = True

        Dim oContacts As New C_Contacts(M_Common.gtApp_Contacts_Path)
        Dim oContactsColl As New List(Of C_Contact)

        ' Without a LoginID, combo index 0 loads every contact and any other entry passes the
        ' combo's displayed text to ItemsByLetter.
        If LoginID.Length > 0 Then
            oContactsColl = oContacts.ItemsByLoginID(LoginID)
        Else
            Select Case cmbContacts_Contacts.SelectedIndex
                Case 0
                    oContactsColl = oContacts.Items(True)
                Case Else
                    oContactsColl = oContacts.ItemsByLetter(cmbContacts_Contacts.Text)
            End Select
        End If


        'Populate the listview
        lvwContacts_Contacts.BeginUpdate()
        lvwContacts_Contacts.Items.Clear()

        For Each oContact In oContactsColl
            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oContact.Name
                ' Non-favorites get a single-space subitem rather than none, so every row has the
                ' same number of columns.
                If oContact.Favorite Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If
                .Tag = oContact.Key
            End With
            lvwContacts_Contacts.Items.Add(objListViewItem)
        Next

        lvwContacts_Contacts.EndUpdate()

        Dim objListview As New C_Listview
        ' The Import button depends on the store's own Count, not on the filtered collection, so
        ' it is enabled only when there are no contacts at all, even if a letter filter shows an
        ' empty list.
        If oContacts.Count <= 0 Then
            btnContacts_Import.Enabled = True
        Else
            btnContacts_Import.Enabled = False
            ' FindInTag gives the index of the row whose Tag matches Key, and EnsureVisible
            ' scrolls the list to that row.
            If Key.Length > 0 Then
                lvwContacts_Contacts.Items(objListview.FindInTag(lvwContacts_Contacts, Key, True)).EnsureVisible()
            End If
        End If
        oContacts = Nothing
        oContactsColl = Nothing

        '*********************
        '* Populate Bill group 
        '*********************
        Dim oBills As New C_Bills(M_Common.gtApp_Bills_Path)
        Dim oBillsColl As New List(Of C_Bill)

        If LoginID.Length > 0 Then
            oBillsColl = oBills.ItemsByLoginID(LoginID)
        Else
            ' Bills use the same scheme as contacts but with their own combo: index 0 takes every
            ' bill, any other entry filters by the combo text.
            Select Case cmbContacts_BillInfo.SelectedIndex
                Case 0
                    oBillsColl = oBills.Items
                Case Else
                    oBillsColl = oBills.ItemsByLetter(cmbContacts_BillInfo.Text)
            End Select
        End If
        oBills = Nothing

        'Populate the listview
        lvwContacts_Bills.BeginUpdate()
        lvwContacts_Bills.Items.Clear()

        For Each oBill In oBillsColl
            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oBill.Name
                ' IsActive is the constant True, so this test is just whether the bill is active.
                If oBill.Active = IsActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' Only the Unpredictable pattern is shown as "Unscheduled"; every other pattern
                ' type is shown as "Regular".
                Select Case oBill.TypeOfPattern
                    Case M_Enums.PatternType.Unpredictable
                        .SubItems.Add("Unscheduled")
                    Case Else
                        .SubItems.Add("Regular")
                End Select

                .Tag = oBill.Key
            End With
            lvwContacts_Bills.Items.Add(objListViewItem)
        Next

        'Sort the listview
        objListview.Sort(lvwContacts_Bills, 0, True, False, C_Listview.ListviewColType.StringCol)
        lvwContacts_Bills.EndUpdate()
        oBillsColl = Nothing
        '**************************
        '* End Populate Bill group
        '**************************

        '*********************************
        '* Populate Credit card (Contacts)
        '*********************************
        Dim oCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim oCreditCardsColl As New List(Of C_Credit_Card)

        If LoginID.Length > 0 Then
            oCreditCardsColl = oCreditCards.ItemsByLoginID(LoginID)
        Else
            Select Case cmbContacts_CCInfo.SelectedIndex
                Case 0
                    oCreditCardsColl = oCreditCards.Items
                Case Else
                    oCreditCardsColl = oCreditCards.ItemsByLetter(cmbContacts_CCInfo.Text)
            End Select
        End If
        oCreditCards = Nothing

        lvwContacts_CreditCards_New.BeginUpdate()
        lvwContacts_CreditCards_New.Items.Clear()

        ' Credit cards follow the same LoginID and letter-combo filtering as contacts and bills.
        For Each oCreditCard In oCreditCardsColl
            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oCreditCard.CardName
                ' Amortized cards get " (Amortized)" appended to the name and, below, the
                ' mrCreditCardPaymentForecolor text color, so they stand out in the list.
                If oCreditCard.Amortized Then
                    .SubItems(0).Text &= " (Amortized)"
                End If

                If oCreditCard.Active = IsActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                .Tag = oCreditCard.Key
            End With

            If oCreditCard.Amortized Then
                objListview.SetForecolor(objListViewItem, mrCreditCardPaymentForecolor)
            End If
            lvwContacts_CreditCards_New.Items.Add(objListViewItem)
        Next

        lvwContacts_CreditCards_New.EndUpdate()
        oCreditCardsColl = Nothing

        ' Focus goes back to the contacts list after all three groups are rebuilt.
        lvwContacts_Contacts.Focus()
    End Sub
#End Region 'Populate Page: Contacts 
#Region "Populate Page: Credit Card"
    ''' <summary>
    ''' Lists every credit card with columns for name, active flag, HasMap flag and ledger balance,
    ''' marking amortized cards the same way as the contacts page does.
    ''' </summary>
    Private Sub PopulatePage_CreditCards()
        Const IsActive As Boolean = True

        lvwCreditCards_Cards.BeginUpdate()
        lvwCreditCards_Cards.Items.Clear()

        Dim oCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        Dim objListview As New C_Listview

        For Each oCard In oCreditCards.Items
            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oCard.CardName
                If oCard.Amortized Then
                    .SubItems(0).Text &= " (Amortized)"
                End If
                If oCard.Active = IsActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                ' HasMap is compared with the IsActive constant (True), so the column reads "Yes"
                ' whenever the card has a map.
                If oCard.HasMap = IsActive Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                Dim decAmount As Decimal = oCard.LedgerBalance
                ' A zero ledger balance is left blank instead of being formatted as money.
                If decAmount <> 0 Then
                    .SubItems.Add(M_Common.MoneyFormat(decAmount, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                .Tag = oCard.Key
            End With
            If oCard.Amortized Then
                objListview.SetForecolor(objListViewItem, mrCreditCardPaymentForecolor)
            End If
            lvwCreditCards_Cards.Items.Add(objListViewItem)
        Next

        lvwCreditCards_Cards.EndUpdate()
        ' The list has just been rebuilt with no row selected, so Delete is disabled.
        btnCreditCards_Delete.Enabled = False

        ' Reordering needs at least two cards; with zero or one the Reorder button is disabled.
        If lvwCreditCards_Cards.Items.Count <= 1 Then
            btnCreditCards_Reorder.Enabled = False
        Else
            btnCreditCards_Reorder.Enabled = True
        End If
    End Sub
#End Region 'Populate Page: Credit Card
#Region "Populate Page: DTI Ratio"
    ''' <summary>
    ''' Builds the monthly bills and gross monthly income lists, sums each side and shows bills as a
    ''' percentage of income. Example: bills totalling 1500 and income totalling 5000 give 1500 /
    ''' 5000 * 100 = 30, shown as "30.0%".
    ''' </summary>
    Private Sub PopulatePage_DTIRatio()

        Dim curTotalIncomeForDTI As Decimal = 0, curTotalBillsForDTI As Decimal = 0

        ' The hourglass turned on here is turned back to the arrow at the end of the method.
        M_Common.TurnOnHourglass()

        lvwDTI_MonthlyBills.BeginUpdate()
        lvwDTI_MonthlyBills.Items.Clear()
        lvwDTI_GrossMonthlyIncome.BeginUpdate()
        lvwDTI_GrossMonthlyIncome.Items.Clear()

        Dim oDTIs As New C_DTIRatios(M_Common.gtApp_DTIRatio_Path)

        If (oDTIs.BillItems.Count > 0) Then
            ' Rows are sorted as they are added. Sorting goes back to None before AddDTITotal, so
            ' any row added after that keeps the position it is inserted at.
            lvwDTI_MonthlyBills.Sorting = SortOrder.Ascending
            For Each oBill In oDTIs.BillItems
                Dim objListViewItem As New ListViewItem
                With objListViewItem
                    .SubItems(0).Text = oBill.Description
                    .SubItems.Add(M_Common.MoneyFormat(oBill.Amount, False, 2, False))
                    .Tag = oBill.Key
                End With
                lvwDTI_MonthlyBills.Items.Add(objListViewItem)
                ' The running total covers only the rows listed, and AddDTITotal is called only
                ' when this side has at least one item.
                curTotalBillsForDTI += oBill.Amount
            Next

            lvwDTI_MonthlyBills.Sorting = SortOrder.None
            AddDTITotal(curTotalBillsForDTI, M_Enums.DTISide.Bill)
        End If

        If (oDTIs.IncomeItems.Count > 0) Then
            lvwDTI_GrossMonthlyIncome.Sorting = SortOrder.Ascending
            For Each oIncome In oDTIs.IncomeItems
                Dim objListViewItem As New ListViewItem
                With objListViewItem
                    .SubItems(0).Text = oIncome.Description
                    .SubItems.Add(M_Common.MoneyFormat(oIncome.Amount, False, 2, False))
                    .Tag = oIncome.Key
                End With
                lvwDTI_GrossMonthlyIncome.Items.Add(objListViewItem)
                curTotalIncomeForDTI += oIncome.Amount
            Next

            lvwDTI_GrossMonthlyIncome.Sorting = SortOrder.None
            AddDTITotal(curTotalIncomeForDTI, M_Enums.DTISide.Income)
        End If

        lvwDTI_MonthlyBills.EndUpdate()
        lvwDTI_GrossMonthlyIncome.EndUpdate()

        Dim decDTI As Decimal = 0
        ' The ratio needs both totals above zero; this also keeps a zero income total from being
        ' used as a divisor, and otherwise both ratio labels are hidden.
        If (curTotalBillsForDTI > 0) AndAlso (curTotalIncomeForDTI > 0) Then

            lblDTI_DebtToIncomeRatio.Visible = True
            lblDTI_Value.Visible = True
            decDTI = (curTotalBillsForDTI / curTotalIncomeForDTI) * 100
            lblDTI_Value.Text = M_Common.MoneyFormat(decDTI, True, 1, False) & "%"
        Else
            lblDTI_DebtToIncomeRatio.Visible = False
            lblDTI_Value.Visible = False
        End If

        ' Print stays enabled if either side has rows, even when the ratio itself is hidden.
        If (lvwDTI_MonthlyBills.Items.Count <= 0) AndAlso (lvwDTI_GrossMonthlyIncome.Items.Count <= 0) Then
            btnDTI_Print.Enabled = False
        Else
            btnDTI_Print.Enabled = True
        End If

        M_Common.TurnOnArrow()
    End Sub
#End Region 'Populate Page: DTI Ratio
#Region "Populate Page: Hub Account"
    ''' <summary>
    ''' Lists the transaction register's statement dates in the order StatementDatesDescending
    ''' returns them; each row holds only the date string, with nothing in Tag.
    ''' </summary>
    Private Sub PopulatePage_HubAccount()
        lvwHubAccount_StatementDates.Items.Clear()

        Dim oTransactions As New C_Transaction_Register_Entries(M_Common.gtApp_Transaction_Register_Path)
        For Each strKey In oTransactions.StatementDatesDescending
            Dim objListViewItem As New ListViewItem
            objListViewItem.SubItems(0).Text = strKey
            lvwHubAccount_StatementDates.Items.Add(objListViewItem)
        Next

        lblCheckingAccount_Title.Focus()
    End Sub
#End Region 'Populate Page: Hub Account
#Region "Populate Page: Income"
    ''' <summary>
    ''' Lists each income with the Shown flag in both the first and fourth columns, its name, and
    ''' "Unpredictable" or "Normal" for its pattern type.
    ''' </summary>
    Private Sub PopulatePage_Income()
        Const IsShown As Boolean = True

        Dim strStatus As String

        lvwIncomes_Incomes.BeginUpdate()
        lvwIncomes_Incomes.Items.Clear()

        Dim oIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
        For Each oIncome In oIncomes.Items
            If oIncome.Shown = IsShown Then
                strStatus = "Yes"
            Else
                strStatus = " "
            End If

            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = strStatus

                .SubItems.Add(oIncome.Name)

                Select Case oIncome.TypeOfPattern
                    Case M_Enums.PatternType.Unpredictable
                        .SubItems.Add("Unpredictable")
                    Case Else
                        .SubItems.Add("Normal")
                End Select

                .SubItems.Add(strStatus)

                .Tag = oIncome.Key
            End With

            lvwIncomes_Incomes.Items.Add(objListViewItem)
        Next

        lvwIncomes_Incomes.EndUpdate()
        ' Nothing is selected after the rebuild, so Clone and Delete are disabled; Reorder needs
        ' at least two incomes.
        btnIncomes_Clone.Enabled = False
        btnIncomes_Delete.Enabled = False

        If lvwIncomes_Incomes.Items.Count <= 1 Then
            btnIncomes_Reorder.Enabled = False
        Else
            btnIncomes_Reorder.Enabled = True
        End If

    End Sub
#End Region 'Populate Page: Income
#Region "Populate Page: Saving"
    ''' <summary>
    ''' Lists each saving with its name, Shown flag and ledger balance, leaving a zero balance
    ''' blank, and resets the Delete and Reorder buttons the same way the other pages do.
    ''' </summary>
    Private Sub PopulatePage_Saving()
        Const IsShown As Boolean = True

        lvwSavings_Savings.BeginUpdate()
        lvwSavings_Savings.Items.Clear()

        Dim oDates As New C_DateMethods
        Dim decAmount As Decimal = 0
        Dim oToday = oDates(Now)
        Dim oSavings As New C_Savings(M_Common.gtApp_Savings_Path)

        For Each oSaving In oSavings.Items
            Dim objListViewItem As New ListViewItem
            With objListViewItem
                .SubItems(0).Text = oSaving.Name

                If oSaving.Shown = IsShown Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If

                decAmount = oSaving.LedgerBalance
                If decAmount = 0 Then
                    .SubItems.Add(" ")
                Else
                    .SubItems.Add(M_Common.MoneyFormat(decAmount, True, 2, False))
                End If

                .Tag = oSaving.Key
            End With

            lvwSavings_Savings.Items.Add(objListViewItem)
        Next

        lvwSavings_Savings.EndUpdate()
        btnSavings_Delete.Enabled = False

        If lvwSavings_Savings.Items.Count <= 1 Then
            btnSavings_Reorder.Enabled = False
        Else
            btnSavings_Reorder.Enabled = True
        End If
    End Sub
#End Region 'Populate Page: Saving
#Region "Populate Page: Special Focus"
    ''' <summary>
    ''' Lists each special-focus item with its name, Shown flag and ledger balance; a zero balance
    ''' is left blank.
    ''' </summary>
    Private Sub PopulatePage_SpecialFocus()
        Const IsShown As Boolean = True

        lvwSF_Items.BeginUpdate()
        lvwSF_Items.Items.Clear()

        Dim oDates As New C_DateMethods
        Dim oToday = oDates(Now)
        Dim decAmount As Decimal = 0
        Dim oSpecialFocuses As New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path)

        For Each oSpecialFocus In oSpecialFocuses.Items
            Dim objListViewItem As New ListViewItem
            ' With UseItemStyleForSubItems set to False, each subitem can carry its own font and
            ' colors instead of inheriting the row's.
            objListViewItem.UseItemStyleForSubItems = False
            With objListViewItem
                .SubItems(0).Text = oSpecialFocus.Name
                If oSpecialFocus.Shown = IsShown Then
                    .SubItems.Add("Yes")
                Else
                    .SubItems.Add(" ")
                End If
                decAmount = oSpecialFocus.LedgerBalance
                If decAmount <> 0 Then
                    .SubItems.Add(M_Common.MoneyFormat(decAmount, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If

                .Tag = oSpecialFocus.Key
            End With
            lvwSF_Items.Items.Add(objListViewItem)
        Next

        lvwSF_Items.EndUpdate()
        btnSF_Delete.Enabled = False

        If lvwSF_Items.Items.Count <= 1 Then
            btnSF_Reorder.Enabled = False
        Else
            btnSF_Reorder.Enabled = True
        End If
    End Sub
#End Region 'Populate Page: Special Focus
#End Region 'Populate Pages
#End Region 'Populate Methods
    ''' <summary>
    ''' Builds the projection's date-range caption as "first date column - last date column". Column
    ''' 0 is the description, so the range starts at column 1.
    ''' </summary>
    Private Function ProjectionColumnsDateRange() As String
        Dim intSubtract As Int32 = 1
        ' When row totals are shown, the last two columns are the total columns that
        ' RemoveRowTotalColumns strips, so the last date column moves from Count - 1 to Count - 3.
        ' Example: with 15 columns and totals shown, the caption ends at column 12.
        If M_Common.LocalINIValues.ShowRowTotals Then intSubtract += 2
        With New C_StringBuilder
            .AppendString(lvwProjection_Projection.Columns(1).Text)

            .AppendString(" - ")
            .AppendString(lvwProjection_Projection.Columns(lvwProjection_Projection.Columns.Count - intSubtract).Text)

            Return .FullText
        End With
    End Function
    ''' <summary>
    ''' Opens the credit-card reconcile window modelessly, owned by this form. If a form with the
    ''' same Name is already open, that form is focused and the new instance is discarded, so only
    ''' one reconcile window exists at a time.
    ''' </summary>
    Private Sub ReconcileCreditCard(ByVal CCKey As String, ByVal Amortized As Boolean)
        Dim frm As New F_Credit_Card_Reconcile

        For Each otherFrm As Form In Application.OpenForms
            If otherFrm.Name = frm.Name Then
                otherFrm.Focus()
                Exit Sub
            End If
        Next

        frm.CreditCardKey = CCKey
        frm.Amortized = Amortized
        ' The reconcile window gets the projection's payments start date as its bill start date.
        frm.BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
        frm.Show(Me)
        frm.Focus()
    End Sub
    ''' <summary>
    ''' Removes the two trailing row-total columns from the projection grid and from every row.
    ''' </summary>
    Private Sub RemoveRowTotalColumns()
        Dim intTotalCol As Int32 = lvwProjection_Projection.Columns.Count - 1

        ' intTotalCol is taken before anything is removed, and the last column goes first, so
        ' intTotalCol - 1 is still a valid index for the second removal; the subitems below are
        ' removed in the same order.
        lvwProjection_Projection.Columns.RemoveAt(intTotalCol)
        lvwProjection_Projection.Columns.RemoveAt(intTotalCol - 1)

        For Each objListItem As ListViewItem In lvwProjection_Projection.Items
            objListItem.SubItems.RemoveAt(intTotalCol)
            objListItem.SubItems.RemoveAt(intTotalCol - 1)
        Next

        ' The menu caption switches to the "show" text, because the totals are now hidden.
        mnuProjection_Spreadsheet_ShowRowTotals.Text = mtShowRowTotals
    End Sub
    ''' <summary>
    ''' Shows the bill reorder dialog for one category and returns whether the dialog made changes,
    ''' leaving the caller to refresh.
    ''' </summary>
    Private Function ReorderBills(ByVal CatKey As String) As Boolean
        Dim frm As New F_Bill_Reorder_Bills
        With frm
            .CategoryKey = CatKey
        End With
        ' The grey-out object is created before the modal dialog and the clear object after it
        ' closes; the other reorder methods follow the same pairing.
        Dim oGreyOut As New C_GreyOutForm(Me)
        frm.ShowDialog(Me)
        If frm.ChangesMade Then
            ReorderBills = True
        Else
            ReorderBills = False
        End If
        Dim oClear As New C_ClearForm(Me)
    End Function
    ''' <summary>
    ''' After a credit-card reorder with changes, the Allowance panel is shown again through
    ''' ShowCurrentPanel.
    ''' </summary>
    Private Sub ReorderCreditCards()

        Dim frm As New F_Credit_Card_Reorder
        Dim oGreyOut As New C_GreyOutForm(Me)
        frm.ShowDialog(Me)
        If frm.ChangesMade Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' Returns the dialog's ChangesMade flag, read after the form has been cleared.
    ''' </summary>
    Private Function ReorderIncome() As Boolean

        Dim frm As New F_Income_Reorder
        Dim oGreyOut As New C_GreyOutForm(Me)
        frm.ShowDialog(Me)
        Dim oClear As New C_ClearForm(Me)
        Return frm.ChangesMade
    End Function
    ''' <summary>
    ''' After a savings reorder with changes, the Allowance panel is shown again through
    ''' ShowCurrentPanel.
    ''' </summary>
    Private Sub ReorderSavings()

        Dim frm As New F_Savings_Reorder
        Dim oGreyOut As New C_GreyOutForm(Me)
        frm.ShowDialog(Me)
        If frm.ChangesMade Then
            ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
        End If
        Dim oClear As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' After a reorder with changes, the special-focus list is reloaded directly rather than
    ''' re-showing a panel.
    ''' </summary>
    Private Sub ReorderSpecialFocus()

        Dim frm As New F_Sinking_Fund_Reorder
        Dim oGreyOut As New C_GreyOutForm(Me)
        frm.ShowDialog(Me)

        If frm.ChangesMade Then
            PopulatePage_SpecialFocus()
        End If
        Dim oClear As New C_ClearForm(Me)
    End Sub
    ''' <summary>
    ''' Returns the Tag of the first selected projection row. With no selection, SelectedItems(0)
    ''' throws and the catch returns an empty string; a row with no Tag ends up the same way.
    ''' </summary>
    Private Function RowKey() As String
        Try
            Return lvwProjection_Projection.SelectedItems(0).Tag.ToString
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function
    ''' <summary>
    ''' Adds the six category totals (spending money, bills, credit cards, special focus, savings,
    ''' remaining) kept in the form's fields.
    ''' </summary>
    Private Function RowTotalsTotal() As Decimal
        Dim decTotal As Decimal

        decTotal = mcSpendingMoneyTotal
        decTotal += mcBillTotal
        decTotal += mcCreditCardTotal
        decTotal += mcSpecialFocusTotal
        decTotal += mcSavingsTotal
        decTotal += mcRemainingTotal

        Return decTotal
    End Function
    ''' <summary>
    ''' Copies the left panel's state, the description column width, the group setting, the shown
    ''' panel and the subtotal menu checks into LocalINIValues. All values are set before WriteINI
    ''' so the file gets the complete set.
    ''' </summary>
    Private Sub SaveControlProperties()
        With M_Common.LocalINIValues
            .PanelWidth = pnlLeft.Width
            .LeftPanelOpen = pnlLeft.Visible
            ' ViewLeftPanel is derived from the stored width: True for any width above zero.
            .ViewLeftPanel = .PanelWidth > 0
            .DescriptionColWidth = lvwProjection_Projection.Columns(0).Width
            .ShowGroups = mbShowGroups

            .ShownPanel = moCurrentPanel

            SaveSubtotalSettings()

            'write the local ini file
            .WriteINI()
        End With
    End Sub
    ''' <summary>
    ''' Stores each subtotal menu item's checked state so that SetControlProperties can restore it.
    ''' </summary>
    Private Sub SaveSubtotalSettings()
        With M_Common.LocalINIValues
            .SubtotalIncome = CBool(mnuProjection_Spreadsheet_Subtotal_Income.Checked)
            .SubtotalBills = CBool(mnuProjection_Spreadsheet_Subtotal_Bills.Checked)
            .SubtotalCreditCards = CBool(mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked)
            .SubtotalSpecialFocus = CBool(mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked)
            .SubtotalSavings = CBool(mnuProjection_Spreadsheet_Subtotal_Saving.Checked)
        End With
    End Sub
    ''' <summary>
    ''' Normal mode shows both activation labels and Activation mode hides them; any other mode
    ''' leaves them as they are.
    ''' </summary>
    Private Sub SetActivationControls()
        Select Case M_Common.geAppMode
            Case M_Enums.AppMode.Normal
                lblMenuBar_BuyActivationCode.Visible = True
                lblMenuBar_EnterActivationCode.Visible = True
            Case M_Enums.AppMode.Activation
                lblMenuBar_BuyActivationCode.Visible = False
                lblMenuBar_EnterActivationCode.Visible = False
            Case Else
        End Select
    End Sub
    ''' <summary>
    ''' Enables all four calculator buttons and hides all four groups, then disables the chosen
    ''' button and shows its group. A value matching no case leaves every button enabled and every
    ''' group hidden.
    ''' </summary>
    Private Sub SetCalculators(ByVal CalcButton As CalculatorButton)
        btnCalculators_Income.Enabled = True
        btnCalculators_Saving.Enabled = True
        btnCalculators_Debt.Enabled = True
        btnCalculators_Links.Enabled = True
        grpCalculators_Income.Visible = False
        grpCalculators_Saving.Visible = False
        grpCalculators_Debt.Visible = False
        grpCalculators_Links.Visible = False
        Select Case CalcButton
            Case CalculatorButton.Income
                btnCalculators_Income.Enabled = False
                grpCalculators_Income.Visible = True
            Case CalculatorButton.Savings
                btnCalculators_Saving.Enabled = False
                grpCalculators_Saving.Visible = True
            Case CalculatorButton.Debt
                btnCalculators_Debt.Enabled = False
                grpCalculators_Debt.Visible = True
            Case CalculatorButton.Links
                btnCalculators_Links.Enabled = False
                grpCalculators_Links.Visible = True
        End Select

    End Sub
    ''' <summary>
    ''' Applies the saved settings from LocalINIValues to the form; this is the counterpart of
    ''' SaveControlProperties.
    ''' </summary>
    Private Sub SetControlProperties()
        With M_Common.LocalINIValues

            pnlLeft.Width = .PanelWidth

            ' mbIgnoreClick is True only while the saved subtotal checks and the row-total caption
            ' are being applied.
            mbIgnoreClick = True
            mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
            mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings

            ' The caption offers the opposite action: "hide" when row totals are on and "show"
            ' when they are off.
            Select Case .ShowRowTotals
                Case True
                    mnuProjection_Spreadsheet_ShowRowTotals.Text = mtHideRowTotals
                Case Else
                    mnuProjection_Spreadsheet_ShowRowTotals.Text = mtShowRowTotals
            End Select

            mbIgnoreClick = False

            ' mbShowGroups is set to the opposite of the saved value just before
            ' SwitchShowHideGroups is called.
            mbShowGroups = Not .ShowGroups

            SwitchShowHideGroups()

            .ProjectionMonths.ToString()

            ' SetLeftPanel takes a close flag, so a saved open state (True) is passed as False and
            ' the panel is shown.
            SetLeftPanel(Not .LeftPanelOpen)
        End With

        ' The configurable spending-money name is used for the Allowance button tooltip, the menu
        ' item and the panel title.
        tlpTooltip.SetToolTip(btnBudget_Allowance, M_Common.gtSpendingMoneyName)
        mnuProjection_Budget_Items_Allowance.Text = M_Common.gtSpendingMoneyName
        lblAllowance_Title.Text = M_Common.gtSpendingMoneyName
    End Sub
    ''' <summary>
    ''' Closing hides the left panel and splitter and shows the right-arrow pictures on six pages;
    ''' opening does the reverse.
    ''' </summary>
    Private Sub SetLeftPanel(ByVal ClosePanel As Boolean)
        Const ForceClosed As Boolean = True

        Select Case ClosePanel

            Case ForceClosed
                splVertical.Visible = False
                pnlLeft.Visible = False
                picProjection_RightArrow.Visible = True
                picDTI_RightArrow.Visible = True
                picBalSht_RightArrow.Visible = True
                picCalculators_RightArrow.Visible = True
                picContacts_RightArrow.Visible = True
                picSupport_RightArrow.Visible = True
            Case Else
                pnlLeft.Visible = True
                splVertical.Visible = True
                picProjection_RightArrow.Visible = False
                picDTI_RightArrow.Visible = False
                picBalSht_RightArrow.Visible = False
                picCalculators_RightArrow.Visible = False
                picContacts_RightArrow.Visible = False
                picSupport_RightArrow.Visible = False
        End Select

    End Sub
    '''<summary>
    ''' SetOldInfoDeleteMsg sets the message to be displayed to the user when
    ''' they get a warning message when the delete old info button is pressed.
    ''' It sets the last time info was deleted message, retreived from the
    ''' LocalINIFile, which exists in several different locations within
    ''' this form.
    '''</summary>
    Friend Sub SetOldInfoDeleteMsg()
        ' Produces "Old info has never been deleted" when no delete date is stored; otherwise it
        ' appends "last deleted " and the date that BuildDate makes from the stored value.
        M_Common.gtOldInfoDeleteMsg = "Old info "

        If (M_Common.LocalINIValues.OldInfoLastDeleteDate.Length <= 0) Then
            M_Common.gtOldInfoDeleteMsg &= "has never been deleted"
        Else
            Dim oDates As New C_DateMethods
            M_Common.gtOldInfoDeleteMsg &= "last deleted " & oDates.BuildDate(M_Common.LocalINIValues.OldInfoLastDeleteDate)
        End If

    End Sub
    ''' <summary>
    ''' In a static projection, the stored start date is shown in the status label and becomes the
    ''' base of goCurrentDate, followed by AddDays(-1). Otherwise the label is hidden and the base
    ''' date is compDate in Custom compile mode or the current time in any other mode.
    ''' </summary>
    Friend Sub SetProjectionStatus()

        Select Case M_Common.LocalINIValues.StaticProjection
            Case True
                Dim dtStaticDate As Date
                Dim oDates As New C_DateMethods

                dtStaticDate = oDates.BuildDate(M_Common.LocalINIValues.StaticProjectionDate)

                lblStaticStatus.Text = "Advance plan with a start date of " & dtStaticDate.ToShortDateString
                lblStaticStatus.Visible = True
                M_Common.goCurrentDate.BaseDate = dtStaticDate
                M_Common.goCurrentDate.AddDays(-1)
            Case Else
                lblStaticStatus.Text = String.Empty
                lblStaticStatus.Visible = False

                Select Case compMode
                    Case CompileMode.Custom
                        M_Common.goCurrentDate.BaseDate = compDate
                    Case Else
                        M_Common.goCurrentDate.BaseDate = Now
                End Select
        End Select

    End Sub
    ''' <summary>
    ''' Adds or removes the row-total columns to match the saved setting, then clicks the Refresh
    ''' menu item in code so that its click handler runs.
    ''' </summary>
    Private Sub SetRowTotals()
        Select Case M_Common.LocalINIValues.ShowRowTotals
            Case True
                AddRowTotals()
            Case Else
                RemoveRowTotalColumns()
        End Select

        Call mnuProjection_Spreadsheet_Refresh.PerformClick()
    End Sub
#Region "Methods: Sizing"
#Region "Methods: Sizing: Form Resize"
#End Region 'Methods: Sizing: Form Resize
#End Region 'Methods: Sizing
#End Region 'Methods

End Class
