''' <summary>
''' Cycles through a fixed list of ten colors, wrapping back to the first after the last. The index
''' starts at -1, so NextColor, AdvanceColor or StartCurrentColor must run before CurrentColor has a
''' position to read. Reset returns to that starting state.
''' </summary>
Public Class C_ColorList

    Private miIndex As Integer = -1
    Private moColors As New List(Of Color)

    Public Sub New()

        With moColors
            .Add(Color.LightSeaGreen)
            .Add(Color.LightSteelBlue)
            .Add(Color.LightCoral)
            .Add(Color.Pink)
            .Add(Color.LightGray)
            .Add(Color.LightSalmon)
            .Add(Color.LightBlue)
            .Add(Color.Gray)
            .Add(Color.Coral)
            .Add(Color.Cyan)
        End With

    End Sub

    Public Sub AdvanceColor()
        'Get index
        miIndex += 1
        If miIndex > moColors.Count - 1 Then
            miIndex = 0
        End If
    End Sub

    Public Sub Reset()
        miIndex = -1
    End Sub

    ''' <summary>
    ''' The index is taken as given. CurrentColor reads that exact position, and NextColor moves on
    ''' from it, wrapping past 9 to 0.
    ''' </summary>
    Public Sub SetColorIndex(ByVal ColorIndex As Integer)
        'Get index
        miIndex = ColorIndex
    End Sub

    Public Sub StartCurrentColor()
        'Get index
        miIndex = 0
    End Sub

    Public ReadOnly Property CurrentColor() As Color
        Get
            Return moColors.Item(miIndex)
        End Get
    End Property

    Public ReadOnly Property CurrentColorIndex() As Integer
        Get
            Return miIndex
        End Get
    End Property

    Public ReadOnly Property NextColor() As Color
        Get
            'Get index
            miIndex += 1
            If miIndex > moColors.Count - 1 Then
                miIndex = 0
            End If
            Return moColors.Item(miIndex)
        End Get
    End Property

End Class
