''' <summary>
''' Picks the active, not amortized, credit card that pays a pay-bills row. CreditCardKey holds the
''' chosen card after OK.
''' </summary>
Public Class F_Select_Credit_Card

    Private Sub F_Select_Credit_Card_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbCreditCards.DisplayMember = "DisplayText"
        PopulateCreditCards(cmbCreditCards, False, "")
        If cmbCreditCards.Items.Count > 0 Then cmbCreditCards.SelectedIndex = 0
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If cmbCreditCards.SelectedIndex < 0 Then
            DisplayError("Select a credit card", "Error", False)
            cmbCreditCards.Focus()
            Exit Sub
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public ReadOnly Property CreditCardKey() As String
        Get
            Return ComboboxItemTagAsString(cmbCreditCards)
        End Get
    End Property

End Class
