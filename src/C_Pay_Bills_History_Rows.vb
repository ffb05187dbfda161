''' <summary>
''' The pay-bills history of several pay-bills (payments) files: one row per payee, with one
''' amount column per file, sorted by projection group, then outgo category, then name.
''' </summary>
Public Class C_Pay_Bills_History_Rows

    Private moRows As New List(Of C_Pay_Bills_History_Row)

    ''' <summary>
    ''' Each payment's projected amount is added to its payee's column for the file it is in.
    ''' </summary>
    Public Sub New(ByVal FilePaths As List(Of String))
        Dim oOutgoCategories As New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)

        For iColumn As Integer = 0 To FilePaths.Count - 1
            Dim oPayments As New C_Payments(FilePaths(iColumn))
            For Each oPayment As C_Payment In oPayments.Items
                Dim oRow As C_Pay_Bills_History_Row = moRows.Find(Function(x) x.ProjGroup = oPayment.ProjGroup AndAlso x.ObjectKey = oPayment.ObjectKey)
                If oRow Is Nothing Then
                    oRow = New C_Pay_Bills_History_Row(oPayment.ProjGroup, oPayment.ObjectKey, FilePaths.Count)
                    oRow.ParentName = PayeeName(oPayment)
                    If oPayment.ProjGroup = M_Enums.ProjectionGroup.BillPayments Then
                        Dim oCategory As C_Outgo_Category = oOutgoCategories.ItemByKey(oPayment.OutgoCategoryKey)
                        If oCategory IsNot Nothing Then oRow.ParentOutgoCategory = oCategory.Name
                    End If
                    moRows.Add(oRow)
                End If
                oRow.ColAmounts(iColumn) += oPayment.ProjectedAmount
            Next
        Next

        moRows = moRows.OrderBy(Function(x) CInt(x.ProjGroup)).ThenBy(Function(x) x.ParentOutgoCategory).ThenBy(Function(x) x.ParentName).ToList()
    End Sub

    Public ReadOnly Property Rows() As List(Of C_Pay_Bills_History_Row)
        Get
            Return moRows
        End Get
    End Property

    ''' <summary>
    ''' The current name of the payee; the name on the payment when the payee no longer exists.
    ''' </summary>
    Private Function PayeeName(ByVal Payment As C_Payment) As String
        Dim tName As String = Nothing
        Select Case Payment.ProjGroup
            Case M_Enums.ProjectionGroup.BillPayments
                tName = C_Ledger_Parent_Name.LedgerName(M_Enums.LedgerType.Bill, Payment.ObjectKey, False)
            Case M_Enums.ProjectionGroup.CreditCardPayments
                tName = C_Ledger_Parent_Name.LedgerName(M_Enums.LedgerType.CreditCard, Payment.ObjectKey, False)
            Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                tName = C_Ledger_Parent_Name.LedgerName(M_Enums.LedgerType.SpecialFocus, Payment.ObjectKey, False)
            Case M_Enums.ProjectionGroup.SavingSetAsides
                tName = C_Ledger_Parent_Name.LedgerName(M_Enums.LedgerType.Savings, Payment.ObjectKey, False)
            Case M_Enums.ProjectionGroup.Allowance
                tName = gtSpendingMoneyName
        End Select
        If tName Is Nothing Then tName = Payment.Name
        Return tName
    End Function

End Class
