''' <summary>
''' One contact, or one calculator link (Type CalculatorLink), kept in the contacts file.
''' AccountNumber and Password are stored coded (CodedText/PlainText in M_Common).
''' </summary>
Public Class C_Contact

    Private mtAccountNumber As String = String.Empty
    Private mtAddress As String = String.Empty
    Private mtContact As String = String.Empty
    Private mtEmail As String = String.Empty
    Private mbFavorite As Boolean = False
    Private mtKey As String = String.Empty
    Private mtLogonID As String = String.Empty
    Private mtName As String = String.Empty
    Private mtNotes As String = String.Empty
    Private mtPassword As String = String.Empty
    Private mtTelephone As String = String.Empty
    ''' <summary>
    ''' This field has no initializer, so a new contact starts with the ContactType member whose
    ''' value is zero. C_Contacts.Items sorts contacts and calculator links apart by comparing this
    ''' value with CalculatorLink.
    ''' </summary>
    Private meType As ContactType
    Private mtURL As String = String.Empty

    ''' <summary>
    ''' Each new contact gets a fresh key from C_Key. When the contacts file is loaded,
    ''' XmlSerializer calls this constructor first and then sets Key from the file, so a loaded
    ''' contact keeps its stored key.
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

    Public Property Address() As String
        Get
            Return mtAddress
        End Get
        Set(ByVal value As String)
            mtAddress = value
        End Set
    End Property

    Public Property Contact() As String
        Get
            Return mtContact
        End Get
        Set(ByVal value As String)
            mtContact = value
        End Set
    End Property

    Public Property Email() As String
        Get
            Return mtEmail
        End Get
        Set(ByVal value As String)
            mtEmail = value
        End Set
    End Property

    ''' <summary>
    ''' C_Contacts.ItemsFav and ItemsNonFav split the plain contacts on this flag.
    ''' </summary>
    Public Property Favorite() As Boolean
        Get
            Return mbFavorite
        End Get
        Set(ByVal value As Boolean)
            mbFavorite = value
        End Set
    End Property

    ''' <summary>
    ''' C_Contacts.Add may replace this key with the next unused one when it clashes, so callers
    ''' should read it back after adding.
    ''' </summary>
    Public Property Key() As String
        Get
            Return mtKey
        End Get
        Set(ByVal value As String)
            mtKey = value
        End Set
    End Property

    ''' <summary>
    ''' C_Contacts.ItemsByLoginID matches this value after lowering both sides, so "Bob" and "BOB"
    ''' count as the same ID.
    ''' </summary>
    Public Property LogonID() As String
        Get
            Return mtLogonID
        End Get
        Set(ByVal value As String)
            mtLogonID = value
        End Set
    End Property

    ''' <summary>
    ''' C_Contacts.Sort orders by this name, ignoring case. ItemsByLetter matches on its first
    ''' characters.
    ''' </summary>
    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    Public Property Notes() As String
        Get
            Return mtNotes
        End Get
        Set(ByVal value As String)
            mtNotes = value
        End Set
    End Property

    Public Property Password() As String
        Get
            Return mtPassword
        End Get
        Set(ByVal value As String)
            mtPassword = value
        End Set
    End Property

    Public Property Telephone() As String
        Get
            Return mtTelephone
        End Get
        Set(ByVal value As String)
            mtTelephone = value
        End Set
    End Property

    Public Property Type() As ContactType
        Get
            Return meType
        End Get
        Set(ByVal value As ContactType)
            meType = value
        End Set
    End Property

    Public Property URL() As String
        Get
            Return mtURL
        End Get
        Set(ByVal value As String)
            mtURL = value
        End Set
    End Property

End Class
