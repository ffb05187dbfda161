' Compresses the loose files of a data-set folder into a backup folder, one gzip file each. The
' constructor does all the work. It passes to CompressFile every .xml file that
' C_Check_For_Data_Set_File does not flag, then the IncComp_ini.txt settings file. Failures are
' caught rather than thrown, so callers read AnError and ErrorMsg afterwards.
Imports System.IO
Imports System.IO.Compression

Public Class C_Backup_Data_Set

    Private mtBackupFolder As String = String.Empty
    Private mtErrorMsg As String = String.Empty
    Private mtFolderToBackup As String = String.Empty

    Public Sub New(ByVal FolderToBackUp As String, ByVal BackupFolder As String, Optional ByVal ExcludeInfo As Boolean = False)

        mtFolderToBackup = FolderToBackUp
        mtBackupFolder = BackupFolder

        Dim CheckForDataSetFile As New C_Check_For_Data_Set_File
        Dim DataSetFolder As New DirectoryInfo(FolderToBackUp)

        Try
            ' An exception ends the .xml pass at the failing file, but the settings file below is
            ' still tried. If both passes fail, only the later message is kept.
            For Each TheFile As FileInfo In DataSetFolder.GetFiles("*.xml")
                If Not CheckForDataSetFile.IsDataSetFile(TheFile.Name) Then
                    CompressFile(TheFile, ExcludeInfo)
                End If
            Next
        Catch ex As Exception
            mtErrorMsg = ex.Message
        End Try

        Try
            For Each TheFile As FileInfo In DataSetFolder.GetFiles("IncComp_ini.txt")
                CompressFile(TheFile)
            Next
        Catch ex As Exception
            mtErrorMsg = ex.Message
        End Try

    End Sub

    Public ReadOnly Property AnError() As Boolean
        Get
            Return mtErrorMsg.Length > 0
        End Get
    End Property

    Public ReadOnly Property ErrorMsg() As String
        Get
            Return mtErrorMsg
        End Get
    End Property

    Private Sub CompressFile(ByVal fileToCompress As FileInfo, Optional ByVal ExcludeInfo As Boolean = False)

        Dim zippedFileName As String = String.Empty

        ' The source is opened before the hidden check, so a hidden file is opened and closed but
        ' produces no output.
        Using originalFileStream As FileStream = fileToCompress.OpenRead

            ' Only zip the file if it's not hidden 
            ' i.e. Don't zip temporary Desktop.ini files created by Windows 
            If ((File.GetAttributes(fileToCompress.FullName) And FileAttributes.Hidden) <> FileAttributes.Hidden) Then
                ' Create the compressed file. 
                zippedFileName = fileToCompress.Name
                ' The .gz suffix goes after the full name, so bills.xml is written as
                ' bills.xml.gz. File.Create overwrites any earlier backup of that name.
                Using compressedFileStream As FileStream = File.Create(mtBackupFolder & "\" & _
                        zippedFileName & ".gz")
                    Using compressionStream As New GZipStream(compressedFileStream, _
                                                               CompressionMode.Compress)
                        ' Copy the source file into the compression stream.
                        originalFileStream.CopyTo(compressionStream)

                    End Using
                End Using
            End If
        End Using

    End Sub

End Class
