''' <summary>
''' Works out how many fixed payments clear a balance at an annual interest rate, and what remains
''' for the last payment. Callers set Balance, InterestRate and PaymentAmount, call Calculate, and
''' then read NumberOfPayments and RemainingBalance. The outputs do not reflect new inputs until
''' Calculate runs again.
''' </summary>
Public Class C_Debt_Number_Of_Payments

    Private meBalance As Decimal = Decimal.Zero
    Private meInterestRate As Decimal = Decimal.Zero
    Private miNumberOfPayments As Integer = 0
    Private mePaymentAmount As Decimal = Decimal.Zero
    Private meRemainingBalance As Decimal = Decimal.Zero

    Public Sub Calculate()
        CalculateNumberOfPayments()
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

    ReadOnly Property NumberOfPayments() As Integer
        Get
            Return miNumberOfPayments
        End Get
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

    Private Sub CalculateNumberOfPayments()

        Try
            Dim sngBalance As Single = Convert.ToSingle(meBalance)
            Dim sngInterestRate As Single = Convert.ToSingle(meInterestRate)
            ' Rates above 1 are taken as percent, so 6 becomes 0.06 and then 0.005 per month; a
            ' rate of exactly 1 stays a fraction.
            If sngInterestRate > 1 Then ' value is entered in percent
                sngInterestRate = sngInterestRate / 100  ' and needs converted to decimal
            End If
            sngInterestRate = sngInterestRate / 12 ' convert from annual rate to monthly
            Dim eDueDate As DueDate = DueDate.EndOfPeriod
            Dim dblNumPayments As Double = 0
            Dim sngPayAmt As Single = Convert.ToSingle(M_Common.DecimalFromText(CStr(mePaymentAmount)))
            ' The payment is negated to follow the NPer sign convention against a positive present
            ' value, with payments due at period end.
            dblNumPayments = NPer(Rate:=sngInterestRate, _
                                  Pmt:=-sngPayAmt, _
                                  PV:=sngBalance, _
                                  FV:=0, _
                                  Due:=eDueDate)
            ' NPer is rounded to the nearest whole count with ties to even, and the lines below
            ' recompute the balance left after that many payments.
            Dim iNbrOfPayments As Integer = Convert.ToInt32(dblNumPayments)
            If sngInterestRate > 0 Then 'Does loan have interest
                dblNumPayments = sngBalance * ((1 + sngInterestRate) ^ iNbrOfPayments) _
                                 - (sngPayAmt * ((((1 + sngInterestRate) ^ iNbrOfPayments) _
                                 - 1) / sngInterestRate))
            Else 'Loan has no interest
                dblNumPayments = sngBalance - (sngPayAmt * iNbrOfPayments)
            End If
            Dim eRemBalance As Decimal = Convert.ToDecimal(Math.Round(dblNumPayments, 2, MidpointRounding.ToEven))
            ' A positive remainder needs one more, partial payment. With a balance of 1050, no
            ' interest and a payment of 100, NPer is 10.5, which rounds to 10, leaving 50, so the
            ' result is 11 payments with RemainingBalance 50.
            If eRemBalance > Decimal.Zero Then
                iNbrOfPayments = iNbrOfPayments + 1
            End If
            If iNbrOfPayments < 0 Then
                miNumberOfPayments = 0
            Else : miNumberOfPayments = iNbrOfPayments
            End If
            meRemainingBalance = eRemBalance
        Catch ex As Exception
            miNumberOfPayments = 0
            meRemainingBalance = Decimal.Zero
        End Try
    End Sub

End Class
