''' <summary>
''' Shows a list of ledgers with their balances and, for the selected ledger, its transactions, with
''' an optional day-range filter. Load restores the window bounds from LocalINIValues and fills the
''' day dropdown. It then builds the ledger list and selects the ledger named by RowKey, or the
''' cushion ledger if RowKey is empty. Each change of selection, filter, zero-balance checkbox or
''' size ends in PopulateLedgerTransactions, which reloads the ledger and its transaction file from
''' disk. The move and consolidate dialogs rebuild the list when they return OK and reselect the
''' ledger that was selected before. The mbLoadingForm flag stays True from construction until
''' Shown, so changes to the dropdown made during Load do not reload transactions.
''' </summary>
Public Class F_Ledgers
    ''' <summary>
    ''' Stays True until the Shown event. While True, cmbDays_SelectedIndexChanged ignores the index
    ''' change that Load makes when it selects "All".
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Parent key of the ledger to select on Load. An empty value makes Load use strCUSHION_KEY
    ''' instead. Only RowKey sets it.
    ''' </summary>
    Private mtRowKey As String = String.Empty

#Region "Form control"
    Private Sub F_Ledgers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' ########################################################################################
        ' Purpose:  Form closing; save form size/position
        ' ########################################################################################
        With LocalINIValues
            ' The state is recorded first so that a maximized window keeps that state. Only for a
            ' maximized window are the saved Top/Left/Height/Width left as they were, so reopening
            ' maximizes over the earlier normal bounds.
            .LedgersWindowState = Me.WindowState

            If Me.WindowState <> FormWindowState.Maximized Then
                ' A minimized window does not report its normal position and size. Restoring it to
                ' Normal first makes the four bound values below the visible normal bounds.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If

                ' Minimized is saved as Normal, so the form never reopens minimized.
                .LedgersWindowState = FormWindowState.Normal
                .LedgersTop = Me.Top
                .LedgersLeft = Me.Left
                .LedgersHeight = Me.Height
                .LedgersWidth = Me.Width
            End If

            ' Persists every LocalINIValues setting, not only the Ledgers ones.
            .WriteINI()
        End With
    End Sub

    Private Sub F_Ledgers_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' ########################################################################################
        ' Purpose:  Form keydown event. 
        '           Process form-wide KeyPreview key press events. 
        '           Call specific events based on the key pressed.
        '
        '           Key events:
        '               F_Ledgers_KeyDown; Form keydown event. 
        ' ########################################################################################
        Select Case e.KeyCode
            Case Keys.Escape ' Esc key: Close Form
                ' Suppressing the key keeps the Esc press from also reaching the focused control
                ' before the form closes.
                e.SuppressKeyPress = True
                Me.Close()
        End Select
    End Sub

    Private Sub F_Ledgers_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' ########################################################################################
        ' Purpose:  Form load event
        ' ########################################################################################
        Dim loLedgers As C_Ledgers
        Dim loLedger As C_Ledger
        Dim loList As C_Listview


        With LocalINIValues
            ' All four values at -1 mean no bounds were ever saved, so the form is centered with
            ' its designer size. If only some are -1, the next branch runs instead.
            If .LedgersTop = -1 AndAlso .LedgersLeft = -1 AndAlso .LedgersHeight = -1 AndAlso .LedgersWidth = -1 Then
                CenterToScreen()
            Else
                ' The size is applied even when the saved position is rejected below.
                Me.Height = .LedgersHeight
                Me.Width = .LedgersWidth
                ' Either coordinate negative (for example Top=-1, Left=200) drops the saved
                ' position and the saved window state, and the form is centered at Normal.
                If .LedgersTop < 0 OrElse .LedgersLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    CenterToScreen()
                Else
                    Me.Top = .LedgersTop
                    Me.Left = .LedgersLeft
                    Me.WindowState = .LedgersWindowState
                End If
            End If
        End With

        ' Set up time-frame dropdown
        cmbDays.DisplayMember = "DisplayText"
        AddComboboxItem(cmbDays, "30 Days", "30")
        AddComboboxItem(cmbDays, "60 Days", "60")
        AddComboboxItem(cmbDays, "90 Days", "90")
        AddComboboxItem(cmbDays, "120 Days", "120")
        AddComboboxItem(cmbDays, "All", "0")
        ' Selects the last entry, "All", whose tag "0" means no day filter in
        ' PopulateLedgerTransactions. The SelectedIndexChanged this raises is ignored because
        ' mbLoadingForm is still True.
        cmbDays.SelectedIndex = cmbDays.Items.Count - 1

        PopulateLedgers()

        ' Set the selected ledger in the listview
        loLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        loList = New C_Listview
        If mtRowKey.Length > 0 Then
            loLedger = loLedgers.ItemByParentKey(mtRowKey)
        Else
            loLedger = loLedgers.ItemByParentKey(strCUSHION_KEY)
        End If

        ' If the ledger is not found (hidden by 'hide zero balances'), uncheck 'hide zero balances' and select it again
        loList.SelectItemByTag(lvwLedgers, loLedger.Key, True)
        If Not loList.ItemFound Then
            chkHideZeroBalances.Checked = False

            loList.SelectItemByTag(lvwLedgers, loLedger.Key, True)
            If loList.ItemFound Then
                lvwLedgers.SelectedItems(0).EnsureVisible()
            End If
        End If

        loList = Nothing
    End Sub

    ''' <summary>
    ''' Rebuilds the transaction rows after a resize, which also scrolls again to the last row.
    ''' </summary>
    Private Sub F_Ledgers_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' ########################################################################################
        ' Purpose:  Form resizeend event
        ' ########################################################################################
        PopulateLedgerTransactions()
    End Sub

    Private Sub F_Ledgers_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' ########################################################################################
        ' Purpose:  Form shown event
        ' ########################################################################################
        mbLoadingForm = False

        lvwLedgers.Focus()
    End Sub
#End Region

#Region "Control events"
    Private Sub btnMoveMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMoveMoney.Click
        ' ########################################################################################
        ' Purpose:  Move money click event
        ' ########################################################################################
        Dim lsLedgerKey As String = String.Empty
        Dim lcAvailable As Decimal = 0D
        Dim loList As New C_Listview
        Dim loItem As ListViewItem
        Dim loMoveMoney As F_Move_Money

        If lvwLedgers.SelectedItems.Count > 0 Then
            loItem = lvwLedgers.SelectedItems(0)
            lsLedgerKey = loItem.Tag.ToString()
            ' Column 1 holds the balance text; DecimalFromText turns it back into a number. With
            ' no selection the amount stays 0 and no amount is prefilled.
            lcAvailable = DecimalFromText(loItem.SubItems(1).Text)
        End If

        loMoveMoney = New F_Move_Money
        loMoveMoney.CallingForm = moF_MDIMain
        If lcAvailable <> 0D Then loMoveMoney.txtAmount.Text = MoneyFormat(lcAvailable, True, 2, False)
        If lsLedgerKey.Length > 0 Then loMoveMoney.ListviewKey = lsLedgerKey
        ' The dialog gets the inverse of this form's checkbox.
        loMoveMoney.HideZeroBalances = Not (chkHideZeroBalances.Checked)
        loMoveMoney.ShowDialog(Me)

        If loMoveMoney.DialogResult = Windows.Forms.DialogResult.OK Then
            ' PopulateLedgers clears the items and so drops the selection. The key captured before
            ' the dialog opened is used to find the same ledger again.
            PopulateLedgers()

            If lsLedgerKey.Length > 0 Then
                ' FindInTag returns -1 when no row carries the key, for example when the
                ' moved-from ledger now has a zero balance and zero balances are hidden. In that
                ' case nothing is selected. Selecting a row raises SelectedIndexChanged and
                ' reloads its transactions.
                Dim liIndex As Integer = loList.FindInTag(lvwLedgers, lsLedgerKey, True)
                If liIndex > -1 Then
                    lvwLedgers.Items(liIndex).Selected = True
                    lvwLedgers.Items(liIndex).EnsureVisible()
                End If
            End If
        End If

        loMoveMoney.Dispose()
        loList = Nothing
        lvwLedgers.Focus()
    End Sub

    Private Sub btnConsolidateMoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConsolidateMoney.Click
        ' ########################################################################################
        ' Purpose:  Consolidate money click event
        ' ########################################################################################
        Dim lsLedgerKey As String = String.Empty
        Dim loList As New C_Listview
        Dim loConsolidateMoney As F_Consolidate_Money

        If lvwLedgers.SelectedItems.Count > 0 Then
            lsLedgerKey = lvwLedgers.SelectedItems(0).Tag.ToString()
        End If

        loConsolidateMoney = New F_Consolidate_Money
        ' No ledger or amount is passed to this dialog. The selection is captured only so it can
        ' be restored after the rebuild.
        loConsolidateMoney.ShowDialog(Me)

        If loConsolidateMoney.DialogResult = Windows.Forms.DialogResult.OK Then
            PopulateLedgers()

            If lsLedgerKey.Length > 0 Then
                Dim liIndex As Integer = loList.FindInTag(lvwLedgers, lsLedgerKey, True)
                If liIndex > -1 Then
                    lvwLedgers.Items(liIndex).Selected = True
                End If
            End If
        End If

        loConsolidateMoney.Dispose()
        lvwLedgers.Focus()
    End Sub

    Private Sub chkHideZeroBalances_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkHideZeroBalances.CheckedChanged
        ' ########################################################################################
        ' Purpose:  Hide zero balance ledgers click event
        ' ########################################################################################
        PopulateLedgers()
        PopulateLedgerTransactions()
    End Sub

    Private Sub cmbDays_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbDays.SelectedIndexChanged
        ' ########################################################################################
        ' Purpose:  Day range dropdown selected index changed; repopulate the ledger transactions
        ' ########################################################################################
        If Not mbLoadingForm Then
            PopulateLedgerTransactions()
            lvwLedgerDetails.Focus()
        End If
    End Sub

    Private Sub lvwLedgerDetails_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwLedgerDetails.SizeChanged
        ' ########################################################################################
        ' Purpose:  Ledger transaction listview size changed; resize column 2
        ' ########################################################################################
        Dim loList As New C_Listview

        ' Column 2 is the description column in the rows that PopulateLedgerTransactions builds.
        loList.ResizeColumn(lvwLedgerDetails, 2)
    End Sub

    Private Sub lvwLedgers_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwLedgers.SelectedIndexChanged
        ' ########################################################################################
        ' Purpose:  Ledger listview selected index changed; populate the transactions
        ' ########################################################################################
        PopulateLedgerTransactions()
    End Sub

    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        ' ########################################################################################
        ' Purpose:  Print click event
        ' ########################################################################################
        Dim loItem As ListViewItem
        Dim loStringBuilder As C_StringBuilder
        Dim lsHeaderText As String
        Dim loConvertListview As C_ConvertListviewToListbox
        Dim loSource As C_Print_Source
        Dim loPrintWin As F_Print_Window

        ' Printing needs a selected ledger because the header uses its name and balance. Without
        ' one the form beeps and stops.
        If lvwLedgers.SelectedItems.Count <= 0 Then
            Beep()
            lvwLedgers.Focus()
            Exit Sub
        End If

        loItem = lvwLedgers.SelectedItems(0)

        loStringBuilder = New C_StringBuilder
        loStringBuilder.AppendString("Ledger Transactions")
        loStringBuilder.AppendString(vbCrLf)
        loStringBuilder.AppendString("Ledger: ")
        loStringBuilder.AppendString(loItem.SubItems(0).Text)
        loStringBuilder.AppendString(vbCrLf)
        loStringBuilder.AppendString("Balance: ")
        loStringBuilder.AppendString(loItem.SubItems(1).Text)
        loStringBuilder.AppendString(vbCrLf)
        loStringBuilder.AppendString("Include ")
        loStringBuilder.AppendString(cmbDays.Text)
        loStringBuilder.AppendString(vbCrLf)
        loStringBuilder.AppendString("As of: ")
        ' The header ends with the current time and date, for example "As of: 14:05 03/02/2024".
        loStringBuilder.AppendString(Now.ToShortTimeString())
        loStringBuilder.AppendString(" ")
        loStringBuilder.AppendString(Now.ToShortDateString())

        lsHeaderText = loStringBuilder.FullText

        ' A False result stops the print with nothing sent, and focus returns to the details list.
        If Not GetPrintParameters(Me, lsHeaderText, True) Then
            lvwLedgerDetails.Focus()
            Exit Sub
        End If

        ' The transaction rows, not the ledger list, are converted for printing, using the column
        ' spacing and font size from LocalINIValues.
        loConvertListview = New C_ConvertListviewToListbox(lvwLedgerDetails, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        loSource = New C_Print_Source(loConvertListview(False))
        loConvertListview = Nothing

        loSource.HeaderText = lsHeaderText
        loSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        loSource.FooterText = gtPreparedWith

        loPrintWin = New F_Print_Window
        ' The full multi-line header text also serves as the document name.
        loPrintWin.DocumentName = lsHeaderText
        loPrintWin.Go(loSource, Me)

        lvwLedgerDetails.Focus()
    End Sub
#End Region

#Region "Properties"
    ''' <summary>
    ''' Only Load reads this value, so it has an effect only when set before the form is shown.
    ''' </summary>
    Public WriteOnly Property RowKey() As String
        ' ********************************************************************************
        ' Purpose  : Allow calling form to set Ledger to select
        ' ********************************************************************************
        Set(ByVal value As String)
            mtRowKey = value
        End Set
    End Property
#End Region

#Region "Procedures and functions"
    Private Sub PopulateLedgers()
        ' ########################################################################################
        ' Purpose:  Populate ledger listview
        ' ########################################################################################
        Dim loPopulateListview As C_Populate_Ledger_Listview

        ' This runs against the selection as it is before the items are cleared below.
        SetMoveMoneyButton()

        lblLedgerName.Text = ""

        ' BeginUpdate and EndUpdate hold off redrawing while all rows are removed and re-added.
        lvwLedgers.BeginUpdate()
        lvwLedgers.Items.Clear()

        loPopulateListview = New C_Populate_Ledger_Listview
        ' The third argument is the inverse of the checkbox, the same inversion passed to
        ' F_Move_Money.HideZeroBalances.
        If chkHideZeroBalances.Checked = True Then
            loPopulateListview.AddListviewControl(lvwLedgers, True, False)
        Else
            loPopulateListview.AddListviewControl(lvwLedgers, True, True)
        End If
        loPopulateListview.AddGroups()
        loPopulateListview.ListLedgers(True)
        loPopulateListview = Nothing

        lvwLedgers.EndUpdate()
        ClearListviewFocus(lvwLedgers)
    End Sub

    Private Sub PopulateLedgerTransactions()
        ' ########################################################################################
        ' Purpose:  Populate ledger transactions
        ' ########################################################################################
        Dim lbNoSelection As Boolean = False
        Dim loLedgers As C_Ledgers
        Dim loLedger As C_Ledger
        Dim loTransactions As C_Ledgers_Transactions
        Dim loList As List(Of C_Ledgers_Transaction)
        Dim liDays As Integer
        Dim loOutgoCategories As C_Outgo_Categorys
        Dim loOutgoCategory As C_Outgo_Category
        Dim loList1 As C_Listview
        Dim loItem As ListViewItem

        SetMoveMoneyButton()

        ' A row with an empty tag counts as no selection. In either case the label and the
        ' transaction rows are cleared and nothing is read from disk.
        If lvwLedgers.SelectedItems.Count <= 0 Then
            lbNoSelection = True
        ElseIf lvwLedgers.SelectedItems(0).Tag.Length <= 0 Then
            lbNoSelection = True
        End If

        If lbNoSelection Then
            lblLedgerName.Text = ""
            lvwLedgerDetails.Items.Clear()
            Exit Sub
        End If

        lblLedgerName.Text = lvwLedgers.SelectedItems(0).SubItems(0).Text

        ' The ledgers and the ledger's transaction file are reread on every call, so the rows
        ' reflect the files rather than any cached state.
        loLedgers = New C_Ledgers(gtApp_Ledgers_Path)
        loLedger = loLedgers.ItemByKey(lvwLedgers.SelectedItems(0).Tag.ToString())

        loTransactions = New C_Ledgers_Transactions(loLedger.TransactionsFilePath)

        loList = New List(Of C_Ledgers_Transaction)

        ' The selected item's tag gives the day count. For example, "60 Days" gives 60 and
        ' ItemsInDayRange(60), while "All" gives 0 and every transaction.
        liDays = ComboboxItemTagAsInteger(cmbDays)

        If liDays = 0 Then
            loList = loTransactions.Items
        Else
            loList = loTransactions.ItemsInDayRange(liDays)
        End If

        lvwLedgerDetails.BeginUpdate()
        lvwLedgerDetails.Items.Clear()

        loOutgoCategories = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        loList1 = New C_Listview

        ' Each row has column 0 blank, then date, description, memo, a category or spending-money
        ' column, then withdrawal, then addition.
        For Each loTransaction As C_Ledgers_Transaction In loList
            loItem = New ListViewItem
            With loItem
                .SubItems(0).Text = " "
                .SubItems.Add(loTransaction.TransactionDate.ToShortDateString())
                .SubItems.Add(loTransaction.Description)
                .SubItems.Add(loTransaction.Memo)
                ' For the spending-money ledger, column 4 shows gtSpendingMoneyName on withdrawals
                ' of spending money. For any other ledger it shows the outgo category name when
                ' the transaction has one.
                If loLedger.ParentKey = strSPENDING_MONEY_KEY Then
                    Select Case loTransaction.WithdrawalOfSpendingMoney
                        Case True
                            .SubItems.Add(gtSpendingMoneyName)
                        Case False
                            .SubItems.Add(" ")
                    End Select
                Else
                    If loTransaction.HasOutgoCategory Then
                        loOutgoCategory = loOutgoCategories.ItemByKey(loTransaction.OutgoCategoryKey)
                        .SubItems.Add(loOutgoCategory.Name)
                    Else
                        .SubItems.Add(" ")
                    End If
                End If

                ' An Add amount goes in the last column and a Withdraw amount in the one before
                ' it. A type matching neither case adds no amount columns.
                Select Case loTransaction.TransType
                    Case LedgerTransType.Add
                        .SubItems.Add(" ")
                        .SubItems.Add(MoneyFormat(loTransaction.Amount, False, 2, False))
                    Case LedgerTransType.Withdraw
                        .SubItems.Add(MoneyFormat(loTransaction.Amount, False, 2, False))
                        .SubItems.Add(" ")
                End Select
            End With


            lvwLedgerDetails.Items.Add(loItem)
        Next

        If lvwLedgerDetails.Items.Count > 0 Then
            ' Scrolls to the last row added, in the order the transaction list returned.
            lvwLedgerDetails.Items(lvwLedgerDetails.Items.Count - 1).EnsureVisible()
        End If

        ' Applies alternating row shading to the details list before redrawing resumes.
        loList1.SetListviewAltLines(lvwLedgerDetails, False, 2)

        lvwLedgerDetails.EndUpdate()

        lvwLedgers.Focus()
    End Sub

    Private Sub SetMoveMoneyButton()
        ' ########################################################################################
        ' Purpose:  If a Ledger is selected with a balance greater than 0, then enable
        '               the "move money" button.
        ' ########################################################################################
        Dim loItem As ListViewItem

        btnMoveMoney.Enabled = False

        If lvwLedgers.SelectedItems.Count > 0 Then
            loItem = lvwLedgers.SelectedItems(0)
            ' Only a positive balance enables the button. A "0.00" balance or a negative one
            ' leaves it disabled, as does having no selection.
            If DecimalFromText(loItem.SubItems(1).Text) > 0D Then btnMoveMoney.Enabled = True
        End If
    End Sub
#End Region
End Class
