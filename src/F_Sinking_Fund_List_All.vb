''' <summary>
''' Lists every sinking fund record in a list view, one row per fund, with its name, shown flag,
''' goal amount, start date, funding schedule, reach-by date, ledger balance and the bill or credit
''' card linked to its ledger. Load builds the rows and then clears the preselect key, so
''' SpecialFocusKey has to be set before the form loads for its row to be selected. Shown and every
''' selection change enable the print button only when the list has rows. Printing turns the list
''' view into a listing with a timestamped header. Escape closes the form.
''' </summary>
Public Class F_Sinking_Fund_List_All
    ''' <summary>
    ''' Read through InfoChanged and reset to False once the form has been shown.
    ''' </summary>
    Private mbInfoChanged As Boolean = False
    Private moPaymentsStartDate As C_Date

    ''' <summary>
    ''' Key of the fund to select after listing; ListSpecialFocus uses it during Load, and Load then
    ''' clears it.
    ''' </summary>
    Private mtSpecialFocusKey As String = String.Empty


#Region "Form Events"
    Private Sub F_Special_Focus_List_All_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Suppressing the key press keeps the Escape keystroke from also reaching the focused
            ' control.
            e.SuppressKeyPress = True
            Me.Close()
        End If

    End Sub


    Private Sub F_Special_Focus_List_All_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This method runs after New but before the form is
        '  actually shown. 
        'Create and configure whatever is needed so the form is ready to be shown.

        ListSpecialFocus()

        ' Clearing the key after listing means it only affects the first fill of the list.
        mtSpecialFocusKey = String.Empty

    End Sub


    Private Sub F_Special_Focus_List_All_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ' This method runs just before the form is actually shown.

        ConfigureButtons()

        ' Reset here so that only changes made after the form appears are reported.
        mbInfoChanged = False


    End Sub


    ReadOnly Property InfoChanged() As Boolean
        Get
            InfoChanged = mbInfoChanged
        End Get
    End Property


    WriteOnly Property PaymentsStartDate() As C_Date
        Set(ByVal value As C_Date)
            moPaymentsStartDate = value
        End Set
    End Property


    WriteOnly Property SpecialFocusKey() As String
        Set(ByVal value As String)
            mtSpecialFocusKey = value
        End Set
    End Property


    Private Sub lvwSpecialFocus_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwSpecialFocus.SelectedIndexChanged
        ConfigureButtons()

    End Sub

#End Region


#Region "Print"
    Private Sub picPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPrint.Click
        Dim PrintSource As C_Print_Source
        Dim lstListbox As C_ConvertListviewToListbox
        Dim folder As F_Print_Window
        Dim tPrintHdrRpt As String = String.Empty
        Dim bcanceled As Boolean = False
        Dim otStringBuilder As C_StringBuilder


        otStringBuilder = New C_StringBuilder

        otStringBuilder.AppendString("Sinking Funds")
        otStringBuilder.AppendString(ControlChars.CrLf)
        otStringBuilder.AppendString("Printed: ")
        otStringBuilder.AppendString(Now.ToShortTimeString)
        otStringBuilder.AppendString(" ")
        otStringBuilder.AppendString(Now.ToShortDateString)

        tPrintHdrRpt = otStringBuilder.FullText

        ' If the print parameters are not confirmed, focus goes back to the list and nothing is
        ' printed.
        If GetPrintParameters(Me, tPrintHdrRpt, True) = False Then
            lvwSpecialFocus.Focus()
            Exit Sub
        End If

        lstListbox = New C_ConvertListviewToListbox(lvwSpecialFocus, LocalINIValues.PrintColumnSpacing, LocalINIValues.PrintFontSize, True)
        ' The list view is converted into a listing laid out with the configured column spacing
        ' and font size, and that listing becomes the print source.
        PrintSource = New C_Print_Source(lstListbox(False))
        lstListbox = Nothing

        PrintSource.HeaderText = tPrintHdrRpt
        PrintSource.CenterHeaderText = LocalINIValues.PrintCenterHeading
        PrintSource.FooterText = gtPreparedWith

        folder = New F_Print_Window
        folder.DocumentName = tPrintHdrRpt
        folder.Go(PrintSource, Me)


        lvwSpecialFocus.Focus()
    End Sub
#End Region


#Region "List Special Focus"
    Private Sub ConfigureButtons()

        ' There is nothing to print when the list is empty.
        If lvwSpecialFocus.Items.Count > 0 Then
            picPrint.Enabled = True
        Else
            picPrint.Enabled = False
        End If




    End Sub

    Private Sub ListSpecialFocus()

        ' ----------------------------------------------------------------------
        ' procedure               :   ListSpecialFocus
        ' Description             :   list the sinking funds
        ' Parameters              :
        ' Returns                 : nothing
        ' Modification history    :
        '
        '   Date        Reason
        '   10/08/13    Created
        '


        ' ----------------------------------------------------------------------



        Dim folder_Special_Focus As C_Special_Focuses
        Dim oSpecialFocus As C_Special_Focus
        Dim folder_Bill As C_Bills
        Dim oBill As C_Bill
        Dim folder_Credit_Card As C_Credit_Cards
        Dim oCreditCard As C_Credit_Card
        Dim oListviewItem As ListViewItem
        Dim olist As C_Listview
        ' btAdd is True and serves as the Select Case match value, so a fund whose Shown is True
        ' gets "Yes".
        Dim btAdd As Boolean = True
        Dim tSpecialFocusLink As String = String.Empty
        Dim tReachByDateSortKey As String

        folder_Bill = New C_Bills(M_Common.gtApp_Bills_Path)
        oBill = Nothing

        folder_Credit_Card = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
        oCreditCard = Nothing

        ' BeginUpdate stops repainting while rows are rebuilt; EndUpdate at the end of the method
        ' redraws once.
        lvwSpecialFocus.BeginUpdate()
        lvwSpecialFocus.Items.Clear()

        folder_Special_Focus = New C_Special_Focuses(M_Common.gtApp_Special_Focus_Path)

        olist = New C_Listview

        ' The comparison below is a string comparison, so it orders dates correctly only when
        ' SortDate keys sort as text in date order.
        tReachByDateSortKey = New C_DateMethods().SortDate(Now)

        For Each oSpecialFocus In folder_Special_Focus.Items

            oListviewItem = New ListViewItem
            ' Without this, the ForeColor set on the reach-by sub-item would be ignored in favour
            ' of the item's style.
            oListviewItem.UseItemStyleForSubItems = False

            With oListviewItem
                .SubItems(0).Text = oSpecialFocus.Name

                Select Case oSpecialFocus.Shown
                    Case btAdd
                        .SubItems.Add("Yes")

                    Case Else
                        .SubItems.Add(" ")
                End Select

                .SubItems.Add(M_Common.MoneyFormat(oSpecialFocus.GoalAmount, False, 2, False))
                .SubItems.Add(oSpecialFocus.StartDate.ToShortDateString)

                .SubItems.Add(SplitEnumName([Enum].GetName(GetType(M_Enums.FundedOn), oSpecialFocus.FundedOn), False))
                .SubItems.Add(oSpecialFocus.ReachByDate.ToShortDateString)



                ' Sub-item 5 is the reach-by date (0 name, 1 shown, 2 goal, 3 start, 4 funded on).
                ' A reach-by of today or later gets the normal colour, and an earlier date gets
                ' the warning colour.
                If oSpecialFocus.ReachByDateSortDate >= tReachByDateSortKey Then
                    oListviewItem.SubItems(5).ForeColor = moF_MDIMain.mrNormalAmountForecolor

                Else
                    oListviewItem.SubItems(5).ForeColor = moF_MDIMain.mrAmountWarningForecolor

                End If


                ' A zero balance is shown as a blank cell rather than a formatted zero.
                If oSpecialFocus.LedgerBalance <> 0 Then
                    .SubItems.Add(M_Common.MoneyFormat(oSpecialFocus.LedgerBalance, False, 2, False))

                Else
                    .SubItems.Add(" ")

                End If

                ' LedgerIsLinked leaves the linked key in tSpecialFocusLink, and that key is then
                ' used for the lookup. Bills are checked first, so a fund linked to both a bill
                ' and a card shows only the bill.
                If folder_Bill.LedgerIsLinked(oSpecialFocus.Key, tSpecialFocusLink) = True Then
                    oBill = folder_Bill.ItemByKey(tSpecialFocusLink)

                    .SubItems.Add(oBill.Name)

                    oBill = Nothing

                ElseIf folder_Credit_Card.LedgerIsLinked(oSpecialFocus.Key, tSpecialFocusLink) = True Then
                    oCreditCard = folder_Credit_Card.ItemByKey(tSpecialFocusLink)

                    .SubItems.Add(oCreditCard.CardName)

                    oCreditCard = Nothing

                Else
                    ' A blank keeps every row's column count the same.
                    .SubItems.Add(" ")

                End If

                ' The fund key in Tag is what SelectItemByTag matches against.
                .Tag = oSpecialFocus.Key
            End With

            lvwSpecialFocus.Items.Add(oListviewItem)

        Next

        ' Alternating line shading is applied only after all rows exist, so it covers the whole
        ' list.
        olist.SetListviewAltLines(lvwSpecialFocus, True, 1)

        If lvwSpecialFocus.Items.Count > 0 Then
            ' An empty key means no row is preselected.
            If mtSpecialFocusKey.Length > 0 Then
                olist.SelectItemByTag(lvwSpecialFocus, mtSpecialFocusKey, True)
            End If
        End If

        lvwSpecialFocus.EndUpdate()

    End Sub


#End Region

End Class
