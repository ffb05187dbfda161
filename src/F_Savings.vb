''' <summary>
''' Adds or edits a saving: a fixed amount set aside on the 1st, the 15th or both, a percent of an
''' income's deposits, or unscheduled amounts (entered in F_Savings_Unscheduled). A new saving
''' gets its own ledger.
''' </summary>
Public Class F_Savings

    ''' <summary>
    ''' Starts as NewEvent. A caller sets Mode to EditEvent and Key before showing the form to edit
    ''' an existing saving.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    ''' <summary>
    ''' Its BaseDate becomes the start date of a new saving. It is also the limit handed to
    ''' StartDateOK, so the caller should set PaymentsStartDate before showing the form.
    ''' </summary>
    Private moPaymentsStartDate As New C_Date
    Private mtKey As String = String.Empty
    ''' <summary>
    ''' Stays empty for a new saving. This lets OK skip the duplicate-name check when an edited
    ''' saving keeps its name.
    ''' </summary>
    Private mtOrigName As String = String.Empty
    ''' <summary>
    ''' Handed to StartDateOK so it can tell an unchanged start date from a moved one. It is empty
    ''' for a new saving.
    ''' </summary>
    Private mtOrigStartDate As String = String.Empty

    Private Sub F_Savings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        M_Common.PopulateIncomes(cmbIncome)
        M_Common.PopulateFundedOn(cmbFundedOn)

        Dim oSaving As C_Saving = Nothing
        ' The saving is read fresh from the savings file by key. If the key is not found, oSaving
        ' stays Nothing and the form sets itself up as "Add Saving".
        If meMode = M_Enums.EventMode.EditEvent Then
            oSaving = New C_Savings(M_Common.gtApp_Savings_Path).ItemByKey(mtKey)
        End If

        If oSaving Is Nothing Then
            Me.Text = "Add Saving"
            rdoFixed.Checked = True
            rdoNoEndDate.Checked = True
            dtpStartDate.Value = moPaymentsStartDate.BaseDate
            ' The stop date starts one year after the start, for example 1/15 to the next 1/15. It
            ' stays disabled until the stop-date option is picked.
            dtpStopDate.Value = moPaymentsStartDate.BaseDate.AddYears(1)
        Else
            Me.Text = "Edit Saving"
            mtOrigName = oSaving.Name
            mtOrigStartDate = oSaving.LifeSpan.StartDateSortString
            txtName.Text = oSaving.Name
            Select Case oSaving.TypeOfSavings
                Case M_Enums.SavingsType.Percent
                    rdoPercent.Checked = True
                    txtAmount.Text = oSaving.Amount.ToString
                    M_Common.SelectComboboxItemByTag(cmbIncome, oSaving.IncomeKey)
                Case M_Enums.SavingsType.Unscheduled
                    rdoUnscheduled.Checked = True
                ' Fixed and any other type land here and show money formatting. A percent is shown
                ' through plain ToString.
                Case Else
                    rdoFixed.Checked = True
                    txtAmount.Text = M_Common.MoneyFormat(oSaving.Amount, False, 2, False)
            End Select
            ' The FundedOn value is used as the combo index, so the items that PopulateFundedOn
            ' adds must follow the enum's order.
            cmbFundedOn.SelectedIndex = CInt(oSaving.FundedOn)
            dtpStartDate.Value = oSaving.LifeSpan.StartDate
            If oSaving.LifeSpan.LifespanEnd = M_Enums.LifespanEnding.StopDate Then
                rdoStopDate.Checked = True
                dtpStopDate.Value = oSaving.LifeSpan.StopDate
            Else
                rdoNoEndDate.Checked = True
                ' With no end date the picker still gets start + 1 year, so it holds a usable
                ' value if the user switches to a stop date.
                dtpStopDate.Value = oSaving.LifeSpan.StartDate.AddYears(1)
            End If
            ' A limit of zero or less leaves the box empty.
            If oSaving.SetAsideLimit > 0 Then
                txtSetAsideLimit.Text = M_Common.MoneyFormat(oSaving.SetAsideLimit, False, 2, False)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Only the fields the chosen kind of saving uses are enabled.
    ''' </summary>
    Private Sub rdoType_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdoFixed.CheckedChanged, rdoPercent.CheckedChanged, rdoUnscheduled.CheckedChanged, rdoNoEndDate.CheckedChanged, rdoStopDate.CheckedChanged
        txtAmount.Enabled = Not rdoUnscheduled.Checked
        lblAmount.Text = If(rdoPercent.Checked, "&Percent:", "A&mount:")
        cmbIncome.Enabled = rdoPercent.Checked
        cmbFundedOn.Enabled = rdoFixed.Checked
        dtpStopDate.Enabled = rdoStopDate.Checked
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        Dim oEditor As New C_Saving_Editor
        Dim cAmount As Decimal = 0D
        Dim cSetAsideLimit As Decimal = 0D
        Dim oSavings As New C_Savings(M_Common.gtApp_Savings_Path)

        If Not oEditor.NameOK(txtName) Then Exit Sub
        ' The names are compared case-insensitively with the original, so keeping the name or
        ' changing only its case never counts as a duplicate. When DupNameAnIssue returns False,
        ' the save goes on with the duplicate name.
        If txtName.Text.ToLower <> mtOrigName.ToLower AndAlso oSavings.DupName(txtName.Text) Then
            If oEditor.DupNameAnIssue() Then
                txtName.Focus()
                Exit Sub
            End If
        End If
        ' Unscheduled savings check no amount, so cAmount stays 0 for them.
        If rdoFixed.Checked Then
            If Not oEditor.FixedAmountOK(txtAmount, cAmount) Then Exit Sub
        ElseIf rdoPercent.Checked Then
            If Not oEditor.PercentOK(txtAmount, cAmount) Then Exit Sub
            If cmbIncome.SelectedIndex < 0 Then
                M_Common.DisplayError("An Income is required", "Error", False)
                cmbIncome.Focus()
                Exit Sub
            End If
        End If
        If Not oEditor.SetAsideLimitOK(txtSetAsideLimit, cSetAsideLimit) Then Exit Sub
        If Not oEditor.StartDateOK(dtpStartDate, mtOrigStartDate, moPaymentsStartDate) Then Exit Sub

        Dim oLifespan As C_Lifespan
        If rdoStopDate.Checked Then
            ' A stop-date lifespan takes both dates. Problems with the dates come back through
            ' AnError, not as an exception.
            oLifespan = New C_Lifespan(M_Enums.LifespanEnding.StopDate, dtpStartDate.Value.Date, 0, dtpStopDate.Value.Date)
        Else
            oLifespan = New C_Lifespan(M_Enums.LifespanEnding.NoEndDate, dtpStartDate.Value.Date)
        End If
        If oLifespan.AnError Then
            M_Common.DisplayError(oLifespan.ErrorMsg, "Error", False)
            dtpStopDate.Focus()
            Exit Sub
        End If

        Dim oSaving As C_Saving = Nothing
        ' The saving is fetched again from oSavings, the collection that Save writes, not from the
        ' copy read in Load. Otherwise the edits would never reach the file.
        If meMode = M_Enums.EventMode.EditEvent Then oSaving = oSavings.ItemByKey(mtKey)
        ' bNew is also True when an edit key no longer exists, so the saving is added as new.
        Dim bNew As Boolean = oSaving Is Nothing
        If bNew Then oSaving = New C_Saving

        With oSaving
            .Name = txtName.Text
            .Amount = cAmount
            .SetAsideLimit = cSetAsideLimit
            .LifeSpan = oLifespan
            If rdoPercent.Checked Then
                .TypeOfSavings = M_Enums.SavingsType.Percent
                .IncomeKey = M_Common.ComboboxItemTagAsString(cmbIncome)
            ElseIf rdoUnscheduled.Checked Then
                .TypeOfSavings = M_Enums.SavingsType.Unscheduled
                .IncomeKey = String.Empty
            Else
                .TypeOfSavings = M_Enums.SavingsType.Fixed
                .IncomeKey = String.Empty
                ' FundedOn is only written for fixed savings. Percent and unscheduled savings keep
                ' whatever FundedOn they had.
                .FundedOn = CType(cmbFundedOn.SelectedIndex, M_Enums.FundedOn)
            End If
        End With

        If bNew Then oSavings.Add(oSaving, True)
        ' Save writes the whole collection, which covers both the added and the edited case.
        oSavings.Save()
        ' A new saving gets its key when it is added, and it is read back here so the caller can
        ' get it through Key.
        mtKey = oSaving.Key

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
