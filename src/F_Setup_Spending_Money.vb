''' <summary>
''' Sets up the spending money: the weekday of each get, the weeks between gets, when it is set
''' aside, whether the projection includes it, and the amount of each get from a date on. OK saves
''' the first spending money record and sets ChangesMade.
''' </summary>
Public Class F_Setup_Spending_Money

    Private mbChangesMade As Boolean = False
    ''' <summary>
    ''' Only stored, and never read in this form.
    ''' </summary>
    Private moCallingForm As Form
    ''' <summary>
    ''' A working copy of the dated amount changes, written back only on OK.
    ''' </summary>
    Private moChanges As New List(Of C_Spending_Moneys_Change)

    Private Sub F_Setup_Spending_Money_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.Text = M_Common.gtSpendingMoneyName
        M_Common.PopulateFundedOn(cmbFundedOn)
        cmbPayWeekday.Items.Clear()
        ' Enum.GetNames lists the DayOfWeek names in value order, Sunday (0) to Saturday (6). That
        ' lets the combo index and the DayOfWeek value convert both ways in Load and OK.
        For Each tDay As String In [Enum].GetNames(GetType(DayOfWeek))
            cmbPayWeekday.Items.Add(tDay)
        Next

        Dim oSpendingMoneys As New C_Spending_Moneys(M_Common.gtApp_Spending_Money_Path)
        Dim oSpendingMoney As New C_Spending_Money
        ' When no record exists yet, a new C_Spending_Money supplies the starting values shown.
        If oSpendingMoneys.Count > 0 Then oSpendingMoney = oSpendingMoneys.Item(0)
        cmbPayWeekday.SelectedIndex = CInt(oSpendingMoney.PayWeekday)
        ' The stored weeks are clamped into the control's range, because setting
        ' NumericUpDown.Value outside Minimum..Maximum throws ArgumentOutOfRangeException. A value
        ' below Minimum shows as Minimum.
        nudWeeks.Value = Math.Max(nudWeeks.Minimum, Math.Min(nudWeeks.Maximum, oSpendingMoney.Weeks))
        cmbFundedOn.SelectedIndex = CInt(oSpendingMoney.FundedOn)
        chkShown.Checked = oSpendingMoney.Shown
        moChanges.AddRange(oSpendingMoney.AmountChangeItems)
        ' New changes default to the current date rather than a stored one.
        dtpDate.Value = goCurrentDate.BaseDate
        ListChanges()

    End Sub

    Private Sub ListChanges()
        lvwAmounts.BeginUpdate()
        lvwAmounts.Items.Clear()
        For Each oChange As C_Spending_Moneys_Change In moChanges
            Dim oItem As New ListViewItem(oChange.StartDate.ToShortDateString)
            oItem.SubItems.Add(M_Common.MoneyFormat(oChange.NewAmount, False, 2, False))
            oItem.SubItems.Add(oChange.Description)
            oItem.Tag = oChange
            lvwAmounts.Items.Add(oItem)
        Next
        lvwAmounts.EndUpdate()
        ' The first amount is the start of the spending money, so at least one stays.
        btnDelete.Enabled = lvwAmounts.Items.Count > 1
    End Sub

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        Dim cAmount As Decimal = M_Common.DecimalFromText(txtAmount.Text)
        ' Unlike a saving's unscheduled amount, zero is allowed here, for example to stop the
        ' spending money from a date on.
        If cAmount < 0 Then
            M_Common.DisplayError("The amount cannot be negative", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If
        Dim oChange As New C_Spending_Moneys_Change
        oChange.StartDate = dtpDate.Value.Date
        oChange.NewAmount = cAmount
        oChange.Description = txtDescription.Text.Trim
        ' A change on the same date replaces the one there.
        moChanges.RemoveAll(Function(x As C_Spending_Moneys_Change) x.StartDateSortString = oChange.StartDateSortString)
        moChanges.Add(oChange)
        ' OrderBy returns a new list, so moChanges is reassigned to keep it in start-date order.
        moChanges = moChanges.OrderBy(Function(x) x.StartDateSortString).ToList()
        txtAmount.Clear()
        txtDescription.Clear()
        ListChanges()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' The two-item rule is checked again here. This keeps the last change even if the button
        ' state were out of step.
        If lvwAmounts.SelectedItems.Count <= 0 OrElse moChanges.Count <= 1 Then Exit Sub
        moChanges.Remove(CType(lvwAmounts.SelectedItems(0).Tag, C_Spending_Moneys_Change))
        ListChanges()
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Since delete always leaves one change, this only triggers when no change was ever loaded
        ' or added.
        If moChanges.Count <= 0 Then
            M_Common.DisplayError("An amount is required", "Error", False)
            txtAmount.Focus()
            Exit Sub
        End If

        Dim oSpendingMoneys As New C_Spending_Moneys(M_Common.gtApp_Spending_Money_Path)
        Dim oSpendingMoney As New C_Spending_Money
        If oSpendingMoneys.Count > 0 Then
            oSpendingMoney = oSpendingMoneys.Item(0)
        Else
            ' When the file has no record, one is added so that Item(0) exists for the assignment
            ' and save below.
            oSpendingMoneys.Add(oSpendingMoney)
        End If
        With oSpendingMoney
            .PayWeekday = CType(cmbPayWeekday.SelectedIndex, DayOfWeek)
            .Weeks = CInt(nudWeeks.Value)
            .FundedOn = CType(cmbFundedOn.SelectedIndex, M_Enums.FundedOn)
            .Shown = chkShown.Checked
            ' The changes are cleared first and then re-added from the working list, so deletes
            ' and same-date replacements are stored.
            .AmountChangeItems.Clear()
            For Each oChange As C_Spending_Moneys_Change In moChanges
                .AddAmountChange(oChange)
            Next
        End With
        oSpendingMoneys.Item(0) = oSpendingMoney
        oSpendingMoneys.Save()
        ' Set only after Save, so a caller that sees True knows the file was written.
        mbChangesMade = True

        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Public WriteOnly Property CallingForm() As Form
        Set(ByVal Value As Form)
            moCallingForm = Value
        End Set
    End Property

    Public ReadOnly Property ChangesMade() As Boolean
        Get
            Return mbChangesMade
        End Get
    End Property

End Class
