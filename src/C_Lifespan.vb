''' <summary>
''' Describes when a recurring item begins and how it ends: never, after a count of occurrences, or
''' on a stop date. Dates are held as sort strings, and the Date-typed properties convert to and
''' from them, so XML serialization carries only the short string and number elements. The full
''' constructor validates its arguments and records a message instead of throwing, and callers read
''' AnError and ErrorMsg afterwards.
''' </summary>
Public Class C_Lifespan

   Private meLifespanEnd As M_Enums.LifespanEnding = M_Enums.LifespanEnding.NoEndDate
   Private miOccursTimes As Int32 = 0
   ''' <summary>
   ''' Starts non-empty, so an instance made by the parameterless constructor or by deserialization
   ''' reports AnError as True; only the full constructor clears it, and no property setter touches
   ''' it.
   ''' </summary>
   Private mtErrorMsg As String = "Lifespan object has not been populated"
   Private mtStartDate As String = String.Empty
   Private mtStopDate As String = String.Empty

   Public Sub New()
      '
      '  Default constructor needed for serialization
      '
   End Sub

   Public Sub New(ByVal LifespanEnd As M_Enums.LifespanEnding, _
                  ByVal StartDate As Date, _
         Optional ByVal OccursTimes As Int32 = 0, _
         Optional ByVal StopDate As Date = Nothing)
      '
      '  On new, LifespanEnd and StartDate must always be populated.
      '  If potentially one of the End options is selected, then one of
      '  the other optional parameters must also be populated.  If the End
      '  option is NoEndDate then neither optional parameter is needed.
      '
      meLifespanEnd = LifespanEnd
      ' The start must be stored before the stop-date check below, which compares against
      ' mtStartDate.
      Me.StartDate = StartDate
      mtErrorMsg = String.Empty
      '
      Select Case LifespanEnd
         Case M_Enums.LifespanEnding.OccursNTimes
            ' Zero or a negative count leaves miOccursTimes at 0 and sets the message, while
            ' meLifespanEnd still keeps OccursNTimes.
            If OccursTimes > 0 Then
               miOccursTimes = OccursTimes
            Else
               mtErrorMsg = "The Occurs N Times value must be more than zero"
            End If
         Case M_Enums.LifespanEnding.StopDate
            ' Nothing for a Date is its default value, so an omitted StopDate argument reaches the
            ' error branch.
            If StopDate <> Nothing Then
               Dim tStopDate As String = (New C_DateProperties).SortDateString(StopDate)
               ' The two sort strings are compared as text, so a stop equal to the start is
               ' accepted; a rejected stop date leaves mtStopDate empty.
               If tStopDate >= mtStartDate Then
                  mtStopDate = tStopDate
               Else
                  mtErrorMsg = "The Stop Date is before the Start Date"
               End If
            Else
               mtErrorMsg = "A Stop Date is required"
            End If
         Case M_Enums.LifespanEnding.NoEndDate
            '
            '  Leave code for this case so all options are listed.
            '
      End Select
      '
   End Sub

   Public Function Clone() As C_Lifespan
      ' Every field is an enum, an integer or a string, so the shallow copy shares no mutable
      ' state with the original.
      Return DirectCast(Me.MemberwiseClone(), C_Lifespan)
   End Function

   Public ReadOnly Property AnError() As Boolean
      Get
         Return (Me.mtErrorMsg.Length > 0)
      End Get
   End Property

   Public ReadOnly Property ErrorMsg() As String
      Get
         Return Me.mtErrorMsg
      End Get
   End Property

   <System.Xml.Serialization.XmlElement("LSE")>
   Public Property LifespanEnd() As M_Enums.LifespanEnding
      Get
         Return Me.meLifespanEnd
      End Get
      Set(ByVal value As M_Enums.LifespanEnding)
         Me.meLifespanEnd = value
      End Set
   End Property

   <System.Xml.Serialization.XmlElement("OT")>
   Public Property OccursTimes() As Int32
      Get
         Return Me.miOccursTimes
      End Get
      Set(ByVal value As Int32)
         Me.miOccursTimes = value
      End Set
   End Property

   <System.Xml.Serialization.XmlIgnore()>
   Public Property StartDate() As Date
      Get
         Dim tDate As New C_DateMethods
         ' Reads the first four characters as the year, the next two as the month and the rest as
         ' the day, so the stored string must keep that layout.
         Return tDate.BuildDate(Me.mtStartDate.Substring(4, 2), _
                                Me.mtStartDate.Substring(6), _
                                Me.mtStartDate.Substring(0, 4))
      End Get
      Set(ByVal value As Date)
         Dim tDate As New C_DateProperties
         Me.mtStartDate = tDate.SortDateString(value)
      End Set
   End Property

   <System.Xml.Serialization.XmlElement("Start")>
   Public Property StartDateSortString() As String
      Get
         Return Me.mtStartDate
      End Get
      Set(ByVal value As String)
         Me.mtStartDate = value
      End Set
   End Property

   <System.Xml.Serialization.XmlIgnore()>
   Public Property StopDate() As Date
      Get
         Dim tDate As New C_DateMethods
         Return tDate.BuildDate(Me.mtStopDate.Substring(4, 2), _
                                Me.mtStopDate.Substring(6), _
                                Me.mtStopDate.Substring(0, 4))
      End Get
      Set(ByVal value As Date)
         Dim tDate As New C_DateProperties
         Me.mtStopDate = tDate.SortDateString(value)
      End Set
   End Property

   <System.Xml.Serialization.XmlElement("Stop")>
   Public Property StopDateSortString() As String
      Get
         Return Me.mtStopDate
      End Get
      Set(ByVal value As String)
         Me.mtStopDate = value
      End Set
   End Property

End Class
