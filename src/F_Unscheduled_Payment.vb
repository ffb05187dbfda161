''' <summary>
''' Adds or edits one unscheduled payment of a bill or a credit card and saves it at once. Set
''' Mode, ItemType, Key (the bill or card key) and, when editing, Index (the payment's position)
''' before showing. A new payment's date and amount may be filled in by the caller.
''' </summary>
Public Class F_Unscheduled_Payment

    ''' <summary>
    ''' Chooses the store the payment belongs to: CreditCard uses the credit card file, and every
    ''' other value, including the default Bill, uses the bills file.
    ''' </summary>
    Private meItemType As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Bill
    ''' <summary>
    ''' Only EditEvent loads and replaces an existing payment; every other mode, DupeEvent included,
    ''' adds a new one.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Position of the payment in the bill's or card's payment list. It is read only in EditEvent
    ''' mode, so a caller that edits must set it to a real position before showing.
    ''' </summary>
    Private miIndex As Integer = -1
    ''' <summary>
    ''' Key of the bill or credit card; the result of ItemByKey is used without a Nothing check in
    ''' Load and OK, so the key must name an existing item.
    ''' </summary>
    Private mtKey As String = String.Empty

    Private Sub F_Unscheduled_Payment_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Select Case meMode
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                Dim oPayment As C_Unscheduled_Payment = Nothing
                Select Case meItemType
                    Case M_Enums.ProjectionItemType.CreditCard
                        ' The collection is built anew from its path, so the form shows the saved
                        ' payment rather than any copy the caller holds.
                        oPayment = (New C_Credit_Cards(gtApp_Credit_Card_Path)).ItemByKey(mtKey).PaymentItem(miIndex)
                    Case Else
                        oPayment = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtKey).UnscheduledPayment(miIndex)
                End Select
                dtpDate.Value = oPayment.DueDate
                txtDescription.Text = oPayment.Description
                txtAmount.Text = MoneyFormat(oPayment.Amount, True, 2, False)
            Case Else
                Me.Text = "New " & Me.Text
        End Select

    End Sub

    Private Sub F_Unscheduled_Payment_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' SuppressKeyPress stops the Escape from also reaching the focused control; the Cancel
            ' result tells a ShowDialog caller that nothing was saved.
            e.SuppressKeyPress = True
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Checked before any file is opened, so a zero or negative amount leaves the dialog open
        ' with nothing saved.
        Dim cAmount As Decimal = DecimalFromText(txtAmount.Text)
        If cAmount <= 0D Then
            DisplayError("The amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        Select Case meItemType
            Case M_Enums.ProjectionItemType.CreditCard
                Dim oCards As New C_Credit_Cards(gtApp_Credit_Card_Path)
                Dim oCard As C_Credit_Card = oCards.ItemByKey(mtKey)
                If meMode = M_Enums.EventMode.EditEvent Then
                    ' The edited payment keeps its paid date.
                    Dim oPayment As C_Unscheduled_Payment = oCard.PaymentItem(miIndex)
                    FillPayment(oPayment, cAmount)
                    ' Written back at the same index, so an edited card payment keeps its place in
                    ' the list.
                    oCard.PaymentItem(miIndex) = oPayment
                Else
                    Dim oPayment As New C_Unscheduled_Payment
                    FillPayment(oPayment, cAmount)
                    oCard.AddPayment(oPayment)
                End If
                oCards.Save()
            Case Else
                Dim oBills As New C_Bills(gtApp_Bills_Path)
                Dim oBill As C_Bill = oBills.ItemByKey(mtKey)
                ' A bill edit takes the stored payment out at Index and adds it again after
                ' filling it, rather than writing it back in place as the card branch does; a new
                ' payment is this fresh object, filled and added.
                Dim oPayment As New C_Unscheduled_Payment
                If meMode = M_Enums.EventMode.EditEvent Then
                    oPayment = oBill.UnscheduledPayment(miIndex)
                    oBill.RemoveAtUnscheduledPayment(miIndex)
                End If
                FillPayment(oPayment, cAmount)
                oBill.AddUnscheduledPayment(oPayment)
                ' Each branch saves its own collection before OK is set, so the caller finds the
                ' change saved when ShowDialog returns.
                oBills.Save()
        End Select

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies the date, trimmed description and checked amount onto the given payment; its other
    ''' fields stay as they were.
    ''' </summary>
    Private Sub FillPayment(ByVal Payment As C_Unscheduled_Payment, ByVal Amount As Decimal)
        Payment.DueDate = dtpDate.Value
        Payment.Description = txtDescription.Text.Trim
        Payment.Amount = Amount
    End Sub

    Public WriteOnly Property Index() As Integer
        Set(ByVal value As Integer)
            miIndex = value
        End Set
    End Property

    Public WriteOnly Property ItemType() As M_Enums.ProjectionItemType
        Set(ByVal value As M_Enums.ProjectionItemType)
            meItemType = value
        End Set
    End Property

    Public WriteOnly Property Key() As String
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

End Class
