''' <summary>
''' Keeps an ordered list of projected receipts with a unique key per entry, and lookups by key,
''' position and date. Removal and lookup methods swallow exceptions and answer -1, Nothing or no
''' change instead. FirstDate and LastDate are refreshed only by an explicit SetDateRange call, so
''' they go stale after any Add or Remove until it runs again.
''' </summary>
Public Class C_Projection_Incomes

   Private maFirstDate As New C_Date
   Private maLastDate As New C_Date
   Private mbDatesInitialized As Boolean = False
   Private moProjectionIncomes As New List(Of C_Projection_Income)

   Public Sub New()
      '
      '  Default constructor needed for serialization
      '
   End Sub

   Public Sub Add(ByVal NewItem As C_Projection_Income)
      '
      '  Assign a new key if needed.
      '
      If Me.ItemByKey(NewItem.Key) Is Nothing Then
         '  Key is unique
      Else
         ' Starting from the clashing key, increments until ItemByKey finds nothing, then writes
         ' the new key onto the caller's item.
         Dim tKeys As New C_Key
         tKeys.PreviousKey = NewItem.Key
         Do
            tKeys.IncrementKey()
         Loop Until Me.ItemByKey(tKeys.Key) Is Nothing
         NewItem.Key = tKeys.Key
      End If
      Me.moProjectionIncomes.Add(NewItem)
   End Sub

   Public Sub Remove(ByVal Item As C_Projection_Income)

      Try
         Me.moProjectionIncomes.Remove(Item)
      Catch loEx As Exception
      End Try

   End Sub

   Public Sub RemoveAt(ByVal Index As Integer)

      Try
         Me.moProjectionIncomes.RemoveAt(Index)
      Catch loEx As Exception
      End Try

   End Sub

   Public Sub RemoveByKey(ByVal Key As String)

      Try
         ' An unknown key gives IndexOf -1, and the resulting RemoveAt failure is caught, so
         ' nothing is removed.
         Me.moProjectionIncomes.RemoveAt(Me.IndexOf(Key))
      Catch loEx As Exception
      End Try

   End Sub

   Public Sub SetDateRange()
      Dim loTestDate As New C_Date
      ' An empty list leaves the flag False and both dates holding whatever they held before. The
      ' dates are updated in place, so C_Date objects already returned by FirstDate and LastDate
      ' change too.
      Me.mbDatesInitialized = False
      '
      For Each loIncome As C_Projection_Income In Me.moProjectionIncomes
         Select Case Me.mbDatesInitialized
            Case True
               loTestDate.BaseDate = loIncome.ReceiptDate
               If loTestDate.SortDateString < Me.maFirstDate.SortDateString Then
                  Me.maFirstDate.BaseDate = loIncome.ReceiptDate
               End If
               If loTestDate.SortDateString > Me.maLastDate.SortDateString Then
                  Me.maLastDate.BaseDate = loIncome.ReceiptDate
               End If
            Case Else
               Me.maFirstDate.BaseDate = loIncome.ReceiptDate
               Me.maLastDate.BaseDate = loIncome.ReceiptDate
               Me.mbDatesInitialized = True
         End Select
      Next
   End Sub

   Public ReadOnly Property Count() As Integer
      Get
         Return Me.moProjectionIncomes.Count
      End Get
   End Property

   Public ReadOnly Property FirstDate() As C_Date
      Get
         Return Me.maFirstDate
      End Get
   End Property

   ''' <summary>
   ''' This is the default property, so collection(key) yields an index, not an item, and FindIndex
   ''' answers -1 for an unknown key.
   ''' </summary>
   Default Public ReadOnly Property IndexOf(ByVal Key As String) As Integer
      Get
         Try
            Return Me.moProjectionIncomes.FindIndex(Function(x As C_Projection_Income) _
                                                       x.Key = Key)
         Catch loEx As Exception
            Return -1
         End Try
      End Get
   End Property

   Public ReadOnly Property IndexOfDate(ByVal ReceiptSortDate As String) As Integer
      Get
         '
         '  Position on the first item with the same date
         '
         Dim liIndex As Integer = Me.moProjectionIncomes.FindIndex(Function(x As C_Projection_Income) _
                                                                      x.ReceiptSortDate = ReceiptSortDate)
         If liIndex < 0 Then
            '
            '  If not found, return position of the first item on or before that date
            '
            For Each loIncome As C_Projection_Income In Me.moProjectionIncomes
               ' liIndex enters at -1 and rises before each test, so it ends as the position of
               ' the first item in list order dated on or before the target. When the first item
               ' is dated before the target, that is 0, whatever later items hold. If every date
               ' is later, the loop ends at the last index, and an empty list gives -1.
               liIndex += 1
               If loIncome.ReceiptSortDate <= ReceiptSortDate Then
                  Exit For
               End If
            Next
         End If
         Return liIndex
      End Get
   End Property

   Public Property Item(ByVal Index As Integer) As C_Projection_Income
      Get
         Try
            Return Me.moProjectionIncomes.Item(Index)
         Catch loEx As Exception
            Return Nothing
         End Try
      End Get
      Set(ByVal value As C_Projection_Income)
         Try
            Me.moProjectionIncomes(Index) = value
         Catch loEx As Exception
         End Try
      End Set
   End Property

   Public ReadOnly Property ItemByKey(ByVal Key As String) As C_Projection_Income
      Get
         Try
            Return Me.moProjectionIncomes.Find(Function(x As C_Projection_Income) _
                                                  x.Key = Key)
         Catch loEx As Exception
            Return Nothing
         End Try
      End Get
   End Property

   Public ReadOnly Property Items() As List(Of C_Projection_Income)
      Get
         ' Returns the live list, so items added through it skip the key check in Add.
         Return Me.moProjectionIncomes
      End Get
   End Property

   Public ReadOnly Property LastDate() As C_Date
      Get
         Return Me.maLastDate
      End Get
   End Property

End Class
