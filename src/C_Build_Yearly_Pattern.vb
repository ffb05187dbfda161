''' <summary>
''' Reads a yearly-recurrence form into a C_YearlyPattern. The radio buttons choose between nth day,
''' nth workday, or an ordinal week plus weekday, while the month and the every-Y-years interval are
''' always taken. Unlike the monthly builder, NthValue here is a single integer rather than an
''' array.
''' </summary>
Public Class C_Build_Yearly_Pattern
    Private moYP As C_YearlyPattern

    Public Sub New(ByRef rdoDayInTheMonth As RadioButton, _
                   ByRef rdoWorkdayInTheMonth As RadioButton, _
                   ByRef cmbDayInMonth As ComboBox, _
                   ByRef cmbWorkdayInMonth As ComboBox, _
                   ByRef cmbWeekInTheMonth As ComboBox, _
                   ByRef cmbDayOfWeek As ComboBox, ByRef cmbMonth As ComboBox, ByRef nudEveryYYears As NumericUpDown)

        moYP = New C_YearlyPattern
        If rdoDayInTheMonth.Checked Then
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.NthDay
            moYP.NthValue = ComboboxItemTagAsInteger(cmbDayInMonth)
        ElseIf rdoWorkdayInTheMonth.Checked Then
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.NthWorkday
            moYP.NthValue = ComboboxItemTagAsInteger(cmbWorkdayInMonth)
        Else
            moYP.TypeOfPattern = M_Enums.TypeOfYearlyPattern.Ordinal
            moYP.NthValue = ComboboxItemTagAsInteger(cmbWeekInTheMonth)
            Dim intO As Integer = ComboboxItemTagAsInteger(cmbDayOfWeek)
            moYP.OrdinalSelectionPattern = intO
        End If
        moYP.SelectedMonth = ComboboxItemTagAsInteger(cmbMonth)
        ' The NumericUpDown's Decimal value is rounded half-to-even by Convert.ToInt32.
        moYP.EveryYYears = Convert.ToInt32(nudEveryYYears.Value)
    End Sub

    ''' <summary>
    ''' AnError and ErrorMsg read through to moYP, and this builder never sets an error itself.
    ''' </summary>
    Public ReadOnly Property AnError() As Boolean
        Get
            Return moYP.AnError
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return moYP.ErrorMsg
        End Get
    End Property

    Public ReadOnly Property YearlyPattern() As C_YearlyPattern
        Get
            Return moYP
        End Get
    End Property
End Class
