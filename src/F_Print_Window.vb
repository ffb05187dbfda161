Imports System.Drawing.Printing

''' <summary>
''' Shows the pages of a C_Print_Source and prints them on the printer the user picks.
''' </summary>
Public Class F_Print_Window

    Private moSource As C_Print_Source
    Private mtDocumentName As String = String.Empty
    Private WithEvents moDocument As New PrintDocument

    ''' <summary>
    ''' Previews Source in this window, shown modally over Owner.
    ''' </summary>
    Public Sub Go(ByVal Source As C_Print_Source, ByVal Owner As Form)
        moSource = Source
        moSource.ResetPages()
        moDocument.DocumentName = mtDocumentName
        Me.Text = mtDocumentName
        ppcPreview.Document = moDocument
        Me.ShowDialog(Owner)
    End Sub

    Private Sub moDocument_PrintPage(ByVal sender As Object, ByVal e As PrintPageEventArgs) Handles moDocument.PrintPage
        moSource.PrintPage(sender, e)
    End Sub

    ''' <summary>
    ''' Prints through a document of its own: the preview leaves its document set to draw previews.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim oDocument As New PrintDocument
        oDocument.DocumentName = mtDocumentName
        AddHandler oDocument.PrintPage, AddressOf moSource.PrintPage
        Dim oDialog As New PrintDialog
        oDialog.Document = oDocument
        oDialog.UseEXDialog = True
        If oDialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            moSource.ResetPages()
            oDocument.Print()
        End If
    End Sub

    Private Sub btnPrevious_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrevious.Click
        If ppcPreview.StartPage > 0 Then ppcPreview.StartPage -= 1
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ppcPreview.StartPage += 1
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub F_Print_Window_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Public Property DocumentName() As String
        Get
            Return mtDocumentName
        End Get
        Set(ByVal Value As String)
            mtDocumentName = Value
        End Set
    End Property

End Class
