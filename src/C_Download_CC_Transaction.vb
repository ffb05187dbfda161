''' <summary>
''' Turns one imported ListView row into an amount, a date, a description and a charge or refund
''' type, using column indexes supplied by the caller. The constructor does all the work, and the
''' properties only expose its results.
''' </summary>
Public Class C_Download_CC_Transaction

    'this class is used for transaction imports from either
    'a Citibank or a Discover credit card downlaod of information

    'Inputs from transaction row
    'Outputs for the transaction

    Private meTranType As LedgerTransType
    Private mtAmount As String = String.Empty
    Private mtDate As String = String.Empty
    Private mtDescription As String = String.Empty
    'properties
    ReadOnly Property Amount() As String
        Get
            Return mtAmount
        End Get
    End Property

    ReadOnly Property Description() As String
        Get
            Return mtDescription
        End Get
    End Property

    ReadOnly Property TranDate() As String
        Get
            Return mtDate
        End Get
    End Property

    ReadOnly Property TranType() As LedgerTransType
        Get
            Return meTranType
        End Get
    End Property


    Public Sub New(ByVal lvi As ListViewItem, _
                   ByVal DateColumn As Integer, _
                   ByVal DescriptionColumn As Integer, _
                   ByVal DebitColumn As Integer, _
                   ByVal CreditColumn As Integer, _
                   Optional ByVal MapAmountCol As M_Enums.MapAmountCol = M_Enums.MapAmountCol.None)

        ' A negative column index means the row has no such column, and the matching field stays
        ' empty.
        If DateColumn >= 0 Then
            mtDate = lvi.SubItems(DateColumn).Text
        End If

        If DescriptionColumn >= 0 Then
            mtDescription = lvi.SubItems(DescriptionColumn).Text
        End If

        Dim tAmount1 As String = String.Empty
        If DebitColumn >= 0 Then
            If lvi.SubItems(DebitColumn).Text.Length > 0 Then tAmount1 = lvi.SubItems(DebitColumn).Text
        End If

        Dim tAmount2 As String = String.Empty
        If CreditColumn >= 0 Then
            If lvi.SubItems(CreditColumn).Text.Length > 0 Then tAmount2 = lvi.SubItems(CreditColumn).Text
        End If

        ' A debit value wins over a credit value when both are filled. A positive debit is a
        ' charge and a negative one a refund, while the credit column reads the other way round.
        ' If both are empty, the amount stays empty and TranType keeps its default value.
        If tAmount1.Length > 0 Then
            mtAmount = tAmount1
            If mtAmount.StartsWith("-") Then
                meTranType = LedgerTransType.Refund
            Else
                meTranType = LedgerTransType.Charge
            End If
        ElseIf tAmount2.Length > 0 Then
            mtAmount = tAmount2
            If mtAmount.StartsWith("-") Then
                meTranType = LedgerTransType.Charge
            Else
                meTranType = LedgerTransType.Refund
            End If
        End If

        ' Without a mapping, the sign has already decided the type and is dropped, so -12.50 is
        ' stored as 12.50.
        If MapAmountCol = M_Enums.MapAmountCol.None Then
            If mtAmount.StartsWith("-") Then mtAmount = mtAmount.Substring(1)
        Else
            ' With the Amount mapping the sign is flipped instead, so 12.50 becomes -12.50 and
            ' -12.50 becomes 12.50; other mapping values leave the text unchanged.
            Select Case MapAmountCol
                Case M_Enums.MapAmountCol.Amount  ' negative amount is a charge
                    If mtAmount.StartsWith("-") Then
                        mtAmount = mtAmount.Substring(1)
                    Else
                        mtAmount = "-" & mtAmount
                    End If
            End Select
        End If

    End Sub

End Class
