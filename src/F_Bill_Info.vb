''' <summary>
''' Shows and edits the account and contact information of a bill. The password is kept coded
''' (CodedText). Set BillKey before showing.
''' </summary>
Public Class F_Bill_Info

    ''' <summary>
    ''' Key of the bill, used both when loading and when saving.
    ''' </summary>
    Private mtBillKey As String = String.Empty

    Private Sub F_Bill_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Bill_Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oBill As C_Bill = New C_Bills(gtApp_Bills_Path).ItemByKey(mtBillKey)

        With oBill
            lblBillName.Text = .Name
            txtAccountNumber.Text = .AccountNumber
            txtContact.Text = .Contact
            txtAddress.Text = .Address
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtEmail.Text = .Email
            txtLogonID.Text = .LogonID
            ' The password is stored coded. PlainText turns it back for display, and btnOK_Click
            ' codes it again with CodedText.
            txtPassword.Text = PlainText(.Password)
            txtNotes.Text = .Notes
        End With
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The bill is reloaded from the file, and only the fields listed below are overwritten
        ' before saving.
        Dim oBills As New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill = oBills.ItemByKey(mtBillKey)

        With oBill
            ' Each field is trimmed before saving except the password, which keeps any spaces the
            ' user typed.
            .AccountNumber = txtAccountNumber.Text.Trim
            .Contact = txtContact.Text.Trim
            .Address = txtAddress.Text.Trim
            .Telephone = txtTelephone.Text.Trim
            .URL = txtURL.Text.Trim
            .Email = txtEmail.Text.Trim
            .LogonID = txtLogonID.Text.Trim
            .Password = CodedText(txtPassword.Text)
            .Notes = txtNotes.Text.Trim
        End With
        oBills.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property BillKey() As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property

End Class
