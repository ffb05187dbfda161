''' <summary>
''' Shows and edits the company information of a credit card. The password is kept coded
''' (CodedText).
''' </summary>
Public Class F_Credit_Card_Company_Info

    ''' <summary>
    ''' Set through CreditCardKey before showing. Both Load and OK look the card up by this key.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_Company_Info_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            ' Closes without saving anything.
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Company_Info_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The card is read fresh from the file each time the form opens.
        Dim loCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)

        With loCard
            lblCardName.Text = .CardName
            txtCompanyName.Text = .CompanyName
            txtAddress.Text = .Address
            txtTelephone.Text = .Telephone
            txtURL.Text = .URL
            txtEmail.Text = .Email
            txtLogonID.Text = .LogonID
            ' Shown decoded. OK codes it again before saving.
            txtPassword.Text = PlainText(.Password)
            txtDisputeAddress.Text = .DisputeAddress
            txtEmergencyContact.Text = .EmergencyContact
            txtNotes.Text = .Notes
        End With
    End Sub

    ''' <summary>
    ''' The card numbers, codes and names of this account.
    ''' </summary>
    Private Sub btnCards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCards.Click
        ' The cards form gets the same key and runs modally, so OK here happens only after it
        ' closes.
        Dim loForm As New F_Credit_Card_Cards_Info
        loForm.CreditCardKey = mtCreditCardKey
        loForm.ShowDialog(Me)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The file is re-read at OK rather than reusing the copy from Load, so anything the cards
        ' form saved in between is part of the collection written below.
        Dim loCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim loCard As C_Credit_Card = loCards.ItemByKey(mtCreditCardKey)

        With loCard
            .CompanyName = txtCompanyName.Text.Trim
            .Address = txtAddress.Text.Trim
            .Telephone = txtTelephone.Text.Trim
            .URL = txtURL.Text.Trim
            .Email = txtEmail.Text.Trim
            .LogonID = txtLogonID.Text.Trim
            ' Only the password is stored as typed, without trimming, and it is coded.
            .Password = CodedText(txtPassword.Text)
            .DisputeAddress = txtDisputeAddress.Text.Trim
            .EmergencyContact = txtEmergencyContact.Text.Trim
            .Notes = txtNotes.Text.Trim
        End With
        ' Writes the whole collection, including the other cards.
        loCards.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

End Class
