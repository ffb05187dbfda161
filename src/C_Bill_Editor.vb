''' <summary>
''' Validates fields on a bill form, one control at a time. Each check returns True when its input
''' passes. On failure it calls DisplayError and moves focus to the control at fault. HowPaidOK and
''' NormalAmountOK also return the parsed value through a ByRef argument.
''' </summary>
Public Class C_Bill_Editor

    Public Function HowPaidOK(ByRef CBoxHowPaid As ComboBox,
                              ByRef CBoxCreditCard As ComboBox,
                              ByRef PayMethod As M_Enums.HowPaid) As Boolean
        ' Returns True if OK (No errors)
        Dim lbOK As Boolean = False

        ' The selected position is cast straight to M_Enums.HowPaid, so the combo's item order
        ' must match the enum's numeric values. With nothing selected, the index is -1.
        PayMethod = CType(CBoxHowPaid.SelectedIndex, M_Enums.HowPaid)

        If PayMethod = M_Enums.HowPaid.AutomaticCreditCard _
           AndAlso CBoxCreditCard.SelectedIndex < 0 Then
            DisplayError("A credit card must be selected", "Error", False)
            CBoxCreditCard.Focus()
        Else
            lbOK = True
        End If

        Return lbOK
    End Function

    Public Function NameOK(ByRef Name As TextBox) As Boolean
        ' The trimmed text is written back to the box, so a name of only spaces becomes empty and
        ' fails.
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
            ' Exit Function returns the default False without reaching the sign check, and
            ' NormalAmount keeps its earlier value.
            Exit Function
        End Try

        If NormalAmount < 0 Then
            DisplayError("The normal income amount must be zero or more", "Error", False)
            EnteredAmount.Focus()
        Else
            lbOK = True
        End If

        Return lbOK
    End Function

    Public Function OutgoCategoryOK(ByRef CBox As ComboBox) As Boolean
        If CBox.SelectedIndex < 0 Then
            DisplayError("An Outgo Category is required", "Error", False)
            CBox.Focus()
            OutgoCategoryOK = False
        Else
            OutgoCategoryOK = True
        End If
    End Function

End Class
