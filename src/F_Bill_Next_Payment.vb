Imports WinForms = System.Windows.Forms
Imports VB = Microsoft.VisualBasic

Public Class F_Bill_Next_Payment

   Private moMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent ' BillMaintenance sets this to indicate the purpose of the form

   Private moNT As New C_NumericTextbox
   Private mtBillKey As String = String.Empty ' BillMaintenance sets this to indicate which bill to act on

   Private mtPaymentDate As String = String.Empty ' BillMaintenance sets this if we are editing to indicate which date is being edited

   Private Sub F_Next_Payment_KeyDown(sender As Object, e As WinForms.KeyEventArgs) Handles Me.KeyDown
      Select Case e.Control
         Case True
            Select Case e.KeyCode
               Case WinForms.Keys.V
                  ' Only the amount box gets paste checking.
                  If ActiveControl.Name = "txtAmount" Then
                     moNT.ValidateCtrlV(txtAmount)
                  End If
            End Select
         Case Else
            Select Case e.KeyCode
               Case WinForms.Keys.Escape
                  ' Keep Escape from reaching the focused control; KeyPreview lets the form see it
                  ' first.
                  e.SuppressKeyPress = True
                  DialogResult = WinForms.DialogResult.Cancel
                  Close()
            End Select
      End Select
   End Sub

   Private Sub F_Next_Payment_Load(sender As Object, e As EventArgs) Handles MyBase.Load
      ' Key, PaymentDate and Mode must all be set before the form loads; Mode stays NewEvent if
      ' never set.
      If moMode = M_Enums.EventMode.EditEvent Then
         Dim oBills As New C_Bills(M_Common.gtApp_Bills_Path)
         ' We are editing an existing entry. The caller should have set mtBillKey to point to our bill and mtPaymentDate to
         ' the date of the entry we are editing.  Fill the fields with the data from this entry.
         Dim oBill As C_Bill = oBills.ItemByKey(mtBillKey)
         Dim oAmountChange As C_Amount_Change = oBill.AmountChangeItemByDate(mtPaymentDate)
         txtAmount.Text = MoneyFormat(oAmountChange.Amount, True, 2, False)
      End If
   End Sub

   Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
      If SavedOK() Then
         DialogResult = WinForms.DialogResult.OK
         Close()
      End If
   End Sub

   Private Sub txtNewAmount_GotFocus(sender As Object, e As EventArgs) Handles txtAmount.GotFocus
      DirectCast(sender, WinForms.TextBox).SelectAll()
   End Sub

   Private Sub txtNewAmount_KeyDown(sender As Object, e As WinForms.KeyEventArgs) Handles txtAmount.KeyDown
      moNT.ValidateKeystroke(sender, e, False, True)
   End Sub

   Private Sub txtAmount_LostFocus(sender As Object, e As EventArgs) Handles txtAmount.LostFocus
      ' Reformat on leaving so the box always shows the amount as it will be saved.
      txtAmount.Text = MoneyFormat(DecimalFromText(txtAmount.Text), True, 2, False)
   End Sub

   Public WriteOnly Property Key As String
      Set(value As String)
         mtBillKey = value
      End Set
   End Property

   Public WriteOnly Property Mode As M_Enums.EventMode
      Set(value As M_Enums.EventMode)
         moMode = value
      End Set
   End Property

   Public WriteOnly Property PaymentDate As String
      Set(value As String)
         mtPaymentDate = value
      End Set
   End Property

   Private Function SavedOK() As Boolean
      ' Stays False on any failed check, so btnOK leaves the dialog open for correction.
      Dim bRetVal As Boolean = False
      ' validate the input
      If DecimalFromText(txtAmount.Text) < 0 Then
         ' -- amount must not be negative
         DisplayError("The Amount must be greater than or equal to zero", "Error", False)
         txtAmount.Focus()
      ElseIf Not IsDate(txtDate.Text) Then
         ' -- date must be a valid date
         DisplayError("A valid date is required", "Error", False)
         ' txtDate is read-only, so nothing on this form changes the date text.
         txtDate.Focus()
      Else
         ' -- date must be on or after today
         Dim oDateUtil As New C_DateMethods
         Dim dtEntered As Date = Convert.ToDateTime(txtDate.Text)
         ' Both dates pass through the same C_DateMethods conversion, so entered and current dates
         ' are compared the same way.
         If oDateUtil(dtEntered) < oDateUtil(Now) Then
            DisplayError("The date must be on or after today", "Error", False)
            txtDate.Focus()
         Else
            ' All fields have been validated - create the amount change or update the existing amount change
            Dim oBills As New C_Bills(M_Common.gtApp_Bills_Path)
            Dim iIndex As Integer = oBills.IndexOf(mtBillKey)
            Dim oBill As C_Bill = oBills.Item(iIndex)
            Dim oAmountChange As C_Amount_Change = Nothing
            Select Case moMode
               Case M_Enums.EventMode.NewEvent
                  ' A single occurrence, starting on the entered date.
                  Dim oLifespan As New C_Lifespan(M_Enums.LifespanEnding.OccursNTimes, dtEntered, 1, Date.MinValue)
                  oAmountChange = New C_Amount_Change
                  oAmountChange.LifeSpan = oLifespan
               Case M_Enums.EventMode.EditEvent
                  ' amount change to be updated was setup by caller in F_Bill_Maintenance
                  oAmountChange = oBill.AmountChangeItemByDate(mtPaymentDate)
            End Select
            ' Both modes share this assignment, so a new or existing change always gets the typed
            ' amount.
            oAmountChange.Amount = DecimalFromText(txtAmount.Text)
            Select Case moMode
               Case M_Enums.EventMode.NewEvent
                  oBill.AddAmountChange(oAmountChange)
               Case M_Enums.EventMode.EditEvent
                  oBill.AmountChangeItem(oBill.AmountChangeIndexOf(oAmountChange.Key)) = oAmountChange
            End Select
            oBills.Item(iIndex) = oBill
            oBills.Save()
            bRetVal = True
         End If
      End If
      Return bRetVal
   End Function

End Class
