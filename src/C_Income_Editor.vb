''' <summary>
''' Validates the entries on an income form. Each check returns True when its input passes. On
''' failure it calls DisplayError and, except in DaysInMoneyOK, moves focus to the control at fault.
''' The amount checks also return the parsed number through a ByRef argument. The month and weekday
''' checks require only that at least one box is ticked.
''' </summary>
Public Class C_Income_Editor

    Public Function DaysInMoneyOK(ByRef Days As ListView) As Boolean
        ' Returns True if OK (No errors)

        If Days.Items.Count > 0 Then
            Return True
        Else
            ' Unlike the other checks, this failure moves no focus.
            DisplayError("At least one day in the month must be added to the list", "Error", False)
            Return False
        End If

    End Function

    Public Function HourlyAmountOK(ByRef EnteredAmount As TextBox,
                                   ByRef HourlyAmount As Decimal) As Boolean
        ' Returns True if OK (No errors)

        Dim lbOK As Boolean = False

        Try
            HourlyAmount = DecimalFromText(EnteredAmount.Text)
        Catch ex As Exception
            DisplayError("The net hourly rate is not a valid number", "Error", False)
            EnteredAmount.Focus()
            ' On a parse failure, Exit Function returns the default False and HourlyAmount keeps
            ' its earlier value.
            Exit Function
        End Try

        ' A rate of 0 passes, while -0.01 fails.
        If HourlyAmount < 0 Then
            DisplayError("The net hourly rate must be zero or more", "Error", False)
            EnteredAmount.Focus()
        Else
            lbOK = True
        End If

        Return lbOK

    End Function

    Public Function NameOK(ByRef Name As TextBox) As Boolean
        ' Trimming writes back to the box, so a name of spaces alone becomes empty and fails.
        Name.Text = Name.Text.Trim

        If Name.TextLength <= 0 Then
            DisplayError("A Name is required", "Error", False)
            Name.Focus()
            NameOK = False
        Else
            NameOK = True
        End If

    End Function

    Public Function NormalAmountOK(ByRef EnteredAmount As TextBox, ByRef NormalAmount As Decimal) As Boolean
        ' Returns True if OK (No errors)
        Dim lbOK As Boolean = False

        Try
            NormalAmount = DecimalFromText(EnteredAmount.Text)
        Catch ex As Exception
            DisplayError("The normal income amount is not a valid number", "Error", False)
            EnteredAmount.Focus()
            Exit Function
        End Try

        ' Zero is accepted as a normal amount; only negatives are rejected.
        If NormalAmount < 0 Then
            DisplayError("The normal income amount must be zero or more", "Error", False)
            EnteredAmount.Focus()
        Else
            lbOK = True
        End If

        Return lbOK
    End Function

    Public Function OccursInMonthOK(
          ByRef CBoxJan As CheckBox, ByRef CBoxFeb As CheckBox, ByRef CBoxMar As CheckBox,
          ByRef CBoxApr As CheckBox, ByRef CBoxMay As CheckBox, ByRef CBoxJun As CheckBox,
          ByRef CBoxJul As CheckBox, ByRef CBoxAug As CheckBox, ByRef CBoxSep As CheckBox,
          ByRef CBoxOct As CheckBox, ByRef CBoxNov As CheckBox, ByRef CBoxDec As CheckBox) As Boolean
        ' Ticking any one month, such as only December, passes. On failure, focus goes to the
        ' January box.
        If Not (CBoxJan.Checked Or CBoxFeb.Checked Or CBoxMar.Checked Or
                CBoxApr.Checked Or CBoxMay.Checked Or CBoxJun.Checked Or
                CBoxJul.Checked Or CBoxAug.Checked Or CBoxSep.Checked Or
                CBoxOct.Checked Or CBoxNov.Checked Or CBoxDec.Checked) Then
            DisplayError("At least one 'Occurs in' month must be checked", "Error", False)
            CBoxJan.Focus()
            OccursInMonthOK = False
        Else
            OccursInMonthOK = True
        End If

    End Function

    Public Function OccursOnOK(
          ByRef CBoxSun As CheckBox, ByRef CBoxMon As CheckBox, ByRef CBoxTue As CheckBox,
          ByRef CBoxWed As CheckBox, ByRef CBoxThu As CheckBox, ByRef CBoxFri As CheckBox,
          ByRef CBoxSat As CheckBox) As Boolean
        ' The same rule covers the seven weekday boxes: one ticked day passes, and on failure
        ' focus goes to Sunday's box.
        If Not (CBoxSun.Checked Or CBoxMon.Checked Or CBoxTue.Checked Or
                CBoxWed.Checked Or CBoxThu.Checked Or CBoxFri.Checked Or CBoxSat.Checked) Then
            DisplayError("At least one 'Occurs on' day must be checked", "Error", False)
            CBoxSun.Focus()
            OccursOnOK = False
        Else
            OccursOnOK = True
        End If

    End Function

End Class
