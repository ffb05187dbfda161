''' <summary>
''' Net hourly rate, worked out one of three ways (calcType): from a paycheck (gross hourly rate
''' times net check over gross check), from a total deduction percent (gross hourly rate less that
''' percent), or from a paycheck with no overtime (net check over hours worked). HourlyRate is empty
''' when the figures give no rate.
''' </summary>
Public Class C_NetHourlyRate

    Public Enum calcType
        Paycheck
        DeductionPercent
        PaycheckWithNoOvertime
    End Enum

    Private mcRate As Decimal = 0D
    Private mbHasRate As Boolean = False

    Public Sub New(ByVal CalculationType As calcType,
                   ByVal PaycheckGrossRate As Decimal,
                   ByVal PaycheckGrossAmount As Decimal,
                   ByVal PaycheckNetAmount As Decimal,
                   ByVal GrossHourlyRate As Decimal,
                   ByVal DeductionsPercent As Decimal,
                   ByVal PaycheckAmount As Decimal,
                   ByVal Hours As Decimal)

        Select Case CalculationType
            Case calcType.Paycheck
                If PaycheckGrossRate > 0D AndAlso PaycheckGrossAmount > 0D AndAlso PaycheckNetAmount > 0D Then
                    mcRate = PaycheckGrossRate * PaycheckNetAmount / PaycheckGrossAmount
                    mbHasRate = True
                End If
            Case calcType.DeductionPercent
                If GrossHourlyRate > 0D Then
                    mcRate = GrossHourlyRate * (100D - DeductionsPercent) / 100D
                    mbHasRate = True
                End If
            Case calcType.PaycheckWithNoOvertime
                If PaycheckAmount > 0D AndAlso Hours > 0D Then
                    mcRate = PaycheckAmount / Hours
                    mbHasRate = True
                End If
        End Select
    End Sub

    Public ReadOnly Property HourlyRate() As String
        Get
            If Not mbHasRate Then Return String.Empty
            Return M_Common.MoneyFormat(Math.Round(mcRate, 2, MidpointRounding.AwayFromZero), True, 2, False)
        End Get
    End Property

End Class
