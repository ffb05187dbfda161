Imports System.Xml.Serialization


''' <summary>
''' One savings goal. Its ledger lives in the ledgers file, is found by this Key as its parent key,
''' and is read from disk on each access.
''' </summary>
Public Class C_Special_Focus

#Region "DECLARATIONS"
    '===============================================================================
    '          CLASS:  C_SPECIAL_FOCUS  (INSTANCE OF A CLASS)
    '===============================================================================
    Private mbShown As Boolean = True
    Private mcGoalAmount As Decimal = 0
    Private meFundedOn As M_Enums.FundedOn = M_Enums.FundedOn.First
    Private miListOrder As Integer = 0
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty
    Private mtReachByDate As String = String.Empty
    Private mtStartDate As String = String.Empty

#End Region

#Region "New Class"

    ''' <summary>
    ''' XmlSerializer calls this constructor when loading, then overwrites the generated Key with
    ''' the stored one.
    ''' </summary>
    Public Sub New()

        Dim oKey As New C_Key

        'Set THIS instance's Key
        mtKey = oKey.Key

    End Sub

#End Region  'New

#Region "Methods"

    ''' <summary>
    ''' A goal named "Car" that is not shown comes back as "Car (Not included)".
    ''' </summary>
    Public Function GetNameWithStatus() As String
        'Purpose:  Return this Special Focus' Name property value, decorated with the status
        'Note:  Its Shown property is added to the string, as an indicator that this C_Special_Focus
        '       object will (or will not) be shown on screens, reports, etc.
        Dim tText As String = mtName
        If mbShown = False Then
            tText = tText & " (Not included)"
        End If

        Return tText

    End Function

    Public Sub AddLedgerEntry(ByVal NewEntry As C_Ledgers_Transaction)

        'Get the ledger for this SpecialFocus.
        Dim oLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        ' The ledgers file is read fresh on every call, and the whole file is rewritten by the
        ' Save below.
        Dim iIndex As Integer = oLedgers.IndexOfParent(mtKey)
        Dim oLedger As C_Ledger = oLedgers.Item(iIndex)

        'Does this ledger's "BeginningBalanceDate" precede the date of this one?
        'If a Transaction's date precedes the Beginning Date, the class will result in a new beginning balance
        If NewEntry.TransactionSortDate < oLedger.BeginningBalanceSortDate Then
            oLedger.BeginningBalanceDate = NewEntry.TransactionDate
        End If

        'Add that item.
        oLedger.AddTransaction(NewEntry)

        'Update the ledgers' item with the new changes.
        oLedgers.Items(iIndex) = oLedger

        'Now save the changes to the ledgers XML file.
        oLedgers.Save()

        Return

    End Sub
    Public Sub RemoveLedger()
        Dim oLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)
        'Delete the ledger's Entries.
        Dim oLedger As C_Ledger = oLedgers.ItemByParentKey(Me.Key)
        ' Entries are removed before the ledger itself leaves the collection and the file is
        ' saved.
        oLedger.RemoveLedgerEntries()

        'Remove the ledger.
        oLedgers.Remove(oLedger)

        'Now save the changes to the ledgers.
        oLedgers.Save()

    End Sub
#End Region  'Methods

#Region "Properties"

    Public Property FundedOn() As M_Enums.FundedOn
        Get
            Return meFundedOn
        End Get
        Set(ByVal Value As M_Enums.FundedOn)
            meFundedOn = Value
        End Set
    End Property

    Public Property GoalAmount() As Decimal
        Get
            Return mcGoalAmount
        End Get
        Set(ByVal Value As Decimal)
            mcGoalAmount = Value
        End Set
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal Value As String)
            mtKey = Value
        End Set
    End Property

    Public ReadOnly Property LedgerBalance() As Decimal
        Get
            ' Reads the ledgers file on every access, so calling this in a loop reloads the file
            ' each time.
            Return (New C_Ledgers(M_Common.gtApp_Ledgers_Path).ItemByParentKey(Me.Key)).CurrentBalance
        End Get
    End Property

    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal Value As Integer)
            miListOrder = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal Value As String)
            mtName = Value
        End Set
    End Property

    ''' <summary>
    ''' Not serialized; the string behind ReachByDateSortDate is what gets written to XML. An empty
    ''' string reads back as Nothing, which for a Date is 1/1/0001.
    ''' </summary>
    <XmlIgnore()> _
    Public Property ReachByDate() As Date
        Get
            If mtReachByDate.Length > 0 Then
                Dim oDateMethods As New C_DateMethods
                Return oDateMethods.BuildDate(mtReachByDate)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Date)
            'Clear the date first.
            mtReachByDate = String.Empty

            'Only set the date if:
            '   - the value is not "nothing" and
            '   - the value is actually DATE
            If Value <> Nothing AndAlso IsDate(Value) Then

                Dim oDateMethods As New C_DateMethods
                mtReachByDate = oDateMethods(Value)

            End If
        End Set
    End Property

    ''' <summary>
    ''' Raw stored form used for XML and for comparisons. Setting it bypasses the date conversion.
    ''' </summary>
    Public Property ReachByDateSortDate() As String
        Get
            Return mtReachByDate
        End Get
        Set(ByVal Value As String)
            mtReachByDate = Value
        End Set
    End Property

    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal Value As Boolean)
            mbShown = Value
        End Set
    End Property

    ''' <summary>
    ''' Not serialized; StartDateSortDate carries the value to XML. An empty string reads back as
    ''' Nothing.
    ''' </summary>
    <XmlIgnore()> _
    Public Property StartDate() As Date
        Get
            If mtStartDate.Length > 0 Then
                Dim oDateMethods As New C_DateMethods
                Return oDateMethods.BuildDate(mtStartDate)
            Else
                Return Nothing
            End If
        End Get
        Set(ByVal Value As Date)
            'Clear the date first.
            mtStartDate = String.Empty

            'Only set the date if:
            '   - the value is not "nothing" and
            '   - the value is actually DATE
            If Value <> Nothing AndAlso IsDate(Value) Then

                Dim oDateMethods As New C_DateMethods
                mtStartDate = oDateMethods(Value)

            End If
        End Set
    End Property

    Public Property StartDateSortDate() As String
        Get
            Return mtStartDate
        End Get
        Set(ByVal Value As String)
            mtStartDate = Value
        End Set
    End Property
#End Region  'Properties


End Class
