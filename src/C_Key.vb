''' <summary>
''' Makes the keys of saved items: a number built from the date and time of creation to the
''' millisecond (yyyyMMddHHmmssfff), never the same twice in one run. The collections give a
''' duplicate key as PreviousKey and call IncrementKey until the key is unused.
''' </summary>
Public Class C_Key

    ''' <summary>
    ''' The last key made in this run; a new key is always above it.
    ''' </summary>
    Private Shared mlLastKey As Long = 0
    Private Shared ReadOnly moLock As New Object
    Private mlKey As Long

    Public Sub New()
        Dim llKey As Long = Convert.ToInt64(Date.Now.ToString("yyyyMMddHHmmssfff", System.Globalization.CultureInfo.InvariantCulture))
        SyncLock moLock
            If llKey <= mlLastKey Then
                llKey = mlLastKey + 1
            End If
            mlLastKey = llKey
        End SyncLock
        mlKey = llKey
    End Sub

    ''' <summary>
    ''' Adds one to the key, e.g. "20260101120000000" becomes "20260101120000001".
    ''' </summary>
    Public Sub IncrementKey()
        mlKey += 1
    End Sub

    Public ReadOnly Property Key() As String
        Get
            Return mlKey.ToString(System.Globalization.CultureInfo.InvariantCulture)
        End Get
    End Property

    ''' <summary>
    ''' The key in use already; IncrementKey then counts on from it.
    ''' </summary>
    Public WriteOnly Property PreviousKey() As String
        Set(ByVal value As String)
            mlKey = Convert.ToInt64(value)
        End Set
    End Property

End Class
