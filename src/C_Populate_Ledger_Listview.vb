''' <summary>
''' Fills a listview with the ledgers of the cushion, spending money, bills, credit cards, sinking
''' funds and savings, one group per ledger type. Group names hold the numeric LedgerType and each
''' row's Tag holds the ledger Key. Call AddListviewControl, then AddGroups, then ListLedgers.
''' </summary>
Public Class C_Populate_Ledger_Listview

    Private mbIncludeZeroBalances As Boolean = True
    Private mbShowBalances As Boolean = False
    Private moListview As ListView = Nothing
    ''' <summary>
    ''' The ledger types listed, in group order.
    ''' </summary>
    Private ReadOnly meTypes() As M_Enums.LedgerType = {M_Enums.LedgerType.Cushion, M_Enums.LedgerType.SpendingMoney, _
        M_Enums.LedgerType.Bill, M_Enums.LedgerType.CreditCard, M_Enums.LedgerType.SpecialFocus, M_Enums.LedgerType.Savings}

    ''' <summary>
    ''' ShowBalances adds each ledger's balance as sub-item 1. IncludeZeroBalances False leaves out
    ''' the ledgers whose balance is zero.
    ''' </summary>
    Public Sub AddListviewControl(ByVal LView As ListView, Optional ByVal ShowBalances As Boolean = False, Optional ByVal IncludeZeroBalances As Boolean = True)
        moListview = LView
        mbShowBalances = ShowBalances
        mbIncludeZeroBalances = IncludeZeroBalances
    End Sub
    Public Sub AddGroups()
        ' Rows left from an earlier listing go first: Mono's ListView fails laying out rows whose group is gone.
        moListview.Items.Clear()
        moListview.Groups.Clear()
        For Each eType As M_Enums.LedgerType In meTypes
            Dim oGroup As New ListViewGroup
            oGroup.Name = CInt(eType).ToString
            Select Case eType
                Case M_Enums.LedgerType.Cushion
                    oGroup.Header = strCUSHION
                Case M_Enums.LedgerType.SpendingMoney
                    oGroup.Header = gtSpendingMoneyName
                Case M_Enums.LedgerType.Bill
                    oGroup.Header = "Bills"
                Case M_Enums.LedgerType.CreditCard
                    oGroup.Header = "Credit cards"
                Case M_Enums.LedgerType.SpecialFocus
                    oGroup.Header = "Sinking funds"
                Case M_Enums.LedgerType.Savings
                    oGroup.Header = "Savings"
            End Select
            moListview.Groups.Add(oGroup)
        Next
    End Sub
    ''' <summary>
    ''' Adds a row for each ledger whose owner exists. With NamesWithStatus the names show the
    ''' owner's status, e.g. "Car (Not included)".
    ''' </summary>
    Public Sub ListLedgers(ByVal NamesWithStatus As Boolean)
        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)

        moListview.BeginUpdate()
        moListview.Items.Clear()
        For Each eType As M_Enums.LedgerType In meTypes
            For Each oLedger As C_Ledger In oLedgers.ItemsByType(eType)
                Dim tName As String = C_Ledger_Parent_Name.LedgerName(eType, oLedger.ParentKey, NamesWithStatus)
                Dim cBalance As Decimal = oLedger.CurrentBalance
                If tName IsNot Nothing AndAlso (mbIncludeZeroBalances OrElse cBalance <> 0D) Then
                    Dim oItem As New ListViewItem
                    oItem.SubItems(0).Text = tName
                    If mbShowBalances Then oItem.SubItems.Add(MoneyFormat(cBalance, False, 2, False))
                    oItem.Tag = oLedger.Key
                    oItem.Group = moListview.Groups(CInt(eType).ToString)
                    moListview.Items.Add(oItem)
                End If
            Next
        Next
        moListview.EndUpdate()
    End Sub

End Class
