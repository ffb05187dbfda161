''' <summary>
''' Works out how much of an account's balance plus new activity is not covered by scheduled
''' payments, never reporting less than zero. Callers set NewBalance, Paid, NewActivity and
''' ScheduledPayments, call CalcUncovered, then read UncoveredAmount. The inputs persist between
''' calls, so only changed values need setting again.
''' </summary>
Public Class C_Calculate_Uncovered

    Private mcNewActivity As Decimal = 0
    Private mcNewBalance As Decimal = 0
    Private mcPaid As Decimal = 0
    Private mcScheduledPayments As Decimal = 0
    Private mcUncoveredAmount As Decimal = 0

    Public Sub CalcUncovered()

        'Set start position
        mcUncoveredAmount = 0.00
        ' Paid is taken off the stored balance for the calculation and added back at the end, so
        ' the balance keeps its value between calls.
        mcNewBalance -= mcPaid

        ' The nested cases split on the signs of the working balance (balance minus paid), the
        ' activity and the scheduled payments. For scheduled payments of zero or more they all
        ' reduce to max(0, working balance + activity - scheduled). For example, balance 500, paid
        ' 200, activity 150 and scheduled 300 give 300 + 150 - 300 = 150. A negative scheduled
        ' amount matches no inner case, so the result stays 0.
        Select Case mcNewBalance
            Case Is > 0
                Select Case mcNewActivity
                    Case Is > 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcNewBalance + mcNewActivity - mcScheduledPayments
                            Case 0
                                mcUncoveredAmount = mcNewBalance + mcNewActivity
                        End Select

                    Case 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcNewBalance - mcScheduledPayments
                            Case 0
                                mcUncoveredAmount = mcNewBalance
                        End Select

                    Case Is < 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                ' When negative activity wipes out the balance, the result is set
                                ' to minus the scheduled payments, and the final clamp turns that
                                ' into 0. For example, working balance 100, activity -120 and
                                ' scheduled 50 give 0.
                                If mcNewBalance + mcNewActivity <= 0 Then
                                    mcUncoveredAmount = mcScheduledPayments * -1
                                Else
                                    mcUncoveredAmount = mcNewBalance + mcNewActivity - mcScheduledPayments
                                End If

                            Case 0
                                If mcNewBalance + mcNewActivity > 0 Then
                                    mcUncoveredAmount = mcNewBalance + mcNewActivity
                                End If

                        End Select

                End Select

            ' With a zero working balance, only positive activity can leave anything uncovered.
            ' For example, activity 80 and scheduled 30 give 50.
            Case 0
                Select Case mcNewActivity
                    Case Is > 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcNewActivity - mcScheduledPayments
                            Case 0
                                mcUncoveredAmount = mcNewActivity
                        End Select

                    Case 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcScheduledPayments * -1
                            Case 0
                        End Select

                    Case Is < 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcScheduledPayments * -1
                            Case 0
                        End Select

                End Select

            ' A negative working balance is first offset by the activity. Balance -40, activity
            ' 100 and scheduled 20 give -40 + 100 - 20 = 40. Activity 30 instead leaves -10 and
            ' gives 0.
            Case Is < 0
                Select Case mcNewActivity
                    Case Is > 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                If mcNewBalance + mcNewActivity <= 0 Then
                                    mcUncoveredAmount = mcScheduledPayments * -1
                                Else
                                    mcUncoveredAmount = mcNewBalance + mcNewActivity - mcScheduledPayments
                                End If

                            Case 0
                                If mcNewBalance + mcNewActivity > 0 Then
                                    mcUncoveredAmount = mcNewBalance + mcNewActivity
                                End If

                        End Select

                    Case 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcScheduledPayments * -1
                            Case 0
                        End Select

                    Case Is < 0
                        Select Case mcScheduledPayments
                            Case Is > 0
                                mcUncoveredAmount = mcScheduledPayments * -1
                            Case 0
                        End Select

                End Select


        End Select

        ' Every negative outcome, including the minus-scheduled values set above, ends as 0, so
        ' UncoveredAmount is never negative.
        If mcUncoveredAmount < 0 Then
            mcUncoveredAmount = 0
        End If
        mcNewBalance += mcPaid

    End Sub

    ''' <summary>
    ''' The inputs are write-only. UncoveredAmount keeps its old value until CalcUncovered runs
    ''' again after inputs change.
    ''' </summary>
    Public WriteOnly Property NewActivity() As Decimal
        Set(ByVal Value As Decimal)
            mcNewActivity = Value
        End Set
    End Property

    Public WriteOnly Property NewBalance() As Decimal
        Set(ByVal Value As Decimal)
            mcNewBalance = Value
        End Set
    End Property

    Public WriteOnly Property Paid() As Decimal
        Set(ByVal Value As Decimal)
            mcPaid = Value
        End Set
    End Property

    Public WriteOnly Property ScheduledPayments() As Decimal
        Set(ByVal Value As Decimal)
            mcScheduledPayments = Value
        End Set
    End Property

    Public ReadOnly Property UncoveredAmount() As Decimal
        Get
            Return mcUncoveredAmount
        End Get
    End Property

End Class
