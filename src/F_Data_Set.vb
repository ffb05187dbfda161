Public Class F_Data_Set
#Region "Private Declarations"
    ''' <summary>
    ''' Mode must be set before the form is shown, because Load reads it only once to set the title
    ''' and the Browse button.
    ''' </summary>
    Private meMode As M_Enums.EventMode = M_Enums.EventMode.NewEvent
    Private mtOrigName As String = String.Empty         ' Used to check for duplicate names
#End Region
#Region "Form-Level Events"
    ' Something was pressed
    Private Sub F_DataSet_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' KeyPreview lets the form see Escape first, and suppressing it keeps the key from
            ' reaching the focused control.
            e.SuppressKeyPress = True
            DialogResult = Windows.Forms.DialogResult.Cancel
            Close()
        End If
    End Sub

    ' This form is loading
    Private Sub F_DataSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If mode is edit, we can't browse for a folder.
        Select Case meMode
            Case M_Enums.EventMode.NewEvent
                Me.Text = "New " & Me.Text
            Case M_Enums.EventMode.EditEvent
                Me.Text = "Edit " & Me.Text
                Me.btnBrowse.Enabled = False
                ' The name given to the control before showing is kept here, so an unchanged name
                ' in edit mode skips the duplicate check.
                Me.mtOrigName = Me.txtName.Text
        End Select
    End Sub
#End Region
#Region "Control-Level Events"
    ' Browse for a folder for the data set
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        Dim lbSuccess As Boolean = True                     ' Feed a successful return
        Dim loSelectPath As New C_Folders_And_Files         ' Allows user to browse for a path
        Dim lsWorkingPath As String = String.Empty          ' Holds working path to check

        ' Browse for a path
        lbSuccess = loSelectPath.BrowseForFolder(String.Empty, "the new budget space", lsWorkingPath, True, False)

        ' Did we get the return we wanted?
        If lbSuccess Then

            ' Get path of the application
            If System.IO.Directory.Exists(lsWorkingPath) = True Then
                ' The folder box is read-only, so this browse result is the only way a folder gets
                ' filled in.
                Me.txtFolder.Text = lsWorkingPath
            Else
                M_Common.DisplayError("The selected path does not exist", "Error", False)
            End If
        End If

        ' Force a predictable reaction
        Me.txtFolder.Focus()

    End Sub

    ' OK is pressed
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Null?
        Me.txtName.Text = Me.txtName.Text.Trim()
        ' The checking account is trimmed but may be left empty, since only the name is required.
        Me.txtCheckingAccount.Text = Me.txtCheckingAccount.Text.Trim()

        ' Name present?
        If Me.txtName.Text.Length <= 0 Then
            M_Common.DisplayError("A name is required", "Error", False)
            Me.txtName.Focus()
            Return

            ' Check for duplicate name
        ElseIf meMode = M_Enums.EventMode.NewEvent OrElse (meMode = M_Enums.EventMode.EditEvent AndAlso Me.txtName.Text <> Me.mtOrigName) Then
            Dim loDataSets As New C_DataSets(M_Common.gtApp_Data_Set_Path)

            If loDataSets.DupName(Me.txtName.Text) Then
                M_Common.DisplayError("The name is already in use", "Error", False)
                Me.txtName.Focus()
                Return
            End If
        End If

        ' Make sure that folder is not null
        If Me.meMode = M_Enums.EventMode.NewEvent Then

            ' Folder checks run only for a new workspace, because edit mode cannot change the
            ' folder.
            If Me.txtFolder.TextLength <= 0 Then
                M_Common.DisplayError("A folder is required", "Error", False)
                Me.txtFolder.Focus()
                Return

                ' Make sure that folder exists
            ElseIf System.IO.Directory.Exists(Me.txtFolder.Text) = False Then
                M_Common.DisplayError("The selected folder does not exist", "Error", False)
                Me.txtFolder.Focus()
                Return

                ' Make sure that folder is empty
            Else
                ' Files in subfolders also count, while a folder holding only empty subfolders
                ' passes as empty.
                Dim loDir As New System.IO.DirectoryInfo(Me.txtFolder.Text)

                ' Does folder contain any files?
                If loDir.GetFiles("*.*", System.IO.SearchOption.AllDirectories).Count > 0 Then
                    M_Common.DisplayError("The selected folder is not empty", "Error", False)
                    Me.txtFolder.Focus()
                    Return
                End If
            End If
        End If

        ' Check validity of start date
        Dim loDateMethods As New C_DateMethods

        ' Start date validity
        If Me.chkStaticProjection.Checked AndAlso loDateMethods(dtpStart.Value) < loDateMethods(Now()) Then
            ' A past start date is only a warning, so the dialog closes with OK unless the user
            ' declines.
            If Not M_Common.UserIsSerious(Me, "The advance plan start date is before today", "Budget Space", True, False) Then
                Me.dtpStart.Focus()
                Return
            End If
        End If

        ' If we're at this point, it's OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
#End Region
#Region "Textbox Events"

    ' Make all text selected when an textbox gets focus
    Private Sub TextboxGotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.GotFocus, txtCheckingAccount.GotFocus
        CType(sender, TextBox).SelectAll()
    End Sub
#End Region
#Region "Properties"
    ' Mode
    Public Property Mode() As M_Enums.EventMode
        Get
            Return Me.meMode
        End Get
        Set(ByVal eNewMode As M_Enums.EventMode)
            Me.meMode = eNewMode
        End Set
    End Property
#End Region
End Class
