Public Class C_Debt_Remaining_Balance

    Private mbSuccess As Boolean = False
    Private meBalance As Decimal = Decimal.Zero
    Private meInterestRate As Decimal = Decimal.Zero
    Private miNumberOfPayments As Integer = 0
    Private mePaymentAmount As Decimal = Decimal.Zero
    Private meRemainingBalance As Decimal = Decimal.Zero

    Public Sub Calculate()
        mbSuccess = CalculateRemainingBalance()
    End Sub

    WriteOnly Property Balance() As Decimal
        Set(ByVal Value As Decimal)
            meBalance = Value
        End Set
    End Property
    WriteOnly Property InterestRate() As Decimal
        Set(ByVal Value As Decimal)
            meInterestRate = Value
        End Set
    End Property
    WriteOnly Property NumberOfPayments() As Integer
        Set(ByVal Value As Integer)
            miNumberOfPayments = Value
        End Set
    End Property
    WriteOnly Property PaymentAmount() As Decimal
        Set(ByVal Value As Decimal)
            mePaymentAmount = Value
        End Set
    End Property
    ReadOnly Property RemainingBalance() As Decimal
        Get
            Return meRemainingBalance
        End Get
    End Property
    ReadOnly Property Success() As Boolean
        Get
            Return mbSuccess
        End Get
    End Property

    ''' <summary>Calculates the remaining balance. Always based on monthly period.</summary>
    ''' <remarks>Returns true or false, true if calculation was completed successfully. Otherwise it returns false.</remarks>
    ''' <returns>Boolean 
    ''' With interest = ((BEG * (1 + IntRate) ^ NOP) - (pmt * (((1 + IntRate) ^ NOP) - 1) / IntRate))
    ''' Without interest = BEG -(pmt * NOP)
    ''' BEG = Beginning balance
    ''' IntRate = Interest rate per period
    ''' NOP = Number of periods
    ''' pmt = Payment amount per period
    ''' </returns>
    Private Function CalculateRemainingBalance() As Boolean

        Dim sngStartBalance As Double = Convert.ToDouble(meBalance)
        Dim sngIntRate As Double = Convert.ToDouble(meInterestRate)
        If sngIntRate > 1 Then ' value is entered in percent
            sngIntRate = sngIntRate / 100  ' but needs to be converted to decimal for calculations
        End If
        sngIntRate = sngIntRate / 12 ' Convert to monthly interest
        Dim sngNbrOfPmnt As Double = Convert.ToDouble(miNumberOfPayments)
        Dim sngPayAmt As Double = Convert.ToDouble(mePaymentAmount)
        Dim sngRemBalance As Double
        Dim blnRemBalCalcSuccess As Boolean = True
        Try
            If sngIntRate > 0 Then 'Does loan have interest
                sngRemBalance = (sngStartBalance * (1 + sngIntRate) ^ sngNbrOfPmnt) _
                                    - (sngPayAmt * ((((1 + sngIntRate) ^ sngNbrOfPmnt) _
                                    - 1) / sngIntRate))
            Else 'Loan has no interest
                sngRemBalance = sngStartBalance - (sngPayAmt * sngNbrOfPmnt)
            End If
        Catch ex As Exception
            sngRemBalance = 0
            blnRemBalCalcSuccess = False
        End Try
        If sngRemBalance < 0 Then
            sngRemBalance = 0
            blnRemBalCalcSuccess = False
        End If
        meRemainingBalance = Convert.ToDecimal(sngRemBalance)

        Return blnRemBalCalcSuccess
    End Function

End Class
