' Three helper classes that each do their work in the constructor or on demand. The first opens
' the selected credit-card activity row in an edit dialog and writes the edited values back into
' that row. The second sends an email address to the clipboard or to the default mail handler,
' depending on the user's stored email choice. The third turns plain text into a scrambled string
' made of fixed-size pieces. The edit class exposes one flag that tells the caller whether the row
' changed, and the scrambler reads its text only through PlainText, which never holds Nothing.
Imports System.Linq
Imports System.Text

''' <summary>
''' Callers construct this and then read EditOK; all the work happens in the constructor.
''' </summary>
Public Class C_EditCreditCardTransaction
    Private mbEditOk As Boolean = False

    'Purpose: Test is transaction is editable, and if so, make it so
    Public Sub New(ByRef ActivityListview As ListView, ByVal CreditCardKey As String, _
                   ByRef CallingForm As Form)
        ' Only the first selected row is edited; with no selection nothing happens and EditOK
        ' stays False.
        If ActivityListview.SelectedItems.Count > 0 Then
            Dim tLVItem As ListViewItem = ActivityListview.SelectedItems(0)

            'Doesn't work on reconciled transactions
            If tLVItem.SubItems(5).Text <> "X" Then
                Dim oDM As New C_DateMethods

                'Get current month/year for this transaction
                Dim SelectedItemMonthYR As String = oDM.MonthYear(Convert.ToDateTime(tLVItem.SubItems(1).Text))

                ' The form is filled from row columns 1 to 4, 6 and 7, so the ListView's column
                ' layout must match these indexes.
                Dim tfrmNew As New F_Credit_Card_Transaction
                tfrmNew.CreditCardKey = CreditCardKey
                tfrmNew.Mode = EventMode.EditEvent
                tfrmNew.CallingFormCardActivity = CallingForm
                tfrmNew.dtpDate.Value = Convert.ToDateTime(tLVItem.SubItems(1).Text)
                tfrmNew.txtDescription.Text = tLVItem.SubItems(2).Text
                tfrmNew.txtMemo.Text = tLVItem.SubItems(3).Text
                tfrmNew.Category = tLVItem.SubItems(4).Text
                tfrmNew.Type = tLVItem.SubItems(6).Text
                ' The amount is parsed and reformatted to two decimals for editing; the second
                ' argument differs from the one used in the write-back below.
                tfrmNew.txtAmount.Text = MoneyFormat(DecimalFromText(tLVItem.SubItems(7).Text), _
                                                     True, 2, False)

                ' Only an OK result rewrites the row; any other result just disposes the form.
                If tfrmNew.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim TransType As LedgerTransType = ComboboxItemTagAsInteger(tfrmNew.cmbType)

                    With ActivityListview.SelectedItems(0)
                        ' Column 0 stores the category tag and the type tag joined by a tab,
                        ' rather than the display text.
                        .SubItems(0).Text = ComboboxItemTagAsString(tfrmNew.cmbCategories) & _
                            vbTab & ComboboxItemTagAsString(tfrmNew.cmbType)
                        .SubItems(1).Text = tfrmNew.dtpDate.Value.ToShortDateString
                        .SubItems(2).Text = tfrmNew.txtDescription.Text
                        .SubItems(3).Text = tfrmNew.txtMemo.Text
                        ' Payments carry no category, so the category column is blanked.
                        If TransType = LedgerTransType.Payment Then
                            .SubItems(4).Text = " "
                        Else
                            .SubItems(4).Text = tfrmNew.cmbCategories.Text
                        End If
                        ' A space rather than "X" marks the edited row as unreconciled, so it can
                        ' be edited again.
                        .SubItems(5).Text = " "
                        .SubItems(6).Text = tfrmNew.cmbType.Text
                        .SubItems(7).Text = MoneyFormat(DecimalFromText(tfrmNew.txtAmount.Text), _
                                                        False, 2, False)
                    End With

                    'Touch up the listview if we moved from month/year to another
                    If SelectedItemMonthYR <> oDM.MonthYear(tfrmNew.dtpDate.Value) Then
                        Dim oLV As New C_Listview
                        oLV.Sort(ActivityListview, 1, True, True, C_Listview.ListviewColType.DateCol)
                    End If
                    ' Set only after the row has been rewritten, so EditOK is True only for a
                    ' completed edit.
                    mbEditOk = True
                End If
                tfrmNew.Dispose()
            End If
        End If
    End Sub

    Public ReadOnly Property EditOK() As Boolean
        Get
            Return mbEditOk
        End Get
    End Property
End Class

''' <summary>
''' Acts on the address when constructed, according to LocalINIValues.EmailOption, and keeps no
''' state.
''' </summary>
Public Class C_Send_Email
    Public Sub New(ByVal Address As String)
        Dim bOpenEmailApp As Boolean
        ' CopyEmail copies the address and stops without asking.
        If LocalINIValues.EmailOption = EmailChoice.CopyEmail Then
            CopyToClipboard(Address, "Address copied to clipboard")
            Exit Sub
        ElseIf LocalINIValues.EmailOption = EmailChoice.AskEmail Then
            ' Yes copies the address, No falls through to open the mail app, and Cancel or closing
            ' the box exits.
            Select Case MessageBox.Show("Copy the email address to the clipboard?" & vbCrLf _
                                        & vbCrLf & "(Click on No to open the default email app)", _
                                        "Email Tech Support", MessageBoxButtons.YesNoCancel, _
                                        MessageBoxIcon.Question)
                Case Windows.Forms.DialogResult.Yes
                    CopyToClipboard(Address, "")
                    Exit Sub
                Case Windows.Forms.DialogResult.No
                    'Pick option to display even if DefaultEmail is turned off
                    bOpenEmailApp = True
                Case Else
                    Exit Sub
            End Select
        End If

        ' Reached under DefaultEmail, or after answering No under AskEmail; any other setting ends
        ' here with nothing done.
        If LocalINIValues.EmailOption = EmailChoice.DefaultEmail OrElse bOpenEmailApp Then
            Dim sb As New StringBuilder
            sb.Length = 0
            ' Builds a URI of the form "mailto:<address>?Subject=<title> (<version>)".
            sb.Append("mailto:")
            sb.Append(Address)
            sb.Append("?Subject=")
            sb.Append(My.Application.Info.Title)
            sb.Append(" (")
            sb.Append(My.Application.Info.Version.ToString())
            sb.Append(")")
            ' Starting a mailto URI hands it to the registered mail handler; Process.Start can
            ' return Nothing when no new process is started, hence the check.
            Dim oProc As Process = Diagnostics.Process.Start(sb.ToString())
            If oProc IsNot Nothing Then oProc.Dispose()
        End If
    End Sub
End Class

''' <summary>
''' Turns PlainText into a run of 28-character pieces, one piece for each 12-character slice of the
''' text.
''' </summary>
Public Class C_Encrypt
    Private _mtPlainText As String

    Public Sub New()
        PlainText = ""
    End Sub

    Public Sub New(ByVal PlainText As String)
        Me.PlainText = PlainText
    End Sub

    Public ReadOnly Property EncryptedArray() As String()
        Get
            ' Recomputed on every read; the filler slots are generated each time, so two reads of
            ' the same text can differ.
            Return EncryptedString(_mtPlainText)
        End Get
    End Property

    Public ReadOnly Property EncryptedText() As String
        Get
            Dim RetVal As String = ""
            ' Empty text gives an empty result. Otherwise the pieces are joined in order; for
            ' example, 30 characters give pieces for 12, 12 and 6 characters, 84 characters in
            ' all.
            If _mtPlainText.Length > 0 Then
                For Each BFComponent As String In EncryptedArray
                    RetVal &= BFComponent
                Next
            End If
            Return RetVal
        End Get
    End Property

    Public Property PlainText() As String
        Get
            Return _mtPlainText
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then
                _mtPlainText = ""
            Else
                _mtPlainText = value
            End If
        End Set
    End Property

    ''' <summary>
    ''' Cuts slices of 12 characters from the left, and only the last slice may be shorter. Empty
    ''' input returns an empty array.
    ''' </summary>
    Private Function EncryptedString(ByVal OldString As String) As String()
        Dim RetVal() As String = {}
        Dim NewChunk As String
        Dim iRetIndex As Integer = -1
        While OldString.Length > 0
            If OldString.Length > 12 Then
                NewChunk = OldString.Substring(0, 12)
                OldString = OldString.Substring(12)
            Else
                NewChunk = OldString
                OldString = ""
            End If
            iRetIndex += 1
            ' The array grows by one element per slice.
            ReDim Preserve RetVal(iRetIndex)
            RetVal(iRetIndex) = EncryptChunk(NewChunk)
        End While
        Return RetVal
    End Function

    Private Function EncryptChunk(ByVal XString As String) As String
        Dim iLenXString As Integer = XString.Length
        ' Each piece is 28 characters. The first holds the slice length plus 33, so a 6-character
        ' slice starts with Chr(39); every other position starts as a space and is overwritten
        ' below.
        Dim tString As String = Chr(iLenXString + 33) & New String(" "c, 27)
        Dim iCurrPos As Integer
        Dim iPos As Integer
        ' The 12 text slots sit at fixed positions from 25 down to 4, so the first character of
        ' the slice lands furthest right.
        For iCurrPos = 1 To 12
            Select Case iCurrPos
                Case 1
                    iPos = 25
                Case 2
                    iPos = 24
                Case 3
                    iPos = 22
                Case 4
                    iPos = 19
                Case 5
                    iPos = 18
                Case 6
                    iPos = 16
                Case 7
                    iPos = 13
                Case 8
                    iPos = 12
                Case 9
                    iPos = 10
                Case 10
                    iPos = 7
                Case 11
                    iPos = 6
                Case 12
                    iPos = 4
            End Select
            If iCurrPos <= iLenXString Then
                ' Each character c is written as Chr(159 - Asc(c)), so "A" (65) becomes Chr(94);
                ' character codes 33 to 126 map onto 126 down to 33.
                Mid(tString, iPos, 1) = Chr(159 - Asc(XString.Substring(iCurrPos - 1, 1)))
            Else
                Randomize(Now.Second / Now.Millisecond)
                Mid(tString, iPos, 1) = Chr(Int((94 * CInt(Rnd())) + 33))
            End If
        Next
        ' The remaining 15 positions, from 2 through 28, get filler too; with position 1 and the
        ' 12 text slots they cover all 28 characters.
        For iCurrPos = 1 To 15
            Select Case iCurrPos
                Case 1
                    iPos = 2
                Case 2
                    iPos = 3
                Case 3
                    iPos = 5
                Case 4
                    iPos = 8
                Case 5
                    iPos = 9
                Case 6
                    iPos = 11
                Case 7
                    iPos = 14
                Case 8
                    iPos = 15
                Case 9
                    iPos = 17
                Case 10
                    iPos = 20
                Case 11
                    iPos = 21
                Case 12
                    iPos = 23
                Case 13
                    iPos = 26
                Case 14
                    iPos = 27
                Case 15
                    iPos = 28
            End Select
            Randomize(Now.Second / Now.Millisecond)
            Mid(tString, iPos, 1) = Chr(Int((94 * CInt(Rnd())) + 33))
        Next
        Return tString
    End Function
End Class
