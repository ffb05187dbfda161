' Shows one credit card's transactions in lvwActivity for a chosen period, lets the user add,
' edit, delete or move them, and colors rows that match a downloaded CSV shown in lvwTransactions.
' Edits stay in the listview, and deletions wait in mtDeletedKeys, until SaveActivity writes them
' to a card object fetched through TheCreditCard. UpdateListview and FormClosing ask through
' KeepChangedData before unsaved rows are reloaded or dropped. Each activity row uses fixed
' subitem slots: 0 holds the category key, a tab and the type number; then 1 date, 2 description,
' 3 memo, 4 category name, 5 cleared flag, 6 type text and 7 amount. Every listing, saving,
' matching and totalling routine depends on these slots. The caller sets CreditCardKey and
' CallingForm before showing the form and reads UpdateProjection and TransactionMoved after it
' closes.
Imports A_Real_Budget.M_Enums

Public Class F_Credit_Card_Activity

#Region "Member variables"

    ''' <summary>
    ''' Copied from the card in Load; it decides whether Open can be used, both at load and again
    ''' after Clear.
    ''' </summary>
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Set only while UpdateListview puts cmbActivity back after a cancelled prompt, so that
    ''' programmatic change does not run a second listing or prompt.
    ''' </summary>
    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' Unsaved-edit flag passed to KeepChangedData. It is cleared after Shown, after OK and at the
    ''' end of every UpdateListview.
    ''' </summary>
    Private mbInfoChanged As Boolean
    ''' <summary>
    ''' True until Shown, so EnableButtons does nothing while Load triggers the first listing.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    ''' <summary>
    ''' Both flags are only ever set to True here and are reported to the caller through the
    ''' read-only properties.
    ''' </summary>
    Private mbTransactionMoved As Boolean = False
    Private mbUpdateProjection As Boolean = False

    ''' <summary>
    ''' DebitAndCredit when both amount columns are mapped, otherwise Amount.
    ''' </summary>
    Private meMapAmountCol As M_Enums.MapAmountCol  ' Set in btnOpen_Click

    ''' <summary>
    ''' Index of the last search hit. A negative value means there is no search to continue, so F3
    ''' beeps; editing the search text resets it.
    ''' </summary>
    Private miFindIndex As Integer = -1
    ''' <summary>
    ''' Index of the period that is currently listed; a cancelled keep-changes prompt restores this
    ''' selection.
    ''' </summary>
    Private miLastActivityIndex As Integer = 0
    Private miTimeframeIndex As Integer = 0
    ' Column indexes in the downloads listview
    Private miDateColumn As Integer = -1
    Private miDescriptionColumn As Integer = -1
    Private miDebitColumn As Integer = -1
    Private miCreditColumn As Integer = -1

    ''' <summary>
    ''' Main window; btnMove_Click calls UpdateLedgerSummary on it, so CallingForm must be set
    ''' before a transaction can be moved.
    ''' </summary>
    Private moCF As F_MDIMain

    ''' <summary>
    ''' Back color given to each matched pair, one row in each listview, by FindMatches.
    ''' </summary>
    Private mrXColor As System.Drawing.Color = Color.LightSalmon
    ''' <summary>
    ''' Key of the card being shown; Load reads the card through it, so it must be set before the
    ''' form loads.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty
    ''' <summary>
    ''' Keys of rows removed by TrashIt; the card drops them only when SaveActivity runs.
    ''' </summary>
    Private mtDeletedKeys() As String = New String(-1) {}

#End Region

#Region "Form closing"

    ''' <summary>
    ''' KeepChangedData's answer decides what happens: 0 saves, Cancel keeps the form open, and any
    ''' other answer closes without saving. Window placement is then written to the local INI file.
    ''' </summary>
    Private Sub F_Credit_Card_Activity_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim li_Answer As Integer

        li_Answer = M_Common.KeepChangedData(Me, mbInfoChanged, "")
        Select Case li_Answer
            Case 0
                SaveActivity()

            Case Windows.Forms.DialogResult.Cancel
                lvwActivity.Focus()
                e.Cancel = True
                Exit Sub

        End Select

        With M_Common.LocalINIValues
            .CCActWindowState = WindowState

            ' For a maximized form only the state is stored, so the earlier normal bounds stay in
            ' the file.
            If WindowState = Windows.Forms.FormWindowState.Maximized Then
                ' Don't change the height and width values in the local.ini file
            Else
                ' A minimized form is restored first so the stored bounds are its normal ones, and
                ' the state is stored as Normal. Load also centers the form whenever the stored
                ' Top or Left is negative.
                If WindowState = Windows.Forms.FormWindowState.Minimized Then
                    WindowState = Windows.Forms.FormWindowState.Normal
                End If
                .CCActWindowState = FormWindowState.Normal
                .CCActTop = Me.Top
                .CCActLeft = Me.Left
                .CCActHeight = Me.Height
                .CCActWidth = Me.Width
            End If

            .WriteINI()
        End With

    End Sub

#End Region

#Region "Form key down"


    ''' <summary>
    ''' Escape closes through the normal close path, so the keep-changes prompt in FormClosing still
    ''' runs. F3 continues only from a hit made by StartSearch.
    ''' </summary>
    Private Sub F_Credit_Card_Activity_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Dim lo_Listview As C_Listview

        Select Case e.KeyCode
            Case Keys.Escape
                e.SuppressKeyPress = True
                Me.DialogResult = DialogResult.Cancel
                Me.Close()

            Case Keys.F3 ' Find next
                If miFindIndex >= 0 Then
                    lo_Listview = New C_Listview
                    miFindIndex = lo_Listview.FindNext(lvwActivity, txtSearchString.Text, miFindIndex, False)
                    lo_Listview = Nothing
                    SearchResult()
                Else
                    Beep()
                End If
        End Select
    End Sub

#End Region

#Region "Form load"

    Private Sub F_Credit_Card_Activity_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Dim loCC As C_Credit_Card
        Dim loSTMT As C_Credit_Cards_Statement

        With M_Common.LocalINIValues

            ' All four values at -1 means no placement has been saved yet.
            If .CCActTop = -1 AndAlso .CCActLeft = -1 AndAlso .CCActHeight = -1 AndAlso .CCActWidth = -1 Then
                ' Report has never been opened
                Me.CenterToScreen()
            Else
                Me.Height = .CCActHeight
                Me.Width = .CCActWidth
                ' A negative position is treated as unusable: the saved size is kept but the form
                ' is centered in the normal state.
                If .CCActTop < 0 OrElse .CCActLeft < 0 Then
                    WindowState = FormWindowState.Normal
                    Me.CenterToScreen()
                Else
                    Me.Top = .CCActTop
                    Me.Left = .CCActLeft
                    WindowState = .CCActWindowState
                End If
            End If
        End With

        ' Column 2 (description) is stretched to take up the listview's spare width.
        ResizeRubberColumn()

        cmbActivity.DisplayMember = "DisplayText"
        cmbOtherCards.DisplayMember = "DisplayText"

        ' Passing True also fills cmbOtherCards, which btnMove and ConfigureActivityButtons depend
        ' on.
        loCC = TheCreditCard(True)
        txtCardName.Text = loCC.CardName

        mbHasMap = loCC.HasMap
        btnOpen.Enabled = mbHasMap

        lblRefundPosting.Text = loCC.RefundMsg ' On the form

        ' Item 0 is "Since last statement". Statements follow in reverse of StatementItem order,
        ' and "All Activity" comes last. With three statements, items 1 to 3 are statements 2, 1
        ' and 0, and "All Activity" is item 4. UpdateListview relies on this layout.
        M_Common.AddComboboxItem(cmbActivity, "Since last statement", "")
        loSTMT = Nothing
        With loCC
            For lx As Integer = .StatementCount - 1 To 0 Step -1
                loSTMT = .StatementItem(lx)
                M_Common.AddComboboxItem(cmbActivity, "Statement closed " & loSTMT.ClosingDate.ToShortDateString, loSTMT.Key)
            Next
        End With

        M_Common.AddComboboxItem(cmbActivity, "All Activity", "")

        ' This fires SelectedIndexChanged, so UpdateListview lists the new activity before the
        ' form is shown. EnableButtons is skipped at this point because mbLoadingForm is still
        ' True.
        cmbActivity.SelectedIndex = 0

        loCC = Nothing

    End Sub

    Private Sub F_Credit_Card_Activity_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        ' Clears anything the load-time listing set, and from here on EnableButtons takes effect.
        mbInfoChanged = False
        mbLoadingForm = False
        lvwActivity.Focus()
    End Sub

#End Region

#Region "cmnu events"

    Private Sub cmnuTransactions_Add_Click(sender As Object, e As System.EventArgs) Handles cmnuTransactions_Add.Click
        AddDownloadTransaction()
    End Sub


    Private Sub cmnuTransactions_Remove_Click(sender As Object, e As System.EventArgs) Handles cmnuTransactions_Remove.Click
        If lvwTransactions.SelectedItems.Count > 0 Then
            ' Removes only the download row; colors already painted on activity rows stay until
            ' the activity is listed again.
            lvwTransactions.SelectedItems(0).Remove()
        End If
        lvwActivity.Focus()
    End Sub

#End Region

#Region "btn events"

    Private Sub btnMove_Click(sender As Object, e As System.EventArgs) Handles btnMove.Click
        Dim lo_CreditCard As C_Credit_Cards

        ' With no other card to move to, the click only beeps.
        If cmbOtherCards.Items.Count <= 0 Then
            Beep()
            lvwActivity.Focus()
            Exit Sub
        End If

        If M_Common.UserIsSerious(Me, "The selected transaction will be moved to the " & _
                                  cmbOtherCards.Text & " credit card", "Serious?", True, True) = False Then
            lvwActivity.Focus()
            Exit Sub
        End If

        ' The selected row's current values are copied into the stored transaction first, so edits
        ' made in the listview but not yet saved go with it to the other card.
        lo_CreditCard = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        ' Update the selected transaction to the current data
        lo_CreditCard.ItemByKey(mtCreditCardKey).UpdateFromListviewItem(lvwActivity.SelectedItems(0))

        ' Arguments are this card's key, the row Tag (the transaction key), and the target card
        ' key taken from the cmbOtherCards item tag. The card collection is saved at once,
        ' independent of OK or Cancel on this form.
        lo_CreditCard.MoveTransaction(mtCreditCardKey, lvwActivity.SelectedItems(0).Tag.ToString, _
                                       M_Common.ComboboxItemTagAsString(cmbOtherCards))
        lo_CreditCard.Save()
        lvwActivity.Items.RemoveAt(lvwActivity.SelectedIndices(0))
        ' The flag is set before UpdateListview, so KeepChangedData is asked about keeping the
        ' remaining edits before the period is listed again.
        mbInfoChanged = True
        UpdateListview()

        UpdateTotalActivity()

        moCF.UpdateLedgerSummary()

        ' Tells the caller that ledger projections and card membership changed.
        mbUpdateProjection = True
        mbTransactionMoved = True

        lvwActivity.Focus()

    End Sub


    Private Sub btnOK_Click(sender As Object, e As System.EventArgs) Handles btnOK.Click
        SaveActivity()
        ' Cleared after saving so FormClosing's KeepChangedData sees nothing left to keep.
        mbInfoChanged = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As System.EventArgs) Handles btnOpen.Click
        Dim lt_BasePath As String = String.Empty            ' Full path to the transaction file
        Dim loFolder As C_Folders_And_Files
        Dim lo_CreditCard As C_Credit_Card
        Dim lo_Populate As C_Populate_Transaction_Listview
        Dim lb_DebitMapped As Boolean
        Dim lb_CreditMapped As Boolean
        Dim li_ColCount As Integer

        loFolder = New C_Folders_And_Files

        ' Nothing happens if the user cancels the file dialog.
        If loFolder.BrowseForFile(".csv", "Delimited File (CSV)|*.csv", "Transaction File", lt_BasePath) Then

            txtDownloadFile.Text = IO.Path.GetFileName(lt_BasePath)
            M_Common.TurnOnHourglass()

            ' The card's mapped column numbers and first data row drive the CSV parse into
            ' lvwTransactions.
            lo_CreditCard = TheCreditCard()

            lo_Populate = New C_Populate_Transaction_Listview
            lo_Populate.FilePath = lt_BasePath
            lo_Populate.FirstRowOfData = lo_CreditCard.FirstRowOfData
            lo_Populate.DateColumn = lo_CreditCard.DateColumn
            lo_Populate.CheckNumberColumn = lo_CreditCard.CheckNumberColumn
            lo_Populate.DescriptionColumn = lo_CreditCard.DescriptionColumn
            lo_Populate.CategoryColumn = lo_CreditCard.CategoryColumn
            lo_Populate.DebitColumn = lo_CreditCard.DebitColumn
            lo_Populate.CreditColumn = lo_CreditCard.CreditColumn
            lo_Populate.StatusColumn = lo_CreditCard.StatusColumn

            lo_Populate.PopulateListview(lvwTransactions)

            ' On a parse error the column indexes and amount mode are left as they were, and Open
            ' stays enabled.
            If lo_Populate.AnError Then
                M_Common.TurnOnArrow()
                M_Common.DisplayError(lo_Populate.ErrorMsg, "Error", False)
                lo_CreditCard = Nothing
                lvwActivity.Focus()
                Exit Sub
            End If

            ' Mapped columns are counted in the order date, check number, description, category,
            ' debit, credit, and each one with a number above 0 gets the next listview index
            ' starting at 0. For example, with date, description and debit mapped, the indexes are
            ' date 0, description 1 and debit 2. Because credit is unmapped, the mode is Amount.
            lb_DebitMapped = False
            lb_CreditMapped = False
            li_ColCount = -1
            If lo_CreditCard.DateColumn > 0 Then
                li_ColCount += 1
                miDateColumn = li_ColCount
            End If
            If lo_CreditCard.CheckNumberColumn > 0 Then
                li_ColCount += 1
            End If
            If lo_CreditCard.DescriptionColumn > 0 Then
                li_ColCount += 1
                miDescriptionColumn = li_ColCount
            End If
            If lo_CreditCard.CategoryColumn > 0 Then
                li_ColCount += 1
            End If
            If lo_CreditCard.DebitColumn > 0 Then
                li_ColCount += 1
                miDebitColumn = li_ColCount
                lb_DebitMapped = True
            End If
            If lo_CreditCard.CreditColumn > 0 Then
                li_ColCount += 1
                miCreditColumn = li_ColCount
                lb_CreditMapped = True
            End If

            lo_CreditCard = Nothing

            If lb_DebitMapped AndAlso lb_CreditMapped Then
                meMapAmountCol = M_Enums.MapAmountCol.DebitAndCredit
            Else
                meMapAmountCol = M_Enums.MapAmountCol.Amount
            End If

            ' Colors download rows whose amounts appear in the current activity list.
            FindMatches()

            M_Common.TurnOnArrow()
            ' Open stays disabled until Clear runs, so only one download is loaded at a time.
            btnOpen.Enabled = False
            lvwActivity.Focus()

        End If

    End Sub

    ''' <summary>
    ''' UpdateListview rebuilds lvwActivity, which removes the match colors, but it also goes
    ''' through the same keep-changes prompt as picking another period.
    ''' </summary>
    Private Sub btnClear_Click(sender As Object, e As System.EventArgs) Handles btnClear.Click
        ' Remove the download file
        txtDownloadFile.Text = ""
        ' Remove the transactions from the listview
        lvwTransactions.Clear()
        ' Clear the background colors in the activity listview
        UpdateListview()
        ' Re-enable the Open button
        btnOpen.Enabled = mbHasMap
        lvwActivity.Focus()
    End Sub

    ''' <summary>
    ''' Opens the company information dialog modally for this card.
    ''' </summary>
    Private Sub btnInfo_Click(sender As Object, e As System.EventArgs) Handles btnInfo.Click
        Dim lo_Form As F_Credit_Card_Company_Info

        lo_Form = New F_Credit_Card_Company_Info
        lo_Form.CreditCardKey = mtCreditCardKey
        lo_Form.ShowDialog()
        lvwActivity.Focus()

    End Sub

#End Region

#Region "cmb, lvw Click events"

    ''' <summary>
    ''' This also fires on programmatic changes, including the one made in Load; mbIgnoreClick
    ''' shields the reset done after a cancelled prompt.
    ''' </summary>
    Private Sub cmbActivity_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cmbActivity.SelectedIndexChanged
        UpdateListview()
    End Sub


    ''' <summary>
    ''' A right click opens the edit dialog for the row.
    ''' </summary>
    Private Sub lvwActivity_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwActivity.MouseClick
        If e.Button = Windows.Forms.MouseButtons.Right Then
            EditTransaction()
        End If
    End Sub


    Private Sub lvwActivity_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvwActivity.SelectedIndexChanged
        ConfigureActivityButtons()
    End Sub

    ''' <summary>
    ''' Keeps column 2 filling the width whenever the listview is resized.
    ''' </summary>
    Private Sub lvwActivity_SizeChanged(sender As Object, e As System.EventArgs) Handles lvwActivity.SizeChanged
        ResizeRubberColumn()
    End Sub

    Private Sub lvwTransactions_DoubleClick(sender As Object, e As System.EventArgs) Handles lvwTransactions.DoubleClick
        AddDownloadTransaction()
    End Sub

    ''' <summary>
    ''' The context menu appears only when a download row is selected, so Add and Remove always have
    ''' a row to act on.
    ''' </summary>
    Private Sub lvwTransactions_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles lvwTransactions.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If lvwTransactions.SelectedItems.Count > 0 Then
                cmnuTransactions.Show(Windows.Forms.Cursor.Position)
            End If
        End If

    End Sub

#End Region

#Region "PictureBox events"

    Private Sub picEdit_Click(sender As Object, e As System.EventArgs) Handles picEdit.Click
        EditTransaction()
    End Sub

    Private Sub picNew_Click(sender As Object, e As System.EventArgs) Handles picNew.Click
        AddNew()
    End Sub

    Private Sub picSearch_Click(sender As System.Object, e As System.EventArgs) Handles picSearch.Click
        StartSearch()
    End Sub

    Private Sub picTrash_Click(sender As System.Object, e As System.EventArgs) Handles picTrash.Click
        TrashIt()
    End Sub

#End Region

#Region "txt events"

    Private Sub txtSearchString_GotFocus(sender As Object, e As System.EventArgs) Handles txtSearchString.GotFocus
        txtSearchString.SelectAll()
    End Sub


    Private Sub txtSearchString_TextChanged(sender As Object, e As System.EventArgs) Handles txtSearchString.TextChanged
        ' A new search text forces StartSearch before F3 can continue.
        miFindIndex = -1 ' Start a new search
    End Sub


#End Region

#Region "Form properties"

    Public WriteOnly Property CallingForm() As F_MDIMain
        Set(ByVal value As F_MDIMain)
            moCF = value
        End Set
    End Property

    ''' <summary>
    ''' Must be set before the form loads, because Load, TheCreditCard and every save use it.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    ''' <summary>
    ''' Set by any add, edit, delete or move; the caller reads it after the form closes.
    ''' </summary>
    Public ReadOnly Property UpdateProjection() As Boolean
        Get
            Return mbUpdateProjection
        End Get
    End Property

    Public ReadOnly Property TransactionMoved() As Boolean
        Get
            Return mbTransactionMoved
        End Get
    End Property

#End Region

#Region "Form subroutines"

    ''' <summary>
    ''' Adds a new charge or refund entered on the transaction form to the activity listview.
    ''' The new transaction does not have to match one in the downloaded transaction list;
    ''' a charge that has a receipt but has not shown up on the card yet can be added too.
    ''' </summary>
    Friend Sub AddCreditCardTransaction(ByRef cct As F_Credit_Card_Transaction, Optional ByVal hilite As Boolean = False)
        Dim lb_Found As Boolean = True

        lvwActivity.BeginUpdate()

        Dim lb_InsertJustAbove As Boolean = False
        Dim li_ListIndex As Integer = 0
        Dim lx_CheckDate As String
        Dim lx_Date As String
        ' Scans from the bottom for the last row whose date is on or before the new date,
        ' comparing the strings DateFromDate produces. For rows dated 1/5, 1/10 and 1/20 and a new
        ' date of 1/12, the scan stops at index 1 and the row is inserted at index 2. If no row
        ' qualifies, or the list is empty, the new row goes to the top.
        If lvwActivity.Items.Count > 0 Then
            Dim lo_DateMethods As New C_DateMethods
            lx_Date = lo_DateMethods.DateFromDate(cct.dtpDate.Value)
            lx_CheckDate = String.Empty
            li_ListIndex = lvwActivity.Items.Count - 1
            Do Until li_ListIndex < 0
                lx_CheckDate = lo_DateMethods.DateFromDate(Convert.ToDateTime(lvwActivity.Items(li_ListIndex).SubItems(1).Text))
                If lx_Date >= lx_CheckDate Then
                    lb_InsertJustAbove = True
                    Exit Do
                End If
                li_ListIndex = li_ListIndex - 1
            Loop
        End If

        ' The type is the integer tag of the cmbType item, read as a LedgerTransType.
        Dim li_Type As Integer = M_Common.ComboboxItemTagAsInteger(cct.cmbType)
        Dim ltn_Type As M_Enums.LedgerTransType = CType(li_Type, M_Enums.LedgerTransType)

        Dim lo_Key As New C_Key
        ' The "New" prefix is how SaveActivity tells rows that still need AddTransaction from
        ' stored ones.
        Dim lx_Key As String = "New" & lo_Key.Key
        lo_Key = Nothing

        Dim liwTran As New ListViewItem
        liwTran.UseItemStyleForSubItems = False
        With liwTran
            ' Slot 0 holds the category key, a tab and the type number, matching ListActivity;
            ' SaveActivity splits this on the tab.
            .SubItems(0).Text = M_Common.ComboboxItemTagAsString(cct.cmbCategories) & vbTab & li_Type.ToString
            .SubItems.Add(cct.dtpDate.Value.ToShortDateString)
            .SubItems.Add(cct.txtDescription.Text)
            .SubItems.Add(cct.txtMemo.Text)

            ' Payments show no category name, and SaveActivity stores them with an empty category
            ' key.
            If ltn_Type = LedgerTransType.Payment Then
                .SubItems.Add(" ")
            Else
                .SubItems.Add(cct.cmbCategories.Text)
            End If

            ' Leaves the cleared flag blank, so ConfigureActivityButtons allows edit and trash on
            ' the new row.
            .SubItems.Add(" ")
            .SubItems.Add(cct.cmbType.Text)

            Dim lc_Amount As Decimal = M_Common.DecimalFromText(cct.txtAmount.Text)
            .SubItems.Add(M_Common.MoneyFormat(lc_Amount, False, 2, False))
            .Tag = lx_Key
        End With

        ' If the new date is on or after the last row's date, li_ListIndex is the last index and
        ' the row is appended.
        If lb_InsertJustAbove = lb_Found Then
            If li_ListIndex = lvwActivity.Items.Count - 1 Then
                lvwActivity.Items.Add(liwTran)
            Else
                lvwActivity.Items.Insert(li_ListIndex + 1, liwTran)
            End If
        Else
            lvwActivity.Items.Insert(0, liwTran)
        End If

        ' Rows added from a download skip this step, because the caller runs FindMatches
        ' afterwards to paint match colors; manual entries get fresh alternate-line colors and the
        ' last row is selected.
        If hilite = False Then
            Dim lo_Listview As New C_Listview
            lo_Listview.SetListviewAltLines(lvwActivity, False, 2)
            lo_Listview = Nothing
            SelectListviewItem(-1)
        End If

        lvwActivity.EndUpdate()

        ' The new row exists only in the listview until SaveActivity turns it into a card
        ' transaction.
        mbInfoChanged = True
        mbUpdateProjection = True

    End Sub

    Private Sub AddDownloadTransaction()

        ' Uses only the first selected download row. It is parsed with the indexes and amount mode
        ' set by btnOpen_Click.
        If lvwTransactions.SelectedItems.Count > 0 Then

            Dim loItem As System.Windows.Forms.ListViewItem
            loItem = lvwTransactions.SelectedItems(0)
            Dim lix_Transaction As Integer = lvwTransactions.SelectedItems(0).Index
            lvwTransactions.Items(lix_Transaction).Focused = False

            ' The amount columns are read in the mode held by meMapAmountCol.
            Dim lo_Transaction As New C_Download_CC_Transaction(loItem, miDateColumn, miDescriptionColumn, _
                                                                miDebitColumn, miCreditColumn, _
                                                                meMapAmountCol)

            Dim lb_TranAdded As Boolean = False
            ' The transaction dialog opens prefilled with the download's values. lb_TranAdded
            ' comes back True only when that dialog returns OK.
            AddNew(lo_Transaction.TranDate, lo_Transaction.Description, lo_Transaction.Amount, lo_Transaction.TranType, lb_TranAdded)
            If lb_TranAdded Then
                ' Repaints the matches so the newly added activity row can pair with its download
                ' row.
                FindMatches()
            End If
            lvwTransactions.Focus()
        End If
    End Sub

    ''' <summary>
    ''' An empty call from picNew is a manual entry with type Add. A call from a download passes its
    ''' type, and then the amount is locked and the repeat button is hidden.
    ''' </summary>
    Private Sub AddNew(Optional ByVal theDate As String = "", Optional ByVal theDescription As String = "", Optional ByVal theAmount As String _
    = "", Optional ByVal theTranType As M_Enums.LedgerTransType = M_Enums.LedgerTransType.Add, Optional ByRef tranAdded As Boolean = False)

        'Add a charge or refund
        Dim loTran As New F_Credit_Card_Transaction

        loTran.CreditCardKey = mtCreditCardKey

        loTran.Mode = M_Enums.EventMode.NewEvent
        loTran.TransactionDate = theDate
        loTran.TransactionDescription = theDescription
        loTran.TransactionAmount = theAmount
        loTran.TransactionType = theTranType

        ' Any type other than Add is treated as coming from a download.
        If theTranType <> M_Enums.LedgerTransType.Add Then
            loTran.btnMoveMoney.Focus()
            loTran.txtAmount.Enabled = False
            loTran.btnAgain.Visible = False
        End If

        loTran.CallingFormCardActivity = Me
        ' Only an OK result adds the row and updates the total; any other result leaves the list
        ' unchanged.
        If loTran.ShowDialog() = Windows.Forms.DialogResult.OK Then
            If theTranType <> M_Enums.LedgerTransType.Add Then
                tranAdded = True
                AddCreditCardTransaction(loTran, True)
            Else
                AddCreditCardTransaction(loTran, False)
            End If
            UpdateTotalActivity()


            mbInfoChanged = True
            mbUpdateProjection = True
        End If

        lvwActivity.Focus()

    End Sub

    Private Sub ConfigureActivityButtons()
        Dim lt_CleareFlag As String

        ' Edit, trash and move are all off when nothing is selected, when the row's first slot is
        ' empty, or when the cleared flag in slot 5 is "X", which locks cleared rows.
        If lvwActivity.SelectedItems.Count <= 0 Then
            picEdit.Enabled = False
            btnMove.Enabled = False
            picTrash.Enabled = False
        Else
            If lvwActivity.SelectedItems(0).Text.Length <= 0 Then
                picEdit.Enabled = False
                btnMove.Enabled = False
                picTrash.Enabled = False
            Else
                lt_CleareFlag = lvwActivity.SelectedItems(0).SubItems(5).Text
                If lt_CleareFlag = "X" Then
                    picEdit.Enabled = False
                    btnMove.Enabled = False
                    picTrash.Enabled = False
                Else
                    picEdit.Enabled = True
                    ' Move also needs another card to move to and a non-empty Tag to pass to
                    ' MoveTransaction as the transaction key.
                    If cmbOtherCards.Items.Count <= 0 Then
                        btnMove.Enabled = False
                    Else
                        If lvwActivity.SelectedItems(0).Tag.ToString.Length <= 0 Then
                            btnMove.Enabled = False
                        Else
                            btnMove.Enabled = True
                        End If
                    End If
                    picTrash.Enabled = True
                End If
            End If
        End If
    End Sub


    Private Sub DisableButtons()
        picNew.Enabled = False
        picEdit.Enabled = False
        btnMove.Enabled = False
        picTrash.Enabled = False
        btnOK.Enabled = False
    End Sub

    ''' <summary>
    ''' When the object is successfully instantiated, it returns back the changes that need to
    ''' be stored in the listview.
    ''' </summary>
    Private Sub EditTransaction()
        Dim loEditCreditCardTransaction As C_EditCreditCardTransaction
        loEditCreditCardTransaction = New C_EditCreditCardTransaction(lvwActivity, mtCreditCardKey, Me)

        If loEditCreditCardTransaction.EditOK Then
            mbInfoChanged = True
            mbUpdateProjection = True
            UpdateTotalActivity()
        End If

        lvwActivity.Focus()

    End Sub

    Private Sub EnableButtons()
        ' Does nothing until Shown clears mbLoadingForm, so the listing done during Load leaves
        ' these controls as they were.
        If mbLoadingForm Then Exit Sub

        picNew.Enabled = True
        picEdit.Enabled = True
        btnMove.Enabled = True
        picTrash.Enabled = True
        btnOK.Enabled = True
    End Sub

    Private Sub FindMatches()
        Dim lo_Listview As New C_Listview
        Dim lo_Arrays As New C_Arrays
        ' Activity amounts are taken from slot 7 in list order, so an array index is the same as a
        ' listview row index.
        Dim ladc_Activity() As Decimal = New Decimal(-1) {}
        Dim lo_CDL As C_Download_CC_Transaction
        Dim lb_Found As Boolean
        Dim lc_Activity As Decimal
        Dim li_ActivityIndex As Integer
        Dim lab_Used() As Boolean

        For Each liw As ListViewItem In lvwActivity.Items
            lo_Arrays.AddDecimalToArray(ladc_Activity, M_Common.DecimalFromText(liw.SubItems(7).Text))
        Next
        ' With no activity rows the upper bound is -1, which gives empty arrays; the inner loop
        ' then never runs and nothing is colored.
        ReDim lab_Used(ladc_Activity.GetUpperBound(0))

        ' Each download row, taken bottom-up, claims the first unused activity row with an equal
        ' amount, sign included. Dates and descriptions are not compared. With activity amounts
        ' 25, 25, 10 and downloads 25, 25, 25, two downloads are colored and the third finds no
        ' unused match.
        For lx As Integer = lvwTransactions.Items.Count - 1 To 0 Step -1

            lo_CDL = New C_Download_CC_Transaction(lvwTransactions.Items(lx), miDateColumn, miDescriptionColumn, _
                                                   miDebitColumn, miCreditColumn, meMapAmountCol)

            lc_Activity = M_Common.DecimalFromText(lo_CDL.Amount)

            lb_Found = False
            For lit As Integer = 0 To ladc_Activity.GetUpperBound(0)
                If ladc_Activity(lit) = lc_Activity AndAlso Not lab_Used(lit) Then
                    li_ActivityIndex = lit
                    lb_Found = True
                    Exit For
                End If
            Next

            ' The earlier colors are not cleared here; only relisting or Clear removes them.
            If lb_Found Then
                lo_Listview.SetBackcolor(lvwTransactions.Items(lx), mrXColor)
                lo_Listview.SetBackcolor(lvwActivity.Items(li_ActivityIndex), mrXColor)
                lab_Used(li_ActivityIndex) = True
            End If

        Next

    End Sub

    Private Sub ListActivity(ByRef Transactions As List(Of C_Credit_Cards_Transaction))
        Const ADD_FROM_CATEGORY As Boolean = True

        TurnOnHourglass()

        lvwActivity.BeginUpdate()
        ' Clearing the rows also removes any match colors painted by FindMatches.
        lvwActivity.Items.Clear()

        Dim lo_OutgoCategories As New C_Outgo_Categorys(M_Common.gtApp_Outgo_Categories_Path)
        Dim lo_OutgoCategory As C_Outgo_Category = Nothing

        Dim lb_Write As Boolean = False

        Dim lo_Listview As New C_Listview
        Dim liwActivity As ListViewItem

        For Each lot_Transaction As C_Credit_Cards_Transaction In Transactions

            ' Uncleared payments are never put in the list. For that reason they are left out of
            ' the total, and SaveActivity does not touch them.
            lb_Write = True
            ' Unpaid payments should not display in the list.
            If lot_Transaction.TransType = M_Enums.LedgerTransType.Payment AndAlso _
                lot_Transaction.IsCleared = False Then
                lb_Write = False
            End If

            If lb_Write Then    ' true unless an Unpaid Payment
                liwActivity = New ListViewItem
                With liwActivity
                    ' Builds slot 0 as category key, a tab and the type number, the form
                    ' SaveActivity splits.
                    .SubItems(0).Text = lot_Transaction.OutgoCategoryKey & vbTab & Convert.ToInt32(lot_Transaction.TransType).ToString
                    .SubItems.Add(lot_Transaction.TransactionDate.ToShortDateString)
                    .SubItems.Add(lot_Transaction.Description)
                    .SubItems.Add(lot_Transaction.Memo)
                    ' Rows with a category key show the name looked up in the outgo categories;
                    ' other rows get a blank name.
                    If lot_Transaction.HasCategoryKey Then
                        If lot_Transaction.HasCategoryKey = ADD_FROM_CATEGORY Then
                            lo_OutgoCategory = lo_OutgoCategories.ItemByKey(lot_Transaction.OutgoCategoryKey)
                            .SubItems.Add(lo_OutgoCategory.Name)
                        End If
                    Else
                        .SubItems.Add(" ")
                    End If
                    ' Slot 5 is the cleared flag that ConfigureActivityButtons checks for "X".
                    .SubItems.Add(lot_Transaction.ClearedFlag)
                    .SubItems.Add(M_Common.SplitEnumName(lot_Transaction.TransType.ToString, False))

                    .SubItems.Add(M_Common.MoneyFormat(lot_Transaction.Amount, True, 2, False))
                    .Tag = lot_Transaction.Key
                End With

                lvwActivity.Items.Add(liwActivity)

            End If

        Next

        ' The total is recomputed because the rows were replaced.
        lo_Listview.SetListviewAltLines(lvwActivity, False, 2)
        lvwActivity.EndUpdate()

        UpdateTotalActivity()

        TurnOnArrow()

    End Sub

    ''' <summary>
    ''' ListAllActivity is only called from the UpdateListview procedure.
    ''' </summary>
    Private Sub ListAllActivity()
        Dim lo_Card As C_Credit_Card

        lo_Card = TheCreditCard()

        With lo_Card
            ListActivity(.AllActivity)
        End With

    End Sub

    ''' <summary>
    ''' Lists the activity recorded after the card's last statement.
    ''' </summary>
    Private Sub ListNewActivity()
        Dim lo_Card As C_Credit_Card

        lo_Card = TheCreditCard()

        With lo_Card
            ListActivity(.NewActivity)
        End With

    End Sub

    ''' <summary>
    ''' StatementKey is the tag of the chosen cmbActivity item, set in Load from the statement's
    ''' key.
    ''' </summary>
    Private Sub ListStatementActivity(StatementKey As String)
        Dim lo_Card As C_Credit_Card

        lo_Card = TheCreditCard()

        With lo_Card
            ListActivity(.StatementActivity(StatementKey))
        End With

    End Sub

    Private Sub ResizeRubberColumn()
        Dim lo_Listview As New C_Listview

        lo_Listview.ResizeColumn(lvwActivity, 2)
        lo_Listview = Nothing

    End Sub

    Private Sub SaveActivity()
        ' Every row in the list is written back, whether or not it changed.
        Const ADD_TRANSACTION As Boolean = True

        Dim lo_CreditCard As C_Credit_Card = TheCreditCard()

        Dim lo_Transaction As C_Credit_Cards_Transaction = Nothing

        Dim lt_TranType() As String = New String(-1) {}

        Dim ltn_LedgerTranType As M_Enums.LedgerTransType

        Dim lo_DateMethods As New C_DateMethods
        Dim lb_AddTransaction As Boolean = False

        For Each liwActivity As ListViewItem In lvwActivity.Items

            ' Slot 0 splits into the category key at index 0 and the type number at index 1.
            lt_TranType = liwActivity.SubItems(0).Text.Split(ControlChars.Tab)
            ltn_LedgerTranType = CType(Convert.ToInt32(lt_TranType(1)), M_Enums.LedgerTransType)
            ' Rows with an empty Tag or a "New" prefix become new transactions; any other Tag is
            ' looked up on the card and updated.
            If liwActivity.Tag.ToString.Length <= 0 Then
                lo_Transaction = New C_Credit_Cards_Transaction
                lb_AddTransaction = True
            ElseIf liwActivity.Tag.ToString.StartsWith("New") Then
                lo_Transaction = New C_Credit_Cards_Transaction
                lb_AddTransaction = True
            Else
                lo_Transaction = lo_CreditCard.TransactionItem(liwActivity.Tag.ToString)
                lb_AddTransaction = False
            End If

            With lo_Transaction
                ' The shown date is stored as the DateFromDate string, the same form
                ' AddCreditCardTransaction compares on.
                .TransactionSortDate = lo_DateMethods.DateFromDate(Convert.ToDateTime(liwActivity.SubItems(1).Text))
                .Description = liwActivity.SubItems(2).Text
                .Memo = liwActivity.SubItems(3).Text
                ' Payments are stored with no category key.
                If ltn_LedgerTranType = M_Enums.LedgerTransType.Payment Then
                    .OutgoCategoryKey = String.Empty
                Else
                    .OutgoCategoryKey = lt_TranType(0)
                End If
                .Amount = Convert.ToDecimal(liwActivity.SubItems(7).Text)
                .TransType = ltn_LedgerTranType
            End With

            If lb_AddTransaction = ADD_TRANSACTION Then
                lo_CreditCard.AddTransaction(lo_Transaction, True)
            Else
                lo_CreditCard.UpdateTransaction(lo_Transaction)
            End If

        Next

        ' Delete any selected transactions
        For lx As Integer = 0 To mtDeletedKeys.GetUpperBound(0)
            ' Deletions are applied after all rows are written, then the card's transactions are
            ' sorted. Each caller of SaveActivity then either closes the form or relists, which
            ' replaces the "New" tags.
            lo_CreditCard.RemoveTransaction(mtDeletedKeys(lx))
        Next lx

        lo_CreditCard.SortTransactions()

    End Sub

    Private Sub SearchResult()
        If miFindIndex < 0 Then
            MessageBox.Show("Search string not found", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The Try covers the case where the listview has no focused item.
            Try
                lvwActivity.FocusedItem.Focused = False
            Catch ex As Exception

            End Try
        Else
            SelectListviewItem(miFindIndex)
        End If
    End Sub

    Private Sub SelectListviewItem(Optional Index As Integer = -1)
        Dim lbDoIt As Boolean

        ' A negative index selects the last row. A non-negative index is used only if it is within
        ' the list.
        If Index < 0 Then
            If lvwActivity.Items.Count > 0 Then
                lvwActivity.Items(lvwActivity.Items.Count - 1).Selected = True
                lvwActivity.SelectedItems(0).EnsureVisible()
                lbDoIt = True
            End If
        Else
            If lvwActivity.Items.Count >= Index + 1 Then
                lvwActivity.Items(Index).Selected = True
                lvwActivity.SelectedItems(0).EnsureVisible()
                lbDoIt = True
            End If
        End If

        ' Removing the focus rectangle again guards against there being no focused item.
        If lbDoIt Then
            Try
                lvwActivity.FocusedItem.Focused = False
            Catch ex As Exception

            End Try
        End If
        lvwActivity.Focus()
    End Sub

    Private Sub StartSearch()
        Dim lo_Listview As C_Listview

        ' An empty search text only beeps and moves focus to the search box.
        If txtSearchString.TextLength <= 0 Then
            Beep()
            txtSearchString.Focus()
            Exit Sub
        End If

        lo_Listview = New C_Listview
        ' A negative result means no match; SearchResult then shows a message.
        miFindIndex = lo_Listview.Find(lvwActivity, txtSearchString.Text, False)
        lo_Listview = Nothing

        SearchResult()

    End Sub

    Private Function TheCreditCard(Optional LoadOtherCards As Boolean = False) As C_Credit_Card
        Dim loCC As C_Credit_Cards

        ' A new C_Credit_Cards is built from the card file path on every call, so callers never
        ' share a card object.
        loCC = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        ' Only Load asks for this. It fills cmbOtherCards, passing the current key, and preselects
        ' the first entry.
        If LoadOtherCards Then
            M_Common.PopulateCreditCards(cmbOtherCards, False, mtCreditCardKey)
            If cmbOtherCards.Items.Count > 0 Then
                cmbOtherCards.SelectedIndex = 0
            End If
        End If

        Return loCC.ItemByKey(mtCreditCardKey)
    End Function

    Friend Sub UpdateTotalActivity()
        Dim lc_Total As Decimal = 0

        ' Sums slot 7 of the rows currently listed; an empty list shows a total of 0.
        For Each liw As ListViewItem In lvwActivity.Items
            lc_Total += M_Common.DecimalFromText(liw.SubItems(7).Text)
        Next

        txtTotal.Text = M_Common.MoneyFormat(lc_Total, False, 2, False)

    End Sub

    Private Sub TrashIt()
        Dim loSB As C_StringBuilder
        Dim loArrays As C_Arrays

        ' With nothing selected the click only returns focus to the listview.
        If lvwActivity.SelectedItems.Count <= 0 Then
            lvwActivity.Focus()
            Exit Sub
        End If

        loSB = New C_StringBuilder
        loSB.AppendString("The transaction for ")
        loSB.AppendString(lvwActivity.SelectedItems(0).SubItems(2).Text)
        loSB.AppendString(" will be permanently deleted")
        loSB.AppendString(vbCrLf)
        loSB.AppendString(vbCrLf)
        loSB.AppendString("*** Deleting a transaction cannot be undone! ***")

        If M_Common.UserIsSerious(Me, loSB.FullText, "Serious?", True, True) = False Then
            lvwActivity.Focus()
            Exit Sub
        End If

        loSB = Nothing

        loArrays = New C_Arrays
        ' The key is queued for SaveActivity, and the row leaves the listview at once; the card
        ' drops the transaction only when a save runs.
        loArrays.AddStringToArray(mtDeletedKeys, lvwActivity.SelectedItems(0).Tag.ToString)

        lvwActivity.Items(lvwActivity.SelectedIndices(0)).Remove()

        UpdateTotalActivity()

        ' Reset the alternate-line colors
        Dim loListview As New C_Listview
        loListview.SetListviewAltLines(lvwActivity, False, 2)
        loListview = Nothing
        mbInfoChanged = True
        mbUpdateProjection = True
        lvwActivity.Focus()

    End Sub

    Private Sub UpdateListview()
        Dim li_Answer As Integer
        Dim li_SelectionIndex As Integer

        ' Skips the work while cmbActivity is being reset after a cancelled prompt.
        If mbIgnoreClick Then Exit Sub

        ' Answer 0 saves before relisting. Cancel puts the previous period back and lists nothing.
        ' Any other answer drops the unsaved rows when the list is rebuilt.
        li_Answer = M_Common.KeepChangedData(Me, mbInfoChanged, "")
        Select Case li_Answer
            Case 0
                SaveActivity()

            Case Windows.Forms.DialogResult.Cancel
                If miLastActivityIndex <> cmbActivity.SelectedIndex Then
                    mbIgnoreClick = True
                    cmbActivity.SelectedIndex = miLastActivityIndex
                    mbIgnoreClick = False
                End If
                Exit Sub

        End Select

        li_SelectionIndex = cmbActivity.SelectedIndex

        ' Only "Since last statement" (index 0) enables adding and saving. Statement views and
        ' "All Activity" (the last index) are listed with these controls off. With two statements,
        ' index 1 or 2 lists a statement and index 3 lists all activity.
        If li_SelectionIndex < 0 Then
            ' The listview has no selected activity
            DisableButtons()
        ElseIf li_SelectionIndex = 0 Then
            ' 0 = Since last statement or the first statement
            ListNewActivity()
            EnableButtons()
        ElseIf (li_SelectionIndex = cmbActivity.Items.Count - 1) Then
            ' The last option in the list of statement activity
            ListAllActivity()
            DisableButtons()
        Else
            ListStatementActivity(M_Common.ComboboxItemTagAsString(cmbActivity))
            DisableButtons()
        End If

        ' This records which period is now listed so a later Cancel can return to it. The freshly
        ' listed rows count as unchanged.
        miLastActivityIndex = cmbActivity.SelectedIndex
        ConfigureActivityButtons()
        mbInfoChanged = False

    End Sub

#End Region

End Class
