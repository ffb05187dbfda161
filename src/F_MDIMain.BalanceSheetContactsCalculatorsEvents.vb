' Handles the main window's events for the balance sheet, contacts, calculators and support
' panels, plus two chart launchers for the projection. Balance sheet edits and deletes write
' through C_BalanceSheetRows or C_BalanceSheetUpdates, then call ShowCurrentPanel. Contact and
' calculator link changes go through C_Contacts and the PopulatePage routines. Each direct
' ShowDialog call here has a C_GreyOutForm created before it and a C_ClearForm created after it
' returns, and most handlers end by moving focus back to a list. The net worth print copies both
' balance sheet lists into a four-column ListView, converts it to a ListBox and passes that to the
' print window.
Imports System.Windows.Forms
Imports A_Real_Budget.M_Enums
Imports Ionic.Zip
Imports System.Drawing.Printing


Partial Public Class F_MDIMain
  Inherits System.Windows.Forms.Form

#Region " VARIABLES "

#End Region

	''' <summary>
	''' Prints the net worth sheet. Asset rows come first, then the asset total, then liability rows
	''' and three total lines. Every row is padded to four columns so the ListView-to-ListBox
	''' conversion lines them up.
	''' </summary>
	Private Sub btnBalSht_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBalSht_Print.Click
		' The header is three lines: the data set name, the form name and today's short date.
		Dim HeaderText As String
		Const cFORMNAME As String = "Net Worth"

		Dim oText As New C_StringBuilder
		oText.AppendString(M_Common.gtCurrentDataSetName)
		oText.AppendString(vbNewLine)
		oText.AppendString(cFORMNAME)
		oText.AppendString(vbNewLine)
		oText.AppendString(Now.ToShortDateString)

		HeaderText = oText.FullText

		' A False result from GetPrintParameters cancels the print before anything is built, and
		' focus returns to the projection.
		If M_Common.GetPrintParameters(Me, HeaderText, True) = False Then
			lvwProjection_Projection.Focus()
			Return
		End If

		'Set up columns.
		Dim oNewListview As New ListView
		With oNewListview
			.View = View.Details
			.HeaderStyle = ColumnHeaderStyle.None
			.Columns.Add("0", 80, HorizontalAlignment.Left)
			.Columns.Add("1", 80, HorizontalAlignment.Right)
			.Columns.Add("2", 80, HorizontalAlignment.Right)
			.Columns.Add("3", 80, HorizontalAlignment.Right)
		End With

		'Header.
		Dim NewHeaderItem As New ListViewItem
		With NewHeaderItem
			.SubItems(0).Text = "*** ASSETS ***"
			.SubItems.Add(" ")
			.SubItems.Add(" ")
			.SubItems.Add(" ")
		End With
		oNewListview.Items.Add(NewHeaderItem)

		Dim lvi As ListViewItem
		' Each asset row is cloned, so the on-screen list is not altered. Two blank subitems are
		' added to the clone's amount column, bringing a two-column row to four.
		For ix As Integer = 0 To lvwBalSht_Assets.Items.Count - 1
			lvi = New ListViewItem
			lvi = lvwBalSht_Assets.Items(ix).Clone
			lvi.SubItems.Add(" ")
			lvi.SubItems.Add(" ")
			' A subtotal row has its leading three characters replaced by "..." and its amount
			' moved from column 1 to column 2. For example, a total row reading
			' "<mtTotalLine>Bank" with "5,000" prints as "...Bank", blank, "5,000", blank, one
			' column right of the item amounts.
			If lvi.SubItems(0).Text.StartsWith(mtTotalLine) Then
				lvi.SubItems(0).Text = "..." & lvi.SubItems(0).Text.Substring(3)
				lvi.SubItems(2).Text = lvi.SubItems(1).Text
				lvi.SubItems(1).Text = " "
			End If
			oNewListview.Items.Add(lvi)
		Next

		'Spacer.
		Dim NewSpacerItem As New ListViewItem
		With NewSpacerItem
			.SubItems(0).Text = " "
			.SubItems.Add(" ")
			.SubItems.Add(" ")
			.SubItems.Add(" ")
		End With
		oNewListview.Items.Add(NewSpacerItem)

		'Total.
		NewSpacerItem = New ListViewItem
		With NewSpacerItem
			.SubItems(0).Text = lblBalSht_TotalAssetsCaption.Text
			.SubItems.Add(" ")
			.SubItems.Add(" ")
			.SubItems.Add(lblBalSht_TotalAssets.Text)
		End With
		oNewListview.Items.Add(NewSpacerItem)

		'Header.
		NewHeaderItem = New ListViewItem
		With NewHeaderItem
			.SubItems(0).Text = "*** LIABILITIES ***"
			.SubItems.Add(" ")
			.SubItems.Add(" ")
			.SubItems.Add(" ")
		End With
		oNewListview.Items.Add(NewHeaderItem)

		Dim lvisl As ListViewItem
		' Liability rows get the same cloning, padding and subtotal shift as the asset rows above.
		For ix As Integer = 0 To lvwBalSht_Liabilities.Items.Count - 1
			lvisl = New ListViewItem
			lvisl = lvwBalSht_Liabilities.Items(ix).Clone
			lvisl.SubItems.Add(" ")
			lvisl.SubItems.Add(" ")
			If lvisl.SubItems(0).Text.StartsWith(mtTotalLine) Then
				lvisl.SubItems(0).Text = "..." & lvisl.SubItems(0).Text.Substring(3)
				lvisl.SubItems(2).Text = lvisl.SubItems(1).Text
				lvisl.SubItems(1).Text = " "
			End If
			oNewListview.Items.Add(lvisl)
		Next

		'Totals.
		For ix As Integer = 0 To 3
			NewSpacerItem = New ListViewItem
			With NewSpacerItem
				.SubItems(0).Text = " "
				.SubItems.Add(" ")
				.SubItems.Add(" ")
				.SubItems.Add(" ")
				Select Case ix
					Case 1
						.SubItems(0).Text = lblBalSht_TotalLiabilitiesCaption.Text
						.SubItems(3).Text = lblBalSht_TotalLiabilities.Text
					Case 3
						.SubItems(0).Text = lblBalSht_NetWorthCaption.Text
						.SubItems(3).Text = lblBalSht_NetWorth.Text
				End Select

			End With
			oNewListview.Items.Add(NewSpacerItem)
		Next ix

		Dim oConvert As New C_ConvertListviewToListbox(oNewListview, _
							 M_Common.LocalINIValues.PrintColumnSpacing, _
							 8, True) With {.FontSize = M_Common.LocalINIValues.PrintFontSize}
		' Calling the converter's default member with True produces the ListBox whose string items
		' are printed.
		Dim lb As ListBox = oConvert(True)

		Dim tItem As String
		Dim tSpacer As String = " "

		' The loop runs backwards, so inserting a blank line does not shift the rows not yet
		' checked. It stops at index 1, so the first line never gets a blank above it. For
		' example, if index 5 is "*** LIABILITIES ***", a blank goes in at 5 and the header moves
		' to 6.
		For ix As Integer = lb.Items.Count - 1 To 1 Step -1
			tItem = CType(lb.Items(ix), String)
			If tItem.StartsWith(">>>") OrElse tItem.StartsWith("***") Then
				lb.Items.Insert(ix, tSpacer)
			End If
		Next

		Dim oPS As New C_Print_Source(lb)

		oPS.HeaderText = HeaderText
		oPS.CenterHeaderText = M_Common.LocalINIValues.PrintCenterHeading
		oPS.FooterText = M_Common.gtPreparedWith

		Dim oFrm As New F_Print_Window
		oFrm.DocumentName = cFORMNAME
		oFrm.Go(oPS, Me)
		lvwProjection_Projection.Focus()

	End Sub

  ''' <summary>
  ''' Opens the row editor for the selected balance sheet row, with its Tag as the key. The assets
  ''' list is checked before liabilities, so the mouse handlers below clear the other list's
  ''' selection to make this act on the list just clicked.
  ''' </summary>
  Private Sub cmnuBalSht_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBalSht_Edit.Click
    Dim lvi As ListViewItem

    If lvwBalSht_Assets.SelectedItems.Count > 0 Then
      lvi = lvwBalSht_Assets.SelectedItems(0)
    ElseIf lvwBalSht_Liabilities.SelectedItems.Count > 0 Then
      lvi = lvwBalSht_Liabilities.SelectedItems(0)
    Else
      Exit Sub
    End If

    Dim oFrm As New F_Balance_Sheet_Row
    oFrm.Mode = M_Enums.EventMode.EditEvent
    oFrm.Key = lvi.Tag.ToString()

    Dim _GreyOutForm As New C_GreyOutForm(Me)
    ' ShowCurrentPanel runs only when the dialog returns OK, so a cancelled edit leaves the panel
    ' as it was.
    If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End If

    Dim _ClearForm As New C_ClearForm(Me)
    lvwProjection_Projection.Focus()

  End Sub

  ''' <summary>
  ''' Deletes the selected row from whichever of the three balance sheet lists has focus. Focus, not
  ''' selection, picks the list. With no focused list, or no selection in it, the method exits
  ''' without asking.
  ''' </summary>
  Private Sub cmnuBalSht_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuBalSht_Delete.Click

    Dim lvi As ListViewItem

    Dim tTest As String = String.Empty
    Dim tName As String = String.Empty

    If lvwBalSht_Assets.Focused _
     Then

      If lvwBalSht_Assets.SelectedItems.Count > 0 Then
        lvi = lvwBalSht_Assets.SelectedItems(0)
        tTest = "Assets"
        tName = lvi.SubItems(0).Text
      Else
        Exit Sub
      End If

    ElseIf lvwBalSht_Liabilities.Focused Then

      If lvwBalSht_Liabilities.SelectedItems.Count > 0 Then
        lvi = lvwBalSht_Liabilities.SelectedItems(0)
        tTest = "Liabilities"
        tName = lvi.SubItems(0).Text
      Else
        Exit Sub
      End If

    Else

      If lvwBalSht_History.Focused AndAlso lvwBalSht_History.SelectedItems.Count > 0 Then
        lvi = lvwBalSht_History.SelectedItems(0)
        tTest = "History"
        ' History rows take their display name from column 1 rather than column 0.
        tName = lvi.SubItems(1).Text
      Else
        Exit Sub
      End If

    End If

    ' The prompt reads "Delete <name> from <list>?". The same list word then chooses which store
    ' to change.
    Dim oText As New C_StringBuilder
    oText.Clear()
    oText.AppendString("Delete ")
    oText.AppendString(tName)
    oText.AppendString(" from ")
    oText.AppendString(tTest)
    oText.AppendString("?")

    If M_Common.UserIsSerious(oText.FullText, "Serious?", False, False) = False Then
      lvwProjection_Projection.Focus()
      Exit Sub
    End If

    ' History entries are removed from the net worth history file. Assets and liabilities share
    ' the balance sheet file, and only that branch sets gbUpdatedBalanceSheet.
    If tTest = "History" Then
      Dim oHistory As New C_BalanceSheetUpdates(M_Common.gtApp_NetWorth_History_Path)
      oHistory.RemoveByKey(lvi.Tag.ToString())
      oHistory.Save()

    Else
      Dim oBalSht As New C_BalanceSheetRows(M_Common.gtApp_Balance_Sheet_Path)
      oBalSht.RemoveByKey(lvi.Tag.ToString())
      oBalSht.Save()
      M_Common.gbUpdatedBalanceSheet = True

    End If

    ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    lvwProjection_Projection.Focus()

  End Sub

  ''' <summary>
  ''' Switches back to the projection only when another panel is showing. moCurrentPanel is set
  ''' before ShowCurrentPanel is called.
  ''' </summary>
  Private Sub lblBalSht_BackToBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblBalSht_BackToBudget.Click

    If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
      moCurrentPanel = M_Enums.ShownMainPanel.Projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      lvwProjection_Projection.Focus()
    End If

  End Sub

  ''' <summary>
  ''' On a right click the liabilities selection is cleared first, so the Edit handler, which checks
  ''' assets first, still finds this row.
  ''' </summary>
  Private Sub lvwBalSht_Assets_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_Assets.MouseUp
    If e.Button = MouseButtons.Right Then
      If lvwBalSht_Assets.SelectedItems.Count > 0 Then
        Dim _listview As New C_Listview
        _listview.UnselectAllItems(lvwBalSht_Liabilities)
        Dim lvi As ListViewItem = lvwBalSht_Assets.SelectedItems(0)
        HandleRightClickOnBalSht(lvi, False)
      End If
    End If

  End Sub

  ''' <summary>
  ''' Clears the assets selection. Without this, the Edit handler would pick a stale asset selection
  ''' over the liability just clicked.
  ''' </summary>
  Private Sub lvwBalSht_Liabilities_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_Liabilities.MouseUp
    If e.Button = MouseButtons.Right Then
      If lvwBalSht_Liabilities.SelectedItems.Count > 0 Then
        Dim _listview As New C_Listview
        _listview.UnselectAllItems(lvwBalSht_Assets)
        Dim lvi As ListViewItem = lvwBalSht_Liabilities.SelectedItems(0)
        HandleRightClickOnBalSht(lvi, False)
      End If
    End If

  End Sub

  ''' <summary>
  ''' History rows have no counterpart list to clear, and True tells HandleRightClickOnBalSht that
  ''' the row comes from the history list.
  ''' </summary>
  Private Sub lvwBalSht_History_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwBalSht_History.MouseUp
    If e.Button = MouseButtons.Right Then
      If lvwBalSht_History.SelectedItems.Count > 0 Then
        Dim lvi As ListViewItem = lvwBalSht_History.SelectedItems(0)
        HandleRightClickOnBalSht(lvi, True)
      End If
    End If

  End Sub

  ''' <summary>
  ''' Does nothing when the history list is empty. Otherwise, after confirmation, it empties the
  ''' history store, saves it and calls ShowCurrentPanel.
  ''' </summary>
  Private Sub picBalSht_ClearHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBalSht_ClearHistory.Click
    If lvwBalSht_History.Items.Count <= 0 Then
      lvwProjection_Projection.Focus()
      Exit Sub
    End If

    If M_Common.UserIsSerious("All History will be permanently deleted", _
                          "Serious?", True, True) = False _
    Then
      lvwProjection_Projection.Focus()
      Exit Sub
    End If

    Dim oHistory As New C_BalanceSheetUpdates(M_Common.gtApp_NetWorth_History_Path)
    oHistory.Clear()
    oHistory.Save()
    ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    lvwProjection_Projection.Focus()

  End Sub

  ''' <summary>
  ''' After the contact setup dialog, the contacts page and the favourite contacts are repopulated
  ''' so any changes appear.
  ''' </summary>
  Private Sub btnContacts_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContacts_Edit.Click
    SetupContact()
    PopulatePage_Contacts("", "")
    PopulateFavContacts()
    lvwContacts_Contacts.Focus()
  End Sub

  Private Sub btnContacts_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContacts_Import.Click
    ImportContact()
    PopulatePage_Contacts("", "")
    PopulateFavContacts()
    lvwContacts_Contacts.Focus()
  End Sub

  ''' <summary>
  ''' Each of the three contact combo boxes calls ShowCurrentPanel when its selection changes.
  ''' </summary>
  Private Sub cmbContacts_BillInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContacts_BillInfo.SelectedIndexChanged
    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
  End Sub

  Private Sub cmbContacts_CCInfo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContacts_CCInfo.SelectedIndexChanged
    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
  End Sub

  Private Sub cmbContacts_Contacts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbContacts_Contacts.SelectedIndexChanged
    ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
  End Sub

  Private Sub lblContacts_BackToBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblContacts_BackToBudget.Click
    If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
      moCurrentPanel = M_Enums.ShownMainPanel.Projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      lvwProjection_Projection.Focus()
    End If

  End Sub

  ''' <summary>
  ''' Shows the info for the selected bill, looked up by its Tag. The page and favourites are
  ''' repopulated even when nothing is selected.
  ''' </summary>
  Private Sub lvwContacts_Bills_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwContacts_Bills.Click
    If lvwContacts_Bills.SelectedItems.Count > 0 Then
      ShowBillsInfo(lvwContacts_Bills.SelectedItems(0).Tag.ToString())
    End If
    PopulatePage_Contacts("", "")
    PopulateFavContacts()
    lvwContacts_Bills.Focus()
  End Sub

  Private Sub lvwContacts_Contacts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwContacts_Contacts.Click
    If lvwContacts_Contacts.SelectedItems.Count > 0 Then
      DisplayContact(lvwContacts_Contacts.SelectedItems(0).Tag.ToString())
    End If

    lvwContacts_Contacts.Focus()

  End Sub

  Private Sub lvwContacts_CreditCards_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwContacts_CreditCards_New.Click
    If lvwContacts_CreditCards_New.SelectedItems.Count > 0 Then
      ShowCreditCardInfo(lvwContacts_CreditCards_New.SelectedItems(0).Tag.ToString())
    End If
    PopulatePage_Contacts("", "")
    PopulateFavContacts()
    lvwContacts_CreditCards_New.Focus()
  End Sub

  ''' <summary>
  ''' The four calculator group buttons differ only in the CalculatorButton value passed to
  ''' SetCalculators.
  ''' </summary>
  Private Sub btnCalculators_Income_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Income.Click
    SetCalculators(CalculatorButton.Income)
  End Sub

  Private Sub btnCalculators_Saving_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Saving.Click
    SetCalculators(CalculatorButton.Savings)
  End Sub

  Private Sub btnCalculators_Debt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Debt.Click
    SetCalculators(CalculatorButton.Debt)
  End Sub

  Private Sub btnCalculators_Links_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_Links.Click
    SetCalculators(CalculatorButton.Links)
  End Sub

  ''' <summary>
  ''' Reuses the net pay calculator with its OK button relabelled "Copy". An OK result copies the
  ''' net hourly rate text to the clipboard.
  ''' </summary>
  Private Sub btnCalculators_NetHourlyRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_NetHourlyRate.Click
    Dim oFrm As New F_Calculate_Net
    oFrm.btnOK.Text = "Copy"
    oFrm.tlpTooltip.SetToolTip(oFrm.btnOK, "Copy net hourly rate (Enter)")

    Dim _GreyOutForm As New C_GreyOutForm(Me)
    If oFrm.ShowDialog() = DialogResult.OK Then
      M_Common.CopyToClipboard(oFrm.txtNetHourlyRate.Text, "")
    End If

    Dim _ClearForm As New C_ClearForm(Me)
    lvwProjection_Projection.Focus()
  End Sub

  ''' <summary>
  ''' The calculator buttons from here on pass a new form to DisplayDialogForm and then return focus
  ''' to the projection.
  ''' </summary>
  Private Sub btnCalculators_AnnualPercentYield_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AnnualPercentYield.Click
    M_Common.DisplayDialogForm(New F_AnnualPercentYield, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_AnnuityOrdinaryDue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AnnuityOrdinaryDue.Click
    M_Common.DisplayDialogForm(New F_AnnuityOrdinaryDue, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_GrowingAnnuity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_GrowingAnnuity.Click
    M_Common.DisplayDialogForm(New F_AnnuityGrowing, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_PaymentAnnuity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_PaymentAnnuity.Click
    M_Common.DisplayDialogForm(New F_AnnuityPayment, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_SolvingForN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_SolveForN.Click
    M_Common.DisplayDialogForm(New F_AnnuitySolveForN, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_CompoundInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_CompoundInterest.Click
    M_Common.DisplayDialogForm(New F_CompoundInterest, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_SimpleInterest_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_SimpleInterest.Click
    M_Common.DisplayDialogForm(New F_SimpleInterest, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_DoublingTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_DoublingTime.Click
    M_Common.DisplayDialogForm(New F_DoublingTime, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_AmortizeLoan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AmortizeLoan.Click
    M_Common.DisplayDialogForm(New F_Loan_Amortize, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_LoanPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LoanPayment.Click
    M_Common.DisplayDialogForm(New F_Loan_Payment, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_BalloonLoanPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_BalloonLoanPayment.Click
    M_Common.DisplayDialogForm(New F_Loan_Balloon_Loan_Payment, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_LoanInterestRate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LoanInterestRate.Click
    M_Common.DisplayDialogForm(New F_Loan_Interest_Rate, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_NumberOfPayments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_NumberOfPayments.Click
    M_Common.DisplayDialogForm(New F_Loan_Number_Of_Payments, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_RemainingBalance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_RemainingBalance.Click
    M_Common.DisplayDialogForm(New F_Loan_Remaining_Balance, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_OneDebt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_OneDebt.Click
    M_Common.DisplayDialogForm(New F_DebtPayoffPlan, Me)
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnCalculators_DebtSnowball_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_DebtSnowball.Click
    M_Common.DisplayDialogForm(New F_DebtSnowball, Me)
    lvwProjection_Projection.Focus()
  End Sub

  ''' <summary>
  ''' The URL sits in column 1 of the link row. It is trimmed, so a blank or whitespace-only entry
  ''' brings up the error message instead of being opened.
  ''' </summary>
  Private Sub btnCalculators_LinkGo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LinkGo.Click
    If lvwCalculators_Links.SelectedItems.Count > 0 Then
      Dim tURL As String = Trim(lvwCalculators_Links.SelectedItems(0).SubItems(1).Text)
      If tURL.Length > 0 Then
        M_Common.OpenWebsite(tURL)
      Else
        M_Common.DisplayError("There is no URL for the selected link", "Error", False)
      End If
    End If

    lvwCalculators_Links.Focus()
  End Sub

  ''' <summary>
  ''' Copies the selected link's trimmed URL and confirms with a message box, using the same blank
  ''' check as the Go button.
  ''' </summary>
  Private Sub btnCalculators_LinkCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_LinkCopy.Click
    If lvwCalculators_Links.SelectedItems.Count > 0 Then
      Dim tURL As String = Trim(lvwCalculators_Links.SelectedItems(0).SubItems(1).Text)
      If tURL.Length > 0 Then
        M_Common.CopyToClipboard(tURL, "")
        MsgBox("URL copied to clipboard")
      Else
        M_Common.DisplayError("There is no URL for the selected link", "Error", False)
      End If
    End If

    lvwCalculators_Links.Focus()
  End Sub

  ''' <summary>
  ''' Calculator links are added through the contact form in AddCalculatorLink mode and are stored
  ''' with the contacts.
  ''' </summary>
  Private Sub btnCalculators_AddLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_AddLink.Click
    Dim oFrm As New F_Contact
    oFrm.Mode = M_Enums.EventMode.AddCalculatorLink

    Dim _GreyOutForm As New C_GreyOutForm(Me)
    If oFrm.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' After the page is repopulated, the new link is found by the key the dialog returns, then
      ' selected and given the focus rectangle.
      PopulatePage_Calculators()
      Dim _listview As New C_Listview
      _listview.SelectItemByTag(lvwCalculators_Links, oFrm.ContactKey, True)
      If lvwCalculators_Links.SelectedItems.Count > 0 Then
        lvwCalculators_Links.SelectedItems(0).Focused = True
      End If
    End If

    Dim _ClearForm As New C_ClearForm(Me)
    lvwCalculators_Links.Focus()
  End Sub

  ''' <summary>
  ''' Asks before deleting, then removes the link by its Tag from the contacts store and rebuilds
  ''' the calculators page.
  ''' </summary>
  Private Sub btnCalculators_RemoveLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalculators_RemoveLink.Click
    Dim lvi As ListViewItem
    If lvwCalculators_Links.SelectedItems.Count > 0 Then
      lvi = lvwCalculators_Links.SelectedItems(0)
      If M_Common.UserIsSerious("Calculator link " _
                                & lvi.SubItems(0).Text _
                                & " will be permanently deleted" _
                                , "Serious?" _
                                , True _
                                , True _
                                ) = True Then
        Dim oContacts As New C_Contacts(M_Common.gtApp_Contacts_Path)
        oContacts.RemoveByKey(lvi.Tag.ToString)
        oContacts.Save()
        PopulatePage_Calculators()
      End If
    End If

    lvwCalculators_Links.Focus()

  End Sub

  ''' <summary>
  ''' Serves both the calculators and the support labels. It behaves like the other back-to-budget
  ''' handlers.
  ''' </summary>
  Private Sub lblCalculators_BackToBudget_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblCalculators_BackToBudget.Click, lblSupport_BackToBudget.Click
    If moCurrentPanel <> M_Enums.ShownMainPanel.Projection Then
      moCurrentPanel = M_Enums.ShownMainPanel.Projection
      ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
      lvwProjection_Projection.Focus()
    End If

  End Sub

  ''' <summary>
  ''' The key is read before DisplayCalculatorLink runs, and the same row is then reselected by that
  ''' key.
  ''' </summary>
  Private Sub lvwCalculators_Links_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwCalculators_Links.MouseDown
    If e.Button = MouseButtons.Right Then
      If lvwCalculators_Links.SelectedItems.Count > 0 Then
        Dim tKey As String = lvwCalculators_Links.SelectedItems(0).Tag.ToString
        DisplayCalculatorLink(tKey)
        Dim _listview As New C_Listview
        _listview.SelectItemByTag(lvwCalculators_Links, tKey, True)
      End If
    End If
    lvwCalculators_Links.Focus()

  End Sub

  ''' <summary>
  ''' Focusing on mouse entry lets the list take wheel and key input without a click first.
  ''' </summary>
  Private Sub lvwCalculators_Links_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwCalculators_Links.MouseEnter
    lvwCalculators_Links.Focus()

  End Sub

  Private Sub btnSupport_GettingStarted_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupport_GettingStarted.Click
    M_Common.DisplayHelp("detailed_start_intro")
    lvwProjection_Projection.Focus()
  End Sub

  Private Sub btnSupport_OnlineHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupport_OnlineHelp.Click
    pnlSupport.Focus()
    M_Common.OpenWebsite("https://www.vendor.example/arb_ug")
  End Sub

  ''' <summary>
  ''' Only the C_Send_Email constructor is called, with the support address as its argument.
  ''' </summary>
  Private Sub btnSupport_TechSupport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupport_TechSupport.Click
    pnlSupport.Focus()
    Dim oEmail As New C_Send_Email("techsupport@vendor.example")
  End Sub

  Private Sub btnSupport_Tutorials_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupport_Tutorials.Click
    pnlSupport.Focus()
    M_Common.OpenWebsite("https://www.vendor.example/arb_tuts")
  End Sub

  ''' <summary>
  ''' Charts the change in the unallocated balance from the projection row just below
  ''' miBottomLineIndex, over moProjectionDates.
  ''' </summary>
  Private Sub ChangeInCushionBalance()
    Dim oFrm As New F_Chart_Chg_In_Cushion_Balance

    oFrm.SetSubtotals(lvwProjection_Projection.Items(miBottomLineIndex + 1), _
                       moProjectionDates _
                       )

    Dim oText As New C_StringBuilder
    oText.AppendString(M_Common.gtCurrentDataSetName)
    oText.AppendString(vbNewLine)
    oText.AppendString("Change In Unallocated Balance")
    oText.AppendString(vbNewLine)
    oText.AppendString(ProjectionColumnsDateRange)

    oFrm.Title = oText.FullText()
    oText = Nothing

    Dim _GreyOutForm As New C_GreyOutForm(Me)
    oFrm.ShowDialog(Me)
    Dim _ClearForm As New C_ClearForm(Me)

  End Sub

    ''' <summary>
    ''' Opens the income chart for every income row or for the selected one. While the chart is
    ''' open, row totals are switched off and only income is shown in full. Afterwards the user's
    ''' subtotal and row total settings are put back.
    ''' </summary>
    Private Sub ManagedNetIncome(ByVal ChartType As IncomeChart, Optional ByVal IncomeKey As String = "")

        'Store current show row totals setting.
        Dim bShowingRowTotals As Boolean

        ' The row total setting is kept in a local so it can be restored after the chart closes.
        ' The OneIncome branch also checks it.
        bShowingRowTotals = M_Common.LocalINIValues.ShowRowTotals

        M_Common.LocalINIValues.ShowRowTotals = False

        'Store current subtotal settings and set income only.
        SaveSubtotalSettings()
        Dim loSubtotals As S_Local_INI = M_Common.LocalINIValues
        ' Every group is subtotaled and then income alone is shown in full. SetSubtotal saves the
        ' settings again, so the earlier choices come back from the copy after the chart closes.
        SetSubtotal(Subtotal.CheckAll, False)
        SetSubtotal(Subtotal.Income, True)

        'Grey out this form.
        Dim _GreyOutForm As New C_GreyOutForm(Me)

        Dim oFrm As New F_Chart_Income
        oFrm.SetDates(moProjectionDates)

        Select Case ChartType
            Case IncomeChart.AllIncomes
                Dim oText As New C_StringBuilder
                oText.AppendString(M_Common.gtCurrentDataSetName)
                oText.AppendString(vbNewLine)
                oText.AppendString("Net Income")
                oText.AppendString(vbNewLine)
                oText.AppendString(ProjectionColumnsDateRange)
                oFrm.Title = oText.FullText()
                oText = Nothing

                Dim tRowKey As String
                ' Only rows in group 1 are passed, and the walk stops at the row keyed
                ' strTOTAL_AVAIL_KEY. Rows with a blank first column are skipped, and each
                ' remaining row is handed to oFrm.Income in turn.
                For Each lvi As ListViewItem In lvwProjection_Projection.Items
                    If Convert.ToInt32(lvi.Group.Name) = 1 Then
                        tRowKey = lvi.Tag.ToString
                        If tRowKey = strTOTAL_AVAIL_KEY Then
                            Exit For
                        Else
                            If lvi.SubItems(0).Text.Trim.Length > 0 Then
                                lvi.SubItems(0).Text = _
                                             lvi.SubItems(0).Text
                                oFrm.Income = lvi

                            End If
                        End If
                    End If
                Next

            Case IncomeChart.OneIncome
                Dim oLI As ListViewItem
                Dim lviLastIndex As Integer

                ' Uses the first selected projection row, so a row must be selected before this
                ' branch is called.
                oLI = lvwProjection_Projection.SelectedItems(0)
                ' When row totals were showing, the last two subitems of the selected row are
                ' removed so only period columns reach the chart. For example, with 14 subitems,
                ' index 13 and then index 12 go.
                If bShowingRowTotals Then
                    lviLastIndex = oLI.SubItems.Count - 1
                    For ix As Integer = lviLastIndex To lviLastIndex - 1 Step -1
                        oLI.SubItems.RemoveAt(ix)
                    Next ix
                End If

                ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

                Dim oText As New C_StringBuilder
                oText.AppendString(M_Common.gtCurrentDataSetName)
                oText.AppendString(vbNewLine)
                oText.AppendString("One Net Income")
                oText.AppendString(vbNewLine)
                oText.AppendString(ProjectionColumnsDateRange)
                oFrm.Title = oText.FullText()
                oText = Nothing
                oFrm.Income = oLI

        End Select

        ' The chart is modal. The settings are restored only after it closes.
        oFrm.ShowDialog(Me)

        'Restore previous subtotal settings.
        mbIgnoreClick = True
        ' mbIgnoreClick stays True while the five subtotal menu checks are set from loSubtotals,
        ' and is cleared once they are all set.
        With loSubtotals
            mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
            mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
            mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
            mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
            mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings
            M_Common.LocalINIValues.ShowRowTotals = bShowingRowTotals
        End With
        mbIgnoreClick = False
        ' The settings and the INI file get the user's subtotals and row totals back too, as the
        ' chart window wrote the forced ones when it closed.
        SaveSubtotalSettings()
        LocalINIValues.WriteINI()

        ' ShowCurrentPanel is called once the restored settings have been written.
        ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")

        Dim _ClearForm As New C_ClearForm(Me)

    End Sub

End Class
