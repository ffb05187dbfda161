''' <summary>
''' Adds or edits a sinking fund: a goal amount to reach by a date, set aside on the 1st, the 15th
''' or both from its start date. A new fund gets its own ledger.
''' </summary>
Public Class F_Sinking_Fund

    ''' <summary>
    ''' Starts as NewEvent. A caller sets Mode to EditEvent and Key to edit an existing fund.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Its BaseDate is a new fund's start date, and it is the earliest start date that StartDateOK
    ''' is measured against.
    ''' </summary>
    Private moPaymentsStartDate As New C_Date
    Private mtKey As String = String.Empty
    ''' <summary>
    ''' Stays empty for a new fund. It lets OK skip the duplicate check when the name is unchanged.
    ''' </summary>
    Private mtOrigName As String = String.Empty
    ''' <summary>
    ''' Passed to StartDateOK so an edited fund whose start is unchanged is judged against its
    ''' stored date.
    ''' </summary>
    Private mtOrigStartDate As String = String.Empty

    Private Sub F_Sinking_Fund_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        M_Common.PopulateFundedOn(cmbFundedOn)

        Dim oFund As C_Special_Focus = Nothing
        If meMode = M_Enums.EventMode.EditEvent Then
            ' The fund is read fresh from the file by key. A key that is not found falls through
            ' to "Add Sinking Fund".
            oFund = New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path).ItemByKey(mtKey)
        End If

        If oFund Is Nothing Then
            Me.Text = "Add Sinking Fund"
            ' A new fund is shown by default.
            chkShown.Checked = True
            dtpStartDate.Value = moPaymentsStartDate.BaseDate
            ' The reach-by date starts one year after the start, which passes the later check that
            ' it comes after the start date.
            dtpReachByDate.Value = moPaymentsStartDate.BaseDate.AddYears(1)
        Else
            Me.Text = "Edit Sinking Fund"
            mtOrigName = oFund.Name
            mtOrigStartDate = oFund.StartDateSortDate
            txtName.Text = oFund.Name
            txtGoalAmount.Text = M_Common.MoneyFormat(oFund.GoalAmount, False, 2, False)
            dtpStartDate.Value = oFund.StartDate
            dtpReachByDate.Value = oFund.ReachByDate
            ' The FundedOn value is used as the combo index, so the combo's items must follow the
            ' enum's order.
            cmbFundedOn.SelectedIndex = CInt(oFund.FundedOn)
            chkShown.Checked = oFund.Shown
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim oEditor As New C_Saving_Editor
        Dim cGoalAmount As Decimal = 0D
        Dim oFunds As New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path)

        If Not oEditor.NameOK(txtName) Then Exit Sub
        ' The case-insensitive comparison with the original name means an unchanged name is never
        ' flagged. A False from DupNameAnIssue lets the duplicate be saved.
        If txtName.Text.ToLower <> mtOrigName.ToLower AndAlso oFunds.DupName(txtName.Text) Then
            If oEditor.DupNameAnIssue() Then
                txtName.Focus()
                Exit Sub
            End If
        End If
        ' A goal of zero or less is refused. For example, an empty or "0" box stops here.
        cGoalAmount = M_Common.DecimalFromText(txtGoalAmount.Text)
        If cGoalAmount <= 0 Then
            M_Common.DisplayError("The goal amount must be more than zero", "Error", False)
            txtGoalAmount.Focus()
            Exit Sub
        End If
        If Not oEditor.StartDateOK(dtpStartDate, mtOrigStartDate, moPaymentsStartDate) Then Exit Sub
        ' The reach-by date must be strictly later, so a reach-by date equal to the start date is
        ' rejected.
        If dtpReachByDate.Value.Date <= dtpStartDate.Value.Date Then
            M_Common.DisplayError("The reach-by date must be after the start date", "Error", False)
            dtpReachByDate.Focus()
            Exit Sub
        End If

        Dim oFund As C_Special_Focus = Nothing
        ' The fund is fetched from oFunds, the collection that Save writes, so the edits reach the
        ' file. A key that has vanished makes bNew True.
        If meMode = M_Enums.EventMode.EditEvent Then oFund = oFunds.ItemByKey(mtKey)
        Dim bNew As Boolean = oFund Is Nothing
        If bNew Then oFund = New C_Special_Focus

        With oFund
            .Name = txtName.Text
            .GoalAmount = cGoalAmount
            .StartDate = dtpStartDate.Value.Date
            .ReachByDate = dtpReachByDate.Value.Date
            ' Unlike savings, every fund stores FundedOn from the combo.
            .FundedOn = CType(cmbFundedOn.SelectedIndex, M_Enums.FundedOn)
            .Shown = chkShown.Checked
        End With

        If bNew Then oFunds.Add(oFund, True)
        oFunds.Save()
        ' A new fund's key exists only after Add, and it is read back here for the caller.
        mtKey = oFund.Key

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

    ''' <summary>
    ''' The first projection column date; a new or moved start date may not be before it.
    ''' </summary>
    Public Property PaymentsStartDate() As C_Date
        Get
            Return moPaymentsStartDate
        End Get
        Set(ByVal Value As C_Date)
            moPaymentsStartDate = Value
        End Set
    End Property

End Class
