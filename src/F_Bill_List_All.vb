' Shows every bill in a list view, filtered by outgo category, by first letter and by whether the
' bill is active, and can print that list. Load fills the category combo and then sets the other
' two combos, and those changes run ListBills through the shared handler. While mbLoadingForm is
' True, category selection changes are ignored, so the list is not rebuilt as the category combo
' fills. ListBills reloads the bills and each lookup collection from their paths on every call and
' rebuilds all rows. The print handler builds a heading, lets GetPrintParameters accept or cancel,
' and sends the list view's contents to the print window.
Imports A_Real_Budget.M_Enums
Public Class F_Bill_List_All

    ''' <summary>
    ''' Starts True so that category changes raised while PopulateCategories fills the combo exit
    ''' early. Load clears it only after the combo is filled.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private Sub F_Bill_List_All_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Me.Close()
        End If

    End Sub
    ''' <summary>
    ''' DisplayMember is set before the combo is filled so its items show their DisplayText. The
    ''' flag is cleared before the two indexes are set, because setting those indexes is what first
    ''' builds the list.
    ''' </summary>
    Private Sub F_Bill_List_All_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Populate the combo Outgo Category box
        Me.cmbBills_OutgoCategory.DisplayMember = "DisplayText"
        PopulateCategories(Me.cmbBills_OutgoCategory, True)
        '
        Me.mbLoadingForm = False
        ' Each assignment raises SelectedIndexChanged when the index actually changes, and that
        ' event runs ListBills through the handler below.
        Me.cmbBills_Show.SelectedIndex = 0
        Me.cmbBills_List.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Both the letter combo and the show combo share this handler. Unlike the category handler, it
    ''' does not check mbLoadingForm.
    ''' </summary>
    Private Sub cmbBills_List_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBills_List.SelectedIndexChanged, cmbBills_Show.SelectedIndexChanged
        ListBills()
    End Sub
 
    Private Sub cmbBills_OutgoCategory_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbBills_OutgoCategory.SelectedIndexChanged
        If Me.mbLoadingForm Then Exit Sub
        ListBills()

    End Sub

    Private Sub picPrint_Click(sender As Object, e As EventArgs) Handles picPrint.Click
        Dim tText As String
        Dim tHeading As New C_StringBuilder
        tHeading.AppendString("Bills")
        tHeading.AppendString(vbNewLine)
        '
        tHeading.AppendString("Printed: ")
        tHeading.AppendString(Now.ToShortTimeString)
        tHeading.AppendString(" ")
        tHeading.AppendString(Now.ToShortDateString)
        '
        tText = tHeading.FullText
        ' If GetPrintParameters returns False, the print is abandoned and focus goes back to the
        ' bill list.
        If Not GetPrintParameters(Me, tText, True) Then Me.lvwBills.Focus() : Exit Sub
        '
        Dim PrintThis As New C_Print_Source(New C_ConvertListviewToListbox(Me.lvwBills, _
                                                                           LocalINIValues.PrintColumnSpacing, _
                                                                           LocalINIValues.PrintFontSize, _
                                                                           True).LoadBox(False))
        ' The heading is tText as it stands after GetPrintParameters has run, and it is also used
        ' as the document name.
        PrintThis.HeaderText = tText
        PrintThis.CenterHeaderText = LocalINIValues.PrintCenterHeading
        PrintThis.FooterText = gtPreparedWith

        Dim PrintWindow As New F_Print_Window
        PrintWindow.DocumentName = tText
        PrintWindow.Go(PrintThis, Me)
        '
        Me.lvwBills.Focus()

    End Sub
 
    Private Sub ListBills()
        ' ***********************************************
        Dim All_Bills As C_Bills
        Dim Filtered_Bills As List(Of C_Bill)
        Dim tOutgoCategories As C_Outgo_Categorys
        Dim tOutgoCategory As C_Outgo_Category
        Dim tSpecialFocuses As C_Special_Focuses
        Dim tSpecialFocus As C_Special_Focus
        Dim tSavings As C_Savings
        Dim tSaving As C_Saving
        Dim tCreditCards As C_Credit_Cards
        Dim tCreditCard As C_Credit_Card
        Dim tTotalLedgerBalance, tTotalLinkedBalance As Decimal
        Dim ltvListview As C_Listview
        '
        Dim lvwI As ListViewItem
        '
        Dim tListIndex, FilterType As Integer
        '
        Dim tBoolean As Boolean
        Dim tPatternType As M_Enums.PatternType
        '
        ' ***********************************************
        tBoolean = True
        ' The bills are read again from gtApp_Bills_Path on every call, so the list always
        ' reflects the stored data rather than an earlier load.
        All_Bills = New C_Bills(gtApp_Bills_Path)
        Filtered_Bills = New List(Of C_Bill)
        '
        '
        ' ***********************************************
        FilterType = cmbBills_OutgoCategory.SelectedIndex
        '
        If (FilterType = 0) Then            ' All Categories
            ' Index 0 of each combo means no filter: all categories, or all letters. Otherwise the
            ' letter filter uses the letter combo's text, and the category filter uses the
            ' selected item's tag string as the category key.
            tListIndex = Me.cmbBills_List.SelectedIndex
            If (tListIndex = 0) Then            ' All
                Filtered_Bills = All_Bills.Items
            Else                                ' Filter by Letter
                Filtered_Bills = All_Bills.ItemsByLetter(Me.cmbBills_List.Text)
            End If
        Else                                ' Filter by Outgo Category
            tListIndex = Me.cmbBills_List.SelectedIndex
            If (tListIndex = 0) Then            ' All
                Filtered_Bills = All_Bills.ItemsByOutgoCategory(ComboboxItemTagAsString(cmbBills_OutgoCategory))
            Else                                ' Filter by Letter
                Filtered_Bills = All_Bills.ItemsByLetterInCategory(Me.cmbBills_List.Text, ComboboxItemTagAsString(cmbBills_OutgoCategory))
            End If
        End If
        ' ***********************************************
        'Get Filtered items for "Show"
        Select Case cmbBills_Show.SelectedIndex
            ' Show index 1 keeps only active bills and index 2 keeps only inactive ones. Index 0
            ' leaves the filtered list as it is.
            Case 1              'Included
                Filtered_Bills = Filtered_Bills.FindAll(Function(x As C_Bill) x.Active = True)
            Case 2              'Not Included
                Filtered_Bills = Filtered_Bills.FindAll(Function(x As C_Bill) x.Active = False)
            Case 0
        End Select
        ' Prepare to add to listview
        Me.lvwBills.BeginUpdate()
        ' The update bracket opened on the line above suspends redrawing while the rows are
        ' cleared and re-added. EndUpdate at the end of this method closes it.
        Me.lvwBills.Items.Clear()
        '
        'Set up references
        tOutgoCategories = New C_Outgo_Categorys(gtApp_Outgo_Categories_Path)
        tOutgoCategory = Nothing
        tSpecialFocuses = New C_Special_Focuses(gtApp_Special_Focus_Path)
        tSpecialFocus = Nothing
        tSavings = New C_Savings(gtApp_Savings_Path)
        tSaving = Nothing
        tCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        tTotalLedgerBalance = 0
        tTotalLinkedBalance = 0
        ltvListview = New C_Listview
        '
        ' ***********************************************
        For Each tBill As C_Bill In Filtered_Bills
            ' Each row gets a blank first column, then name, category, active, schedule, ledger
            ' balance, linked ledger, linked balance and card. Every branch below adds exactly one
            ' subitem, which keeps the columns aligned.
            lvwI = New ListViewItem()
            With lvwI
                .SubItems(0).Text = String.Empty         'Column heading
                .SubItems.Add(tBill.Name)                'Name
                tOutgoCategory = tOutgoCategories.ItemByKey(tBill.OutgoCategoryKey)
                .SubItems.Add(tOutgoCategory.Name)       'Outgo Category
                'Active
                Select Case tBill.Active
                    ' tBoolean is always True here, so this case matches active bills, which show
                    ' "Yes". All other bills show a blank.
                    Case tBoolean
                        .SubItems.Add("Yes")
                    Case Else
                        .SubItems.Add(" ")
                End Select
                'Scheduled/Unscheduled
                tPatternType = tBill.TypeOfPattern
                Select Case tPatternType
                    ' Only Unpredictable bills show "Unscheduled". Every other pattern type shows
                    ' "Regular".
                    Case PatternType.Unpredictable
                        .SubItems.Add("Unscheduled")
                    Case Else               ' Combines Pattern based and Regularly based
                        .SubItems.Add("Regular")
                End Select
                'Ledger Balance
                tTotalLedgerBalance = tBill.LedgerBalance
                ' A zero balance shows as a blank cell. A non-zero balance, such as 12.5, is shown
                ' formatted by MoneyFormat to two places.
                If (tTotalLedgerBalance <> 0) Then
                    .SubItems.Add(MoneyFormat(tTotalLedgerBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If
                'Linked to Savings Ledger
                tTotalLinkedBalance = 0
                If tBill.IsLinkedToALedger Then             'Is linked either to a Savings or a Special Focus ledger
                    Select Case tBill.LinkLedgerType
                        Case LedgerType.SpecialFocus
                            ' The linked ledger is looked up by key in whichever collection
                            ' matches the link type. Its balance then feeds the linked balance
                            ' column.
                            tSpecialFocus = tSpecialFocuses.ItemByKey(tBill.LinkLedgerKey)
                            .SubItems.Add(tSpecialFocus.GetNameWithStatus())
                            tTotalLinkedBalance = tSpecialFocus.LedgerBalance
                            tSpecialFocus = Nothing
                        Case LedgerType.Savings
                            tSaving = tSavings.ItemByKey(tBill.LinkLedgerKey)
                            .SubItems.Add(tSaving.GetNameWithStatus())
                            tTotalLinkedBalance = tSaving.LedgerBalance
                            tSaving = Nothing
                        ' Link types other than SpecialFocus and Savings get a blank ledger cell,
                        ' and their linked balance stays zero.
                        Case Else
                            .SubItems.Add(" ")
                    End Select
                Else
                    .SubItems.Add(" ")
                End If
                'Linked Balance
                If tTotalLinkedBalance <> 0 Then
                    .SubItems.Add(MoneyFormat(tTotalLinkedBalance, True, 2, False))
                Else
                    .SubItems.Add(" ")
                End If
                'Paid by credit card
                If tBill.PaidByCreditCard Then
                    tCreditCard = tCreditCards.ItemByKey(tBill.CreditCardKey)
                    ' If building the card name throws, the cell is left blank and the row is
                    ' still added.
                    Try
                        .SubItems.Add(tCreditCard.GetCardNameWithStatus())
                    Catch ex As Exception
                        .SubItems.Add(" ")
                    End Try
                Else
                    .SubItems.Add(" ")
                End If

            End With
            Me.lvwBills.Items.Add(lvwI)
            lvwI = Nothing
        Next
        '
        ' ***********************************************
        ltvListview.Sort(Me.lvwBills, 1, True, False, C_Listview.ListviewColType.StringCol)
        ' Applies alternating row shading after sorting, so the shading follows the final row
        ' order.
        ltvListview.SetListviewAltLines(Me.lvwBills, True, 3)

        ' Ends the update started before the rows were cleared, so the rebuilt list is drawn once.
        Me.lvwBills.EndUpdate()
        Me.lvwBills.Focus()

    End Sub
End Class
