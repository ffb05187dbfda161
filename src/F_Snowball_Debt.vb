''' <summary>
''' Adds (FormMode.NewItem) or edits (FormMode.EditItem) one debt of the debt snowball. OK needs a
''' name, a balance and a minimum payment more than zero, and a rate of zero or more.
''' </summary>
Public Class F_Snowball_Debt

    ''' <summary>
    ''' Defaults to NewItem. It only decides the title, because the form neither loads nor saves a
    ''' debt itself.
    ''' </summary>
    Private meMode As FormMode = FormMode.NewItem
    ''' <summary>
    ''' One numeric checker is shared by all three number boxes, for both keystrokes and pastes.
    ''' </summary>
    Private moNT As New C_NumericTextbox

    Public Property Mode() As FormMode
        Get
            Return meMode
        End Get
        Set(ByVal value As FormMode)
            meMode = value
        End Set
    End Property

    Private Sub F_Snowball_Debt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If meMode = FormMode.EditItem Then
            Me.Text = "Edit Debt"
        Else
            Me.Text = "New Debt"
        End If
    End Sub

    Private Sub F_Snowball_Debt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.V Then
            ' The boxes are matched by name string, so a renamed box would lose paste checking
            ' without a compile error.
            Select Case Me.ActiveControl.Name
                Case "txtBalance", "txtMinimumPayment", "txtInterestRate"
                    moNT.ValidateCtrlV(CType(Me.ActiveControl, TextBox), e)
            End Select
        End If
    End Sub

    Private Sub NumberKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBalance.KeyDown, txtMinimumPayment.KeyDown, txtInterestRate.KeyDown
        moNT.ValidateKeystroke(CType(sender, TextBox), e, False, True)
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus, txtBalance.GotFocus, txtMinimumPayment.GotFocus, txtInterestRate.GotFocus
        ' The text is selected on focus so that typing replaces the current value instead of
        ' adding to it.
        CType(sender, TextBox).SelectAll()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If txtName.Text.Trim.Length <= 0 Then
            DisplayError("A name is required", "Error", False)
            txtName.Focus()
            Exit Sub
        End If
        ' IsNumeric runs first, so DecimalFromText only sees text that parses as a number.
        If Not IsNumeric(txtBalance.Text) OrElse DecimalFromText(txtBalance.Text) <= 0 Then
            DisplayError("A balance more than zero is required", "Error", False)
            txtBalance.Focus()
            Exit Sub
        End If
        If Not IsNumeric(txtMinimumPayment.Text) OrElse DecimalFromText(txtMinimumPayment.Text) <= 0 Then
            DisplayError("A minimum payment more than zero is required", "Error", False)
            txtMinimumPayment.Focus()
            Exit Sub
        End If
        ' An empty rate becomes "0", so the rate is optional and a debt without interest passes
        ' the check below.
        If txtInterestRate.TextLength <= 0 Then txtInterestRate.Text = "0"
        If Not IsNumeric(txtInterestRate.Text) OrElse DecimalFromText(txtInterestRate.Text) < 0 Then
            DisplayError("An interest rate of zero or more is required", "Error", False)
            txtInterestRate.Focus()
            Exit Sub
        End If

        txtName.Text = txtName.Text.Trim
        ' The cleaned values are written back into the boxes. The caller reads them from the boxes
        ' after OK, since nothing else holds them.
        txtBalance.Text = MoneyFormat(DecimalFromText(txtBalance.Text), True, 2, False)
        txtMinimumPayment.Text = MoneyFormat(DecimalFromText(txtMinimumPayment.Text), True, 2, False)
        ' The rate goes back as a plain decimal string without money formatting.
        txtInterestRate.Text = DecimalFromText(txtInterestRate.Text).ToString

        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

End Class
