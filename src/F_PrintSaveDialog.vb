''' <summary>
''' Asks for the heading of a printout and whether it is centered. OK keeps the edited Heading;
''' chkCenter starts from the stored print setting.
''' </summary>
Public Class F_PrintSaveDialog

    Private Sub F_PrintSaveDialog_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        chkCenter.Checked = LocalINIValues.PrintCenterHeading
    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Public Property Heading() As String
        Get
            Return txtHeading.Text
        End Get
        Set(ByVal Value As String)
            txtHeading.Text = Value
        End Set
    End Property

End Class
