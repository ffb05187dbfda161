''' <summary>
''' Asked before a new card's activity is first shown: either the card has no statement yet, or
''' the last statement received is entered so that reconciling starts from it. Either answer
''' clears the card's NewCard flag; Cancel changes nothing.
''' </summary>
Public Class F_Credit_Card_Has_Statement

    ''' <summary>
    ''' Starts True and is set False only after OK saves. Escape, a validation failure followed by
    ''' closing, or the window's close box all leave UserCancelled True.
    ''' </summary>
    Private mbUserCancelled As Boolean = True
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_Has_Statement_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub F_Credit_Card_Has_Statement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The closing date defaults to the current base date and the due date to 25 days after it.
        ' For example, a closing on the 1st gives a due date on the 26th.
        dtpClosingDate.Value = goCurrentDate.BaseDate
        dtpPaymentDue.Value = goCurrentDate.BaseDate.AddDays(25)
        txtNewBalance.Text = MoneyFormat(0D, False, 2, False)
    End Sub

    Private Sub rdoHasStatement_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoHasStatement.CheckedChanged
        ' The date and balance fields are enabled only while the has-statement option is checked.
        dtpClosingDate.Enabled = rdoHasStatement.Checked
        dtpPaymentDue.Enabled = rdoHasStatement.Checked
        txtNewBalance.Enabled = rdoHasStatement.Checked
    End Sub

    Private Sub txtNewBalance_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNewBalance.LostFocus
        ' Reformats whatever was typed into the standard two-decimal money text when the field
        ' loses focus.
        txtNewBalance.Text = MoneyFormat(DecimalFromText(txtNewBalance.Text), False, 2, False)
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim loCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim loCard As C_Credit_Card = loCards.ItemByKey(mtCreditCardKey)

        If rdoHasStatement.Checked Then
            ' When the dates fail StatementOK, the form stays open and neither the statement nor
            ' the flag is saved.
            If Not New C_Credit_Card_Editor().StatementOK(dtpClosingDate, dtpPaymentDue) Then Exit Sub
            Dim loStatement As New C_Credit_Cards_Statement
            loStatement.ClosingDate = dtpClosingDate.Value
            loStatement.PaymentDueDate = dtpPaymentDue.Value
            loStatement.NewBalance = DecimalFromText(txtNewBalance.Text)
            loCard.AddStatement(loStatement)
        End If
        ' Cleared for both answers, so the question is not asked again for this card.
        loCard.NewCard = False
        loCards.Save()

        mbUserCancelled = False
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public WriteOnly Property CreditCardKey() As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property

    Public ReadOnly Property UserCancelled() As Boolean
        Get
            Return mbUserCancelled
        End Get
    End Property

End Class
