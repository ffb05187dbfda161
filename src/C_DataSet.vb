''' <summary>
''' One budget space: its name, the folder that holds its files, its checking account, the folder
''' of its last backup, and the column map of its checking account's downloaded transaction file.
''' </summary>
Public Class C_DataSet

    ''' <summary>
    ''' The map flag is independent of the column fields, and nothing in this class keeps the two in
    ''' step.
    ''' </summary>
    Private mbHasMap As Boolean = False
    ''' <summary>
    ''' Like the other map fields, this column number is held as a Decimal that starts at zero, so a
    ''' caller wanting an integer index must convert it.
    ''' </summary>
    Private mcCategoryColumn As Decimal = 0D
    Private mcCheckNumberColumn As Decimal = 0D
    Private mcCreditColumn As Decimal = 0D
    Private mcDateColumn As Decimal = 0D
    Private mcDebitColumn As Decimal = 0D
    Private mcDescriptionColumn As Decimal = 0D
    ''' <summary>
    ''' Has the same Decimal type and zero default as the column numbers.
    ''' </summary>
    Private mcFirstRowOfData As Decimal = 0D
    Private mcStatusColumn As Decimal = 0D
    ''' <summary>
    ''' Empty until a backup folder is set.
    ''' </summary>
    Private mtBackupPath As String = String.Empty
    Private mtCheckingAccount As String = String.Empty
    ''' <summary>
    ''' C_DataSets.Add, when called with UniqueKey True, replaces a key already in use. The
    ''' C_DataSets comment names key "1" as the Primary budget space.
    ''' </summary>
    Private mtKey As String = String.Empty
    ''' <summary>
    ''' C_DataSets.DupName compares names in lower case, and so does ItemsByLetter, so two names
    ''' that differ only in case count as duplicates.
    ''' </summary>
    Private mtName As String = String.Empty
    ''' <summary>
    ''' C_DataSets.ADataSetPath trims trailing slashes from this value and compares it in lower
    ''' case. It matches the folder itself and any folder below it, and an empty Path matches
    ''' nothing.
    ''' </summary>
    Private mtPath As String = String.Empty

    Public Sub New()
        Dim oKey As New C_Key
        ' XmlSerializer runs this constructor on load, and the stored key then overwrites the
        ' fresh one through the Key setter.
        mtKey = oKey.Key
    End Sub

    Public Property BackupPath() As String
        Get
            Return mtBackupPath
        End Get
        Set(ByVal value As String)
            mtBackupPath = value
        End Set
    End Property

    Public Property CategoryColumn() As Decimal
        Get
            Return mcCategoryColumn
        End Get
        Set(ByVal value As Decimal)
            mcCategoryColumn = value
        End Set
    End Property

    Public Property CheckingAccount() As String
        Get
            Return mtCheckingAccount
        End Get
        Set(ByVal value As String)
            mtCheckingAccount = value
        End Set
    End Property

    Public Property CheckNumberColumn() As Decimal
        Get
            Return mcCheckNumberColumn
        End Get
        Set(ByVal value As Decimal)
            mcCheckNumberColumn = value
        End Set
    End Property

    Public Property CreditColumn() As Decimal
        Get
            Return mcCreditColumn
        End Get
        Set(ByVal value As Decimal)
            mcCreditColumn = value
        End Set
    End Property

    Public Property DateColumn() As Decimal
        Get
            Return mcDateColumn
        End Get
        Set(ByVal value As Decimal)
            mcDateColumn = value
        End Set
    End Property

    Public Property DebitColumn() As Decimal
        Get
            Return mcDebitColumn
        End Get
        Set(ByVal value As Decimal)
            mcDebitColumn = value
        End Set
    End Property

    Public Property DescriptionColumn() As Decimal
        Get
            Return mcDescriptionColumn
        End Get
        Set(ByVal value As Decimal)
            mcDescriptionColumn = value
        End Set
    End Property

    Public Property FirstRowOfData() As Decimal
        Get
            Return mcFirstRowOfData
        End Get
        Set(ByVal value As Decimal)
            mcFirstRowOfData = value
        End Set
    End Property

    ''' <summary>
    ''' A plain flag; setting it does not check that any column has been filled in.
    ''' </summary>
    Public Property HasMap() As Boolean
        Get
            Return mbHasMap
        End Get
        Set(ByVal value As Boolean)
            mbHasMap = value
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

    Public Property Name() As String
        Get
            Return mtName
        End Get
        Set(ByVal value As String)
            mtName = value
        End Set
    End Property

    Public Property Path() As String
        Get
            Return mtPath
        End Get
        Set(ByVal value As String)
            ' Stored as given, with no check that the folder exists and no trimming of trailing
            ' slashes.
            mtPath = value
        End Set
    End Property

    Public Property StatusColumn() As Decimal
        Get
            Return mcStatusColumn
        End Get
        Set(ByVal value As Decimal)
            mcStatusColumn = value
        End Set
    End Property

End Class
