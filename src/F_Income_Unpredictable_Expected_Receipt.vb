''' <summary>
''' Adds, duplicates or edits one expected deposit of an unpredictable income and saves it at
''' once. Set Mode, IncomeKey and, when editing, Index (the deposit's position) before showing.
''' </summary>
Public Class F_Income_Unpredictable_Expected_Receipt

    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' -1 until Index is set; it is used only in edit mode.
    ''' </summary>
    Private miIndex As Integer = -1
    Private mtIncomeKey As String = String.Empty

    Private Sub F_Income_Unpredictable_Expected_Receipt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case meMode
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                ' Load reads from a freshly loaded list and shows the deposit at miIndex in that
                ' income's list.
                Dim oIncome As C_Income = (New C_Incomes(gtApp_Incomes_Path)).ItemByKey(mtIncomeKey)
                Dim oExpected As C_Unpredictable_Income = oIncome.UnpredictableIncomes(miIndex)
                dtpStart.Value = oExpected.DueDate
                txtDescription.Text = oExpected.Description
                txtAmount.Text = MoneyFormat(oExpected.Amount, True, 2, False)
            Case Else
                Me.Text = "New " & Me.Text
        End Select

    End Sub

    Private Sub F_Income_Unpredictable_Expected_Receipt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Text that yields zero or less is rejected before anything is loaded.
        Dim cAmount As Decimal = DecimalFromText(txtAmount.Text)
        If cAmount <= 0D Then
            DisplayError("The amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As C_Income = oIncomes.ItemByKey(mtIncomeKey)
        ' A new object is built even when editing. An edit is done as remove-then-add, so where
        ' the deposit ends up is decided by AddUnpredictableIncome.
        Dim oExpected As New C_Unpredictable_Income

        oExpected.DueDate = dtpStart.Value
        oExpected.Description = txtDescription.Text.Trim
        oExpected.Amount = cAmount

        ' The removal comes before the add so that miIndex still points at the old deposit.
        If meMode = M_Enums.EventMode.EditEvent Then oIncome.RemoveAtUnpredictableIncome(miIndex)
        oIncome.AddUnpredictableIncome(oExpected)
        ' Saved at once, so the caller has nothing left to write.
        oIncomes.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Public WriteOnly Property IncomeKey() As String
        Set(ByVal value As String)
            mtIncomeKey = value
        End Set
    End Property

    Public WriteOnly Property Index() As Integer
        Set(ByVal value As Integer)
            miIndex = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

End Class
