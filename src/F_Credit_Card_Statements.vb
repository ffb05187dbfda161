''' <summary>
''' Lists the reconciled statements of a credit card, the latest first, with the payments made on
''' or after each closing date.
''' </summary>
Public Class F_Credit_Card_Statements

    ''' <summary>
    ''' Set through CreditCardKey before the form is shown.
    ''' </summary>
    Private mtCreditCardKey As String = String.Empty

    Private Sub F_Credit_Card_Statements_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_Credit_Card_Statements_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The card is read from the file each time the form opens.
        Dim loCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(mtCreditCardKey)
        Dim loStatement As C_Credit_Cards_Statement

        lblCardName.Text = loCard.GetCardNameWithStatus

        lvwStatements.BeginUpdate()
        lvwStatements.Items.Clear()
        ' Runs from the last stored statement to the first, so the last stored one appears at the
        ' top. When the card has no statements, the loop does not run.
        For lx As Integer = loCard.StatementCount - 1 To 0 Step -1
            loStatement = loCard.StatementItem(lx)
            Dim loItem As New ListViewItem
            With loItem
                .SubItems(0).Text = loStatement.ClosingDate.ToShortDateString
                .SubItems.Add(loStatement.PaymentDueDate.ToShortDateString)
                .SubItems.Add(MoneyFormat(loStatement.NewBalance, False, 2, False))
                ' The payments made on or after this statement's closing date.
                .SubItems.Add(MoneyFormat(loCard.PaymentsMade(loStatement.ClosingDate), False, 2, True))
                ' Each row's tag is the statement's key.
                .Tag = loStatement.Key
            End With
            lvwStatements.Items.Add(loItem)
        Next
        lvwStatements.EndUpdate()

        ' The top row is selected when there is at least one statement.
        If lvwStatements.Items.Count > 0 Then lvwStatements.Items(0).Selected = True
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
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
