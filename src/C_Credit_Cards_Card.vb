''' <summary>
''' One plastic card of a credit card account. AccountNumber and SecurityCode are stored coded
''' (CodedText) and shown through PlainText.
''' </summary>
Public Class C_Credit_Cards_Card
    Private mtAccountNumber As String = String.Empty
    Private mtExpires As String = String.Empty
    Private mtKey As String = String.Empty
    Private mtMemberSince As String = String.Empty
    Private mtNameOnCard As String = String.Empty
    Private mtSecurityCode As String = String.Empty

    ''' <summary>
    ''' Each card starts with a fresh key. When the cards are read from XML, XmlSerializer builds
    ''' the object here and then sets Key from the file.
    ''' </summary>
    Public Sub New()
        Dim oKey As New C_Key
        mtKey = oKey.Key
    End Sub

    Public Property AccountNumber() As String
        Get
            Return mtAccountNumber
        End Get
        Set(ByVal value As String)
            mtAccountNumber = value
        End Set
    End Property
    ''' <summary>
    ''' The expiry is kept as free text and is not parsed as a date here. HasExpirationDate only
    ''' tests whether it holds any non-blank text.
    ''' </summary>
    Public Property Expires() As String
        Get
            Return mtExpires
        End Get
        Set(ByVal value As String)
            mtExpires = value
        End Set
    End Property
    ''' <summary>
    ''' Text of blanks only counts as no date; for example, "  " trims to length 0 and gives False.
    ''' </summary>
    Public ReadOnly Property HasExpirationDate() As Boolean
        Get
            Return mtExpires.Trim.Length > 0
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
    Public Property MemberSince() As String
        Get
            Return mtMemberSince
        End Get
        Set(ByVal value As String)
            mtMemberSince = value
        End Set
    End Property
    Public Property NameOnCard() As String
        Get
            Return mtNameOnCard
        End Get
        Set(ByVal value As String)
            mtNameOnCard = value
        End Set
    End Property
    Public Property SecurityCode() As String
        Get
            Return mtSecurityCode
        End Get
        Set(ByVal value As String)
            mtSecurityCode = value
        End Set
    End Property
End Class
