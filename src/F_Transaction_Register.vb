''' <summary>
''' Register window over the transaction file. Row sub-items follow the designer column order: 0
''' hidden, 1 date, 2 check number, 3 description, 4 memo, 5 cleared, 6 withdraw, 7 add. Each row's
''' Tag holds the key used to find its stored entry.
''' </summary>
Public Class F_Transaction_Register

	'************************************************************************************
	'IMPORTANT SYSTEM NOTES 2007-08-28:
	'This form seems to share some things with F_Non_Check_Register, but:
	'	- Some of the columns are not the same
	'	- Column order is not the same as in F_Non_Check_Register
	'*** F_Non_Check_Register and F_Transaction_Register use the *** same *** database
	'
	'

#Region " Local enumerators and variables "
	'Preference list
	Private Enum IncludeScope
		''' <summary>
		''' The combo tags "0" to "5" are cast straight to this enum in DisplayRegister, so
		''' reordering these members changes which period each combo text selects.
		''' </summary>
		CurrentMonth
		PlusLastMonth
		PlusLast3Months
		PlusLast6Months
		PlusLast12Months
		All
	End Enum
	'Listview search position
	Dim miFindIndex As Integer = -1
#End Region

	'************************************************************************
	Private Sub F_Non_Check_Register_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

		'Init variables
		Dim blCtrlKey As Boolean = True

		'Obtain key
		Select Case e.Control
			' e.Control is compared with True here, so this branch handles Ctrl combinations. Exit
			' Sub keeps other Ctrl keys from reaching Escape or F3.
			Case blCtrlKey
				Select Case e.KeyCode
					Case Keys.P
						PrintIt()
					Case Keys.Q
						StartSearch()
				End Select
				Exit Sub
			Case Else
				Select Case e.KeyCode
					Case Keys.Escape
						e.SuppressKeyPress = True
						Me.Close()

					Case Keys.F3
						'Search for search string; instantiate search object
						If miFindIndex < 0 Then
							Beep()
						Else
							With New C_Listview
								' Searching resumes from the last hit. A miss stores a negative
								' index, so the next F3 beeps until a new search is started.
								miFindIndex = .FindNext(lvwRegister, txtSearchString.Text, miFindIndex, False)
							End With
							SearchResult()
						End If
				End Select
		End Select

	End Sub

	'************************************************************************************
	Private Sub F_Non_Check_Register_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

		'Clean house
		cmbInclude.DisplayMember = "DisplayText"

		'Build compbo list
		AddComboboxItem(cmbInclude, "Current month", "0")
		AddComboboxItem(cmbInclude, "Current plus last month", "1")
		AddComboboxItem(cmbInclude, "Current plus last 3 months", "2")
		AddComboboxItem(cmbInclude, "Current plus last 6 months", "3")
		AddComboboxItem(cmbInclude, "Current plus last 12 months", "4")
		' Setting SelectedIndex after the list is built raises SelectedIndexChanged, which does
		' the first fill of the register.
		AddComboboxItem(cmbInclude, "All", "5")

		'Select item
		cmbInclude.SelectedIndex = 0


	End Sub

	'************************************************************************************
	Private Sub cmnuRegister_Edit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmnuRegister_Edit.Click

		'Get first selected item
		Dim iSelectedIndex As Integer = lvwRegister.SelectedIndices(0)
		' This assumes a selected row. The menu is only shown by lvwRegister_MouseUp after its
		' checks pass.
		Dim itmSelected As ListViewItem = lvwRegister.Items(iSelectedIndex)

		Dim frm As New F_Transaction_Edit

		'Seed dialog
		frm.CheckNumber = itmSelected.SubItems(2).Text.Trim
		frm.Description = itmSelected.SubItems(3).Text.Trim
		frm.Memo = itmSelected.SubItems(4).Text.Trim

		'Show dialog
		frm.ShowDialog()

		'Save changes to listview
		If frm.DialogResult = Windows.Forms.DialogResult.OK Then

			'Obtain the formatted date
			With New C_DateMethods()

				'Insert selected item into listview
				With itmSelected
					.SubItems(2).Text = frm.CheckNumber
					.SubItems(3).Text = frm.Description
					.SubItems(4).Text = frm.Memo
				End With

				'Save changes to listview
				With lvwRegister.Items
					.RemoveAt(iSelectedIndex)
					.Insert(iSelectedIndex, itmSelected)
				End With

				'Save changes to file
				With New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

					'Obtain stored item
					Dim iKey As Integer = .Item(itmSelected.Tag.ToString)
					Dim tEntry As C_Transaction_Register_Entry = .Items(iKey)

					'Insert selected item into file class
					With tEntry
						.CheckNumber = itmSelected.SubItems(2).Text
						.Description = itmSelected.SubItems(3).Text
						.Memo = itmSelected.SubItems(4).Text
					End With

					'Save to class
					.Items(iKey) = tEntry

					'Save to disk
					.Save()

				End With

			End With

		End If

		frm.Dispose()

	End Sub
	'*******************************************
	Private Sub cmnuRegister_VoidCheck_Click(ByVal sender As Object, _
																 ByVal e As System.EventArgs) Handles cmnuRegister_VoidCheck.Click

		'Declare variables
		Dim strMessage As String

		'This is a void for a withdrawal transaction

		'Continue, get selected items
		Dim lvwVoidItem As ListViewItem = lvwRegister.SelectedItems(0)

		'Create message
		Dim strVoidItem As String = lvwVoidItem.SubItems(2).Text.Trim

		' Example: check 1042 gives " (check number 1042)". Without a check number the description
		' is used, e.g. " (Groceries)".
		Dim strWhatVoid As String = " ("
		If strVoidItem.Length > 0 Then
			strWhatVoid &= "check number " & strVoidItem
		Else
			strWhatVoid &= lvwVoidItem.SubItems(3).Text.Trim
		End If
		strWhatVoid &= ")"

		' The amount must be read here, before the row's withdraw cell is blanked below.
		Dim decAmount As Decimal = DecimalFromText(lvwVoidItem.SubItems(6).Text)

		With New C_StringBuilder
			.AppendString("Void selected withdrawal" & strWhatVoid)
			.AppendString("?")
			.AppendString(vbNewLine & vbNewLine)
			.AppendString("The withdrawal amount ")
			.AppendString("(")
			.AppendString(MoneyFormat(decAmount, True, 2, False))
			.AppendString(")")
			.AppendString(" will be added to the Unallocated ledger")
			.AppendString(vbNewLine & vbNewLine)
			.AppendString("A void cannot be undone")
			strMessage = .FullText
		End With


		'Verify user intent
		If Not UserIsSerious(strMessage, "Serious?", False, True) Then Exit Sub

		'Modify listview row
		With lvwVoidItem
			' Marking the row cleared and blanking the withdraw cell makes lvwRegister_MouseUp
			' refuse any further edit or void of it.
			.SubItems(3).Text = "Void" & strWhatVoid
			.SubItems(4).Text = ""
			.SubItems(5).Text = "X"
			.SubItems(6).Text = ""
		End With

		Dim intListviewKey As Integer = lvwRegister.SelectedItems(0).Index
		With lvwRegister
			.BeginUpdate()
			.Items.RemoveAt(intListviewKey)
			.Items.Insert(intListviewKey, lvwVoidItem)
			.EndUpdate()
		End With

		'Insert and save modified row to file
		Dim strKey As String = lvwVoidItem.Tag.ToString
		With New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)
			'Get data
			Dim intFileKey As Integer = .Item(strKey)
			Dim tEntryEdit As C_Transaction_Register_Entry = .Items(intFileKey)

			' The stored entry gets a zero amount and a cleared date, so the file also treats it
			' as cleared.
			With tEntryEdit
				.Description = "Void" & strWhatVoid
				.Memo = ""
				.DateCleared = Now
				.Amount = 0
			End With
			.Items(intFileKey) = tEntryEdit

			.Save()
		End With


		'Ledgers are usually adjusted by class entry, not here

		'Create and insert listview data into ledger class
		Dim tLedgerTransaction As New C_Ledgers_Transaction
		With tLedgerTransaction
			.Description = "Void" & strWhatVoid
			.Memo = ""
			.TransactionDate = Now
			.Amount = decAmount
			.TransType = LedgerTransType.Add
		End With

		'Save class to file
		With New C_Ledgers(M_Common.gtApp_Ledgers_Path)
			' This is the ledger the confirmation text calls Unallocated. It receives the full
			' voided amount.
			.ItemByParentKey(strCUSHION_KEY).AddTransaction(tLedgerTransaction)
			.Save()
		End With

		'Balance the Unallocated Ledger by transferring to the main
		Dim tEntryMain As New C_Transaction_Register_Entry()

		' Example: voiding 50.00 sets the original entry to 0 and adds 50.00 to the ledger. This
		' cleared 50.00 withdrawal keeps the register total where it was, so the money moves into
		' the ledger instead of back into the account.
		With tEntryMain
			.Description = "Move to Unallocated"
			.Memo = "Void" & strWhatVoid
			.EntryDate = Now
			.Amount = decAmount
			.TransType = LedgerTransType.Withdraw
			.DateCleared = Now
		End With

		'Save to file
		With New C_Transaction_Register_Entries(gtApp_Transaction_Register_Path)

			.Add(tEntryMain)
			.Save()
		End With

		'Display changes
		DisplayRegister()
		' The main window's ledger totals change after a void, so they are refreshed here.
		F_MDIMain.UpdateLedgerSummary()

	End Sub

	'************************************************************************************
	Private Sub cmbInclude_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbInclude.SelectedIndexChanged
		DisplayRegister()
	End Sub
	'*******************************************
	Private Sub lvwRegister_MouseUp(ByVal sender As Object, _
																  ByVal e As System.Windows.Forms.MouseEventArgs) Handles lvwRegister.MouseUp

		'Do nothing if no item
		If lvwRegister.SelectedItems.Count <= 0 Then Exit Sub

		'Execute only for right
		If e.Button = Windows.Forms.MouseButtons.Right Then

			'Get first selected item
			Dim lvwDepositCheck As ListViewItem = lvwRegister.SelectedItems(0)

			'Do not allow if not a withdrawal
			If lvwDepositCheck.SubItems(6).Text.Trim.Length <= 0 Then

				' An empty withdraw cell means a deposit.
				DisplayError("Only withdrawals may be edited or voided", "Add item", False)
				Exit Sub
			End If

			'Do not allow a void of a cleared check
			If lvwDepositCheck.SubItems(5).Text.Trim.Length > 0 Then

				' Any text in the cleared cell means the row has cleared.
				DisplayError("Cleared items cannot be edited or voided", "Cleared item", False)
				Exit Sub
			End If

			' The menu appears only for an uncleared withdrawal. Edit and Void depend on this.
			cmnuRegister.Show(Cursor.Position)
		End If

	End Sub
	'*******************************************
	Private Sub picPrint_Click(ByVal sender As Object, _
														ByVal e As System.EventArgs) Handles picPrint.Click
		PrintIt()
	End Sub
	'*******************************************
	Private Sub picSearch_Click(ByVal sender As Object, _
														  ByVal e As System.EventArgs) Handles picSearch.Click
		StartSearch()
	End Sub
	'*******************************************
	Private Sub txtSearchString_TextChanged(ByVal sender As Object, _
																	  ByVal e As System.EventArgs) Handles txtSearchString.TextChanged

		'A change invalidates any search that has occured prior
		miFindIndex = -1

	End Sub
	'*******************************************
	Private Sub PrintIt()
		'Print register

		'Bring together the heading text
		Dim tWork As New C_StringBuilder()
		With tWork
			.AppendString(Me.Text)
			.AppendString(vbCrLf)
			.AppendString("Include ")
			.AppendString(cmbInclude.Text)
			.AppendString(vbCrLf)
			.AppendString("As of: ")
			.AppendString(Now.ToShortTimeString)
			.AppendString(" ")
			.AppendString(Now.ToShortDateString)
		End With

		Dim strHeaderText As String = tWork.FullText

		'Build print object
		If Not GetPrintParameters(Me, strHeaderText, True) Then

			'Return focus and exit
			lvwRegister.Focus()
			Exit Sub

		Else

			'Use the print parameters

			'Listview to listbox
			Dim prtObject As C_ConvertListviewToListbox
			prtObject = New C_ConvertListviewToListbox(lvwRegister, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)

			'Setup print source
			Dim psPrintData As New C_Print_Source(prtObject(False))
			prtObject = Nothing
			psPrintData.HeaderText = strHeaderText
			psPrintData.CenterHeaderText = LocalINIValues.PrintCenterHeading
			psPrintData.FooterText = gtPreparedWith

			'Proceed to print output
			With New F_Print_Window()
				.DocumentName = strHeaderText

				.Go(psPrintData, Me)
			End With
		End If

		'Return focus
		lvwRegister.Focus()

	End Sub
	'*******************************************
	Private Sub SearchResult()
		'Used to search and move to the next area of a search string in the ListView

		'Check for failed search
		If miFindIndex < 0 Then
			MessageBox.Show("Search string not found", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
			'Momentarily remove focus to prevent interference
			Try
				' FocusedItem can be Nothing when no row is focused. The empty Catch absorbs that
				' case.
				lvwRegister.FocusedItem.Focused = False
			Catch ex As Exception
			End Try

		Else
			'Select from the full list view
			Call SelectListviewItem(miFindIndex)
		End If
	End Sub
	'*******************************************
	Private Sub SelectListviewItem(Optional ByVal Index As Integer = -1)

		'Deselect any visible, selected items
		'This sub lets us select the last item, which is needed when we use
		'search down a list to the last item where pressing the down key
		'no longer moves the selector, otherwise it passes control to a different button

		'Remove focus from visible items
		'Momentarily remove focus to prevent interference

		lvwRegister.SelectedItems.Clear()

		If Index < 0 Then
			'Select last item
			If lvwRegister.Items.Count > 0 Then
				' A negative Index selects the last row. Nothing happens on an empty list.
				lvwRegister.Items(lvwRegister.Items.Count - 1).Selected = True
				lvwRegister.SelectedItems(0).EnsureVisible()
			End If
		Else
			'Select item specified
			If lvwRegister.Items.Count >= Index + 1 Then
				' The guard skips an Index past the end instead of throwing.
				lvwRegister.Items(Index).Selected = True
				lvwRegister.SelectedItems(0).EnsureVisible()
			End If
		End If

		Try
			lvwRegister.FocusedItem.Focused = False
		Catch ex As Exception
		End Try

		'Return focus
		lvwRegister.Focus()
	End Sub
	'*******************************************
	Private Sub StartSearch()
		'Caller is a search button

		'Is there a value?
		If (txtSearchString.TextLength <= 0) Then
			' With no search text, the previous find position is left unchanged.
			Beep()
			txtSearchString.Focus()
		Else
			'Search for search string; instantiate search object
			With New C_Listview
				' Find starts from the top of the list. A negative result means no match.
				miFindIndex = .Find(lvwRegister, txtSearchString.Text, False)
			End With
			'Display result
			Call SearchResult()
		End If
	End Sub
	'*******************************************
	Private Sub DisplayRegister()
		'Postcondition: Register is showing items

		'Set dates based on user preference
		With New C_DateMethods()
			Dim cdateInclude As New C_Date

			'Base date
			cdateInclude.BaseDate = .GetFirstDateInMonth(Now)

			'Obtain preference from check register -- will return an integer 0, 1, 2 ...

			'NOTE: Preference value is transferred by converting item selected to
			'a long value.  Once these preferences are configured at runtime, we can't
			'inadvertently change the order of elements in the enumeration.

			Dim blIncludeAll As Boolean = False
			' A tag outside 0 to 5 matches no case and acts like the current month: no months are
			' subtracted and blIncludeAll stays False.
			Select Case CType(ComboboxItemTagAsInteger(cmbInclude), IncludeScope)
				Case IncludeScope.PlusLastMonth
					cdateInclude.AddMonths(-1)
				Case IncludeScope.PlusLast3Months
					cdateInclude.AddMonths(-3)
				Case IncludeScope.PlusLast6Months
					cdateInclude.AddMonths(-6)
				Case IncludeScope.PlusLast12Months
					cdateInclude.AddMonths(-12)
				Case IncludeScope.All
					blIncludeAll = True
				Case IncludeScope.CurrentMonth
					'Do nothing
			End Select

			'Post entries
			With New C_TransactionRegister
				' For All, the base date still holds the first day of the current month. Only
				' blIncludeAll widens the range.
				.DisplayRegister(lvwRegister, cdateInclude, blIncludeAll)
			End With

		End With

	End Sub
End Class
