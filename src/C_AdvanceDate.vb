''' <summary>
''' The dates of a run of payments made IntervalsPerYear times a year (the tags of
''' C_PopulateIntervalsCombobox). Each read of NextDate gives the next one, starting with
''' FirstDate: 12 steps a month, 4 three months, 24 half a month (the 1st and 16th for a first
''' date on the 1st), 26 two weeks, 52 a week and 365 a day.
''' </summary>
Public Class C_AdvanceDate

    Private mdFirstDate As Date
    Private msIntervalsPerYear As Single
    Private miCount As Integer = 0

    Public Sub New(ByVal FirstDate As Date, ByVal IntervalsPerYear As Single)
        mdFirstDate = FirstDate
        msIntervalsPerYear = IntervalsPerYear
    End Sub

    Public ReadOnly Property NextDate() As Date
        Get
            Dim ldDate As Date
            Select Case CInt(msIntervalsPerYear)
                Case 1, 2, 3, 4, 6, 12
                    ldDate = mdFirstDate.AddMonths(miCount * (12 \ CInt(msIntervalsPerYear)))
                Case 24
                    ldDate = mdFirstDate.AddMonths(miCount \ 2).AddDays((miCount Mod 2) * 15)
                Case 26
                    ldDate = mdFirstDate.AddDays(miCount * 14)
                Case 52
                    ldDate = mdFirstDate.AddDays(miCount * 7)
                Case Else
                    ldDate = mdFirstDate.AddDays(miCount * (365 / msIntervalsPerYear))
            End Select
            miCount += 1
            Return ldDate
        End Get
    End Property

End Class
