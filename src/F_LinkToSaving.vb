''' <summary>
''' Loads the unlinked special focuses and unlinked savings into two combo boxes, disabling any list
''' that comes up empty, and closes with OK only when the OK button was used. The special-focus list
''' is filled first, so its fallback of checking the saving option happens before the saving list is
''' checked for items.
''' </summary>
Public Class F_LinkToSaving
    ''' <summary>
    ''' Set only by btnOK; FormClosing turns it into the DialogResult, so Escape or the window close
    ''' give Cancel.
    ''' </summary>
    Private mbOKClicked As Boolean = False

    Private Sub F_LinkToLedger_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbOKClicked = True Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub F_LinkToLedger_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub F_LinkToLedger_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        cmbSpecialFocus.DisplayMember = "DisplayText"
        cmbSaving.DisplayMember = "DisplayText"

        'SpecialFocuses
        Dim tSpecialFocuses As New C_Special_Focuses(gtApp_Special_Focus_Path)
        For Each mySpecialFocus As C_Special_Focus In tSpecialFocuses.UnlinkedItems
            M_Common.AddComboboxItem(cmbSpecialFocus, mySpecialFocus.GetNameWithStatus, mySpecialFocus.Key)
        Next
        tSpecialFocuses = Nothing
        If cmbSpecialFocus.Items.Count <= 0 Then
            cmbSpecialFocus.Enabled = False
            ' With no special focus to choose, the saving option is preselected; if savings are
            ' also empty, it stays checked but is disabled below.
            rdoSaving.Checked = True
            rdoSpecialFocus.Enabled = False
        Else
            cmbSpecialFocus.SelectedIndex = 0
        End If

        'Saving
        Dim tSaving As New C_Savings(gtApp_Savings_Path)
        For Each mySaving As C_Saving In tSaving.UnlinkedItems
            M_Common.AddComboboxItem(cmbSaving, mySaving.GetNameWithStatus, mySaving.Key)
        Next
        tSaving = Nothing
        If cmbSaving.Items.Count <= 0 Then
            cmbSaving.Enabled = False
            rdoSaving.Enabled = False
        Else
            cmbSaving.SelectedIndex = 0
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        mbOKClicked = True
        Me.Close()
    End Sub

End Class
