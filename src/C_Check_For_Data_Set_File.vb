''' <summary>
''' Flags files a backup skips: names containing data_sets or ds_key in any letter case. Names
''' containing contacts are also skipped unless contacts backup is on or SkipContactsFile is set.
''' </summary>
Public Class C_Check_For_Data_Set_File

    Public Function IsDataSetFile(ByVal Filename As String, Optional ByVal SkipContactsFile As Boolean = False) As Boolean
        Dim TF As Boolean = False
        Dim LName As String = Filename.ToLower
        If LName.Contains("data_sets") OrElse LName.Contains("ds_key") Then
            TF = True
        ElseIf Not SkipContactsFile AndAlso Not M_Common.GlobalINIValues.BackUpContacts AndAlso LName.Contains("contacts") Then
            TF = True
        End If

        Return TF

    End Function

End Class
