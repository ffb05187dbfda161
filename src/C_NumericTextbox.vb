''' <summary>
''' Keeps a text box to a number. ValidateKeystroke runs from the box's KeyDown and refuses every
''' character key except digits, one decimal separator (when DecimalOK) and one leading minus
''' (when MinusOK); editing, moving and Ctrl/Alt keys pass. ValidateCtrlV runs when Ctrl+V is
''' pressed and leaves only the number part of the clipboard text to be pasted.
''' </summary>
Public Class C_NumericTextbox

    Private mtDecimalSeparator As String

    ''' <summary>
    ''' Uses the program's decimal separator (gtDecimalPoint), or the culture's when that is not set.
    ''' </summary>
    Public Sub New()
        mtDecimalSeparator = M_Common.gtDecimalPoint
        If mtDecimalSeparator Is Nothing OrElse mtDecimalSeparator.Length = 0 Then
            mtDecimalSeparator = Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
        End If
    End Sub

    Public Sub New(ByVal DecimalSeparator As String)
        mtDecimalSeparator = DecimalSeparator
    End Sub

    Public Sub ValidateKeystroke(ByVal TBox As TextBox, ByVal e As KeyEventArgs, _
        Optional ByVal MinusOK As Boolean = False, Optional ByVal DecimalOK As Boolean = True)

        If e.Control OrElse e.Alt Then Exit Sub

        Dim lbRefuse As Boolean
        ' The text that stays when the key replaces the selection.
        Dim ltKept As String = TBox.Text.Remove(TBox.SelectionStart, TBox.SelectionLength)

        Select Case e.KeyCode
            Case Keys.D0 To Keys.D9
                lbRefuse = e.Shift
            Case Keys.NumPad0 To Keys.NumPad9
                lbRefuse = False
            Case Keys.Decimal, Keys.OemPeriod, Keys.Oemcomma
                If e.KeyCode <> Keys.Decimal AndAlso e.Shift Then
                    lbRefuse = True
                ElseIf e.KeyCode = Keys.OemPeriod AndAlso mtDecimalSeparator <> "." Then
                    lbRefuse = True
                ElseIf e.KeyCode = Keys.Oemcomma AndAlso mtDecimalSeparator <> "," Then
                    lbRefuse = True
                Else
                    lbRefuse = Not DecimalOK OrElse ltKept.Contains(mtDecimalSeparator)
                End If
            Case Keys.OemMinus, Keys.Subtract
                lbRefuse = (e.KeyCode = Keys.OemMinus AndAlso e.Shift) _
                    OrElse Not MinusOK OrElse TBox.SelectionStart <> 0 OrElse ltKept.Contains("-")
            Case Keys.Space, Keys.A To Keys.Z, Keys.Multiply, Keys.Add, Keys.Separator, Keys.Divide, _
                 Keys.Oem1, Keys.Oemplus, Keys.Oem2, Keys.Oem3, Keys.Oem4, Keys.Oem5, Keys.Oem6, _
                 Keys.Oem7, Keys.Oem8, Keys.Oem102
                lbRefuse = True
            Case Else
                ' Back, Delete, arrows, Home, End, Tab, Enter, Escape, function keys ...
                lbRefuse = False
        End Select

        If lbRefuse Then
            e.Handled = True
            e.SuppressKeyPress = True
        End If
    End Sub

    ''' <summary>
    ''' Puts the number part of the clipboard text (C_CleanNumericString) back on the clipboard
    ''' before the box pastes it, e.g. "$1,234.50" is pasted as "1234.50".
    ''' </summary>
    Public Sub ValidateCtrlV(ByVal TBox As TextBox, Optional ByVal e As KeyEventArgs = Nothing)
        Dim ltPaste As String = Clipboard.GetText
        Dim ltClean As String = (New C_CleanNumericString).CleanString(ltPaste)
        If ltClean <> ltPaste Then
            If ltClean.Length > 0 Then
                Clipboard.SetText(ltClean)
            ElseIf e IsNot Nothing Then
                e.Handled = True
                e.SuppressKeyPress = True
            Else
                Clipboard.Clear()
            End If
        End If
    End Sub

End Class
