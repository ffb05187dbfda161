' Fills form controls with display text and selectable values. Daily and weekly checkboxes or
' radio buttons get weekday names. Monthly and yearly comboboxes get ordinal choices plus a "Last"
' entry, and month checkboxes or a month combobox get month names. Every combobox is cleared,
' given DisplayMember "DisplayText", filled through AddComboboxItem with a display string and a
' value string, then set to its first entry. Checkbox and radio-button groups are labelled in
' TabIndex order, so the designer's tab order decides which control carries which name. Holiday
' choices are reloaded from the holiday events file while keeping the user's ticks.
Option Strict On
Option Explicit On
Option Infer Off

Public Class C_Populate_Pattern_Tabs

#Region " Constructors and Destructors "

#End Region ' Constructors and Destructors

#Region " Public Methods "
   ''' <summary>
   ''' Labels each checkbox on the tab with a weekday name. Controls are sorted by TabIndex and the
   ''' counter is bumped before use, so the lowest TabIndex gets WeekdayName(1), the next gets
   ''' WeekdayName(2), and so on. Adding a checkbox or changing tab order shifts the names.
   ''' </summary>
   Public Sub PopulateDailyTab(ByRef TabDaily As TabPage)
      Dim TabCheckboxes As IOrderedEnumerable(Of CheckBox)
      TabCheckboxes = From chkBox As CheckBox In TabDaily.Controls.OfType(Of CheckBox)() Order By chkBox.TabIndex

      Dim DateProperty As C_DateProperties
      DateProperty = New C_DateProperties

      Dim i As Integer = 0
      For Each chkBox As CheckBox In TabCheckboxes
         i = i + 1
         chkBox.Text = DateProperty.WeekdayName(i)
      Next chkBox

   End Sub

   ''' <summary>
   ''' Rebuilds the holiday list from the holiday events file without losing the user's ticks. Keys
   ''' of the checked items are copied first because Items.Clear discards check state. Each freshly
   ''' loaded holiday is then added checked only if its Key matches a saved key.
   ''' </summary>
   Public Sub PopulateHolidays(ByRef ChkListbox As CheckedListBox)
      Dim crtArray As C_Arrays
      crtArray = New C_Arrays

      Dim arySavedKeys(-1) As String
      For Each savedKey As C_Holiday In ChkListbox.CheckedItems
         crtArray.AddStringToArray(arySavedKeys, savedKey.Key)
      Next savedKey

      ChkListbox.Items.Clear()
      ' Items are C_Holiday objects, so DisplayMember makes the list show their Name while the
      ' object and its Key stay available to code.
      ChkListbox.DisplayMember = "Name"

      Dim crtHolidays As New C_Holidays(gtApp_Holiday_Events_Path)

      Dim bChecked As Boolean
      bChecked = False

      For Each hol As C_Holiday In crtHolidays.Items
         ' Reset for each holiday so a match on an earlier holiday does not carry over to the next
         ' one.
         bChecked = False
         For Each savedKey As String In arySavedKeys
            If hol.Key = savedKey Then
               bChecked = True
               Exit For
            End If
         Next savedKey
         ChkListbox.Items.Add(hol, bChecked)
      Next hol

   End Sub

   ''' <summary>
   ''' Same TabIndex-ordered weekday labelling as PopulateDailyTab, applied to the radio buttons
   ''' inside a group box.
   ''' </summary>
   Public Sub PopulateWeeklyGroupbox(ByRef GrpWeekly As GroupBox)
      Dim TabRadioButtons As IOrderedEnumerable(Of RadioButton)
      TabRadioButtons = From rdoBtn As RadioButton In GrpWeekly.Controls.OfType(Of RadioButton)() Order By rdoBtn.TabIndex

      Dim DateProperty As C_DateProperties
      DateProperty = New C_DateProperties

      Dim i As Integer = 0
      For Each rdoBtn As RadioButton In TabRadioButtons
         i = i + 1
         rdoBtn.Text = DateProperty.WeekdayName(i)
      Next rdoBtn

   End Sub

   ''' <summary>
   ''' Same labelling for radio buttons placed directly on the tab page. Radio buttons inside a
   ''' nested container are not in TabWeekly.Controls and are left unchanged.
   ''' </summary>
   Public Sub PopulateWeeklyTab(ByRef TabWeekly As TabPage)
      Dim TabRadioButtons As IOrderedEnumerable(Of RadioButton)
      TabRadioButtons = From rdoBtn As RadioButton In TabWeekly.Controls.OfType(Of RadioButton)() Order By rdoBtn.TabIndex

      Dim DateProperty As C_DateProperties
      DateProperty = New C_DateProperties

      Dim i As Integer = 0
      For Each rdoBtn As RadioButton In TabRadioButtons
         i = i + 1
         rdoBtn.Text = DateProperty.WeekdayName(i)
      Next rdoBtn

   End Sub

   ''' <summary>
   ''' Fills the monthly controls except the day-in-month combobox, which PopulateMonthlyTab adds
   ''' through PopulateNthDay. Month checkboxes are taken from the given group box.
   ''' </summary>
   Public Sub PopulateMonthlyColumn(ByRef MonthlyWorkdayInMonth As ComboBox, ByRef MonthlyWeekInTheMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox, ByRef Months As GroupBox)
      Dim cDateProperty As C_DateProperties
      cDateProperty = New C_DateProperties

      Dim n As Integer

      ' Workday in the Month
      MonthlyWorkdayInMonth.Items.Clear()
      MonthlyWorkdayInMonth.DisplayMember = "DisplayText"
      ' Workday choices run 1 to 20 with value n.ToString, and the trailing "Last" entry uses
      ' value "0", giving 21 entries. Whoever reads the selected value must treat "0" as last
      ' rather than as a day number.
      For n = 1 To 20
         AddComboboxItem(MonthlyWorkdayInMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(MonthlyWorkdayInMonth, "Last", "0")
      MonthlyWorkdayInMonth.SelectedIndex = 0

      ' Week in the Month
      MonthlyWeekInTheMonth.Items.Clear()
      MonthlyWeekInTheMonth.DisplayMember = "DisplayText"
      ' Only four ordinal weeks are offered, with "Last" (value "0") after them.
      For n = 1 To 4
         AddComboboxItem(MonthlyWeekInTheMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(MonthlyWeekInTheMonth, "Last", "0")
      MonthlyWeekInTheMonth.SelectedIndex = 0

      ' Day of the Week
      MonthlyDayOfWeek.Items.Clear()
      MonthlyDayOfWeek.DisplayMember = "DisplayText"
      For n = 1 To 7
         ' Stored values are offset from the loop index while display text comes from
         ' WeekdayName(n): n = 1 stores "3" and n = 7 stores "9".
         AddComboboxItem(MonthlyDayOfWeek, cDateProperty.WeekdayName(n), (n + 2).ToString)
      Next n
      MonthlyDayOfWeek.SelectedIndex = 0

      ' Months (Checkboxes)
      Dim MonthCheckboxes As IOrderedEnumerable(Of CheckBox)
      MonthCheckboxes = From chkBox As CheckBox In Months.Controls.OfType(Of CheckBox)() Order By chkBox.TabIndex

      Dim aryMonths() As String
      aryMonths = cDateProperty.MonthNames(1)
      Dim i As Integer
      ' Starts at -1 because it is incremented before use, so the first checkbox by TabIndex reads
      ' aryMonths(0). The group must not hold more checkboxes than MonthNames(1) returns elements,
      ' or the index runs past the array.
      i = -1

      For Each chkBox As CheckBox In MonthCheckboxes
         i = i + 1
         chkBox.Text = aryMonths(i)
      Next chkBox

   End Sub

   ''' <summary>
   ''' Does everything PopulateMonthlyColumn does, but reads the month checkboxes from the tab page
   ''' instead of a group box. It first fills the day-in-month combobox through PopulateNthDay.
   ''' </summary>
   Public Sub PopulateMonthlyTab(ByRef MonthlyDayInMonth As ComboBox, ByRef MonthlyWorkdayInMonth As ComboBox, ByRef MonthlyWeekInTheMonth As ComboBox, ByRef MonthlyDayOfWeek As ComboBox, ByRef TabMonthly As TabPage)
      PopulateNthDay(MonthlyDayInMonth)

      Dim cDateProperty As C_DateProperties
      cDateProperty = New C_DateProperties

      Dim n As Integer

      ' Workday in the Month
      MonthlyWorkdayInMonth.Items.Clear()
      MonthlyWorkdayInMonth.DisplayMember = "DisplayText"
      For n = 1 To 20
         AddComboboxItem(MonthlyWorkdayInMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(MonthlyWorkdayInMonth, "Last", "0")
      MonthlyWorkdayInMonth.SelectedIndex = 0

      ' Week in the Month
      MonthlyWeekInTheMonth.Items.Clear()
      MonthlyWeekInTheMonth.DisplayMember = "DisplayText"
      For n = 1 To 4
         AddComboboxItem(MonthlyWeekInTheMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(MonthlyWeekInTheMonth, "Last", "0")
      MonthlyWeekInTheMonth.SelectedIndex = 0

      ' Day of the Week
      MonthlyDayOfWeek.Items.Clear()
      MonthlyDayOfWeek.DisplayMember = "DisplayText"
      For n = 1 To 7
         AddComboboxItem(MonthlyDayOfWeek, cDateProperty.WeekdayName(n), (n + 2).ToString)
      Next n
      MonthlyDayOfWeek.SelectedIndex = 0

      ' Months (Checkboxes)
      Dim MonthCheckboxes As IOrderedEnumerable(Of CheckBox)
      MonthCheckboxes = From chkBox As CheckBox In TabMonthly.Controls.OfType(Of CheckBox)() Order By chkBox.TabIndex

      Dim aryMonths() As String
      aryMonths = cDateProperty.MonthNames(1)
      Dim i As Integer
      i = -1

      For Each chkBox As CheckBox In MonthCheckboxes
         i = i + 1
         chkBox.Text = aryMonths(i)
      Next chkBox

   End Sub

   ''' <summary>
   ''' Public entry for filling only the day-in-month combobox, sharing the private routine
   ''' PopulateMonthlyTab uses.
   ''' </summary>
   Public Sub PopulateNthDayCombobox(ByRef MonthlyDayInMonth As ComboBox)
      PopulateNthDay(MonthlyDayInMonth)
   End Sub

   ''' <summary>
   ''' Yearly variant that builds the day-in-month list inline with the same 1 to 28 plus "Last"
   ''' layout as PopulateNthDay. The month is chosen from a combobox rather than checkboxes.
   ''' </summary>
   Public Sub PopulateYearlyTab(ByRef YearlyDayInMonth As ComboBox, ByRef YearlyWorkdayInMonth As ComboBox, ByRef YearlyWeekInTheMonth As ComboBox, ByRef YearlyDayOfWeek As ComboBox, ByRef YearlyMonth As ComboBox)
      Dim cDateProperty As C_DateProperties
      cDateProperty = New C_DateProperties

      Dim n As Integer

      ' Day in the Month
      YearlyDayInMonth.Items.Clear()
      YearlyDayInMonth.DisplayMember = "DisplayText"
      For n = 1 To 28
         AddComboboxItem(YearlyDayInMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(YearlyDayInMonth, "Last", "0")
      YearlyDayInMonth.SelectedIndex = 0

      ' Workday in the Month
      YearlyWorkdayInMonth.Items.Clear()
      YearlyWorkdayInMonth.DisplayMember = "DisplayText"
      For n = 1 To 20
         AddComboboxItem(YearlyWorkdayInMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(YearlyWorkdayInMonth, "Last", "0")
      YearlyWorkdayInMonth.SelectedIndex = 0

      ' Week in the Month
      YearlyWeekInTheMonth.Items.Clear()
      YearlyWeekInTheMonth.DisplayMember = "DisplayText"
      For n = 1 To 4
         AddComboboxItem(YearlyWeekInTheMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n
      AddComboboxItem(YearlyWeekInTheMonth, "Last", "0")
      YearlyWeekInTheMonth.SelectedIndex = 0

      ' Day of the Week
      YearlyDayOfWeek.Items.Clear()
      YearlyDayOfWeek.DisplayMember = "DisplayText"
      For n = 1 To 7
         AddComboboxItem(YearlyDayOfWeek, cDateProperty.WeekdayName(n), (n + 2).ToString)
      Next n
      YearlyDayOfWeek.SelectedIndex = 0

      ' Months (Combobox)
      Dim itemMonths() As String
      itemMonths = cDateProperty.MonthNames(1)
      YearlyMonth.Items.Clear()
      YearlyMonth.DisplayMember = "DisplayText"
      ' MonthNames(1) is read by zero-based index while stored values are one-based, so index 0
      ' gets value "1" and index 11 gets "12". The array must hold at least twelve names.
      For n = 0 To 11
         AddComboboxItem(YearlyMonth, itemMonths(n), (n + 1).ToString)
      Next n
      YearlyMonth.SelectedIndex = 0

   End Sub
#End Region ' Public Methods

#Region " Private Methods "
   ''' <summary>
   ''' Day numbers stop at 28, a day every month has; later days are reachable only through "Last",
   ''' stored as "0". Ends with the first entry, the 1st, selected.
   ''' </summary>
   Private Sub PopulateNthDay(ByRef MonthlyDayInMonth As ComboBox)
      Dim cDateProperty As C_DateProperties
      cDateProperty = New C_DateProperties

      Dim n As Integer

      MonthlyDayInMonth.Items.Clear()
      MonthlyDayInMonth.DisplayMember = "DisplayText"
      For n = 1 To 28
         AddComboboxItem(MonthlyDayInMonth, cDateProperty.OrdinalNumber(n), n.ToString)
      Next n

      AddComboboxItem(MonthlyDayInMonth, "Last", "0")
      MonthlyDayInMonth.SelectedIndex = 0
   End Sub

#End Region ' Private Methods

End Class
