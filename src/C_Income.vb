''' <summary>
''' An income: a paycheck of NormalAmount, or an hourly rate (NormalAmount) paid for the hours
''' worked, received on the dates of its pattern over its LifeSpan. An unpredictable income has a
''' blank pattern and a list of expected receipts instead. Pattern holds one of the pattern
''' classes; DailyPattern, WeeklyPattern, MonthlyPattern and YearlyPattern read and set it as
''' that class.
''' </summary>
Public Class C_Income

    Private mbShown As Boolean = True
    Private mcNormalAmount As Decimal = 0D
    Private mcPaycheckDelay As Decimal = 0D
    Private mcaHoursPerDay() As Decimal = {0D, 8D, 8D, 8D, 8D, 8D, 0D}
    Private meOnWeekend As M_Enums.OnWeekendAction = M_Enums.OnWeekendAction.ThatDay
    Private meTypeOfIncome As M_Enums.IncomeType = M_Enums.IncomeType.Paycheck
    Private meTypeOfPattern As M_Enums.PatternType = M_Enums.PatternType.None
    Private miListOrder As Integer = 0
    Private moAmountChanges As New List(Of C_Income_Amount_Change)
    Private moHolidays As New List(Of String)
    Private moLifeSpan As New C_Lifespan
    Private moPattern As Object = New C_BlankPattern
    Private moUnpredictableIncomes As New List(Of C_Unpredictable_Income)
    Private mtKey As String = String.Empty
    Private mtName As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

#Region " Methods "

    Public Sub AddAmountChange(ByVal AmountChange As C_Income_Amount_Change)
        moAmountChanges.Add(AmountChange)
        moAmountChanges.Sort(Function(x As C_Income_Amount_Change, y As C_Income_Amount_Change) x.LifeSpan.StartDateSortString.CompareTo(y.LifeSpan.StartDateSortString))
    End Sub

    ''' <summary>
    ''' Keeps the expected receipts in due date order.
    ''' </summary>
    Public Sub AddUnpredictableIncome(ByVal UnpredictableIncome As C_Unpredictable_Income)
        moUnpredictableIncomes.Add(UnpredictableIncome)
        moUnpredictableIncomes.Sort(Function(x As C_Unpredictable_Income, y As C_Unpredictable_Income) x.DueDate.CompareTo(y.DueDate))
    End Sub

    ''' <summary>
    ''' A deep copy, made by writing and reading back the XML form; the copy keeps the key.
    ''' </summary>
    Public Function Clone() As C_Income
        Dim oSerializer As New Xml.Serialization.XmlSerializer(GetType(C_Income))
        Using oStream As New IO.MemoryStream
            oSerializer.Serialize(oStream, Me)
            oStream.Position = 0
            Return CType(oSerializer.Deserialize(oStream), C_Income)
        End Using
    End Function

    Public Function GetNameWithStatus() As String

        Dim tNameWithStatus As String = mtName

        If Not mbShown Then
            tNameWithStatus = tNameWithStatus + " (Not included)"
        End If

        Return tNameWithStatus

    End Function

    Public Sub RemoveAtAmountChange(ByVal Index As Integer)
        Try
            moAmountChanges.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    Public Sub RemoveAtUnpredictableIncome(ByVal Index As Integer)
        Try
            moUnpredictableIncomes.RemoveAt(Index)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Removes the expected receipts due before BeforeDate; NumberRemoved tells how many.
    ''' </summary>
    Public Sub RemoveBeforeDateUnpredictableIncomes(ByVal BeforeDate As Date, ByRef NumberRemoved As Integer)
        NumberRemoved = moUnpredictableIncomes.RemoveAll(Function(x As C_Unpredictable_Income) x.DueDate < BeforeDate.Date)
    End Sub

    ''' <summary>
    ''' The expected receipts due from StartDate through EndDate as projected receipts.
    ''' </summary>
    Public Function UnpredictableIncomesInDateRange(ByVal StartDate As C_Date, ByVal EndDate As C_Date) As C_Projection_Incomes

        Dim oProjectionIncomes As New C_Projection_Incomes
        Dim oDP As New C_DateProperties

        For Each oExpected As C_Unpredictable_Income In moUnpredictableIncomes
            If oDP.DateWithinRange(oDP.SortDateString(oExpected.DueDate), StartDate.SortDateString, EndDate.SortDateString) Then
                Dim oProjectionIncome As New C_Projection_Income
                oProjectionIncome.ReceiptDate = oExpected.DueDate
                oProjectionIncome.ReceiptAmount = oExpected.Amount
                oProjectionIncome.IncomeKey = mtKey
                oProjectionIncome.Description = mtName
                oProjectionIncomes.Add(oProjectionIncome)
            End If
        Next

        Return oProjectionIncomes

    End Function

#End Region

#Region " Properties "

    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property AmountChangeCount() As Integer
        Get
            Return moAmountChanges.Count
        End Get
    End Property

    Public ReadOnly Property AmountChangeIndexOf(ByVal Key As String) As Integer
        Get
            Return moAmountChanges.FindIndex(Function(x As C_Income_Amount_Change) x.Key = Key)
        End Get
    End Property

    ''' <summary>
    ''' The same list as AmountChanges, left out of the XML so it is written once.
    ''' </summary>
    <System.Xml.Serialization.XmlIgnore()>
    Public ReadOnly Property AmountChangeItems() As List(Of C_Income_Amount_Change)
        Get
            Return moAmountChanges
        End Get
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="AmtChg")>
    Public Property AmountChanges() As List(Of C_Income_Amount_Change)
        Get
            Return moAmountChanges
        End Get
        Set(ByVal value As List(Of C_Income_Amount_Change))
            moAmountChanges = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property DailyPattern() As C_DailyPattern
        Get
            Return TryCast(moPattern, C_DailyPattern)
        End Get
        Set(ByVal value As C_DailyPattern)
            moPattern = value
        End Set
    End Property

    ''' <summary>
    ''' The keys of the holidays checked for this income: days that are not workdays when a
    ''' receipt is moved off a weekend or holiday, and unpaid days for an hourly income.
    ''' </summary>
    <System.Xml.Serialization.XmlElement(ElementName:="Hol")>
    Public Property Holidays() As List(Of String)
        Get
            Return moHolidays
        End Get
        Set(ByVal value As List(Of String))
            moHolidays = value
        End Set
    End Property

    ''' <summary>
    ''' Normal hours worked on each weekday of an hourly income; index 0 is Sunday.
    ''' </summary>
    Public Property HoursPerDay() As Decimal()
        Get
            Return mcaHoursPerDay
        End Get
        Set(ByVal value As Decimal())
            mcaHoursPerDay = value
        End Set
    End Property

    Public ReadOnly Property IndexOfUnpredictableIncome(ByVal UnpredictableIncome As C_Unpredictable_Income) As Integer
        Get
            Return moUnpredictableIncomes.IndexOf(UnpredictableIncome)
        End Get
    End Property

    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="LfSpn")>
    Public Property LifeSpan() As C_Lifespan
        Get
            Return moLifeSpan
        End Get
        Set(ByVal value As C_Lifespan)
            moLifeSpan = value
        End Set
    End Property

    Public Property ListOrder() As Integer
        Get
            Return miListOrder
        End Get
        Set(ByVal value As Integer)
            miListOrder = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property MonthlyPattern() As C_MonthlyPattern
        Get
            Return TryCast(moPattern, C_MonthlyPattern)
        End Get
        Set(ByVal value As C_MonthlyPattern)
            moPattern = value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    ''' <summary>
    ''' The paycheck amount, or the hourly rate of an hourly income.
    ''' </summary>
    Public Property NormalAmount() As Decimal
        Get
            Return mcNormalAmount
        End Get
        Set(ByVal value As Decimal)
            mcNormalAmount = value
        End Set
    End Property

    Public Property OnWeekend() As M_Enums.OnWeekendAction
        Get
            Return meOnWeekend
        End Get
        Set(ByVal value As M_Enums.OnWeekendAction)
            meOnWeekend = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("Daily", GetType(C_DailyPattern)),
     System.Xml.Serialization.XmlElement("Weekly", GetType(C_WeeklyPattern)),
     System.Xml.Serialization.XmlElement("Monthly", GetType(C_MonthlyPattern)),
     System.Xml.Serialization.XmlElement("Yearly", GetType(C_YearlyPattern)),
     System.Xml.Serialization.XmlElement("Blank", GetType(C_BlankPattern))>
    Public Property Pattern() As Object
        Get
            Return moPattern
        End Get
        Set(ByVal value As Object)
            moPattern = value
        End Set
    End Property

    ''' <summary>
    ''' Workdays the paycheck arrives after (negative: before) the pattern date.
    ''' </summary>
    Public Property PaycheckDelay() As Decimal
        Get
            Return mcPaycheckDelay
        End Get
        Set(ByVal value As Decimal)
            mcPaycheckDelay = value
        End Set
    End Property

    Public Property Shown() As Boolean
        Get
            Return mbShown
        End Get
        Set(ByVal value As Boolean)
            mbShown = value
        End Set
    End Property

    Public Property TypeOfIncome() As M_Enums.IncomeType
        Get
            Return meTypeOfIncome
        End Get
        Set(ByVal value As M_Enums.IncomeType)
            meTypeOfIncome = value
        End Set
    End Property

    Public Property TypeOfPattern() As M_Enums.PatternType
        Get
            Return meTypeOfPattern
        End Get
        Set(ByVal value As M_Enums.PatternType)
            meTypeOfPattern = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElement(ElementName:="Unpred")>
    Public Property UnpredictableIncomes() As List(Of C_Unpredictable_Income)
        Get
            Return moUnpredictableIncomes
        End Get
        Set(ByVal value As List(Of C_Unpredictable_Income))
            moUnpredictableIncomes = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property WeeklyPattern() As C_WeeklyPattern
        Get
            Return TryCast(moPattern, C_WeeklyPattern)
        End Get
        Set(ByVal value As C_WeeklyPattern)
            moPattern = value
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()>
    Public Property YearlyPattern() As C_YearlyPattern
        Get
            Return TryCast(moPattern, C_YearlyPattern)
        End Get
        Set(ByVal value As C_YearlyPattern)
            moPattern = value
        End Set
    End Property

#End Region

End Class
