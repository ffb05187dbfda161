''' <summary>
''' Adds a credit card (Mode NewEvent) or edits one (Mode EditEvent, CreditCardKey). A new card is
''' saved with its own ledger and marked NewCard, so its first activity asks for a statement. The
''' account numbers and security codes of its cards are kept coded (CodedText).
''' </summary>
Public Class F_Credit_Card

    ''' <summary>
    ''' Defaults to NewEvent unless the caller sets Mode before showing the form. Load and
    ''' btnOK_Click both branch on it, and only EditEvent reads mtCreditCardKey.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Working copy of the card's individual cards. Add and Remove change only this list. Nothing
    ''' reaches the file until OK, which replaces all of the card's items with this list.
    ''' </summary>
    Private moCards As New List(Of C_Credit_Cards_Card)
    ''' <summary>
    ''' Holidays are added to clbHolidays in the same order as this collection, so index lx in the
    ''' checklist maps to moHolidays.Item(lx). btnOK_Click relies on this to turn checked rows back
    ''' into keys, so reordering either one breaks the mapping.
    ''' </summary>
    Private moHolidays As C_Holidays
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape cancels without saving. SuppressKeyPress keeps the key from also reaching the
        ' focused control.
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim loCard As C_Credit_Card

        ' Both combo boxes are filled before the card's values are selected below.
        ' SelectComboboxItemByTag can only match items that already exist.
        PopulateHowPaid(cmbHowPaid)
        Dim ltOnWeekend() As String = [Enum].GetNames(GetType(M_Enums.OnWeekendAction))
        For Each ltName As String In ltOnWeekend
            ' Each item's tag is the enum's integer value as text, which is the same form as
            ' .OnWeekendIndex.ToString used to select it further down.
            AddComboboxItem(cmbOnWeekend, SplitEnumName(ltName, False), CInt([Enum].Parse(GetType(M_Enums.OnWeekendAction), ltName)).ToString)
        Next

        ' An edited card is read from the file by key. A new card shows the defaults of a fresh
        ' C_Credit_Card.
        If meMode = M_Enums.EventMode.EditEvent Then
            loCard = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)
            Me.Text = "Edit Credit Card"
        Else
            loCard = New C_Credit_Card
            Me.Text = "New Credit Card"
        End If

        With loCard
            txtCardName.Text = .CardName
            chkActive.Checked = .Active
            ' Assigning a NumericUpDown value outside its Minimum..Maximum throws, so the stored
            ' days must fall within the controls' ranges.
            nudClosingDay.Value = .StatementClosingDay
            nudDueDay.Value = .PaymentDueDay
            nudLeadTime.Value = .PaymentLeadTime
            SelectComboboxItemByTag(cmbHowPaid, .HowPaidIndex.ToString)
            SelectComboboxItemByTag(cmbOnWeekend, .OnWeekendIndex.ToString)
            chkRefundsAsPayments.Checked = .PostsRefundsAsPayments
            chkShowWhenNoPayments.Checked = .ShowWhenNoPaymentsScheduled
            ' Copied into a new list, so removing rows here does not change the loaded card's own
            ' item list.
            moCards = New List(Of C_Credit_Cards_Card)(.CardItems)
        End With

        moHolidays = New C_Holidays(gtApp_Holiday_Events_Path)
        For lx As Integer = 0 To moHolidays.Count - 1
            ' Each holiday is listed checked when the card already has that holiday's key
            ' assigned.
            clbHolidays.Items.Add(moHolidays.Item(lx).Name, loCard.HolidayAssigned(moHolidays.Item(lx).Key))
        Next

        ListCards()
    End Sub

    Private Sub btnAddCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCard.Click
        ' Only the account number is required. Whitespace alone counts as empty because the text
        ' is trimmed first.
        If txtAccountNumber.Text.Trim.Length <= 0 Then
            DisplayError("An account number is required", "Error", False)
            txtAccountNumber.Focus()
            Exit Sub
        End If

        Dim loCard As New C_Credit_Cards_Card
        ' The number and code are stored coded. ListCards turns them back with PlainText for
        ' display.
        loCard.AccountNumber = CodedText(txtAccountNumber.Text)
        loCard.SecurityCode = CodedText(txtSecurityCode.Text)
        loCard.Expires = txtExpires.Text.Trim
        loCard.NameOnCard = txtNameOnCard.Text.Trim
        loCard.MemberSince = txtMemberSince.Text.Trim
        ' Saved only when OK rebuilds the card's items from moCards.
        moCards.Add(loCard)
        ListCards()

        txtAccountNumber.Clear()
        txtSecurityCode.Clear()
        txtExpires.Clear()
        txtNameOnCard.Clear()
        txtMemberSince.Clear()
        txtAccountNumber.Focus()
    End Sub

    Private Sub btnRemoveCard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveCard.Click
        If lvwCards.SelectedItems.Count > 0 Then
            ' The row's Tag holds the card key set in ListCards. RemoveAll drops every entry with
            ' that key.
            Dim ltKey As String = lvwCards.SelectedItems(0).Tag.ToString
            moCards.RemoveAll(Function(x) x.Key = ltKey)
            ListCards()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' When the name fails NameOK, the form stays open and nothing is saved.
        If Not New C_Credit_Card_Editor().NameOK(txtCardName) Then Exit Sub

        ' The collection is re-read at OK. In edit mode the card is looked up again by key, rather
        ' than reusing the copy loaded in Load.
        Dim loCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim loCard As C_Credit_Card
        If meMode = M_Enums.EventMode.EditEvent Then
            loCard = loCards.ItemByKey(mtCreditCardKey)
        Else
            loCard = New C_Credit_Card
            ' F_Credit_Card_Has_Statement clears this flag once the user answers its question.
            loCard.NewCard = True
        End If

        With loCard
            .CardName = txtCardName.Text
            .Active = chkActive.Checked
            ' The up-down values are Decimal. The two day fields are converted with CInt, while
            ' the lead time is assigned as it is.
            .StatementClosingDay = CInt(nudClosingDay.Value)
            .PaymentDueDay = CInt(nudDueDay.Value)
            .PaymentLeadTime = nudLeadTime.Value
            .HowIsPaid = CType(ComboboxItemTagAsInteger(cmbHowPaid), M_Enums.HowPaid)
            .OnWeekend = CType(ComboboxItemTagAsInteger(cmbOnWeekend), M_Enums.OnWeekendAction)
            .PostsRefundsAsPayments = chkRefundsAsPayments.Checked
            .ShowWhenNoPaymentsScheduled = chkShowWhenNoPayments.Checked
            ' Clearing and re-adding makes the saved items match moCards exactly, so rows removed
            ' in the form are removed from the file.
            .RemoveAllCards()
            For Each loItem As C_Credit_Cards_Card In moCards
                .AddCard(loItem)
            Next
            ' Only checked rows are re-added, each mapped by its index lx to the holiday key at
            ' the same index.
            .RemoveAllHolidays()
            For lx As Integer = 0 To clbHolidays.Items.Count - 1
                If clbHolidays.GetItemChecked(lx) Then .AddHoliday(moHolidays.Item(lx).Key)
            Next
        End With

        ' An edited card is already in loCards. Adding it again would store it twice.
        If meMode <> M_Enums.EventMode.EditEvent Then loCards.Add(loCard)
        loCards.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub lvwCards_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwCards.SelectedIndexChanged
        btnRemoveCard.Enabled = (lvwCards.SelectedItems.Count > 0)
    End Sub

    ''' <summary>
    ''' Rebuilds the list view from moCards after every add or remove.
    ''' </summary>
    Private Sub ListCards()
        lvwCards.BeginUpdate()
        lvwCards.Items.Clear()
        For Each loCard As C_Credit_Cards_Card In moCards
            Dim loItem As New ListViewItem
            With loItem
                .SubItems(0).Text = PlainText(loCard.AccountNumber)
                .SubItems.Add(PlainText(loCard.SecurityCode))
                .SubItems.Add(loCard.Expires)
                .SubItems.Add(loCard.NameOnCard)
                .SubItems.Add(loCard.MemberSince)
                ' The key stored here is what btnRemoveCard_Click uses to find the entry.
                .Tag = loCard.Key
            End With
            lvwCards.Items.Add(loItem)
        Next
        lvwCards.EndUpdate()
        ' Clearing the items drops the selection, so Remove is disabled until a row is selected
        ' again.
        btnRemoveCard.Enabled = False
    End Sub

    ''' <summary>
    ''' Must be set, together with Mode, before showing the form to edit a card.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

End Class
