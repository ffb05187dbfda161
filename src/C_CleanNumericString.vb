''' <summary>
''' Reduces a typed number to an optional leading minus, its digits and its first decimal point,
''' using the decimal-point character from M_Common. The constructor or CleanString runs the
''' cleaning. CleanedString, DecimalPlaces and OriginalDecimalPlaces then describe the last string
''' processed.
''' </summary>
Public Class C_CleanNumericString

    Private miDecimalPlaces As Integer = 0
    Private miOriginalDecimalPlaces As Integer = 0
    Private mtCleanedString As String = ""

    Public Sub New()

    End Sub

    Public Sub New(ByVal OriginalString As String, Optional ByVal OriginalDecimalPoint As String = "")

        CleaningProcess(OriginalString)

    End Sub

    Public Function CleanString(ByVal OriginalString As String, Optional ByVal RemoveMinus As Boolean = False) As String

        CleaningProcess(OriginalString)

        ' Removing the minus also changes CleanedString, but DecimalPlaces is unaffected.
        If RemoveMinus AndAlso mtCleanedString.StartsWith("-") Then
            mtCleanedString = mtCleanedString.Substring(1)
        End If

        Return mtCleanedString

    End Function

    Public ReadOnly Property CleanedString() As String
        Get
            Return mtCleanedString
        End Get
    End Property

    Public ReadOnly Property DecimalPlaces() As Integer
        Get
            Return miDecimalPlaces
        End Get
    End Property

    Public ReadOnly Property OriginalDecimalPlaces() As Integer
        Get
            Return miOriginalDecimalPlaces
        End Get
    End Property

    Private Sub CleaningProcess(ByVal OriginalString As String)

        ' Places are counted after the first point in the raw text, so separators and stray
        ' characters count too. For example, "-1,234.5.6" gives 3 here, while the cleaned
        ' "-1234.56" gives 2 below.
        Dim DecPointPos As Integer = OriginalString.IndexOf(M_Common.gtDecimalPoint)
        ' When no point is found the count is 0.
        If DecPointPos > -1 Then
            miOriginalDecimalPlaces = OriginalString.Length - DecPointPos - 1
        Else
            miOriginalDecimalPlaces = 0
        End If

        Dim StartPos As Integer = 0
        Dim tmpMinus As String = ""
        ' Only a minus in the first position survives. Any later minus is dropped like any other
        ' non-digit.
        If OriginalString.StartsWith("-") Then
            tmpMinus = "-"
            StartPos += 1
        End If
        Dim DecimalPointFound As Boolean = False
        Dim NewString As String = ""
        Dim tmpChar As String = ""
        For ParsePos As Integer = StartPos To OriginalString.Length - 1

            ' Characters are compared one at a time, so only a one-character decimal point can
            ' match.
            tmpChar = OriginalString.Substring(ParsePos, 1)

            Select Case tmpChar
                Case "0", "1", "2", "3", "4", "5", "6", "7", "8", "9"
                    NewString &= tmpChar
                Case M_Common.gtDecimalPoint
                    If Not DecimalPointFound Then
                        NewString &= M_Common.gtDecimalPoint
                        DecimalPointFound = True
                    End If

            End Select
        Next 'ParsePos
        mtCleanedString = tmpMinus & NewString

        DecPointPos = mtCleanedString.IndexOf(M_Common.gtDecimalPoint)
        If DecPointPos > -1 Then
            miDecimalPlaces = mtCleanedString.Length - DecPointPos - 1
        Else
            miDecimalPlaces = 0
        End If

    End Sub

End Class
