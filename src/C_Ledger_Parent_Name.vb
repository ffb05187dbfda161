''' <summary>
''' Gives the display name of a ledger's owner: the bill, credit card, sinking fund or saving whose
''' key is ParentKey, or the program's own name for the cushion, spending money and check register
''' ledgers. When the owner can't be found, the text of ListviewControl is used.
''' </summary>
Public Class C_Ledger_Parent_Name

    Private moListviewControl As ListViewItem = Nothing
    Private mtParentKey As String = String.Empty

    Public Sub New(ByVal ListviewControl As ListViewItem, ByVal ParentKey As String)
        moListviewControl = ListviewControl
        mtParentKey = ParentKey
    End Sub

    ''' <summary>
    ''' The owner's name, with "(Not included)" and the like when WithStatus. Nothing when a bill,
    ''' card, sinking fund or saving with this key does not exist.
    ''' </summary>
    Friend Shared Function LedgerName(ByVal TypeOfLedger As M_Enums.LedgerType, ByVal ParentKey As String, ByVal WithStatus As Boolean) As String
        Select Case TypeOfLedger
            Case M_Enums.LedgerType.Cushion
                Return strCUSHION
            Case M_Enums.LedgerType.SpendingMoney
                Return gtSpendingMoneyName
            Case M_Enums.LedgerType.NonCheckRegister
                Return strCHECK_REGISTER
            Case M_Enums.LedgerType.Bill
                Dim oBill As C_Bill = New C_Bills(gtApp_Bills_Path).ItemByKey(ParentKey)
                If oBill Is Nothing Then Return Nothing
                If WithStatus Then Return oBill.GetNameWithStatus
                Return oBill.Name
            Case M_Enums.LedgerType.CreditCard
                Dim oCard As C_Credit_Card = New C_Credit_Cards(gtApp_Credit_Card_Path).ItemByKey(ParentKey)
                If oCard Is Nothing Then Return Nothing
                If WithStatus Then Return oCard.GetCardNameWithStatus
                Return oCard.CardName
            Case M_Enums.LedgerType.SpecialFocus
                Dim oFocus As C_Special_Focus = New C_Special_Focuses(gtApp_Special_Focus_Path).ItemByKey(ParentKey)
                If oFocus Is Nothing Then Return Nothing
                If WithStatus Then Return oFocus.GetNameWithStatus
                Return oFocus.Name
            Case M_Enums.LedgerType.Savings
                Dim oSaving As C_Saving = New C_Savings(gtApp_Savings_Path).ItemByKey(ParentKey)
                If oSaving Is Nothing Then Return Nothing
                If WithStatus Then Return oSaving.GetNameWithStatus
                Return oSaving.Name
        End Select
        Return Nothing
    End Function

    Public Property ListviewControl() As ListViewItem
        Get
            Return moListviewControl
        End Get
        Set(ByVal value As ListViewItem)
            moListviewControl = value
        End Set
    End Property
    ''' <summary>
    ''' The name of the owner of the pay-bills row in ListviewControl, found from the row's
    ''' group: bill payments, credit card payments, the allowance, sinking fund or saving set-asides.
    ''' </summary>
    Public ReadOnly Property ParentNameByProjectionGroup() As String
        Get
            Dim eType As M_Enums.LedgerType = M_Enums.LedgerType.Cushion
            Select Case CType(Convert.ToInt32(moListviewControl.Group.Name), M_Enums.ProjectionGroup)
                Case M_Enums.ProjectionGroup.BillPayments
                    eType = M_Enums.LedgerType.Bill
                Case M_Enums.ProjectionGroup.CreditCardPayments
                    eType = M_Enums.LedgerType.CreditCard
                Case M_Enums.ProjectionGroup.Allowance
                    eType = M_Enums.LedgerType.SpendingMoney
                Case M_Enums.ProjectionGroup.SinkingFundSetAsides
                    eType = M_Enums.LedgerType.SpecialFocus
                Case M_Enums.ProjectionGroup.SavingSetAsides
                    eType = M_Enums.LedgerType.Savings
            End Select
            Return Title(eType)
        End Get
    End Property
    Public Property ParentKey() As String
        Get
            Return mtParentKey
        End Get
        Set(ByVal value As String)
            mtParentKey = value
        End Set
    End Property
    Default Public ReadOnly Property Title(ByVal TypeOfLedger As M_Enums.LedgerType) As String
        Get
            Dim tName As String = LedgerName(TypeOfLedger, mtParentKey, False)
            If tName Is Nothing Then
                If moListviewControl Is Nothing Then Return String.Empty
                tName = moListviewControl.Text.Trim
            End If
            Return tName
        End Get
    End Property

End Class
