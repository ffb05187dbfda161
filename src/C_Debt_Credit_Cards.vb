''' <summary>
''' The debts listed in the debt snowball, in the order the user put them, loaded from and saved to
''' an XML file (gtApp_CC_Path of the open budget space).
''' </summary>
Public Class C_Debt_Credit_Cards

    Private moDebts As New List(Of C_Debt_Credit_Card)
    Private mtCollectionPath As String = String.Empty
    Private mbLoadFailed As Boolean = False

    Public Sub New(ByVal CollectionPath As String)
        mtCollectionPath = CollectionPath

        If IO.File.Exists(CollectionPath) Then
            Dim oRead As New System.IO.StreamReader(CollectionPath)
            Dim xmsSer As New System.Xml.Serialization.XmlSerializer(moDebts.GetType)

            ' A file that cannot be read as a debt list leaves the collection empty.
            Try
                moDebts = CType(xmsSer.Deserialize(oRead), List(Of C_Debt_Credit_Card))
            Catch ex As Exception
                mbLoadFailed = True

            End Try

            oRead.Close()
            oRead.Dispose()
        End If
    End Sub

    Public Sub Add(ByVal NewItem As C_Debt_Credit_Card)
        moDebts.Add(NewItem)
    End Sub

    Public Sub ClearCollection()
        moDebts.Clear()
    End Sub

    Public Sub Save()

        If mbLoadFailed Then Exit Sub
        IO.File.Delete(mtCollectionPath)

        ' An empty collection leaves no file, so the next load starts empty.
        If moDebts.Count > 0 Then
            Dim oWrite As New System.IO.StreamWriter(mtCollectionPath)
            Dim xmsSer As New System.Xml.Serialization.XmlSerializer(moDebts.GetType())

            xmsSer.Serialize(oWrite, moDebts)
            oWrite.Close()
            oWrite.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' The checked debts, in list order.
    ''' </summary>
    Public ReadOnly Property CheckedItems() As List(Of C_Debt_Credit_Card)
        Get
            Return moDebts.FindAll(Function(x As C_Debt_Credit_Card) x.Checked)
        End Get
    End Property

    Public ReadOnly Property Items() As List(Of C_Debt_Credit_Card)
        Get
            Return moDebts
        End Get
    End Property

End Class
