''' <summary>
''' A future change of the amount of a bill, saving or income, in force over its LifeSpan. It
''' gets its own key from C_Key on construction.
''' </summary>
Public Class C_Amount_Change

    Private mcAmount As Decimal = 0D
    Private moLifeSpan As New C_Lifespan
    Private mtDescription As String = String.Empty
    Private mtKey As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property Amount() As Decimal
        Get
            Return mcAmount
        End Get
        Set(ByVal value As Decimal)
            mcAmount = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return mtDescription
        End Get
        Set(ByVal value As String)
            mtDescription = value
        End Set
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

End Class
