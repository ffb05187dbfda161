''' <summary>
''' Answers date questions by turning each Date into a yyyyMMdd string, so that plain text
''' comparison follows date order, and then testing ranges on those strings. The overlap and
''' within-range properties each have a Date and a String overload. The Date overloads convert
''' through SortDateString, and both overloads feed the private RangesOverlap or DateInRange.
''' RangesOverlap also uses C_Date and C_DateMethods to test each range endpoint against the other
''' range, and reports inverted ranges in a message box. The remaining members wrap the runtime
''' month and weekday name functions and build ordinal suffixes.
''' </summary>
Public Class C_DateProperties

    ''' <summary>
    ''' These single digit texts are matched against the last character of the number's text in
    ''' OrdinalNumber.
    ''' </summary>
    Private Const strZERO As String = "0"
    Private Const strONE As String = "1"
    Private Const strTWO As String = "2"
    Private Const strTHREE As String = "3"

    ''' <summary>
    ''' Because the property is Default, an instance can be indexed directly with four dates. Each
    ''' date is converted first so that the overlap test compares text in date order.
    ''' </summary>
    Default ReadOnly Property DateRangesOverlap(RngOneStart As Date, _
                                                RngOneEnd As Date, _
                                                RngTwoStart As Date, _
                                                RngTwoEnd As Date) As Boolean
        Get
            Dim strRngOneStart As String = Me.SortDateString(RngOneStart)
            Dim strRngOneEnd As String = Me.SortDateString(RngOneEnd)
            Dim strRngTwoStart As String = Me.SortDateString(RngTwoStart)
            Dim strRngTwoEnd As String = Me.SortDateString(RngTwoEnd)
            Return RangesOverlap(strRngOneStart, strRngOneEnd, strRngTwoStart, strRngTwoEnd)
        End Get
    End Property

    ''' <summary>
    ''' The strings go straight to RangesOverlap, so callers must already supply the fixed-width
    ''' yyyyMMdd form that SortDateString builds, or text order will not match date order.
    ''' </summary>
    Default ReadOnly Property DateRangesOverlap(RngOneStart As String, _
                                                RngOneEnd As String, _
                                                RngTwoStart As String, _
                                                RngTwoEnd As String) As Boolean
        Get
            Return RangesOverlap(RngOneStart, RngOneEnd, RngTwoStart, RngTwoEnd)
        End Get
    End Property

    ''' <summary>
    ''' Both ends are inclusive, so a date equal to RngStart or RngEnd counts as within the range.
    ''' </summary>
    ReadOnly Property DateWithinRange(TheDate As Date, _
                                      RngStart As Date, _
                                      RngEnd As Date) As Boolean
        Get
            Dim strDate As String = Me.SortDateString(TheDate)
            Dim strRngStart As String = Me.SortDateString(RngStart)
            Dim strRngEnd As String = Me.SortDateString(RngEnd)
            Return DateInRange(strDate, strRngStart, strRngEnd)
        End Get
    End Property

    ReadOnly Property DateWithinRange(TheDate As String, _
                                      RngStart As String, _
                                      RngEnd As String) As Boolean
        Get
            Return DateInRange(TheDate, RngStart, RngEnd)
        End Get
    End Property


    ''' <summary>
    ''' A month number that the runtime MonthName rejects is caught and returned as an empty string
    ''' instead of an exception.
    ''' </summary>
    ReadOnly Property MonthName(MonthNbr As Integer) As String
        Get
            Try
                Return DateAndTime.MonthName(MonthNbr)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Get
    End Property

    ReadOnly Property MonthNameAbbrev(MonthNbr As Integer) As String
        Get
            Try
                Return DateAndTime.MonthName(MonthNbr, True)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Get
    End Property

    ''' <summary>
    ''' Returns twelve names rotated to begin at FirstMonth and wrapping after December, so a
    ''' FirstMonth of 10 gives October through December and then January through September. There is
    ''' no Try here, so a start value the runtime rejects raises to the caller.
    ''' </summary>
    ReadOnly Property MonthNames(Optional FirstMonth As Integer = 1) As String()
        Get
            Dim astrMonths(11) As String
            For iIdx As Integer = 0 To 11
                astrMonths(iIdx) = DateAndTime.MonthName(FirstMonth)
                FirstMonth += 1
                If FirstMonth > 12 Then
                    FirstMonth = 1
                End If
            Next
            Return astrMonths
        End Get
    End Property

    ReadOnly Property MonthNamesAbbrev(Optional FirstMonth As Integer = 1) As String()
        Get
            Dim astrMonths(11) As String
            For iIdx As Integer = 0 To 11
                astrMonths(iIdx) = DateAndTime.MonthName(FirstMonth, True)
                FirstMonth += 1
                If FirstMonth > 12 Then
                    FirstMonth = 1
                End If
            Next
            Return astrMonths
        End Get
    End Property

    ''' <summary>
    ''' Uses the same rotation as MonthNames but returns numbers and has no range check: a
    ''' FirstMonth of 4 yields 4 to 12 then 1 to 3, and a start of 0 yields 0 followed by 1 to 11.
    ''' </summary>
    ReadOnly Property MonthNumbers(Optional FirstMonth As Integer = 1) As Integer()
        Get
            Dim aIntMonths(11) As Integer
            For iIdx As Integer = 0 To 11
                aIntMonths(iIdx) = FirstMonth
                FirstMonth += 1
                If FirstMonth > 12 Then
                    FirstMonth = 1
                End If
            Next
            Return aIntMonths
        End Get
    End Property

    ''' <summary>
    ''' Picks the English suffix from the last digit, except that positive values ending in 11, 12
    ''' or 13 take th. For example, 21 gives 21st, 102 gives 102nd, 112 gives 112th and 0 gives 0th.
    ''' </summary>
    Public Function OrdinalNumber(Number As Integer) As String

        Dim strNbr As String = Number.ToString
        Dim strDesignation As String = "th"
        Select Case Number Mod 100
            Case 11, 12, 13  ' these all use "th"
            Case Else
                Select Case strNbr.Substring(strNbr.Length - 1, 1)
                    Case strONE ' 1
                        strDesignation = "st"
                    Case strTWO ' 2
                        strDesignation = "nd"
                    Case strTHREE ' 3
                        strDesignation = "rd"
                End Select
        End Select
        Return strNbr & strDesignation

    End Function

    ''' <summary>
    ''' Month and day are padded to two digits, so month 3 and day 7 become 03 and 07 and the
    ''' strings sort in date order; this holds only while the year has four digits.
    ''' </summary>
    ReadOnly Property SortDateString(InDate As Date) As String
        Get
            'used for sorting so it will work for comparison purposes
            Dim sbReturn As New System.Text.StringBuilder
            sbReturn.Append(InDate.Year.ToString)
            sbReturn.Append(InDate.Month.ToString.PadLeft(2, "0"c))
            sbReturn.Append(InDate.Day.ToString.PadLeft(2, "0"c))
            Return sbReturn.ToString
        End Get
    End Property

    ''' <summary>
    ''' Day numbers follow the runtime WeekdayName, counted from its default first day of the week,
    ''' and values it rejects yield an empty string.
    ''' </summary>
    ReadOnly Property WeekdayName(WeekdayNbr As Integer) As String
        Get
            Try
                Return DateAndTime.WeekdayName(WeekdayNbr)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Get
    End Property

    ReadOnly Property WeekdayNameAbbrev(WeekdayNbr As Integer) As String
        Get
            Try
                Return DateAndTime.WeekdayName(WeekdayNbr, True)
            Catch ex As Exception
                Return String.Empty
            End Try
        End Get
    End Property

    ''' <summary>If date is in the specified range, function returns True, otherwise it returns False.</summary>
    ''' <param name="TestDate">(string, required) Date in question (must be in "yyyyMMdd" format with no separator)</param>
    ''' <param name="RngStart">(string, required) Start of the range (must be in "yyyyMMdd" format with no separator)</param>
    ''' <param name="RngEnd">(string, required) End of range (must be in "yyyyMMdd" format with no separator)</param>
    Private Function DateInRange(TestDate As String, _
                                RngStart As String, _
                                RngEnd As String) As Boolean

        ' Text comparison gives date order only when all three arguments share the fixed-width
        ' yyyyMMdd layout.
        If TestDate >= RngStart AndAlso TestDate <= RngEnd Then
            Return True
        Else
            Return False
        End If

    End Function

    Friend Sub DisplayError(ErrMsg As String, _
                          Optional ErrTitle As String = "Error")

        ' The cursor is reset first so that a busy cursor set by the caller does not stay over the
        ' modal error box.
        Windows.Forms.Cursor.Current = Cursors.Default
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)

    End Sub

    Private Function RangesOverlap(RngOneStart As String, _
                                   RngOneEnd As String, _
                                   RngTwoStart As String, _
                                   RngTwoEnd As String) As Boolean

        ' False is the result for inverted ranges, because the Exit Function calls below return
        ' whatever the function name holds.
        RangesOverlap = False

        'see if the start date for a range comes after the end date of that range
        If RngOneStart > RngOneEnd Then
            DisplayError("First range start date is after the end date", "Error")
            Exit Function
        End If
        If RngTwoStart > RngTwoEnd Then
            DisplayError("Second range start date is after the end date", "Error")
            Exit Function
        End If

        ' One C_Date object is reused, and its BaseDate is reset through BuildDate for each
        ' endpoint. Two ranges overlap exactly when one contains an endpoint of the other, so the
        ' four checks test just those endpoints. If range two lies inside range one, only the
        ' third check, on range two's start, succeeds.
        Dim pdcRngOneEnd As New C_Date(RngOneStart) ' start with the first range start date and test if it is within the second range.
        'Then switch to the first range end date, then the second range start date and finally the second range end date.
        Dim dtMethods As New C_DateMethods
        'Test start date of range one
        If pdcRngOneEnd.IsInDateRange(RngTwoStart, RngTwoEnd) Then
            Return True
        Else
            pdcRngOneEnd.BaseDate = dtMethods.BuildDate(RngOneEnd)
            'Test end date of range one
            If pdcRngOneEnd.IsInDateRange(RngTwoStart, RngTwoEnd) Then
                Return True
            Else
                pdcRngOneEnd.BaseDate = dtMethods.BuildDate(RngTwoStart)
                'Test start date of range two
                If pdcRngOneEnd.IsInDateRange(RngOneStart, RngOneEnd) Then
                    Return True
                Else ' Test end date of range two
                    pdcRngOneEnd.BaseDate = dtMethods.BuildDate(RngTwoEnd)
                    If pdcRngOneEnd.IsInDateRange(RngOneStart, RngOneEnd) Then
                        Return True
                    End If
                End If
            End If
        End If

    End Function

End Class
