''' <summary>
''' Lets the user pick comma-delimited or tab-delimited export from two links, closing the form on
''' either choice, and callers read ExportType after it closes.
''' </summary>
Public Class F_Export_Type
    ''' <summary>
    ''' Starts as CancelExport, so closing with Escape or the window button leaves that value for
    ''' ExportType to report.
    ''' </summary>
    Private meType As M_Enums.SpreadsheetType = M_Enums.SpreadsheetType.CancelExport

    Private Sub F_Export_Type_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub lnkComma_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkComma.LinkClicked
        meType = M_Enums.SpreadsheetType.CommaDelimited
        Me.Close()
    End Sub

    Private Sub lnkTab_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTab.LinkClicked
        meType = M_Enums.SpreadsheetType.TabDelimited
        Me.Close()
    End Sub

    Public ReadOnly Property ExportType() As M_Enums.SpreadsheetType
        Get
            ExportType = meType
        End Get
    End Property
End Class
