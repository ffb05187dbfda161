''' <summary>
''' The weekly schedule changes of the hourly incomes: one C_Weeks_Hours per income and day,
''' loaded from and saved to one XML file of the budget space.
''' </summary>
Public Class C_WeeklySchedules

    Private moSchedules As New List(Of C_Weeks_Hours)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)

        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then

            Dim oStreamReader As New IO.StreamReader(CollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSchedules.GetType)

            Try
                moSchedules = oSerializer.Deserialize(oStreamReader)
            Catch ex As Exception
                mbLoadFailed = True
            End Try

            oStreamReader.Close()
            oStreamReader.Dispose()

        End If

    End Sub

    ''' <summary>
    ''' Replaces the hours of that income on that day, if any, with DayHours.
    ''' </summary>
    Public Sub AddOrReplace(ByVal DayHours As C_Weeks_Hours)
        moSchedules.RemoveAll(Function(x As C_Weeks_Hours) x.IncomeKey = DayHours.IncomeKey AndAlso x.SortDate = DayHours.SortDate)
        moSchedules.Add(DayHours)
        moSchedules.Sort(Function(x As C_Weeks_Hours, y As C_Weeks_Hours) x.SortDate.CompareTo(y.SortDate))
    End Sub

    ''' <summary>
    ''' Removes the days of the income from StartDate through EndDate.
    ''' </summary>
    Public Sub RemoveInDateRange(ByVal IncomeKey As String, ByVal StartDate As Date, ByVal EndDate As Date)
        Dim loDP As New C_DateProperties
        Dim ltStart As String = loDP.SortDateString(StartDate)
        Dim ltEnd As String = loDP.SortDateString(EndDate)
        moSchedules.RemoveAll(Function(x As C_Weeks_Hours) x.IncomeKey = IncomeKey AndAlso x.SortDate >= ltStart AndAlso x.SortDate <= ltEnd)
    End Sub

    ''' <summary>
    ''' Removes every day before ThresholdDate and returns how many were removed.
    ''' </summary>
    Public Function RemoveBeforeDate(ByVal ThresholdDate As Date) As Integer
        Dim ltThreshold As String = (New C_DateProperties).SortDateString(ThresholdDate)
        Return moSchedules.RemoveAll(Function(x As C_Weeks_Hours) x.SortDate < ltThreshold)
    End Function

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        If moSchedules.Count > 0 Then
            Dim oStreamWriter As New IO.StreamWriter(mtCollectionPath)
            Dim oSerializer As New Xml.Serialization.XmlSerializer(moSchedules.GetType)
            oSerializer.Serialize(oStreamWriter, moSchedules)
            oStreamWriter.Close()
            oStreamWriter.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The scheduled days of the income from StartDate through EndDate, keyed by sort date.
    ''' </summary>
    Public Function SchedulesInDateRange(ByVal IncomeKey As String, ByVal StartDate As Date, ByVal EndDate As Date) As Hashtable
        Dim loDP As New C_DateProperties
        Dim ltStart As String = loDP.SortDateString(StartDate)
        Dim ltEnd As String = loDP.SortDateString(EndDate)
        Dim loTable As New Hashtable
        For Each oDay As C_Weeks_Hours In moSchedules
            If oDay.IncomeKey = IncomeKey AndAlso oDay.SortDate >= ltStart AndAlso oDay.SortDate <= ltEnd Then
                loTable(oDay.SortDate) = oDay
            End If
        Next
        Return loTable
    End Function

    Public ReadOnly Property Items() As List(Of C_Weeks_Hours)
        Get
            Return moSchedules
        End Get
    End Property

End Class
