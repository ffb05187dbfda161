''' <summary>
''' Adds or edits one row of the net worth sheet: its side, its group on that side, a description
''' and an amount. Saving marks the sheet as changed, so its totals join the net worth history.
''' </summary>
Public Class F_Balance_Sheet_Row

    ''' <summary>
    ''' Mode and Key are set by the caller before the form is shown. Only EditEvent with a key that
    ''' ItemByKey finds loads an existing row; any other case opens the form as Add.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtKey As String = String.Empty

    Private Sub F_Balance_Sheet_Row_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim oRow As C_BalanceSheetRow = Nothing
        If meMode = M_Enums.EventMode.EditEvent Then
            ' The row is read from a fresh load of the balance sheet file. If the key is not
            ' found, oRow stays Nothing and the form falls back to Add.
            oRow = New C_BalanceSheetRows(M_Common.gtApp_Balance_Sheet_Path).ItemByKey(mtKey)
        End If
        If oRow Is Nothing Then
            Me.Text = "Add " & Me.Text
            ' Checking a side lets rdoSide_CheckedChanged fill cmbGroup with that side's groups,
            ' so the groups are listed before any group is picked.
            rdoAssets.Checked = True
        Else
            Me.Text = "Edit " & Me.Text
            ' The side is set before the group because the tag lookup that follows can only match
            ' items that the side's handler has just listed.
            If oRow.Side = M_Enums.BalanceSheetSide.Liabilities Then
                rdoLiabilities.Checked = True
                M_Common.SelectComboboxItemByTag(cmbGroup, CInt(oRow.LiabilitiesGroup).ToString)
            Else
                rdoAssets.Checked = True
                M_Common.SelectComboboxItemByTag(cmbGroup, CInt(oRow.AssetsGroup).ToString)
            End If
            txtDescription.Text = oRow.Description
            txtAmount.Text = M_Common.MoneyFormat(oRow.Amount, False, 2, False)
        End If
    End Sub

    ''' <summary>
    ''' Lists the groups of the chosen side; the tag of each is the group's value.
    ''' </summary>
    Private Sub rdoSide_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoAssets.CheckedChanged, rdoLiabilities.CheckedChanged
        ' A switch raises CheckedChanged on both buttons, one unchecking and one checking. Only
        ' the checked one goes on, so the list is rebuilt once per switch.
        If Not CType(sender, RadioButton).Checked Then Exit Sub
        Dim oGroupType As Type = GetType(M_Enums.BalanceSheetLiabilitiesGroup)
        If rdoAssets.Checked Then oGroupType = GetType(M_Enums.BalanceSheetAssetsGroup)
        cmbGroup.BeginUpdate()
        cmbGroup.Items.Clear()
        cmbGroup.DisplayMember = "DisplayText"
        ' Each item's text is SplitEnumName's form of the enum name, and its tag is the integer
        ' value as a string. btnOK_Click reads that tag back with ComboboxItemTagAsInteger and
        ' casts it to the group enum.
        For Each iValue As Integer In [Enum].GetValues(oGroupType)
            M_Common.AddComboboxItem(cmbGroup, M_Common.SplitEnumName([Enum].GetName(oGroupType, iValue), False), iValue.ToString)
        Next
        ' Selecting the first group means a new row gets that group unless the user picks another.
        If cmbGroup.Items.Count > 0 Then cmbGroup.SelectedIndex = 0
        cmbGroup.EndUpdate()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The trimmed text is written back, so a description of only spaces counts as empty and
        ' the saved text has no surrounding spaces.
        txtDescription.Text = txtDescription.Text.Trim
        If txtDescription.TextLength <= 0 Then
            M_Common.DisplayError("A Description is required", "Error", False)
            txtDescription.Focus()
            Exit Sub
        End If

        ' The file is loaded again, and the row is looked up in this collection, so Save writes
        ' the edited object.
        Dim oRows As New C_BalanceSheetRows(M_Common.gtApp_Balance_Sheet_Path)
        Dim oRow As C_BalanceSheetRow = Nothing
        If meMode = M_Enums.EventMode.EditEvent Then oRow = oRows.ItemByKey(mtKey)
        ' An edit whose key is no longer in the file is added as a new row.
        If oRow Is Nothing Then
            oRow = New C_BalanceSheetRow
            oRows.Add(oRow)
        End If
        ' Only the chosen side's group property is set; the other side's group keeps whatever
        ' value it had.
        If rdoAssets.Checked Then
            oRow.Side = M_Enums.BalanceSheetSide.Assets
            oRow.AssetsGroup = CType(M_Common.ComboboxItemTagAsInteger(cmbGroup), M_Enums.BalanceSheetAssetsGroup)
        Else
            oRow.Side = M_Enums.BalanceSheetSide.Liabilities
            oRow.LiabilitiesGroup = CType(M_Common.ComboboxItemTagAsInteger(cmbGroup), M_Enums.BalanceSheetLiabilitiesGroup)
        End If
        oRow.Description = txtDescription.Text
        oRow.Amount = M_Common.DecimalFromText(txtAmount.Text)
        oRows.Save()
        M_Common.gbUpdatedBalanceSheet = True

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    Public Property Mode() As M_Enums.EventMode
        Get
            Return meMode
        End Get
        Set(ByVal Value As M_Enums.EventMode)
            meMode = Value
        End Set
    End Property

End Class
