''' <summary>
''' Shows the payment history of one payee chosen from a group of bills, credit cards, sinking-fund
''' set-asides or savings set-asides. Picking a group in cmbGroups fills lvwPayees with that group's
''' payees. Selecting a payee gathers its payments from every payment file, adding paid unscheduled
''' payments when the payee is a bill, then lists them by due date in lvwPayments with their average
''' amount. A caller can set one of the write-only key properties before the form loads so that a
''' group and payee are already selected. Window size, position and state are read from and saved to
''' LocalINIValues, and the payment list can be printed under a header naming the group and payee.
''' </summary>
Public Class F_History_Payments
    ''' <summary>
    ''' Supplies the list of payment file paths that CollectPayments reads on every payee selection.
    ''' </summary>
    Dim moFilePaths As New C_Payment_Files
    ''' <summary>
    ''' The four preselection keys are read only by PopulateComboBox during Load, so they must be
    ''' set before the form is shown. Only the first non-empty one is used, checked in the order
    ''' bill, credit card, saving, special focus.
    ''' </summary>
    Dim mtBillKey As String = String.Empty
    Dim mtCreditCardKey As String = String.Empty
    Dim mtSavingKey As String = String.Empty
    Dim mtSpecialFocusKey As String = String.Empty
    ''' <summary>
    ''' Shared list helper used to sort the payee list after each group is loaded.
    ''' </summary>
    Dim lv As New C_Listview

    ''' <summary>
    ''' The window state is always saved. Size and location are saved only when the window is not
    ''' maximized, so a maximized window keeps its last normal bounds.
    ''' </summary>
    Private Sub F_History_Payments_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        With LocalINIValues
            .HistPymtWindowState = Me.WindowState
            If Me.WindowState = FormWindowState.Maximized Then
                'leave location and size as previous setting
            Else
                ' A minimized window is restored first so that the Top, Left, Height and Width
                ' saved below are its normal bounds.
                If Me.WindowState = FormWindowState.Minimized Then
                    Me.WindowState = FormWindowState.Normal
                End If
                ' The state is saved as Normal, so a window closed while minimized reopens in
                ' normal state.
                .HistPymtWindowState = FormWindowState.Normal
                .HistPymtTop = Me.Top
                .HistPymtLeft = Me.Left
                .HistPymtHeight = Me.Height
                .HistPymtWidth = Me.Width
            End If
            .WriteINI()
        End With
    End Sub
    Private Sub F_History_Payments_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            e.SuppressKeyPress = True
            Me.Close()
        End If
    End Sub
    Private Sub F_History_Payments_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'get the saved window position and size
        'and if there are none, center the window
        With LocalINIValues
            ' A value of -1 in all four settings means nothing was saved yet, so the default size
            ' is kept and the window is centered.
            If .HistPymtTop = -1 AndAlso .HistPymtLeft = -1 AndAlso .HistPymtHeight = -1 AndAlso .HistPymtWidth = -1 Then
                '     ------ no key values at all so center the window and use default size
                CenterToScreen()
            Else
                Me.Height = .HistPymtHeight
                Me.Width = .HistPymtWidth
                ' A negative saved top or left keeps the saved size but recenters the window in
                ' normal state.
                If .HistPymtTop < 0 OrElse .HistPymtLeft < 0 Then
                    Me.WindowState = FormWindowState.Normal
                    CenterToScreen()
                Else
                    Me.Top = .HistPymtTop
                    Me.Left = .HistPymtLeft
                    Me.WindowState = .HistPymtWindowState
                End If
            End If
        End With

        'Group list
        cmbGroups.DisplayMember = "DisplayText"
        ' PopulateComboBox sets SelectedIndex, which raises cmbGroups_SelectedIndexChanged and
        ' lists the payees. DisplayMember must already be set when that happens.
        PopulateComboBox()
    End Sub
    Private Sub cmbGroups_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbGroups.SelectedIndexChanged
        ' Each combo item's tag holds the integer value of a ProjectionGroup, as added by
        ' PopulateComboBox.
        DisplayAGroup(CType(ComboboxItemTagAsInteger(Me.cmbGroups), ProjectionGroup))
    End Sub
    Private Sub lvwPayees_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayees.SelectedIndexChanged
        ' The event also fires when the selection is cleared, so work is done only when an item is
        ' selected. Its Tag holds the payee key stored by the List* methods.
        If Me.lvwPayees.SelectedItems.Count > 0 Then
            DisplayPayee(Me.lvwPayees.SelectedItems(0).Tag.ToString)
        End If
    End Sub
    Private Sub lvwPayments_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwPayments.Resize
        'adjust the column's width
        Dim lo_lv As New C_Listview
        ' Column 1 is the Name column, which ListThePayments adds second after the blank column 0.
        lo_lv.ResizeColumn(Me.lvwPayments, 1)
    End Sub

    Private Sub picPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPrint.Click
        PrintIt()
    End Sub
    ''' <summary>
    ''' Sets the bill key that PopulateComboBox uses to preselect the bill group and that bill.
    ''' </summary>
    Public WriteOnly Property BillKey As String
        Set(ByVal value As String)
            mtBillKey = value
        End Set
    End Property
    Public WriteOnly Property CreditCardKey As String
        Set(ByVal value As String)
            mtCreditCardKey = value
        End Set
    End Property
    Public WriteOnly Property SavingKey As String
        Set(ByVal value As String)
            mtSavingKey = value
        End Set
    End Property
    Public WriteOnly Property SpecialFocusKey As String
        Set(ByVal value As String)
            mtSpecialFocusKey = value
        End Set
    End Property
    ''' <summary>
    ''' Collects every payment whose object key matches Key from each payment file. For a bill it
    ''' also adds paid unscheduled payments, then sorts the list and hands it to ListThePayments.
    ''' </summary>
    Private Sub CollectPayments(ByVal Key As String, Optional ByVal DoingABill As Boolean = False)
        'gather and list them in due date order
        Dim llPayments As New List(Of C_Payment)
        'collect them from every payment file
        Dim loPayments As C_Payments = Nothing
        ' Each file is opened again on every call, so the list always reflects the current
        ' contents of the files.
        For Each pymtFile As String In Me.moFilePaths.FilePaths
            loPayments = New C_Payments(pymtFile)
            llPayments.AddRange(loPayments.ItemsByObjectKey(Key))
        Next
        'for a bill, add its paid unscheduled payments
        If DoingABill Then
            Dim aBill As C_Bill = New C_Bills(gtApp_Bills_Path).ItemByKey(Key)
            Select Case aBill.TypeOfPattern
                Case PatternType.None
                    'should not ever happen - but if it does - do nothing = ignore the payment info
                Case PatternType.Unpredictable
                    Dim loPayment As C_Payment = Nothing
                    For Each xPmt As C_Unscheduled_Payment In aBill.UnscheduledPayments
                        If xPmt.HasDatePaid Then
                            If xPmt.OneOnlinePayment Then
                                loPayment = xPmt.GetAsOneOnlinePayment
                                loPayment.HowIsPaid = aBill.HowIsPaid
                                llPayments.Add(loPayment)
                            End If
                        End If
                    Next
                ' Other patterns add every paid unscheduled payment without the online filter, and
                ' each keeps the HowIsPaid its conversion gives it.
                Case Else 'predictable or fixed
                    For Each xPmt As C_Unscheduled_Payment In aBill.UnscheduledPayments
                        If xPmt.HasDatePaid Then
                            llPayments.Add(xPmt.GetAsOneOnlinePayment)
                        End If
                    Next
            End Select
        End If
        ' The average is blanked first so that a payee with no payments does not show the previous
        ' payee's average, since ListThePayments is skipped when the list is empty.
        Me.txtAvg.Text = " "
        If llPayments.Count > 0 Then
            ' List.Sort is not stable, so payments with equal DueDateSortDate values may appear in
            ' any order.
            llPayments.Sort(Function(x, y) x.DueDateSortDate.CompareTo(y.DueDateSortDate))
            Me.ListThePayments(llPayments)
        End If
    End Sub
    ''' <summary>
    ''' Clears both lists and fills lvwPayees for the chosen group. A group value not matched below
    ''' leaves the payee list empty.
    ''' </summary>
    Private Sub DisplayAGroup(ByVal PGrp As ProjectionGroup)
        'list the payees of the group
        TurnOnHourglass()
        Me.lvwPayments.Items.Clear()
        Me.lvwPayees.BeginUpdate()
        Me.lvwPayees.Items.Clear()

        Select Case PGrp
            Case ProjectionGroup.BillPayments
                Me.ListBills()
            Case ProjectionGroup.CreditCardPayments
                Me.ListCreditCards()
            Case ProjectionGroup.SinkingFundSetAsides
                Me.ListSpecialFocus()
            Case ProjectionGroup.SavingSetAsides
                Me.ListSavings()
        End Select
        ' Sorts by column 0, the payee name, ascending as strings.
        lv.Sort(Me.lvwPayees, 0, True, False, C_Listview.ListviewColType.StringCol)
        Me.lvwPayees.EndUpdate()
        If Me.lvwPayees.Items.Count > 0 Then
            ' Selecting the first payee raises lvwPayees_SelectedIndexChanged, which loads that
            ' payee's payments straight away.
            Me.lvwPayees.Items(0).Selected = True
        End If
        Me.lvwPayees.Focus()
        TurnOnArrow()
    End Sub
    Private Sub DisplayPayee(ByVal Key As String)
        TurnOnHourglass()
        ' The group is read from the combo again, because only the bill group adds unscheduled
        ' payments in CollectPayments.
        Dim PGrp As ProjectionGroup = CType(ComboboxItemTagAsInteger(Me.cmbGroups), ProjectionGroup)
        Me.lvwPayments.BeginUpdate()
        Me.lvwPayments.Items.Clear()
        If PGrp = ProjectionGroup.BillPayments Then
            Me.CollectPayments(Key, True)
        Else
            Me.CollectPayments(Key)
        End If
        Me.lvwPayments.EndUpdate()
        TurnOnArrow()
    End Sub
    ''' <summary>
    ''' Each payee row shows the name with its status and stores the record Key in Tag. DisplayPayee
    ''' and SelectItemByTag both match on that Tag.
    ''' </summary>
    Private Sub ListBills()
        Dim loBills As C_Bills = New C_Bills(gtApp_Bills_Path)
        For Each aBill As C_Bill In loBills.Items
            Dim lvi As New ListViewItem
            With lvi
                .SubItems(0).Text = aBill.GetNameWithStatus
                .Tag = aBill.Key
                Me.lvwPayees.Items.Add(lvi)
            End With
            lvi = Nothing
        Next
    End Sub
    Private Sub ListCreditCards()
        Dim loCards As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        For Each aCard As C_Credit_Card In loCards.Items
            Dim lvi As New ListViewItem
            With lvi
                .SubItems(0).Text = aCard.GetCardNameWithStatus
                .Tag = aCard.Key
                Me.lvwPayees.Items.Add(lvi)
            End With
            lvi = Nothing
        Next
    End Sub
    Private Sub ListSpecialFocus()
        Dim loSFs As C_Special_Focuses = New C_Special_Focuses(gtApp_Special_Focus_Path)
        For Each aSF As C_Special_Focus In loSFs.Items
            Dim lvi As New ListViewItem
            With lvi
                .SubItems(0).Text = aSF.GetNameWithStatus
                .Tag = aSF.Key
                Me.lvwPayees.Items.Add(lvi)
            End With
            lvi = Nothing
        Next
    End Sub
    Private Sub ListSavings()
        Dim loSavings As C_Savings = New C_Savings(gtApp_Savings_Path)
        For Each aSaving As C_Saving In loSavings.Items
            Dim lvi As New ListViewItem
            With lvi
                .SubItems(0).Text = aSaving.GetNameWithStatus
                .Tag = aSaving.Key
                Me.lvwPayees.Items.Add(lvi)
            End With
            lvi = Nothing
        Next
    End Sub
    ''' <summary>
    ''' Builds one row per payment in this column order: blank, name, date to pay, due date,
    ''' projected amount, how paid, and the card used. It also sums the amounts for the average.
    ''' </summary>
    Private Sub ListThePayments(ByRef payments As List(Of C_Payment))
        Dim showIt As Boolean = True
        ' enumNames is indexed by the HowIsPaid value, so this only works while the HowPaid values
        ' run from 0 upward without gaps.
        Dim enumNames() As String = System.Enum.GetNames(GetType(HowPaid))
        Dim loCCs As New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim lc As New C_Listview

        Dim ltAvg As Decimal
        Dim lnCnt As Integer
        For Each xPmt As C_Payment In payments
            Dim lvi As New ListViewItem
            With lvi
                .UseItemStyleForSubItems = False 'so the last two column can be colored
                .SubItems(0).Text = " "
                .SubItems.Add(xPmt.Name)
                ' A non-empty ProjectionDateSortDate marks a projected payment that is still to be
                ' paid. Its projection date goes in the date-to-pay column; otherwise the due date
                ' is repeated there.
                If xPmt.ProjectionDateSortDate.Length > 0 Then 'projected payment to be paid
                    .SubItems.Add(xPmt.ProjectionDate.ToShortDateString)
                Else
                    .SubItems.Add(xPmt.DueDate.ToShortDateString)
                End If
                .SubItems.Add(xPmt.DueDate.ToShortDateString)
                .SubItems.Add(MoneyFormat(xPmt.ProjectedAmount, False, 2, False))
                .SubItems.Add(SplitEnumName(enumNames(xPmt.HowIsPaid), False))
                ' showIt is always True, so this is simply a test of UsedCreditCard.
                If xPmt.UsedCreditCard = showIt Then
                    Dim aCard As C_Credit_Card = loCCs.ItemByKey(xPmt.CreditCardUsedForPayment)
                    .SubItems.Add(aCard.CardName)
                    aCard = Nothing
                Else
                    .SubItems.Add(" ")
                End If
                .Tag = xPmt.Key
            End With
            ' For amounts of 100, 150 and 200 the sum is 450 and the count is 3, which gives an
            ' average of 150.00.
            ltAvg += xPmt.ProjectedAmount
            lnCnt += 1
            Me.lvwPayments.Items.Add(lvi)

        Next
        With lc
            ' Applied after all rows exist so that every row is covered.
            .SetListviewAltLines(Me.lvwPayments, False, 2)
            ' The count guard prevents a division by zero when the list is empty.
            If lnCnt > 0 Then
                Me.txtAvg.Text = MoneyFormat(ltAvg / lnCnt, False, 2, False)
            End If
        End With
    End Sub
    ''' <summary>
    ''' Fills the combo with the groups, then applies any preselection key.
    ''' </summary>
    Private Sub PopulateComboBox()
        Dim vals() As Integer
        Dim names() As String
        ' GetValues and GetNames return the values and names in the same order, so the same index
        ' pairs a name with its value. Indexes 3 to 6 must be the four groups handled by
        ' DisplayAGroup.
        vals = CType([Enum].GetValues(GetType(ProjectionGroup)), Integer())
        names = [Enum].GetNames(GetType(ProjectionGroup))
        For lnCnt As Integer = 3 To 6
            AddComboboxItem(Me.cmbGroups, SplitEnumName(names(lnCnt), False), vals(lnCnt).ToString)
        Next
        ' Index 0 loads the first group. A preselection key then switches the group, which reloads
        ' the payee list before the payee is selected by its key.
        Me.cmbGroups.SelectedIndex = 0
        If Me.mtBillKey.Length > 0 Then
            SelectComboboxItemByTag(Me.cmbGroups, CInt(ProjectionGroup.BillPayments).ToString)
            Dim lo_lv As New C_Listview
            lo_lv.SelectItemByTag(Me.lvwPayees, Me.mtBillKey, True)
        ElseIf Me.mtCreditCardKey.Length > 0 Then
            SelectComboboxItemByTag(Me.cmbGroups, CInt(ProjectionGroup.CreditCardPayments).ToString)
            Dim lo_lv As New C_Listview
            lo_lv.SelectItemByTag(Me.lvwPayees, mtCreditCardKey, True)
        ElseIf Me.mtSavingKey.Length > 0 Then
            SelectComboboxItemByTag(Me.cmbGroups, CInt(ProjectionGroup.SavingSetAsides).ToString)
            Dim lo_lv As New C_Listview
            lo_lv.SelectItemByTag(Me.lvwPayees, Me.mtSavingKey, True)
        ElseIf Me.mtSpecialFocusKey.Length > 0 Then
            SelectComboboxItemByTag(Me.cmbGroups, CInt(ProjectionGroup.SinkingFundSetAsides).ToString)
            Dim lo_lv As New C_Listview
            lo_lv.SelectItemByTag(Me.lvwPayees, Me.mtSpecialFocusKey, True)
        End If
        ' Scrolls the preselected payee into view.
        If Me.lvwPayees.SelectedItems.Count > 0 Then
            Me.lvwPayees.SelectedItems(0).EnsureVisible()
        End If
    End Sub
    Private Sub PrintIt()
        ' Printing needs a selected payee, because the header names it.
        If Me.lvwPayees.SelectedItems.Count <= 0 Then
            Me.lvwPayees.Focus()
            Exit Sub
        End If
        Dim lo_selected_item As ListViewItem = Me.lvwPayees.SelectedItems(0)
        'now build the header
        Dim loHeader As New C_StringBuilder
        With loHeader
            .AppendString(Me.Text)
            .AppendString(vbNewLine)
            .AppendString("Group: ")
            .AppendString(Me.cmbGroups.Text)
            .AppendString(vbNewLine)
            .AppendString("Name: ")
            .AppendString(lo_selected_item.SubItems(0).Text)
            .AppendString(vbNewLine)
            .AppendString("As of: ")
            .AppendString(Now.ToShortTimeString)
            .AppendString(" ")
            .AppendString(Now.ToShortDateString)
        End With
        Dim aHdr As String = loHeader.FullText
        ' A False result means the print settings were cancelled, so nothing is printed.
        If GetPrintParameters(Me, aHdr, True) = False Then
            Me.lvwPayments.Focus()
            Exit Sub
        End If
        'convert the listview into a listbox from the fixed font to print
        '   because the column format is lost in printing
        Dim loConvList As New C_ConvertListviewToListbox(Me.lvwPayments, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        'and print that
        Dim source As C_Print_Source = New C_Print_Source(loConvList.Listbox(False))
        loConvList = Nothing
        source.HeaderText = aHdr
        source.CenterHeaderText = LocalINIValues.PrintCenterHeading
        source.FooterText = gtPreparedWith
        Dim print_form As New F_Print_Window
        ' The header text also serves as the document name in the print window.
        print_form.DocumentName = aHdr
        print_form.Go(source, Me)
        Me.lvwPayments.Focus()
    End Sub

End Class
