''' <summary>
''' Lists, adds, changes and deletes the future amount changes of a bill, saving or income. Each
''' change is saved at once. Set ItemType and ItemKey (and TypeOfIncome for an income) before
''' showing; ChangesMade tells whether anything was saved.
''' </summary>
Public Class F_Amount_Changes

    ''' <summary>
    ''' Set by StoreChange after every add, change or delete and never cleared while the form is
    ''' open.
    ''' </summary>
    Private mbChangesMade As Boolean = False
    Private meItemType As M_Enums.ProjectionItemType = M_Enums.ProjectionItemType.Bill
    ''' <summary>
    ''' Read only when ItemType is Income.
    ''' </summary>
    Private meTypeOfIncome As M_Enums.IncomeType = M_Enums.IncomeType.Paycheck
    Private mtItemKey As String = String.Empty

#Region " Form events "

    Private Sub F_Amount_Changes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only an hourly income relabels the amount field; all other items keep the label's
        ' designer text.
        If meItemType = M_Enums.ProjectionItemType.Income AndAlso meTypeOfIncome = M_Enums.IncomeType.Hourly Then
            lblAmount.Text = "New hourly rate"
        End If
        PopulateListview()
    End Sub

    Private Sub F_Amount_Changes_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub

    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        SaveChange(-1)
    End Sub

    Private Sub btnChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChange.Click
        ' The Tag holds the change's position in the list that LoadChanges returns, which is the
        ' index that StoreChange removes at.
        If lvwChanges.SelectedItems.Count > 0 Then SaveChange(Convert.ToInt32(lvwChanges.SelectedItems(0).Tag))
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If lvwChanges.SelectedItems.Count <= 0 Then Exit Sub
        If Not UserIsSerious(Me, "The selected amount change will be permanently deleted", "Serious?", True, True) Then Exit Sub
        ' Passing Nothing makes StoreChange only remove the change at that index and then save.
        StoreChange(Convert.ToInt32(lvwChanges.SelectedItems(0).Tag), Nothing)
        PopulateListview()
    End Sub

    Private Sub lvwChanges_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwChanges.SelectedIndexChanged
        ConfigureButtons()
        If lvwChanges.SelectedItems.Count <= 0 Then Exit Sub
        ' Reloads the item from its file and picks the change by the row's position; this works
        ' because the list is filled in the same order.
        Dim oChange As C_Amount_Change = LoadChanges()(Convert.ToInt32(lvwChanges.SelectedItems(0).Tag))
        dtpStart.Value = oChange.LifeSpan.StartDate
        txtAmount.Text = MoneyFormat(oChange.Amount, True, 2, False)
        txtDescription.Text = oChange.Description
        Select Case oChange.LifeSpan.LifespanEnd
            Case M_Enums.LifespanEnding.OccursNTimes
                rdoOccurs.Checked = True
                ' A stored count of 0 is shown as 1.
                nudOccurs.Value = Math.Max(1, oChange.LifeSpan.OccursTimes)
            Case M_Enums.LifespanEnding.StopDate
                rdoStopDate.Checked = True
                dtpStop.Value = oChange.LifeSpan.StopDate
            Case Else
                rdoNoEndDate.Checked = True
        End Select
    End Sub

#End Region

#Region " Properties "

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

    Public WriteOnly Property ItemKey() As String
        Set(ByVal value As String)
            mtItemKey = value
        End Set
    End Property

    Public WriteOnly Property ItemType() As M_Enums.ProjectionItemType
        Set(ByVal value As M_Enums.ProjectionItemType)
            meItemType = value
        End Set
    End Property

    Public WriteOnly Property TypeOfIncome() As M_Enums.IncomeType
        Set(ByVal value As M_Enums.IncomeType)
            meTypeOfIncome = value
        End Set
    End Property

#End Region

#Region " Private "

    Private Sub ConfigureButtons()
        btnChange.Enabled = lvwChanges.SelectedItems.Count > 0
        btnDelete.Enabled = lvwChanges.SelectedItems.Count > 0
    End Sub

    ''' <summary>
    ''' The item's amount changes, in its own order.
    ''' </summary>
    Private Function LoadChanges() As List(Of C_Amount_Change)
        ' The changes are copied into a new list, so the caller can read them by index without
        ' touching the item's own collection.
        Dim oChanges As New List(Of C_Amount_Change)
        Select Case meItemType
            Case M_Enums.ProjectionItemType.Income
                Dim oIncome As C_Income = (New C_Incomes(gtApp_Incomes_Path)).ItemByKey(mtItemKey)
                ' Also refreshes the item's name label, so every list refresh shows the item's
                ' current name and status.
                lblItemName.Text = oIncome.GetNameWithStatus
                oChanges.AddRange(oIncome.AmountChangeItems)
            Case M_Enums.ProjectionItemType.Savings
                Dim oSaving As C_Saving = (New C_Savings(gtApp_Savings_Path)).ItemByKey(mtItemKey)
                lblItemName.Text = oSaving.GetNameWithStatus
                oChanges.AddRange(oSaving.AmountChangeItems)
            Case Else
                Dim oBill As C_Bill = (New C_Bills(gtApp_Bills_Path)).ItemByKey(mtItemKey)
                lblItemName.Text = oBill.GetNameWithStatus
                For Each oChange As C_Amount_Change In oBill.AmountChangeItems
                    oChanges.Add(oChange)
                Next
        End Select
        Return oChanges
    End Function

    Private Sub PopulateListview()
        Dim oChanges As List(Of C_Amount_Change) = LoadChanges()
        lvwChanges.BeginUpdate()
        lvwChanges.Items.Clear()
        For i As Integer = 0 To oChanges.Count - 1
            Dim oChange As C_Amount_Change = oChanges(i)
            Dim oItem As New ListViewItem(oChange.LifeSpan.StartDate.ToShortDateString)
            Select Case oChange.LifeSpan.LifespanEnd
                Case M_Enums.LifespanEnding.OccursNTimes
                    oItem.SubItems.Add("After " & oChange.LifeSpan.OccursTimes.ToString & " times")
                Case M_Enums.LifespanEnding.StopDate
                    oItem.SubItems.Add(oChange.LifeSpan.StopDate.ToShortDateString)
                Case Else
                    oItem.SubItems.Add("No end date")
            End Select
            oItem.SubItems.Add(MoneyFormat(oChange.Amount, False, 2, False))
            oItem.SubItems.Add(oChange.Description)
            ' The row's position in the loaded list becomes its Tag, which the change, delete and
            ' selection handlers convert back to an index.
            oItem.Tag = i.ToString
            lvwChanges.Items.Add(oItem)
        Next
        lvwChanges.EndUpdate()
        ConfigureButtons()
    End Sub

    ''' <summary>
    ''' Validates the entry and stores it as a new change (Index -1) or in place of the change at
    ''' Index.
    ''' </summary>
    Private Sub SaveChange(ByVal Index As Integer)

        ' Zero is accepted, and only a negative amount is rejected.
        Dim cAmount As Decimal = DecimalFromText(txtAmount.Text)
        If cAmount < 0D Then
            DisplayError("The new amount must be zero or more", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        ' Reads the start date, occurs count and stop date controls into a lifespan; any error it
        ' reports stops the save.
        Dim oLifespan As C_Lifespan = (New C_Show_Pattern_Tabs).ReadLifespan(dtpStart, rdoOccurs, nudOccurs, rdoStopDate, dtpStop)
        If oLifespan.AnError Then
            DisplayError(oLifespan.ErrorMsg, "Error", False)
            Exit Sub
        End If

        Dim oChange As C_Amount_Change
        ' Income changes must be C_Income_Amount_Change, because StoreChange casts the new change
        ' to that type for an income.
        If meItemType = M_Enums.ProjectionItemType.Income Then
            oChange = New C_Income_Amount_Change
        Else
            oChange = New C_Amount_Change
        End If
        oChange.Amount = cAmount
        oChange.Description = txtDescription.Text.Trim
        oChange.LifeSpan = oLifespan

        ' A change is stored as a removal at Index followed by an add, so its position afterwards
        ' depends on the item's AddAmountChange.
        StoreChange(Index, oChange)
        PopulateListview()
        ' Focus returns to the list so the user can pick the next change.
        lvwChanges.Focus()

    End Sub

    ''' <summary>
    ''' Removes the change at Index (when not -1), adds NewChange (when not Nothing) and saves the
    ''' item's file.
    ''' </summary>
    Private Sub StoreChange(ByVal Index As Integer, ByVal NewChange As C_Amount_Change)
        ' Each branch loads a fresh collection from its file, edits the one item and saves the
        ' whole file, so nothing is held in memory between calls.
        Select Case meItemType
            Case M_Enums.ProjectionItemType.Income
                Dim oIncomes As New C_Incomes(gtApp_Incomes_Path)
                Dim oIncome As C_Income = oIncomes.ItemByKey(mtItemKey)
                ' The removal comes before the add, so Index still refers to the list as it was
                ' shown.
                If Index >= 0 Then oIncome.RemoveAtAmountChange(Index)
                If NewChange IsNot Nothing Then oIncome.AddAmountChange(CType(NewChange, C_Income_Amount_Change))
                oIncomes.Save()
            Case M_Enums.ProjectionItemType.Savings
                Dim oSavings As New C_Savings(gtApp_Savings_Path)
                Dim oSaving As C_Saving = oSavings.ItemByKey(mtItemKey)
                If Index >= 0 Then oSaving.RemoveAtAmountChange(Index)
                If NewChange IsNot Nothing Then oSaving.AddAmountChange(NewChange)
                oSavings.Save()
            Case Else
                Dim oBills As New C_Bills(gtApp_Bills_Path)
                Dim oBill As C_Bill = oBills.ItemByKey(mtItemKey)
                If Index >= 0 Then oBill.RemoveAtAmountChange(Index)
                If NewChange IsNot Nothing Then oBill.AddAmountChange(NewChange)
                oBills.Save()
        End Select
        mbChangesMade = True
    End Sub

#End Region

End Class
