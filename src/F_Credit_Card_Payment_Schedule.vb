''' <summary>
''' Shows the payments stored for one credit card, grouped as paid, refund-processed or scheduled,
''' and lets the user add, top up, edit or delete them while keeping a running uncovered amount. The
''' caller sets the card key and the three amounts through the write-only properties before the form
''' loads, and reads ChangesMade afterwards. Each action reloads the card collection from
''' gtApp_Credit_Card_Path, changes it, adjusts txtUncovered, then calls DisplayPayments to rebuild
''' the list and ConfigureButtons to match the buttons to the selected row's group. Each row's Tag
''' holds the payment's index in the card's payment list, which is how the edit, add and delete
''' actions find the stored payment.
''' </summary>
Public Class F_Credit_Card_Payment_Schedule

    ''' <summary>
    ''' Default date offered for a new payment; DisplayPayments sets it from the statement or due
    ''' day, and AddNew replaces it with the date last accepted.
    ''' </summary>
    Private maPaymentDueDate As New C_Date
    Private mbChangesMade As Boolean = False
    Private mcNewActivity As Decimal = 0D
    Private mcStmtBalance As Decimal = 0D
    Private mcUncovered As Decimal = 0D
    Private mtKey As String = String.Empty

    Private lvgPaid As New ListViewGroup
    Private lvgProcessed As New ListViewGroup
    Private lvgScheduled As New ListViewGroup

    ''' <summary>
    ''' Group names double as headers and are what ConfigureButtons and EditItem match against the
    ''' selected row's group.
    ''' </summary>
    Private grpKeyPaid As String = "Paid"
    Private grpKeyProcessed As String = "Refunds only"
    Private grpKeyScheduled As String = "Scheduled"

    Private Sub F_Credit_Card_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape = True Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Payments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lvgPaid.Header = grpKeyPaid : lvgPaid.Name = grpKeyPaid : Me.lvwPayments.Groups.Add(lvgPaid)
        lvgProcessed.Header = grpKeyProcessed : lvgProcessed.Name = grpKeyProcessed : Me.lvwPayments.Groups.Add(lvgProcessed)
        lvgScheduled.Header = grpKeyScheduled : lvgScheduled.Name = grpKeyScheduled : Me.lvwPayments.Groups.Add(lvgScheduled)
        ' The Decimal converts to Boolean here, so the new balance box is filled only when the
        ' statement balance is nonzero.
        If mcStmtBalance Then Me.txtNewBalance.Text = MoneyFormat(mcStmtBalance, False, 2, False)
        Me.txtNewActivity.Text = MoneyFormat(mcNewActivity, False, 2, False)
        Me.txtUncovered.Text = MoneyFormat(mcUncovered, False, 2, False)
        DisplayPayments()
        ConfigureButtons()
    End Sub

    Private Sub btnInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInfo.Click
        Dim lf As New F_Credit_Card_Company_Info
        lf.CreditCardKey = mtKey
        lf.ShowDialog()
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnStatements_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStatements.Click
        Dim lf As New F_Credit_Card_Statements
        lf.CreditCardKey = mtKey
        lf.ShowDialog()
        Me.lvwPayments.Focus()
    End Sub

    Private Sub btnHistory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHistory.Click
        Dim lf As New F_History_Payments
        lf.CreditCardKey = mtKey
        ' Shown modeless with this form as owner, unlike the info and statements forms, which
        ' block until closed.
        lf.Show(Me)
        Me.lvwPayments.Focus()
    End Sub

    Private Sub lvwPayments_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.DoubleClick
        If picEdit.Enabled Then EditItem()
    End Sub

    Private Sub lvwPayments_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.SelectedIndexChanged
        ConfigureButtons()
    End Sub

    Private Sub picAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picAdd.Click
        '   Fill the selected payment from the uncovered amount
        AddIt()
    End Sub

    Private Sub picEdit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picEdit.Click
        '   Edit the selected payment
        EditItem()
    End Sub

    Private Sub picNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picNew.Click
        '   Enter a new payment
        AddNew()
    End Sub

    Private Sub picTrash_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picTrash.Click
        '   Delete the selected payment
        DeleteIt()
    End Sub

    ''' <summary>
    ''' True once any add, edit or delete has been accepted, so the caller can tell whether to
    ''' refresh its own view.
    ''' </summary>
    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

    ''' <summary>
    ''' Read by Load and every action to find the card, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property Key() As String
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public WriteOnly Property NewActivity() As Decimal
        Set(ByVal value As Decimal)
            mcNewActivity = value
        End Set
    End Property

    Public WriteOnly Property StatementBalance() As Decimal
        Set(ByVal value As Decimal)
            mcStmtBalance = value
        End Set
    End Property

    Public WriteOnly Property Uncovered() As Decimal
        Set(ByVal value As Decimal)
            mcUncovered = value
        End Set
    End Property

    Private Sub AddIt()
        Dim lc_card As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lc_item As C_Credit_Card = lc_card.ItemByKey(mtKey)
        ' Assumes a selected row; the add button is only enabled when there is one.
        Dim newKey As Integer = CInt(lvwPayments.SelectedItems(0).Tag.ToString)
        Dim lc_payment As C_Unscheduled_Payment = lc_item.PaymentItem(newKey)
        ' The whole uncovered amount is folded into the selected payment, for example 40.00 plus
        ' 60.00 uncovered gives 100.00, and the box is then emptied.
        lc_payment.Amount += DecimalFromText(txtUncovered.Text)
        lc_item.PaymentItem(newKey) = lc_payment
        lc_card.Save()
        txtUncovered.Text = ""
        mbChangesMade = True
        DisplayPayments()
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub AddNew()
        Dim llNegative As Boolean = True
        Dim lf As New F_Unscheduled_Payment
        lf.Mode = EventMode.NewEvent
        ' A negative uncovered amount means payments already exceed what is owed, so the new
        ' payment starts at zero instead of a negative figure.
        If txtUncovered.Text.StartsWith("-") = llNegative Then
            lf.txtAmount.Text = MoneyFormat(0D, True, 2, False)
        Else
            lf.txtAmount.Text = txtUncovered.Text
        End If
        lf.Key = mtKey
        lf.dtpDate.Value = maPaymentDueDate.BaseDate
        lf.ItemType = ProjectionItemType.CreditCard
        If lf.ShowDialog = Windows.Forms.DialogResult.OK Then
            maPaymentDueDate.BaseDate = lf.dtpDate.Value
            Dim lcUncovered As Decimal = DecimalFromText(txtUncovered.Text)
            Dim lcAmount As Decimal = DecimalFromText(lf.txtAmount.Text)
            ' Whatever the user accepts is taken off the uncovered amount, for example 150.00
            ' uncovered less a 100.00 payment leaves 50.00.
            txtUncovered.Text = MoneyFormat(lcUncovered - lcAmount, False, 2, False)
            mbChangesMade = True
            DisplayPayments()
        End If
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub ConfigureButtons()
        ' Paid rows are read only, refund-processed rows can be topped up or edited but not
        ' deleted, and scheduled rows allow all three actions.
        If lvwPayments.SelectedIndices.Count <= 0 Then
            picAdd.Enabled = False
            picEdit.Enabled = False
            picTrash.Enabled = False
        Else
            Select Case lvwPayments.SelectedItems(0).Group.Name
                Case grpKeyPaid
                    picAdd.Enabled = False
                    picEdit.Enabled = False
                    picTrash.Enabled = False
                Case grpKeyProcessed
                    picAdd.Enabled = True
                    picEdit.Enabled = True
                    picTrash.Enabled = False
                Case Else
                    picAdd.Enabled = True
                    picEdit.Enabled = True
                    picTrash.Enabled = True
            End Select
        End If
        If picAdd.Enabled Then
            ' Topping up is pointless when nothing is uncovered, so the add button stays off at
            ' zero even for an eligible row.
            If DecimalFromText(txtUncovered.Text) = 0 Then picAdd.Enabled = False
        End If
    End Sub

    Private Sub DeleteIt()
        '   Delete the selected payment and adjust uncovered amount
        If UserIsSerious(Me, "The selected credit card payment will be permanently deleted", "Serious?", True, True) = False Then
            lvwPayments.Focus()
            Exit Sub
        End If
        Dim lcCard As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lcItem As C_Credit_Card = lcCard.ItemByKey(mtKey)
        ' The stored payment is removed by the index held in the row's Tag and the card saved
        ' before the list is rebuilt.
        lcItem.RemoveAtPayment(Convert.ToInt32(lvwPayments.SelectedItems(0).Tag))
        lcCard.Save()
        ' The amount is read from the still-displayed row; this must come before DisplayPayments
        ' clears the list, and adding it back restores the uncovered figure, for example 50.00
        ' plus a deleted 100.00 gives 150.00.
        Dim lcRemovedAmount As Decimal = DecimalFromText(lvwPayments.SelectedItems(0).SubItems(3).Text)
        Dim lcUncovered As Decimal = DecimalFromText(txtUncovered.Text)
        txtUncovered.Text = MoneyFormat(lcUncovered + lcRemovedAmount, False, 2, False)
        mbChangesMade = True
        DisplayPayments()
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub

    Private Sub DisplayPayments()
        Dim llYes As Boolean = True
        Dim lnSelectedIndex As Integer = 0
        Try
            ' Reading the first selected index throws when nothing is selected, which is recorded
            ' as -1.
            lnSelectedIndex = lvwPayments.SelectedIndices.Item(0)
        Catch ex As Exception
            lnSelectedIndex = -1
        End Try
        Dim lcCard As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lcItem As C_Credit_Card = lcCard.ItemByKey(mtKey)
        txtCardName.Text = lcItem.CardName
        If lcItem.HasStatement = llYes Then
            lblLastStatement.Text = "Last statement: " & lcItem.LastStatement.ClosingDate.ToShortDateString
        Else
            lblLastStatement.Text = String.Empty
        End If
        Dim lcDateProps As New C_DateProperties
        lblNormalDueDay.Text = "Normal due day: " & lcDateProps.OrdinalNumber(lcItem.PaymentDueDay)
        lcDateProps = Nothing
        Dim lcDateMethods As New C_DateMethods
        If lcItem.HasStatement = llYes Then
            '   Token statement exists; get its due date
            Dim lcStmt As C_Credit_Cards_Statement = lcItem.LastStatement
            ' With a statement on file its due date is used as the default payment date.
            maPaymentDueDate.BaseDate = lcStmt.PaymentDueDate
            '   Get payments made since the latest statement
            Dim lcPaymentsMade As Decimal = lcItem.PaymentsMade(lcStmt.ClosingDate)
        Else
            '   No token statement; compute the due date
            Dim lnPaymentDueDay As Integer = lcItem.PaymentDueDay
            ' A due day of zero means the last day of the current month.
            If lnPaymentDueDay = 0 Then
                '   Need last day of month
                maPaymentDueDate.BaseDate = lcDateMethods.GetLastDateInMonth(goCurrentDate.BaseDate)
            Else
                maPaymentDueDate.BaseDate = lcDateMethods.BuildDate(goCurrentDate.BaseDate.Month.ToString, lcItem.PaymentDueDay.ToString, goCurrentDate.BaseDate.Year.ToString)
            End If
            ' A due date on or before today, compared as sort strings, moves to next month; for
            ' example day 15 when today is the 20th gives the 15th of next month.
            If maPaymentDueDate.SortDateString <= goCurrentDate.SortDateString Then maPaymentDueDate.AddMonths(1)
        End If
        lblRefundPosting.Text = lcItem.RefundMsg
        lvwPayments.BeginUpdate()
        lvwPayments.Items.Clear()
        ' Paid payments are split by comparing their due-date sort string with this value derived
        ' from the current time.
        Dim lcLastYear As String = lcDateMethods.Item(Now)
        Dim lcScheduled As Decimal = 0D
        For Each lcItem3 As C_Unscheduled_Payment In lcItem.PaymentItems
            Dim lvxItem As New ListViewItem
            If lcItem3.HasDatePaid = llYes Then
                If lcItem3.DueDateSortString <= lcLastYear Then
                    lvxItem.Group = lvgPaid
                Else
                    ' Paid payments due after that point count as refund-processed only when the
                    ' card posts refunds as payments; otherwise they are listed as paid.
                    If lcItem.PostsRefundsAsPayments = llYes Then
                        lvxItem.Group = lvgProcessed
                    Else
                        lvxItem.Group = lvgPaid
                    End If
                End If
            Else
                ' Only unpaid payments are totalled and placed in the scheduled group.
                lcScheduled += lcItem3.Amount
                lvxItem.Group = lvgScheduled
            End If
            With lvxItem
                ' Column layout is blank, due date, description, amount; DeleteIt and EditItem
                ' read the amount back from subitem 3.
                .SubItems(0).Text = " "
                .SubItems.Add(lcItem3.DueDate.ToShortDateString)
                .SubItems.Add(lcItem3.Description)
                .SubItems.Add(MoneyFormat(lcItem3.Amount, False, 2, False))
                ' The index is looked up in the card's list rather than counted in the loop.
                .Tag = lcItem.IndexOfUnscheduledPayment(lcItem3).ToString
                lvwPayments.Items.Add(lvxItem)
            End With
        Next
        lvwPayments.EndUpdate()
        ' A remembered index above zero is reselected; if that row no longer exists, or otherwise,
        ' the last row is selected when the list has any rows.
        If lnSelectedIndex > 0 Then
            Try
                Me.lvwPayments.Items(lnSelectedIndex).Selected = True
            Catch ex As Exception
                '   This most likely occurred only when a new payment is created
                If Me.lvwPayments.Items.Count > 0 Then Me.lvwPayments.Items(Me.lvwPayments.Items.Count - 1).Selected = True
            End Try
        Else
            If lvwPayments.Items.Count > 0 Then lvwPayments.Items(lvwPayments.Items.Count - 1).Selected = True
        End If
        '   Ensure the last item is visible
        Try
            ' With an empty list this index is -1 and the exception is ignored.
            Me.lvwPayments.Items(Me.lvwPayments.Items.Count - 1).EnsureVisible()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub EditItem()
        '   Modify the payment selected in the ListView and adjust
        '       Uncovered amount
        Dim lcOldAmount As Decimal = DecimalFromText(lvwPayments.SelectedItems(0).SubItems(3).Text)
        ' Both amounts are captured before the dialog because DisplayPayments rebuilds the rows
        ' afterwards.
        Dim lcUncovered As Decimal = DecimalFromText(txtUncovered.Text)
        Dim lf As New F_Unscheduled_Payment
        lf.Mode = EventMode.EditEvent
        lf.Key = mtKey
        lf.ItemType = ProjectionItemType.CreditCard
        ' The payment dialog locates the stored payment by the index held in the row's Tag.
        lf.Index = Convert.ToInt32(lvwPayments.SelectedItems(0).Tag)
        ' Paid payments (the Paid and Refunds only groups) open with their amount locked.
        If lvwPayments.SelectedItems(0).Group.Name <> grpKeyScheduled Then lf.txtAmount.Enabled = False
        If lf.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim lcNewAmount As Decimal = DecimalFromText(lf.txtAmount.Text)
            If lcNewAmount <> lcOldAmount Then
                ' The uncovered amount moves by the difference, for example raising a payment from
                ' 80.00 to 100.00 takes 20.00 off the uncovered figure.
                txtUncovered.Text = MoneyFormat(lcUncovered + (lcOldAmount - lcNewAmount), False, 2, False)
            End If
            mbChangesMade = True
            DisplayPayments()
        End If
        ConfigureButtons()
        lvwPayments.Focus()
    End Sub
End Class
