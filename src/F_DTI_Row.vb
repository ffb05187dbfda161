''' <summary>
''' Adds or edits one row of the debt-to-income page: a gross monthly income (Side Income) or a
''' monthly bill payment (Side Bill, the default).
''' </summary>
Public Class F_DTI_Row

    ''' <summary>
    ''' Defaults to NewItem. ItemKey is read only when Mode is EditItem.
    ''' </summary>
    Private meMode As FormMode = FormMode.NewItem
    ''' <summary>
    ''' Defaults to Bill. OK writes this side into the item, so an edited row takes whatever side
    ''' the caller set.
    ''' </summary>
    Private meSide As M_Enums.DTISide = M_Enums.DTISide.Bill
    Private mtItemKey As String = String.Empty

    Private Sub F_DTI_Row_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Select Case meSide
            Case M_Enums.DTISide.Income
                ' The titles are appended to the form's designer caption. In new mode "Add " is
                ' then put in front of it.
                Me.Text = Me.Text & "Gross Monthly Income"
                lblAmount.Text = "Gross a&mount:"
            Case Else
                Me.Text = Me.Text & "Monthly Bill"
        End Select
        If meMode = FormMode.EditItem Then
            ' When no item matches the key, the fields are left empty.
            Dim oItem As C_DTIRatio = New C_DTIRatios(M_Common.gtApp_DTIRatio_Path).ItemByKey(mtItemKey)
            If oItem IsNot Nothing Then
                txtDescription.Text = oItem.Description
                txtAmount.Text = M_Common.MoneyFormat(oItem.Amount, False, 2, False)
            End If
        Else
            Me.Text = "Add " & Me.Text
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        txtDescription.Text = txtDescription.Text.Trim
        If txtDescription.TextLength <= 0 Then
            M_Common.DisplayError("A Description is required", "Error", False)
            txtDescription.Focus()
            Exit Sub
        End If
        Dim cAmount As Decimal = M_Common.DecimalFromText(txtAmount.Text)
        ' Zero and negative amounts are rejected, as is any text that DecimalFromText turns into
        ' zero or less.
        If cAmount <= 0 Then
            M_Common.DisplayError("The amount must be more than zero", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        ' The file is re-read at OK.
        Dim oItems As New C_DTIRatios(M_Common.gtApp_DTIRatio_Path)
        Dim oItem As C_DTIRatio = Nothing
        If meMode = FormMode.EditItem Then oItem = oItems.ItemByKey(mtItemKey)
        ' When the key is not found in edit mode, or the form is in new mode, a new item is
        ' created and added. OK therefore always saves a row.
        If oItem Is Nothing Then
            oItem = New C_DTIRatio
            oItems.Add(oItem)
        End If
        oItem.Side = meSide
        oItem.Description = txtDescription.Text
        oItem.Amount = cAmount
        ' Writes the whole collection, with the changed or added item in it.
        oItems.Save()

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Public Property ItemKey() As String
        Get
            Return mtItemKey
        End Get
        Set(ByVal Value As String)
            mtItemKey = Value
        End Set
    End Property

    Public Property Mode() As FormMode
        Get
            Return meMode
        End Get
        Set(ByVal Value As FormMode)
            meMode = Value
        End Set
    End Property

    Public Property Side() As M_Enums.DTISide
        Get
            Return meSide
        End Get
        Set(ByVal Value As M_Enums.DTISide)
            meSide = Value
        End Set
    End Property

End Class
