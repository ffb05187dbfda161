''' <summary>
''' Asks whether to back up the open budget space first: Yes, No or Cancel. The caller sets the
''' message and reads chkDoNotShow.
''' </summary>
Public Class F_BackupReminder

End Class
