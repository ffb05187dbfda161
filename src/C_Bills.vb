''' <summary>
''' The bills of the open budget space, loaded from and saved to one XML file and kept in ListOrder
''' sequence. The default property, looked up by a credit card key, tells whether any bill is paid
''' with that card.
''' </summary>
Public Class C_Bills

    Private moBills As New List(Of C_Bill)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moBills.GetType)

            Try
                moBills = CType(oSerializer.Deserialize(oStreamReader), List(Of C_Bill))
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The new bill goes last. A clashing key is incremented until it is unused, before its ledger
    ''' is created, so the ledger's parent key matches the stored key.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Bill, ByVal CreateLedger As Boolean)

        NewItem.ListOrder = moBills.Count
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While Me.ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If
        If CreateLedger Then
            Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
            oLedgers.Add(NewLedger(M_Enums.LedgerType.Bill, NewItem.Key))
            oLedgers.Save()
        End If
        moBills.Add(NewItem)
        SortIntoListOrderSequence()

    End Sub

    Public Sub DeleteHoliday(ByVal HolidayKey As String)
        For Each oBill As C_Bill In moBills
            oBill.Holidays.Remove(HolidayKey)
        Next
    End Sub

    ''' <summary>
    ''' The ledger goes with the bill. An index out of range removes nothing.
    ''' </summary>
    Public Sub RemoveAt(ByVal Index As Integer)
        Try
            Dim oBill As C_Bill = moBills.Item(Index)
            oBill.RemoveLedger()
            moBills.Remove(oBill)
            UpdateListOrder()
        Catch ex As Exception
        End Try
    End Sub

    Public Sub RemoveByKey(ByVal Key As String)
        RemoveAt(IndexOf(Key))
    End Sub

    ''' <summary>
    ''' An empty list writes no file, which the constructor reads back as empty.
    ''' </summary>
    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moBills.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moBills.GetType)
            oSerializer.Serialize(oStreamWriter, moBills)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    Public Sub SortByListOrder()
        SortIntoListOrderSequence()
    End Sub

    ''' <summary>
    ''' Bills paid with the credit card, by hand or automatically.
    ''' </summary>
    Public ReadOnly Property BillsPaidWithCreditCard(ByVal CreditCardKey As String) As List(Of C_Bill)
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.PaidByCreditCard AndAlso x.CreditCardKey = CreditCardKey)
        End Get
    End Property

    Public ReadOnly Property Count() As Integer
        Get
            Return moBills.Count
        End Get
    End Property

    Public ReadOnly Property CountByOutgoCategory(ByVal OutgoCategoryKey As String) As Integer
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.OutgoCategoryKey = OutgoCategoryKey).Count
        End Get
    End Property

    Public ReadOnly Property CountOfHoliday(ByVal HolidayKey As String) As Integer
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.Holidays.Contains(HolidayKey)).Count
        End Get
    End Property

    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Return moBills.FindIndex(Function(x As C_Bill) x.Key = Key)
        End Get
    End Property

    Default Public Property Item(ByVal Index As Integer) As C_Bill
        Get
            Try
                Return moBills.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Bill)
            Try
                moBills.Item(Index) = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' True when at least one bill is paid with the credit card.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal CreditCardKey As String) As Boolean
        Get
            Return BillsPaidWithCreditCard(CreditCardKey).Count > 0
        End Get
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Bill
        Get
            Return moBills.Find(Function(x As C_Bill) x.Key = Key)
        End Get
    End Property

    Public ReadOnly Property Items() As List(Of C_Bill)
        Get
            Return moBills
        End Get
    End Property

    ''' <summary>
    ''' Bills whose name starts with the letter, in either case.
    ''' </summary>
    Public ReadOnly Property ItemsByLetter(ByVal Letter As String) As List(Of C_Bill)
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.Name.StartsWith(Letter, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    Public ReadOnly Property ItemsByLetterInCategory(ByVal Letter As String, ByVal OutgoCategoryKey As String) As List(Of C_Bill)
        Get
            Return ItemsByLetter(Letter).FindAll(Function(x As C_Bill) x.OutgoCategoryKey = OutgoCategoryKey)
        End Get
    End Property

    Public ReadOnly Property ItemsByLoginID(ByVal LoginID As String) As List(Of C_Bill)
        Get
            Return moBills.FindAll(Function(x As C_Bill) String.Equals(x.LogonID, LoginID, StringComparison.OrdinalIgnoreCase))
        End Get
    End Property

    ''' <summary>
    ''' The bills of the category in list order.
    ''' </summary>
    Public ReadOnly Property ItemsByOutgoCategory(ByVal OutgoCategoryKey As String) As List(Of C_Bill)
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.OutgoCategoryKey = OutgoCategoryKey)
        End Get
    End Property

    ''' <summary>
    ''' Keys of the regular (scheduled) bills.
    ''' </summary>
    Public ReadOnly Property RegularKeys() As List(Of String)
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.TypeOfPattern <> M_Enums.PatternType.Unpredictable).ConvertAll(Function(x As C_Bill) x.Key)
        End Get
    End Property

    ''' <summary>
    ''' Keys of the unscheduled bills.
    ''' </summary>
    Public ReadOnly Property UnscheduledKeys() As List(Of String)
        Get
            Return moBills.FindAll(Function(x As C_Bill) x.TypeOfPattern = M_Enums.PatternType.Unpredictable).ConvertAll(Function(x As C_Bill) x.Key)
        End Get
    End Property

    ''' <summary>
    ''' True when a bill is linked to the ledger; BillKey is then set to that bill's key.
    ''' </summary>
    Public Function LedgerIsLinked(ByVal LedgerKey As String, Optional ByRef BillKey As String = "") As Boolean
        Dim oBill As C_Bill = moBills.Find(Function(x As C_Bill) x.LinkLedgerKey = LedgerKey)
        If oBill Is Nothing Then Return False
        BillKey = oBill.Key
        Return True
    End Function

    Private Sub SortIntoListOrderSequence()
        moBills.Sort(Function(ByVal x As C_Bill, ByVal y As C_Bill) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Private Sub UpdateListOrder()
        For iIndex As Integer = 0 To moBills.Count - 1
            moBills(iIndex).ListOrder = iIndex
        Next
    End Sub

End Class
