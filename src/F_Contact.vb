' Runs a dialog for creating, editing or viewing one stored contact, including contacts of the
' calculator-link type. Before showing the form, the caller sets Mode, ContactKey and
' CalculatorLink, because Load reads them. Load then turns display-only mode into edit mode,
' applies the saved password-masking setting and fills the fields from the contacts store. Every
' field edit sets mbDataChanged, which decides whether Save, OK and closing actually save or
' prompt. SavedOK checks the required fields, encodes the account number and password, and adds or
' replaces the record before saving the store.
Option Explicit On


Public Class F_Contact

#Region "Class-level declarations"

    ''' <summary>
    ''' Set through CalculatorLink. When true, Load in display mode shows the calculator-link
    ''' layout, and SavedOK requires a URL and saves the record as a calculator link.
    ''' </summary>
    Private mbCalculatorLink As Boolean = False
    ''' <summary>
    ''' Set by InfoChanged on any field edit. Cleared in Shown and after every successful save, so
    ''' it reflects only the user's own unsaved edits.
    ''' </summary>
    Private mbDataChanged As Boolean
    ''' <summary>
    ''' Set only when Load sees DisplayOnly. Escape then closes the form without assigning
    ''' DialogResult.Cancel.
    ''' </summary>
    Private mbInDisplayMode As Boolean = False
    ''' <summary>
    ''' Carries a decision from KeyDown to KeyPress, so that one consumed keystroke is also marked
    ''' handled there.
    ''' </summary>
    Private mbKeyHandled As Boolean
    ''' <summary>
    ''' Defaults to NewEvent. Load rewrites DisplayOnly to EditEvent, so later code sees only
    ''' NewEvent, EditEvent or AddCalculatorLink.
    ''' </summary>
    Private meMode As EventMode = EventMode.NewEvent
    ''' <summary>
    ''' Holds the key of the contact being edited. After an add, SavedOK stores the new record's key
    ''' here so the caller can read it back through ContactKey.
    ''' </summary>
    Private mtContactKey As String = String.Empty

#End Region

#Region "Events"

    Private Sub F_Contact_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Asks about unsaved edits whenever the form closes, including closes started by OK and
        ' Escape. Those paths clear mbDataChanged after a successful save, so the user is not
        ' asked a second time.
        Select Case KeepChangedData(Me, mbDataChanged, "")
            Case 0                      'save the changes
                If SavedOK() Then
                    DialogResult = Windows.Forms.DialogResult.OK
                Else
                    e.Cancel = True     'stop closing the form
                End If

            Case 2                      'return to the form
                txtName.Focus()
                e.Cancel = True         'stop closing the form

            Case 1
                'allow the form to close

        End Select

    End Sub

    Private Sub F_Contact_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        ' Any Ctrl combination returns here untouched.
        If e.Control = True Then Exit Sub   'ignore all CNTL_Alt key combinations which will pass to the underlying form

        Select Case e.KeyCode
            Case Keys.Escape
                ' Both branches swallow the Escape and close the form. Only the edit branch also
                ' sets DialogResult.Cancel. Unsaved edits are still caught by FormClosing.
                If mbInDisplayMode Then
                    mbKeyHandled = True         'don't let the keypress event handler see this keystroke
                    e.SuppressKeyPress = True
                    Me.Close()                  'we're just closing the view
                Else
                    mbKeyHandled = True         'don't let the keypress event handler see this keystroke
                    e.SuppressKeyPress = True
                    DialogResult = Windows.Forms.DialogResult.Cancel
                    Me.Close()                  'close form, don't save anything to db
                End If
        End Select

    End Sub

    Private Sub F_Contact_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' The flag is reset straight away so that only one keystroke is consumed.
        If mbKeyHandled Then
            e.Handled = True
            mbKeyHandled = False
        End If

    End Sub

    Private Sub F_Contact_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        ' The title prefix reflects the mode. In display mode, Save takes OK's place and the mode
        ' becomes EditEvent, so the record is loaded below and a later save replaces it instead of
        ' adding a new one.
        Select Case meMode
            Case EventMode.NewEvent
                Me.Text = "New " & Me.Text

            Case EventMode.EditEvent
                Me.Text = "Edit " & Me.Text

            Case EventMode.DisplayOnly
                btnSave.Visible = True
                btnSave.Left = btnOK.Left       'switch these two buttons' positions during displays
                btnOK.Visible = False
                mbInDisplayMode = True
                'if this is a calculator link contact...
                If mbCalculatorLink Then ConfigureCalculatorLink()
                meMode = EventMode.EditEvent    'put form into edit mode

            Case EventMode.AddCalculatorLink
                ConfigureCalculatorLink()
                Me.Text = "Add " & Me.Text

        End Select

        ' Masking is set before DisplayContact fills the two protected fields.
        If GlobalINIValues.ShowPasswords Then
            Call ShowPassword()
        Else
            Call HidePassword()
        End If

        ' Only edit mode, including the former display mode, loads an existing record. New and
        ' calculator-link additions start with blank fields.
        If meMode = EventMode.EditEvent Then DisplayContact()

    End Sub

    Private Sub F_Contact_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        ' Shown runs after Load. The text assignments in DisplayContact fire TextChanged and set
        ' the flag, so clearing it here means only later user edits count.
        mbDataChanged = False   'clear the data entry flag (Hide_Password can set it true)
        txtName.Focus()

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Saves but leaves the form open. With nothing changed, it only beeps.
        If mbDataChanged Then
            If SavedOK() Then txtName.Focus()
        Else
            Beep()
            txtName.Focus()
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' With edits, the form closes with OK only if the save succeeds; a failed save leaves it
        ' open. With no edits, it closes with Cancel.
        If mbDataChanged Then
            If SavedOK() Then
                DialogResult = Windows.Forms.DialogResult.OK
                Me.Close()
            End If
        Else
            DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' One handler covers every editable field and the Favorite checkbox, so any change marks the
    ''' form dirty.
    ''' </summary>
    Private Sub InfoChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged, _
                                                                                         txtNotes.TextChanged, _
                                                                                         txtPassword.TextChanged, _
                                                                                         txtLogonID.TextChanged, _
                                                                                         txtURL.TextChanged, _
                                                                                         txtContact.TextChanged, _
                                                                                         txtTelephone.TextChanged, _
                                                                                         txtEmail.TextChanged, _
                                                                                         txtAddress.TextChanged, _
                                                                                         txtAccountNumber.TextChanged, _
                                                                                         chkFavorite.CheckedChanged

        mbDataChanged = True

    End Sub

#Region "PictureBoxes"

    ''' <summary>
    ''' The account number and password handlers test Length without Trim, so whitespace-only values
    ''' are still copied. The other fields need non-blank text.
    ''' </summary>
    Private Sub picCopy_AccountNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_AccountNumber.Click

        If txtAccountNumber.Text.Length > 0 Then CopyToClipboard(txtAccountNumber.Text, "")

    End Sub

    Private Sub picCopy_Address_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Address.Click

        If txtAddress.Text.Trim.Length > 0 Then CopyToClipboard(txtAddress.Text, "")

    End Sub

    Private Sub picCopy_Contact_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Contact.Click

        If txtContact.Text.Trim.Length > 0 Then CopyToClipboard(txtContact.Text, "")

    End Sub

    Private Sub picCopy_Email_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Email.Click

        If txtEmail.Text.Trim.Length > 0 Then CopyToClipboard(txtEmail.Text, "")

    End Sub

    Private Sub picCopy_LogonID_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_LogonID.Click

        If txtLogonID.Text.Trim.Length > 0 Then CopyToClipboard(txtLogonID.Text, "")

    End Sub

    Private Sub picCopy_Name_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Name.Click

        If txtName.Text.Trim.Length > 0 Then CopyToClipboard(txtName.Text, "")

    End Sub

    Private Sub picCopy_Notes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Notes.Click

        If txtNotes.Text.Trim.Length > 0 Then CopyToClipboard(txtNotes.Text, "")

    End Sub

    Private Sub picCopy_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Password.Click

        If txtPassword.Text.Length > 0 Then CopyToClipboard(txtPassword.Text, "")

    End Sub

    Private Sub picCopy_Telephone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_Telephone.Click

        If txtTelephone.Text.Trim.Length > 0 Then CopyToClipboard(txtTelephone.Text, "")

    End Sub

    Private Sub picCopy_URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picCopy_URL.Click

        If txtURL.Text.Trim.Length > 0 Then CopyToClipboard(txtURL.Text, "")

    End Sub

    Private Sub picEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picEmail.Click

        OpenEmail()

    End Sub

    Private Sub picLink_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLink.Click

        OpenBrowser()

    End Sub

    ''' <summary>
    ''' Both eye icons call the same toggle, which masks or unmasks the account number and password
    ''' together.
    ''' </summary>
    Private Sub picPassword_AccountNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPassword_AccountNumber.Click

        Call TogglePasswordSetting()
        txtAccountNumber.Focus()

    End Sub

    Private Sub picPassword_Password_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPassword_Password.Click

        Call TogglePasswordSetting()
        txtPassword.Focus()

    End Sub

    Private Sub picPrintNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrintNotes.Click

        PrintNotes()

    End Sub

#End Region

    Private Sub TextboxGotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus, _
                                                                                             txtAccountNumber.GotFocus, _
                                                                                             txtLogonID.GotFocus, _
                                                                                             txtPassword.GotFocus, _
                                                                                             txtContact.GotFocus, _
                                                                                             txtTelephone.GotFocus, _
                                                                                             txtEmail.GotFocus, _
                                                                                             txtAddress.GotFocus, _
                                                                                             txtURL.GotFocus, _
                                                                                             txtNotes.GotFocus

        ' The cast relies on every event listed here coming from a TextBox.
        Dim lotxtBox As TextBox = CType(sender, TextBox)
        lotxtBox.SelectAll()

    End Sub

#End Region

#Region "Properties"

    ''' <summary>
    ''' Must be set before the form loads, since Load reads the flag.
    ''' </summary>
    Public WriteOnly Property CalculatorLink() As Boolean       'V10.4.5
        Set(value As Boolean)
            mbCalculatorLink = value
        End Set
    End Property

    ''' <summary>
    ''' Set by the caller to choose the record to edit. Read back after an add to get the key of the
    ''' new record.
    ''' </summary>
    Public Property ContactKey() As String
        Get
            Return mtContactKey
        End Get
        Set(ByVal value As String)
            mtContactKey = value
        End Set
    End Property

    ''' <summary>
    ''' Read only in Load, so it must be set before the form is shown.
    ''' </summary>
    Public WriteOnly Property Mode() As EventMode
        Set(ByVal value As EventMode)
            meMode = value
        End Set
    End Property

#End Region

#Region "Methods"

    ''' <summary>
    ''' Marks Name and URL in red as required, matching the checks in SavedOK. Hides Favorite
    ''' because calculator links are always saved with Favorite False. When adding, Load then
    ''' prefixes "Add " to the title set here.
    ''' </summary>
    Private Sub ConfigureCalculatorLink()               'V10.4.5
        Me.Text = "Calculator Link"
        Me.chkFavorite.Visible = False
        lblName.Text &= " *"
        lblName.ForeColor = Color.Red
        lblURL.Text &= " *"
        lblURL.ForeColor = Color.Red
    End Sub

    ''' <summary>
    ''' Reads the store at gtApp_Contacts_Path and fetches the record by mtContactKey. The account
    ''' number and password go through PlainText, the counterpart of the CodedText used in SavedOK.
    ''' </summary>
    Private Sub DisplayContact()

        With New C_Contacts(gtApp_Contacts_Path)
            Dim liCnt As C_Contact = .ItemByKey(Me.mtContactKey)

            txtName.Text = liCnt.Name
            txtAccountNumber.Text = PlainText(liCnt.AccountNumber)
            ' The same C_Restore_CRLF instance handles Address and then Notes, by assigning
            ' NewText before reading TBox again.
            Dim loCnt As New C_Restore_CRLF(liCnt.Address)
            txtAddress.Text = loCnt.TBox.Text
            txtContact.Text = liCnt.Contact
            txtEmail.Text = liCnt.Email
            txtTelephone.Text = liCnt.Telephone
            txtURL.Text = liCnt.URL
            txtLogonID.Text = liCnt.LogonID
            txtPassword.Text = PlainText(liCnt.Password)
            loCnt.NewText = liCnt.Notes
            txtNotes.Text = loCnt.TBox.Text
            chkFavorite.Checked = liCnt.Favorite
        End With

    End Sub

    Private Sub HidePassword()

        ' TogglePasswordSetting decides the current state by testing txtPassword.PasswordChar
        ' against "*". Changing this character alone would break the toggle.
        txtAccountNumber.PasswordChar = CChar("*")
        picPassword_AccountNumber.Image = imgList.Images.Item("show password")
        tlpTooltip.SetToolTip(picPassword_AccountNumber, "Show passwords and account numbers")

        txtPassword.PasswordChar = CChar("*")
        picPassword_Password.Image = imgList.Images.Item("show password")
        tlpTooltip.SetToolTip(picPassword_Password, "Show passwords and account numbers")

    End Sub

    Private Sub OpenBrowser()

        ' Blank or whitespace-only URLs just beep. Focus returns to the URL box either way.
        If txtURL.Text.Trim.Length > 0 Then
            OpenWebsite(txtURL.Text)
        Else
            Beep()
        End If
        txtURL.Focus()

    End Sub

    Private Sub OpenEmail()

        If txtEmail.Text.Trim.Length > 0 Then
            ' Only the constructor is called, with the untrimmed address.
            Dim loEml As New C_Send_Email(txtEmail.Text)
        Else
            Beep()
        End If
        txtEmail.Focus()

    End Sub

    Private Sub PrintNotes()

        Dim lsTitle As String = String.Empty
        ' Falls back to a generic title. For example, a name of "Bank" gives "Bank Notes".
        If txtName.Text.Trim.Length <= 0 Then
            lsTitle = "Contact Notes"
        Else
            lsTitle = txtName.Text & " Notes"
        End If

        ' A False result from GetPrintParameters stops printing and returns focus to the notes.
        If Not GetPrintParameters(Me, lsTitle, True) Then
            txtNotes.Focus()
            Exit Sub
        End If

        ' Prints the notes box, with the title as the header, the centring option from
        ' LocalINIValues and gtPreparedWith as the footer.
        Dim loPS As New C_Print_Source(txtNotes)
        loPS.HeaderText = lsTitle
        loPS.CenterHeaderText = LocalINIValues.PrintCenterHeading
        loPS.FooterText = gtPreparedWith

        With New F_Print_Window
            .DocumentName = lsTitle
            .Go(loPS, Me)
        End With

        txtNotes.Focus()

    End Sub

    ''' <summary>
    '''     Saves this contact to the database
    ''' </summary>
    ''' <returns>
    '''    False on missing data or save failure otherwise true</returns>
    ''' <remarks></remarks>
    Private Function SavedOK() As Boolean

        ' Starts False so that every early exit reports failure.
        SavedOK = False

        ' Trimming in place shows the user the cleaned name and turns a name of only spaces into
        ' an empty one, which is then rejected.
        txtName.Text = txtName.Text.Trim
        If txtName.TextLength <= 0 Then
            DisplayError("A Name is required", "Error", False)
            txtName.Focus()
            Exit Function
        End If

        ' A URL is required for calculator links, whether added through AddCalculatorLink or
        ' edited with CalculatorLink set.
        If meMode = EventMode.AddCalculatorLink OrElse mbCalculatorLink Then
            txtURL.Text = txtURL.Text.Trim
            If txtURL.TextLength <= 0 Then
                DisplayError("A URL is required", "Error", False)
                txtURL.Focus()
                Exit Function
            End If
        End If

        Dim lo_Cnt As New C_Contact
        With lo_Cnt
            .Name = txtName.Text.Trim
            ' The account number and password are encoded and not trimmed, unlike the other text
            ' fields.
            .AccountNumber = CodedText(txtAccountNumber.Text)
            .Address = txtAddress.Text.Trim
            .Contact = txtContact.Text.Trim
            .Email = txtEmail.Text.Trim
            .Telephone = txtTelephone.Text.Trim
            .URL = txtURL.Text.Trim
            .LogonID = txtLogonID.Text.Trim
            .Password = CodedText(txtPassword.Text)
            .Notes = txtNotes.Text 'leave notes untrimmed to allow leading white space on ENTER

            ' Both calculator-link routes force Favorite to False and set the type. For ordinary
            ' contacts only Favorite is copied from the checkbox.
            If meMode = EventMode.AddCalculatorLink Then
                .Favorite = False
                .Type = ContactType.CalculatorLink       'V10.4.5
            ElseIf mbCalculatorLink Then        'V10.4.5
                .Favorite = False
                .Type = ContactType.CalculatorLink
            Else
                .Favorite = chkFavorite.Checked
            End If

        End With

        'Save the new contact to the database
        With New C_Contacts(gtApp_Contacts_Path)
            ' NewEvent and AddCalculatorLink add the record, then keep the key read from lo_Cnt
            ' after Add. EditEvent keeps the original key, overwrites the entry found by that key
            ' and re-sorts.
            Select Case meMode
                Case EventMode.NewEvent, EventMode.AddCalculatorLink
                    .Add(lo_Cnt)
                    mtContactKey = lo_Cnt.Key

                Case EventMode.EditEvent
                    'replace the key in 'lo_Cnt' with the original contact's key
                    lo_Cnt.Key = mtContactKey
                    .Item(.Item(mtContactKey)) = lo_Cnt
                    .Sort()
            End Select
            ' The store is saved in every mode. Clearing the flag afterwards stops FormClosing
            ' from prompting again.
            .Save()
            mbDataChanged = False
            SavedOK = True
        End With

    End Function

    Private Sub ShowPassword()

        ' Clearing PasswordChar unmasks both fields. The icons and tooltips switch to offer
        ' hiding.
        txtAccountNumber.PasswordChar = String.Empty
        picPassword_AccountNumber.Image = imgList.Images.Item("hide password")
        tlpTooltip.SetToolTip(picPassword_AccountNumber, "Hide the password and account number")

        txtPassword.PasswordChar = String.Empty
        picPassword_Password.Image = imgList.Images.Item("hide password")
        tlpTooltip.SetToolTip(picPassword_Password, "Hide the password and account number")

    End Sub

    Private Sub TogglePasswordSetting()

        ' The action follows the password box's current mask, not the stored setting. The setting
        ' is then flipped and written with WriteDSKey, so later forms open with the same choice.
        Select Case txtPassword.PasswordChar
            Case "*"
                Call ShowPassword()
            Case Else
                Call HidePassword()
        End Select

        GlobalINIValues.ShowPasswords = Not GlobalINIValues.ShowPasswords
        GlobalINIValues.WriteDSKey()

    End Sub

#End Region

End Class
