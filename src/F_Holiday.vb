''' <summary>
''' Adds a holiday (Mode NewEvent) or edits the one whose key is EditKey (Mode EditEvent). OK
''' saves the holidays file and closes with OK.
''' </summary>
Public Class F_Holiday

    ''' <summary>
    ''' Defaults to NewEvent, so a caller that never sets Mode gets the add path. Mode and EditKey
    ''' are read in Load and again in btnOK_Click, so both must be set before the form is shown.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtEditKey As String = String.Empty
    ''' <summary>
    ''' Holds the holiday's name as it was when editing began. btnOK_Click compares against it so an
    ''' edited holiday can keep its own name. In new mode it stays empty, so the duplicate check
    ''' always runs.
    ''' </summary>
    Private mtOrigName As String = String.Empty

    Private Sub F_Holiday_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The yearly combos are filled first, so in edit mode ShowYearlyTab has the items it works
        ' with.
        Dim oTabs As New C_Populate_Pattern_Tabs
        oTabs.PopulateYearlyTab(cmbDayInMonth, cmbWorkdayInMonth, cmbWeekInTheMonth, cmbDayOfWeek, cmbMonth)

        If meMode = M_Enums.EventMode.EditEvent Then
            Me.Text = "Edit " & Me.Text
            Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)
            Dim oHoliday As C_Holiday = oHolidays.Item(oHolidays(mtEditKey))
            With oHoliday
                txtName.Text = .Name
                mtOrigName = .Name
                Dim oShow As New C_Show_Pattern_Tabs
                oShow.ShowYearlyTab(.Pattern, rdoDayInTheMonth, rdoWorkdayInTheMonth, rdoWeekdayInTheMonth, cmbDayInMonth, cmbWorkdayInMonth, _
                                    cmbWeekInTheMonth, cmbDayOfWeek, cmbMonth)
                ' Clamped to at least 1, so a stored zero or negative count shows as one day.
                nudNumberDays.Value = Math.Max(1, .NumberDays)
                chkObserveOnWeekend.Checked = .ObserveOnWeekend
            End With
        Else
            Me.Text = "New " & Me.Text
            rdoDayInTheMonth.Checked = True
            chkObserveOnWeekend.Checked = True
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' The trimmed text is written back so the duplicate check and the saved name use the same
        ' value. A name of only spaces becomes empty and is rejected.
        txtName.Text = txtName.Text.Trim
        If txtName.TextLength <= 0 Then
            DisplayError("A name is required", "Error", False)
            txtName.Focus()
            Exit Sub
        End If

        Dim oHolidays As New C_Holidays(gtApp_Holiday_Events_Path)

        ' The comparison ignores case. Renaming "Labor Day" to "labor day" while editing skips
        ' DupName, but any other change of name is checked against the whole file.
        If txtName.Text.ToLower <> mtOrigName.ToLower AndAlso oHolidays.DupName(txtName.Text) Then
            DisplayError("That holiday is a duplicate", "Error", False)
            txtName.Focus()
            Exit Sub
        End If

        Dim oBuild As New C_Build_Yearly_Pattern(rdoDayInTheMonth, rdoWorkdayInTheMonth, cmbDayInMonth, cmbWorkdayInMonth, _
                                                 cmbWeekInTheMonth, cmbDayOfWeek, cmbMonth, nudEveryYYears)
        If oBuild.AnError Then
            DisplayError(oBuild.ErrorMsg, "Error", False)
            Exit Sub
        End If

        ' When editing, the object comes from the same oHolidays loaded above, so changing it is
        ' enough for Save to write it. Only a new holiday is added, further down.
        Dim oHoliday As C_Holiday
        If meMode = M_Enums.EventMode.EditEvent Then
            oHoliday = oHolidays.Item(oHolidays(mtEditKey))
        Else
            oHoliday = New C_Holiday
        End If

        With oHoliday
            .Name = txtName.Text
            .Pattern = oBuild.YearlyPattern
            .NumberDays = Convert.ToInt32(nudNumberDays.Value)
            .ObserveOnWeekend = chkObserveOnWeekend.Checked
        End With

        If meMode <> M_Enums.EventMode.EditEvent Then oHolidays.Add(oHoliday)
        ' Saves the whole collection as it was reloaded from the file at the start of this
        ' handler.
        oHolidays.Save()

        Me.DialogResult = DialogResult.OK
        Me.Close()

    End Sub

    Public WriteOnly Property EditKey() As String
        Set(ByVal value As String)
            mtEditKey = value
        End Set
    End Property

    Public WriteOnly Property Mode() As M_Enums.EventMode
        Set(ByVal value As M_Enums.EventMode)
            meMode = value
        End Set
    End Property

End Class
