''' <summary>
''' Years for money to double at a nominal annual rate compounded n times a year:
''' ln 2 / (n * ln(1 + rate / n)), or ln 2 / rate when compounded continuously (interval tag 0).
''' The annual percentage yield calculator's form, with this result.
''' </summary>
Public Class F_DoublingTime
    Inherits F_AnnualPercentYield

    Public Sub New()
        MyBase.New()
        Me.Text = "Doubling Time"
        lblCalculatedValue.Text = "Doubling time"
        lblPercent.Text = "years"
    End Sub

    Protected Overrides Function CalculatedValue(ByVal Rate As Double, ByVal Interval As Double) As String
        Dim lnYears As Double
        If Interval = 0 Then
            lnYears = Math.Log(2) / Rate
        Else
            lnYears = Math.Log(2) / (Interval * Math.Log(1 + Rate / Interval))
        End If
        Return MoneyFormat(Convert.ToDecimal(lnYears), True, 2, False)
    End Function

End Class
