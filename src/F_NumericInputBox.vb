''' <summary>
''' Shows a modal dialog that asks the user for one non-zero number. The caller sets the write-only
''' properties before showing the form, because Load reads the separator override, the icon path and
''' MinusOK. Load builds the C_NumericTextbox helper, and every keystroke in txtValue is then passed
''' through that helper. OK checks the text, stores the result in msValue and closes the form with
''' DialogResult.OK. The caller then reads the result through NewValue.
''' </summary>
Public Class F_NumericInputBox
    Private mbDecimalOK As Boolean = True
    Private mbMinusOK As Boolean = True
    ''' <summary>
    ''' Zero or a negative value means there is no upper limit, because the check in btnOK_Click
    ''' runs only when this is above zero.
    ''' </summary>
    Private mcMaxValue As Decimal = 0
    Private moNumericTextbox As C_NumericTextbox
    ''' <summary>
    ''' Changes only after OK validation passes, so a cancelled dialog leaves NewValue at 0.
    ''' </summary>
    Private msValue As Single = 0
    Private mtIconPath As String = ""
    Private mtOverrideDecimalSeparator As String = "" ' present if required to override Windows Decimal

    Private Sub F_NumericInputBox_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter key is same as clicking OK button
        Select Case e.Control
            ' With Ctrl held, Escape and Enter fall into this branch, so Ctrl+Escape does not
            ' cancel and Ctrl+Enter does not submit.
            Case True
                If e.KeyCode = Keys.V Then
                    e.Handled = True
                    ' The active control is matched by its name string, so renaming txtValue would
                    ' silently stop this paste check.
                    If Me.ActiveControl.Name = "txtValue" Then
                        Call moNumericTextbox.ValidateCtrlV(txtValue, e)
                    End If

                End If
            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                        Me.Close()
                    Case Keys.Return
                        ' Routing Enter through the button makes it run the same validation as a
                        ' mouse click.
                        btnOK.PerformClick()
                End Select
        End Select
    End Sub

    Private Sub F_NumericInputBox_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        ' If decimal character passed then use it, otherwise use what is in windows
        If mtOverrideDecimalSeparator.Length = 1 Then
            ' Only a single-character override is used; an empty or longer string falls back to
            ' the system separator.
            moNumericTextbox = New C_NumericTextbox(mtOverrideDecimalSeparator)
        Else
            moNumericTextbox = New C_NumericTextbox
        End If

        If mtIconPath.Length > 0 Then
            ' Set TaskBar Icon image
            Try
                ' A missing or unreadable icon file throws, and the exception is caught so the
                ' designer icon stays.
                Me.Icon = New Icon(mtIconPath)
                Me.Refresh()
            Catch ex As Exception
                ' Suppress for robustness
            End Try

        End If

        ' Remove any invalid Minus sign when MinusOK is False
        If Not mbMinusOK Then
            ' DefaultValue can run before Load, so a default such as "-5" is shown as "5" here.
            If txtValue.Text.Contains("-") Then
                txtValue.Text = txtValue.Text.Replace("-", String.Empty)
            End If
        End If
    End Sub

    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        ' Validate
        If txtValue.TextLength <= 0 Then
            DisplayError("A value is required", "Error")
            txtValue.Focus()
            Exit Sub
        End If
        Dim tsValue As Single = 0
        Try
            ' CSng throws on text it cannot parse, and each throw becomes the generic
            ' invalid-value message.
            tsValue = CSng(txtValue.Text)
        Catch ex As Exception
            DisplayError("The value is not valid", "Error")
            txtValue.Focus()
            Exit Sub
        End Try
        ' Only an exact zero is rejected, so a negative value still goes on to the maximum check.
        If tsValue = 0 Then
            DisplayError("The value must be more than zero", "Error")
            txtValue.Focus()
            Exit Sub
        End If
        If mcMaxValue > 0 Then
            ' For example, with MaxValue 100 and an entry of 150.5, the box is overwritten with
            ' 100 in MoneyFormat form and the dialog stays open.
            If CDec(tsValue) > mcMaxValue Then
                txtValue.Text = MoneyFormat(mcMaxValue, True, 2, False)
                DisplayError("The value cannot be more than " & txtValue.Text, "Error")
                txtValue.Focus()
                Exit Sub
            End If
        End If

        msValue = tsValue

        ' return OK
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub txtValue_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtValue.KeyDown

        ' The current flags are passed on each keystroke, so changes made after Load still take
        ' effect.
        Call moNumericTextbox.ValidateKeystroke(CType(sender, TextBox), e, mbMinusOK, mbDecimalOK)

    End Sub

#Region "Properties - Public"
    Public WriteOnly Property DecimalOK() As Boolean
        Set(ByVal value As Boolean)
            mbDecimalOK = value
        End Set
    End Property

    Public WriteOnly Property DefaultValue() As String
        Set(ByVal value As String)
            ' An empty or non-numeric default is ignored, which leaves the box as designed.
            If value.Length > 0 Then
                If IsNumeric(value) Then
                    txtValue.Text = value
                End If
            End If
        End Set
    End Property

    Public WriteOnly Property FormText() As String
        ' Define text displayed in TitleBar
        Set(ByVal value As String)
            Me.Text = value
        End Set
    End Property

    Public WriteOnly Property IconPath() As String
        ' Path to Icon that will be displayed in TaskBar and TitleBar
        ' If empty then Form Icon is used
        Set(ByVal value As String)
            mtIconPath = value
        End Set
    End Property

    Public WriteOnly Property MaxValue() As Decimal
        Set(ByVal value As Decimal)
            mcMaxValue = value
        End Set
    End Property

    Public WriteOnly Property Message() As String
        Set(ByVal value As String)
            lblMsg.Text = value
        End Set
    End Property

    Public WriteOnly Property MinusOK() As Boolean
        Set(ByVal value As Boolean)
            mbMinusOK = value
        End Set
    End Property

    ''' <summary>
    ''' Holds a single-precision value and is meaningful only when ShowDialog returned OK.
    ''' </summary>
    Public ReadOnly Property NewValue() As Single
        Get
            Return msValue
        End Get
    End Property

    Public WriteOnly Property OverrideDecimal() As String
        ' If a character is passed, then convert cultural Numeric separator to the passed character
        ' ONLY if the length is 1
        Set(ByVal value As String)
            mtOverrideDecimalSeparator = value
        End Set
    End Property

#End Region

    Public Sub DisplayError(ByVal ErrMsg As String, Optional ByVal ErrTitle As String = "Error")
        MessageBox.Show(ErrMsg, ErrTitle, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

End Class
