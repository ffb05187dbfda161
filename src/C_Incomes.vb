''' <summary>
''' The incomes of the budget space, loaded from and saved to one XML file and kept in ListOrder
''' sequence.
''' </summary>
Public Class C_Incomes

    Private moIncomes As New List(Of C_Income)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moIncomes.GetType)

            Try
                moIncomes = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' The new income goes last. A clashing key is incremented until it is unused.
    ''' </summary>
    Public Sub Add(ByVal NewItem As C_Income)

        NewItem.ListOrder = moIncomes.Count
        If Me.ItemByKey(NewItem.Key) IsNot Nothing Then
            Dim oKey As New C_Key
            oKey.PreviousKey = NewItem.Key
            Do
                oKey.IncrementKey()
            Loop While Me.ItemByKey(oKey.Key) IsNot Nothing
            NewItem.Key = oKey.Key
        End If
        moIncomes.Add(NewItem)
        SortByListOrder()

    End Sub

    ''' <summary>
    ''' Only the exact text "Yes" shows the income. The list is not re-sorted.
    ''' </summary>
    Public Sub ChangeListOrderAndHidden(ByVal Key As String, ByVal ListOrder As Integer, ByVal Shown As String)

        Dim oIncome As C_Income = ItemByKey(Key)
        If oIncome Is Nothing Then Exit Sub
        oIncome.ListOrder = ListOrder
        oIncome.Shown = (Shown = "Yes")

    End Sub

    ''' <summary>
    ''' Takes the holiday off every income that has it checked.
    ''' </summary>
    Public Sub DeleteHoliday(ByVal HolidayKey As String)
        For Each oIncome As C_Income In moIncomes
            oIncome.Holidays.RemoveAll(Function(x As String) x = HolidayKey)
        Next
    End Sub

    Public Sub RemoveByKey(ByVal Key As String)

        Try
            moIncomes.RemoveAt(IndexOf(Key))
            UpdateListOrder()
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The file is removed first; an empty list writes no file. Returns False when the file
    ''' cannot be written.
    ''' </summary>
    Public Function Save() As Boolean

        Try
            If mbLoadFailed Then Return False
            IO.File.Delete(mtCollectionPath)

            If moIncomes.Count > 0 Then
                Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
                Dim oSerializer As New Xml.Serialization.XmlSerializer(moIncomes.GetType)
                oSerializer.Serialize(oStreamWriter, moIncomes)
                oStreamWriter.Close()
                oStreamWriter.Dispose()
            End If
        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function

    Public Sub SortByListOrder()
        moIncomes.Sort(Function(x As C_Income, y As C_Income) x.ListOrder.CompareTo(y.ListOrder))
    End Sub

    Public ReadOnly Property Count() As Integer
        Get
            Return moIncomes.Count
        End Get
    End Property

    Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
        Get
            Return moIncomes.FindIndex(Function(x As C_Income) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' An index out of range reads as Nothing and writes nothing.
    ''' </summary>
    Default Public Property Item(ByVal Index As Integer) As C_Income
        Get
            Try
                Return moIncomes.Item(Index)
            Catch ex As Exception
                Return Nothing
            End Try
        End Get
        Set(ByVal value As C_Income)
            Try
                moIncomes.Item(Index) = value
            Catch ex As Exception
            End Try
        End Set
    End Property

    ''' <summary>
    ''' With a holiday key: how many incomes have that holiday checked.
    ''' </summary>
    Default Public ReadOnly Property Item(ByVal HolidayKey As String) As Integer
        Get
            Return moIncomes.FindAll(Function(x As C_Income) x.Holidays.Contains(HolidayKey)).Count
        End Get
    End Property

    Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Income
        Get
            Return moIncomes.Find(Function(x As C_Income) x.Key = Key)
        End Get
    End Property

    Public ReadOnly Property Items() As List(Of C_Income)
        Get
            Return moIncomes
        End Get
    End Property

    ''' <summary>
    ''' The keys of the unpredictable incomes.
    ''' </summary>
    Public ReadOnly Property UnpredictableKeys() As List(Of String)
        Get
            Return moIncomes.FindAll(Function(x As C_Income) x.TypeOfPattern = M_Enums.PatternType.Unpredictable).ConvertAll(Function(x As C_Income) x.Key)
        End Get
    End Property

    Private Sub UpdateListOrder()

        Dim iCount As Integer = -1
        For Each oItem As C_Income In moIncomes
            iCount = iCount + 1
            oItem.ListOrder = iCount
        Next

    End Sub

End Class
