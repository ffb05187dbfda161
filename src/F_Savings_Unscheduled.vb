''' <summary>
''' Lists, adds and deletes the unscheduled amounts of a saving. OK saves them and sets
''' ChangesMade. New amounts may not be dated before the first projection column.
''' </summary>
Public Class F_Savings_Unscheduled

    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' A working copy of the saving's payments. Add and delete change only this list, and nothing
    ''' is stored until OK.
    ''' </summary>
    Private moPayments As New List(Of C_Unscheduled_Payment)
    Private mtFirstColumnDate As String = String.Empty
    Private mtSavingKey As String = String.Empty

    Private Sub F_Savings_Unscheduled_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oSaving As C_Saving = New C_Savings(M_Common.gtApp_Savings_Path).ItemByKey(mtSavingKey)
        If oSaving IsNot Nothing Then moPayments.AddRange(oSaving.UnscheduledPayments)
        ' IsDate guards against header text that is not a date. In that case dtpDate keeps its
        ' default MinDate and any date can be entered.
        If IsDate(mtFirstColumnDate) Then
            dtpDate.MinDate = Convert.ToDateTime(mtFirstColumnDate)
        End If
        ListPayments()
    End Sub

    Private Sub ListPayments()
        lvwAmounts.BeginUpdate()
        lvwAmounts.Items.Clear()
        For Each oPayment As C_Unscheduled_Payment In moPayments
            Dim oItem As New ListViewItem(oPayment.DueDate.ToShortDateString)
            oItem.SubItems.Add(M_Common.MoneyFormat(oPayment.Amount, False, 2, False))
            oItem.SubItems.Add(oPayment.Description)
            ' The payment object rides in Tag, so delete removes that exact instance from
            ' moPayments.
            oItem.Tag = oPayment
            lvwAmounts.Items.Add(oItem)
        Next
        lvwAmounts.EndUpdate()
        ' Delete is only enabled while at least one amount is listed.
        btnDelete.Enabled = lvwAmounts.Items.Count > 0
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim cAmount As Decimal = M_Common.DecimalFromText(txtAmount.Text)
        ' Zero and negative amounts are refused. A saving's unscheduled amount must add money.
        If cAmount <= 0 Then
            M_Common.DisplayError("The amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If
        Dim oPayment As New C_Unscheduled_Payment
        oPayment.DueDate = dtpDate.Value.Date
        oPayment.Amount = cAmount
        oPayment.Description = txtDescription.Text.Trim
        moPayments.Add(oPayment)
        ' The list is kept in date order by comparing DueDateSortString. Payments on the same date
        ' are kept side by side, since none is replaced.
        moPayments.Sort(Function(x As C_Unscheduled_Payment, y As C_Unscheduled_Payment) x.DueDateSortString.CompareTo(y.DueDateSortString))
        txtAmount.Clear()
        txtDescription.Clear()
        ListPayments()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwAmounts.SelectedItems.Count <= 0 Then Exit Sub
        ' Only the first selected row is removed.
        moPayments.Remove(CType(lvwAmounts.SelectedItems(0).Tag, C_Unscheduled_Payment))
        ListPayments()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim oSavings As New C_Savings(M_Common.gtApp_Savings_Path)
        Dim oSaving As C_Saving = oSavings.ItemByKey(mtSavingKey)
        If oSaving IsNot Nothing Then
            ' The stored payments are replaced wholesale by the working list rather than merged,
            ' so deletes made in the form take effect.
            oSaving.RemoveAllUnscheduledPayments()
            For Each oPayment As C_Unscheduled_Payment In moPayments
                oSaving.AddUnscheduledPayment(oPayment)
            Next
            oSavings.Save()
            ' Only set when the saving was found and saved. If the key is missing, the form still
            ' closes with OK but ChangesMade stays False.
            mbChangesMade = True
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

    ''' <summary>
    ''' The header text of the projection's first date column.
    ''' </summary>
    Public Property FirstColumnDate() As String
        Get
            Return mtFirstColumnDate
        End Get
        Set(ByVal Value As String)
            mtFirstColumnDate = Value
        End Set
    End Property

    Public Property SavingKey() As String
        Get
            Return mtSavingKey
        End Get
        Set(ByVal Value As String)
            mtSavingKey = Value
        End Set
    End Property

End Class
