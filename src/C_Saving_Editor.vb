''' <summary>
''' Validates the entries on a savings form. Each check returns True when its value passes;
''' otherwise it calls DisplayError and focuses the control at fault. Parsed numbers are returned
''' through ByRef arguments. DupNameAnIssue instead asks the user whether a duplicate name may
''' stand.
''' </summary>
Public Class C_Saving_Editor

    Public Function DupNameAnIssue() As Boolean
        ' Returns True, meaning the duplicate is a problem, only when the user answers No; No is
        ' also the default button.
        If MessageBox.Show("The Name is already in use. OK to use the Name again?",
                            "Duplicate Name",
                            MessageBoxButtons.YesNo, MessageBoxIcon.Question,
                            MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function FixedAmountOK(ByRef TBox As TextBox, ByRef FixedAmt As Decimal) As Boolean
        Dim lbOK As Boolean = True
        FixedAmt = DecimalFromText(TBox.Text)
        ' Zero fails here, unlike the set aside limit, where zero passes.
        If FixedAmt <= 0 Then
            DisplayError("The fixed amount must be more than zero", "Error", False)
            TBox.Focus()
            lbOK = False
        End If

        Return lbOK
    End Function

    Public Function NameOK(ByRef Name As TextBox) As Boolean
        Name.Text = Name.Text.Trim

        If Name.TextLength <= 0 Then
            DisplayError("A Name is required", "Error", False)
            Name.Focus()
            NameOK = False
        Else
            NameOK = True
        End If

    End Function

    Public Function PercentOK(ByRef TBox As TextBox, ByRef Percent As Decimal) As Boolean
        Dim lbOK As Boolean = True
        Percent = DecimalFromText(TBox.Text)
        ' The accepted range is above 0 up to 100 inclusive: 100 passes, while 0 and 100.5 fail.
        If Percent <= 0 Then
            DisplayError("The percent must be more than zero", "Error", False)
            TBox.Focus()
            lbOK = False
        ElseIf Percent > 100 Then
            DisplayError("The percent cannot be more than 100", "Error", False)
            TBox.Focus()
            lbOK = False
        End If

        Return lbOK
    End Function
    Public Function SetAsideLimitOK(ByRef TBox As TextBox, ByRef SetAsideLimit As Decimal) As Boolean
        Dim lbOK As Boolean = True
        SetAsideLimit = DecimalFromText(TBox.Text)
        ' A limit of 0 passes; only negative limits fail.
        If SetAsideLimit < 0 Then
            DisplayError("The set aside limit cannot be negative", "Error", False)
            TBox.Focus()
            lbOK = False
        End If

        Return lbOK
    End Function

    Public Function StartDateOK(ByRef StartDate As DateTimePicker, OrigStartDate As String,
                                PaymentsStartDate As C_Date) As Boolean
        Dim lbOK As Boolean = True

        Dim lcDateMethods As New C_DateMethods

        ' Only a changed start date is checked, so an unchanged date earlier than the payments
        ' start still passes. The test compares DateString output with SortDateString as strings.
        Dim ltNewStartDate As String = lcDateMethods.DateString(StartDate.Value)

        ' Only if new start date was changed
        If ltNewStartDate <> OrigStartDate Then
            If ltNewStartDate < PaymentsStartDate.SortDateString Then
                DisplayError("The start date must be on or after the first projection column date" _
                             & " (" & PaymentsStartDate.BaseDate.ToShortDateString & ")", "Error", False)
                StartDate.Focus()
                lbOK = False
            End If
        End If

        Return lbOK
    End Function

End Class
