''' <summary>
''' Holds one projected receipt: its date, amount, hours and description, the key of the income it
''' came from, and its own key, which the constructor fills from a new C_Key.
''' </summary>
Public Class C_Projection_Income

   Private mcHours As Decimal = 0@
   Private mcReceiptAmount As Decimal = 0@
   ''' <summary>
   ''' Nothing until ReceiptDate or ReceiptSortDate is set, and both getters read through it, so one
   ''' of those setters must run first.
   ''' </summary>
   Private moReceiptDate As C_Date
   Private mtDescription As String = " "
   Private mtIncomeKey As String = String.Empty
   Private mtKey As String = String.Empty

   Public Sub New()
      Dim tKey As New C_Key
      Me.mtKey = tKey.Key
   End Sub

   Public Property Description() As String
      Get
         Return Me.mtDescription
      End Get
      Set(ByVal value As String)
         Me.mtDescription = value
      End Set
   End Property

   Public Property Hours() As Decimal
      Get
         Return Me.mcHours
      End Get
      Set(ByVal value As Decimal)
         Me.mcHours = value
      End Set
   End Property

   Public Property IncomeKey() As String
      Get
         Return Me.mtIncomeKey
      End Get
      Set(ByVal value As String)
         Me.mtIncomeKey = value
      End Set
   End Property

   ''' <summary>
   ''' Key identifies this entry within C_Projection_Incomes, whose Add replaces it when it is
   ''' already taken, while IncomeKey links back to the source income.
   ''' </summary>
   Public Property Key() As String
      Get
         Return Me.mtKey
      End Get
      Set(ByVal value As String)
         Me.mtKey = value
      End Set
   End Property

   Public Property ReceiptAmount() As Decimal
      Get
         Return Me.mcReceiptAmount
      End Get
      Set(ByVal value As Decimal)
         Me.mcReceiptAmount = value
      End Set
   End Property

   Public Property ReceiptDate() As Date
      Get
         Return Me.moReceiptDate.BaseDate
      End Get
      Set(ByVal value As Date)
         Dim tDate As New C_Date
         tDate.BaseDate = value
         ' Each setter stores a new C_Date rather than one the caller holds.
         Me.moReceiptDate = tDate
      End Set
   End Property

   Public Property ReceiptSortDate() As String
      Get
         Return Me.moReceiptDate.SortDateString
      End Get
      Set(ByVal value As String)
         Dim tDate As New C_Date
         Dim tMethods As New C_DateMethods
         tDate.BaseDate = tMethods.BuildDate(value)
         Me.moReceiptDate = tDate
      End Set
   End Property

End Class
