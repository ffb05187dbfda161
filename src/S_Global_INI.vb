' Keeps application settings as public fields and saves them to a text file at gtApp_DS_Key_Path,
' one key=value line per setting. ReadDSKey first puts in defaults, writes a file from those
' defaults if none exists, then reads the file line by line and replaces each default whose key it
' finds. WriteDSKey replaces the whole file, writing every field in a fixed order through wir. The
' short key constants connect the two directions, so a field keeps its default when its key is
' absent or spelled differently.
Imports System.IO
Public Structure S_Global_INI
    Const strBS As String = "\"
    ''' <summary>
    ''' The key ends at the first equals sign, so a value may itself contain equals signs.
    ''' </summary>
    Const strEQ As String = "="

    'Initialize any values giving them defaults
    'Add to the constants
    'Add the default values to the WriteDSKey code
    'Add to the ReadDSKey Select
    'Add code to ReadDSKey Select
    Public AutoCheckForUpdates As Boolean
    Public ShowSplashScreen As Boolean
    ''' <summary>
    ''' Saved with ToShortDateString, so the time of day is dropped, and read back with CDate, which
    ''' parses by the current culture.
    ''' </summary>
    Public LastCheckForUpdate As Date
    Public LastRunDate As Date

    Public ShowPasswords As Boolean
    Public CurrentDataSetKey As String
    Public FirstTimeAppHasBeenRun As Boolean
    Public ShowOpenDataSetAtStartup As Boolean
    Public BackUpContacts As Boolean
    Public HideFavoriteContacts As Boolean

    ''' <summary>
    ''' These four hold -1 after ReadDSKey unless the file supplies a value.
    ''' </summary>
    Public DSetHeight As Integer
    Public DSetLeft As Integer
    Public DSetTop As Integer
    Public DSetWidth As Integer
    ''' <summary>
    ''' Saved as the underlying integer of the enum.
    ''' </summary>
    Public DSetWindowState As FormWindowState

    ''' <summary>
    ''' The text before the equals sign in the file; changing one makes values already saved under
    ''' the old key be ignored.
    ''' </summary>
    Const strKey_AutoCheckForUpdates As String = "AutoChUp"
    Const strKey_ShowSplashScreen As String = "ShowSpSc"
    Const strKey_LastCheckForUpdate As String = "LstUpdCk"
    Const strKey_LastRunDate As String = "LstRunDt"

    Const strKey_ShowPasswords As String = "ShwPswds"
    Const strKey_CurrentDataSetKey As String = "CurDSKey"
    Const strKey_FirstTimeAppHasBeenRun As String = "AppHBRun"
    Const strKey_ShowOpenDataSetAtStartup As String = "ShwDaSet"
    Const strKey_BackUpContacts As String = "BkUpCnts"
    Const strKey_HideFavoriteContacts As String = "HideFavs"

    Const strKey_DSetHeight As String = "DStHight"
    Const strKey_DSetLeft As String = "DaStLeft"
    Const strKey_DSetTop As String = "DaSetTop"
    Const strKey_DSetWidth As String = "DStWidth"
    Const strKey_DSetWindowState As String = "DStWinSt"

#Region " Write DS Key "

    Public Sub WriteDSKey()
        ' CreateText empties any existing file before the lines below are written.
        Dim SR As StreamWriter = File.CreateText(gtApp_DS_Key_Path)
        'verify the byte settings are OK
        If wir(SR, strKey_AutoCheckForUpdates, AutoCheckForUpdates.ToString) AndAlso _
            wir(SR, strKey_ShowSplashScreen, ShowSplashScreen.ToString) AndAlso _
            wir(SR, strKey_LastCheckForUpdate, LastCheckForUpdate.ToShortDateString) AndAlso _
            wir(SR, strKey_LastRunDate, LastRunDate.ToShortDateString) AndAlso _
            wir(SR, strKey_ShowPasswords, ShowPasswords.ToString) AndAlso _
            wir(SR, strKey_CurrentDataSetKey, CurrentDataSetKey) AndAlso _
            wir(SR, strKey_FirstTimeAppHasBeenRun, FirstTimeAppHasBeenRun.ToString) AndAlso _
            wir(SR, strKey_ShowOpenDataSetAtStartup, ShowOpenDataSetAtStartup.ToString) AndAlso _
            wir(SR, strKey_BackUpContacts, BackUpContacts.ToString) AndAlso _
            wir(SR, strKey_HideFavoriteContacts, HideFavoriteContacts.ToString) AndAlso _
            wir(SR, strKey_DSetHeight, DSetHeight.ToString) AndAlso _
            wir(SR, strKey_DSetLeft, DSetLeft.ToString) AndAlso _
            wir(SR, strKey_DSetTop, DSetTop.ToString) AndAlso _
            wir(SR, strKey_DSetWidth, DSetWidth.ToString) AndAlso _
            wir(SR, strKey_DSetWindowState, CInt(DSetWindowState).ToString) _
            Then
            SR.Close()
        End If
    End Sub
    ''' <summary>
    ''' Turns any exception from WriteLine into a False result, which ends the AndAlso chain in
    ''' WriteDSKey.
    ''' </summary>
    Private Function wir(ByVal SR As StreamWriter, ByVal INI_Key As String, ByVal INI_Value As String) As Boolean
#Disable Warning IDE0059 ' Unnecessary assignment of a value
        Try
            SR.WriteLine(INI_Key & strEQ & INI_Value)
            Return True
        Catch ex As Exception
            Return False
        End Try
#Enable Warning IDE0059 ' Unnecessary assignment of a value
    End Function

#End Region

#Region " Read DS Key "

    Public Sub ReadDSKey()

        'Set the defaults
        AutoCheckForUpdates = True
        ShowSplashScreen = True
        LastCheckForUpdate = Now
        LastRunDate = Now

        ShowPasswords = True
        CurrentDataSetKey = "1"
        FirstTimeAppHasBeenRun = True
        ShowOpenDataSetAtStartup = True
        BackUpContacts = True
        HideFavoriteContacts = False
        DSetHeight = -1
        DSetLeft = -1
        DSetTop = -1
        DSetWidth = -1
        DSetWindowState = FormWindowState.Normal

        ' A first run creates the file from the defaults just set, so the OpenText below has a
        ' file to open.
        If Not File.Exists(gtApp_DS_Key_Path) Then
            WriteDSKey()
        End If

        Dim SR As StreamReader = File.OpenText(gtApp_DS_Key_Path)
        Dim sKeyValue(), ReadLine, ini As String


        ' Peek returns -1 at end of file.
        Do While SR.Peek <> -1
            ReadLine = SR.ReadLine
            ' With a limit of 2, "CurDSKey=a=b" splits into "CurDSKey" and "a=b". A line with no
            ' equals sign yields one element and matches no Case unless it is exactly a key.
            sKeyValue = ReadLine.Split(strEQ.ToCharArray, 2)
            ini = sKeyValue(0)

            Select Case ini

                ' Convert.ToBoolean accepts "True" or "False" in any letter case, which is what
                ' Boolean.ToString writes.
                Case strKey_AutoCheckForUpdates : AutoCheckForUpdates = BoolValue(sKeyValue(1))
                Case strKey_ShowSplashScreen : ShowSplashScreen = BoolValue(sKeyValue(1))
                Case strKey_LastCheckForUpdate : LastCheckForUpdate = CDate(sKeyValue(1))
                Case strKey_LastRunDate : LastRunDate = CDate(sKeyValue(1))

                Case strKey_ShowPasswords : ShowPasswords = BoolValue(sKeyValue(1))
                Case strKey_CurrentDataSetKey : CurrentDataSetKey = sKeyValue(1)
                Case strKey_FirstTimeAppHasBeenRun : FirstTimeAppHasBeenRun = BoolValue(sKeyValue(1))
                Case strKey_ShowOpenDataSetAtStartup : ShowOpenDataSetAtStartup = BoolValue(sKeyValue(1))
                Case strKey_BackUpContacts : BackUpContacts = BoolValue(sKeyValue(1))
                Case strKey_HideFavoriteContacts : HideFavoriteContacts = BoolValue(sKeyValue(1))

                Case strKey_DSetHeight : DSetHeight = Convert.ToInt32(sKeyValue(1))
                Case strKey_DSetLeft : DSetLeft = Convert.ToInt32(sKeyValue(1))
                Case strKey_DSetTop : DSetTop = Convert.ToInt32(sKeyValue(1))
                Case strKey_DSetWidth : DSetWidth = Convert.ToInt32(sKeyValue(1))
                ' The stored integer is cast back to the enum, for example "2" gives
                ' FormWindowState.Maximized.
                Case strKey_DSetWindowState : DSetWindowState = CType(CInt(sKeyValue(1)), FormWindowState)

            End Select
        Loop

        SR.Close()
    End Sub

    ''' <summary>
    ''' Throws FormatException for any text other than True or False, so a damaged value stops the
    ''' read loop.
    ''' </summary>
    Private Function BoolValue(ByRef ini As String) As Boolean
        Return Convert.ToBoolean(ini)
    End Function
    Private Function IntValue(ByRef ini As String) As Integer
        Return Convert.ToInt32(ini)
    End Function
#End Region
End Structure
