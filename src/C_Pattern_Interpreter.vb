''' <summary>
''' Turns a yearly pattern into the text shown for it (HappensOn) and into the dates it falls on.
''' The pattern values are those C_Populate_Pattern_Tabs.PopulateYearlyTab puts in the combo box
''' tags: NthValue 0 means the last one, and OrdinalSelectionPattern 3 to 9 means Sunday to
''' Saturday.
''' </summary>
Public Class C_Pattern_Interpreter

    Private mtHappensOn As String = String.Empty

    ''' <summary>
    ''' Sets HappensOn for the pattern, for example "4th Thursday of November" or "Last day of
    ''' May". For a holiday the length is added when it is more than one day, and NextObservance is
    ''' set to the first day it is observed on or after today (StartYear 0) or on or after 1 January
    ''' of StartYear.
    ''' </summary>
    Public Sub InterpretYearly(ByVal Pattern As C_YearlyPattern, _
                               ByVal IsHoliday As Boolean, _
                               ByVal NumberDays As Integer, _
                               ByVal ObserveOnWeekend As Boolean, _
                               ByRef NextObservance As Date, _
                               ByVal StartYear As Integer)

        Dim oDateProperties As New C_DateProperties
        Dim tMonth As String = oDateProperties.MonthName(CInt(Pattern.SelectedMonth))
        Dim iNth As Integer = CInt(Pattern.NthValue)
        Dim tNth As String = If(iNth = 0, "Last", oDateProperties.OrdinalNumber(iNth))

        Select Case Pattern.TypeOfPattern
            Case M_Enums.TypeOfYearlyPattern.NthDay
                If iNth = 0 Then
                    mtHappensOn = "Last day of " & tMonth
                Else
                    mtHappensOn = tMonth & " " & iNth.ToString
                End If
            Case M_Enums.TypeOfYearlyPattern.NthWorkday
                mtHappensOn = tNth & " workday of " & tMonth
            Case Else
                mtHappensOn = tNth & " " & oDateProperties.WeekdayName(CInt(Pattern.OrdinalSelectionPattern) - 2) & " of " & tMonth
        End Select

        If IsHoliday Then
            If NumberDays > 1 Then mtHappensOn &= " (" & NumberDays.ToString & " days)"

            Dim dFrom As Date = If(StartYear > 0, New Date(StartYear, 1, 1), Date.Today)
            Dim tFrom As String = New C_Date(dFrom).SortDateString
            For iYear As Integer = dFrom.Year To dFrom.Year + 1
                Dim oDates As List(Of String) = ObservedDates(Pattern, NumberDays, ObserveOnWeekend, iYear)
                If oDates(0) >= tFrom Then
                    NextObservance = New C_Date(oDates(0)).BaseDate
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' The sort dates of every day a holiday is observed in Year: the pattern's date, moved off a
    ''' weekend when ObserveOnWeekend is True, and the days after it up to NumberDays in all.
    ''' </summary>
    Public Function ObservedDates(ByVal Pattern As C_YearlyPattern, _
                                  ByVal NumberDays As Integer, _
                                  ByVal ObserveOnWeekend As Boolean, _
                                  ByVal Year As Integer) As List(Of String)

        Dim dDay As Date = New C_Date(Pattern.GetDatesInRange(New Date(Year, 1, 1), New Date(Year, 12, 31))(0)).BaseDate

        If ObserveOnWeekend Then
            If dDay.DayOfWeek = DayOfWeek.Saturday Then dDay = dDay.AddDays(-1)
            If dDay.DayOfWeek = DayOfWeek.Sunday Then dDay = dDay.AddDays(1)
        End If

        Dim oDates As New List(Of String)
        For iDay As Integer = 0 To Math.Max(NumberDays, 1) - 1
            oDates.Add(New C_Date(dDay.AddDays(iDay)).SortDateString)
        Next

        Return oDates
    End Function

    Public ReadOnly Property HappensOn() As String
        Get
            Return mtHappensOn
        End Get
    End Property

End Class
