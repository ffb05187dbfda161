''' <summary>
''' Fills a combo box with the compounding or payment intervals. Each item's tag is the number of
''' intervals in a year (Monthly is "12"); tag "0" is continuous compounding, offered only when
''' IncludeContinuous is True. Monthly is selected.
''' </summary>
Public Class C_PopulateIntervalsCombobox

    Public Sub New(ByRef CBox As ComboBox, ByVal IncludeContinuous As Boolean)
        CBox.BeginUpdate()
        CBox.DisplayMember = "DisplayText"
        CBox.Items.Clear()
        AddComboboxItem(CBox, "Annually", "1")
        AddComboboxItem(CBox, "Semiannually", "2")
        AddComboboxItem(CBox, "Quarterly", "4")
        AddComboboxItem(CBox, "Monthly", "12")
        AddComboboxItem(CBox, "Semimonthly", "24")
        AddComboboxItem(CBox, "Biweekly", "26")
        AddComboboxItem(CBox, "Weekly", "52")
        AddComboboxItem(CBox, "Daily", "365")
        If IncludeContinuous Then
            AddComboboxItem(CBox, "Continuously", "0")
        End If
        CBox.SelectedIndex = 3
        CBox.EndUpdate()
    End Sub

End Class
