Public Class F_DebtSnowball
    ' Form      : F_DebtSnowball
    ' Purpose   : Pay off debt using the snowball approach
    '
    ' Calls     : F_Snowball_Schedule.vb
    '           : F_Snowball_Debt.vb
    '           : C_Debt_Credit_Cards.vb
    '           : C_Debt_Remaining_Balance.vb
    '           : C_Debt_Number_Of_Payments.vb

    Private mbIgnoreClick As Boolean = False
    ''' <summary>
    ''' CalculateMinimum does nothing until Shown clears this flag, which happens after mtMinLabel
    ''' has captured the label text it appends to.
    ''' </summary>
    Private mbLoadingForm As Boolean = True
    Private mcPaymentNbr As Integer = 0
    Private moCN As New C_Debt_Number_Of_Payments
    Private moRB As New C_Debt_Remaining_Balance
    Private moNT As New C_NumericTextbox(M_Common.gtDecimalPoint)
    Private mtMinLabel As String = String.Empty

    Private Sub F_CreditCardSnowball_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '==================================================
        ' The user has chosen to close the form
        '==================================================

        SaveTheCollection()

    End Sub

    Private Sub F_CreditCardSnowball_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '==================================================
        ' Process keystrokes
        '==================================================

        Select Case True
            Case e.Control
                Select Case e.KeyCode
                    Case Keys.V
                        ' Ctrl+V is checked only in txtPaying, so pasted text goes through the
                        ' same numeric checks as typed keys.
                        If Me.ActiveControl.Name = "txtPaying" Then
                            moNT.ValidateCtrlV(Me.txtPaying)
                        End If
                End Select

            Case Else
                Select Case e.KeyCode
                    Case Keys.Escape
                        ' Closing always saves the list through FormClosing.
                        Me.Close()

                    ' KeyPreview is on, so Up and Down move the selected debt from any control.
                    ' Handled stops the listview from also moving the selection.
                    Case Keys.Up
                        e.Handled = True
                        MoveUp()

                    Case Keys.Down
                        e.Handled = True
                        MoveDown()

                End Select
        End Select

    End Sub

    Private Sub F_CreditCardSnowball_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        '==================================================
        ' Initialize module values
        '==================================================

        Dim loLvwItem As ListViewItem
        Dim loDM As New C_DateMethods
        Dim loCardList As New C_Debt_Credit_Cards(M_Common.gtApp_CC_Path)

        ' Load the credit card listview
        For Each loCard As C_Debt_Credit_Card In loCardList.Items
            loLvwItem = New ListViewItem
            With loLvwItem
                ' Subitem 0 is the checkbox column. The order here fixes indices 1 to 6, which
                ' edit, CalculateMinimum and SaveTheCollection read by number.
                .SubItems.Add(loCard.Name)
                .SubItems.Add(M_Common.MoneyFormat(loCard.Balance, True, 2, False))
                .SubItems.Add(M_Common.MoneyFormat(loCard.MinimumPayment, True, 2, False))
                .SubItems.Add(loCard.InterestRate.ToString)
                .SubItems.Add(loCard.NextDueDate.ToShortDateString)
                ' SaveTheCollection parses the count back from the text before the first space, so
                ' this text must start with the number.
                .SubItems.Add(loDM.GetYearsAndMonths(loCard.Payments))
                .Checked = loCard.Checked
                ' SaveTheCollection writes Tag back as Key and tries to parse it as
                ' RemainingBalance, so every row needs a Tag that is not Nothing.
                .Tag = loCard.Key
            End With

            Me.lvwCards.Items.Add(loLvwItem)
        Next

    End Sub

    Private Sub F_DebtSnowball_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        '==================================================
        ' Initialize module values 
        '==================================================

        ' Save the original label 
        mtMinLabel = lblMinimum.Text

        ' Enable calculation of sum
        mbLoadingForm = False
        CalculateMinimum()

        ' Enable buttons 
        ConfigureButtons()
    End Sub

    Private Sub lvwCards_GotFocus(sender As Object, e As System.EventArgs) Handles lvwCards.GotFocus
        '==================================================
        ' Select the first item in the listview,
        ' if one exists and is not selected
        '==================================================

        With Me.lvwCards
            If .Items.Count > 0 Then
                If .SelectedItems.Count <= 0 Then
                    .Items(0).Selected = True
                Else
                    Try
                        ' FocusedItem can be Nothing; the resulting error is swallowed.
                        .FocusedItem.Selected = True
                    Catch ex As Exception
                        ' Ignore any errors
                    End Try
                End If
            End If
        End With
    End Sub

    Private Sub lvwCards_ItemChecked(sender As Object, e As System.Windows.Forms.ItemCheckedEventArgs) Handles lvwCards.ItemChecked
        '==================================================
        ' Recalculate the minimum monthly payment
        '==================================================

        CalculateMinimum()
        ' Deselecting raises SelectedIndexChanged, which disables the item buttons through
        ' ConfigureButtons.
        ClearListview()

    End Sub

    Private Sub lvwCards_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvwCards.SelectedIndexChanged
        '==================================================
        ' Update button availabilty 
        '==================================================

        ConfigureButtons()
    End Sub

    Private Sub picCalculate_Click(sender As Object, e As EventArgs) Handles picCalculate.Click
        '==================================================
        ' Calculate the solution 
        '==================================================

        CalculateSnowball()
    End Sub

    Private Sub picClear_Click(sender As Object, e As EventArgs) Handles picClear.Click
        '==================================================
        ' Delete all the items in the listview 
        '==================================================

        If Not M_Common.UserIsSerious(Me, "All listed debts will be deleted", "Clear", True, True) Then
            Me.lvwCards.Focus()
            ClearListview()
            Return
        End If

        ' Clear the list 
        With Me.lvwCards
            .BeginUpdate()
            .Items.Clear()
            .EndUpdate()
            .Focus()
        End With
        ConfigureButtons()
    End Sub

    Private Sub picDown_Click(sender As Object, e As EventArgs) Handles picDown.Click
        '==================================================
        ' Move the selected item down 
        '==================================================

        MoveDown()
    End Sub

    Private Sub picEdit_Click(sender As Object, e As EventArgs) Handles picEdit.Click
        '==================================================
        ' Edit the current debt
        '==================================================

        Dim loFrm As New F_Snowball_Debt
        Dim loCurListBoxItem As ListViewItem
        Dim loCurIndex As Integer
        Dim lbChecked As Boolean
        Dim loDM As New C_DateMethods

        loFrm.Mode = FormMode.EditItem

        ' Edit is enabled only when a row is selected, and MultiSelect is off, so index 0 is the
        ' one selected debt.
        loCurListBoxItem = lvwCards.SelectedItems(0)
        loCurIndex = lvwCards.SelectedIndices(0)
        lbChecked = loCurListBoxItem.Checked

        ' Load the debt data in the form
        With loFrm
            .txtName.Text = loCurListBoxItem.SubItems(1).Text
            .txtBalance.Text = loCurListBoxItem.SubItems(2).Text
            .txtMinimumPayment.Text = loCurListBoxItem.SubItems(3).Text
            .txtInterestRate.Text = loCurListBoxItem.SubItems(4).Text
            ' The date is round-tripped as short date text through the current culture.
            .dtpDueDate.Value = Convert.ToDateTime(loCurListBoxItem.SubItems(5).Text)
        End With

        If loFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim liNbrPayments As Integer = 0
            Dim lcRemaining As Decimal = 0D
            Dim loLVI As New ListViewItem

            ' Copy the data from the form into the listview being edited
            With loFrm
                loLVI.SubItems.Add(.txtName.Text)
                loLVI.SubItems.Add(.txtBalance.Text)
                loLVI.SubItems.Add(.txtMinimumPayment.Text)
                loLVI.SubItems.Add(.txtInterestRate.Text)
                loLVI.SubItems.Add(.dtpDueDate.Value.ToShortDateString)
                loLVI.Checked = lbChecked

                ' Calculate the number of payments
                CalculateNumberOfPayments(M_Common.DecimalFromText(loFrm.txtBalance.Text),
                                          M_Common.DecimalFromText(loFrm.txtMinimumPayment.Text),
                                          M_Common.DecimalFromText(loFrm.txtInterestRate.Text),
                                          liNbrPayments,
                                          lcRemaining)
                loLVI.SubItems.Add(loDM.GetYearsAndMonths(liNbrPayments))
                loLVI.Tag = lcRemaining.ToString

            End With

            ' Remove the selected item in the listview replace it with the new listview line
            With lvwCards
                .BeginUpdate()
                ' Removing and inserting at the same index keeps the debt's position in the list
                ' and in the saved order.
                .Items(loCurIndex).Remove()
                .Items.Insert(loCurIndex, loLVI)
                .EndUpdate()
            End With
        End If

        ' Update selection status
        lvwCards.Focus()
        ClearListview()

    End Sub

    Private Sub picNew_Click(sender As Object, e As EventArgs) Handles picNew.Click
        '==================================================
        ' Add a new debt to the list
        '==================================================

        Dim loDM As New C_DateMethods
        Dim loFrm As New F_Snowball_Debt

        ' Load the data entry form
        loFrm.Mode = FormMode.NewItem
        If loFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim loLVI As New ListViewItem
            Dim loKey As New C_Key

            ' Copy the data from the form into the listview
            With loFrm
                loLVI.SubItems.Add(.txtName.Text)
                loLVI.SubItems.Add(.txtBalance.Text)
                loLVI.SubItems.Add(.txtMinimumPayment.Text)
                loLVI.SubItems.Add(.txtInterestRate.Text)
                loLVI.SubItems.Add(.dtpDueDate.Value.ToShortDateString)
            End With

            Dim liNmbr As Decimal = 0D
            Dim lcRemaining As Decimal = 0D

            CalculateNumberOfPayments(M_Common.DecimalFromText(loFrm.txtBalance.Text),
                                      M_Common.DecimalFromText(loFrm.txtMinimumPayment.Text),
                                     M_Common.DecimalFromText(loFrm.txtInterestRate.Text),
                                     liNmbr,
                                     lcRemaining)
            loLVI.SubItems.Add(loDM.GetYearsAndMonths(liNmbr))
            loLVI.Tag = lcRemaining.ToString

            ' Add the new item to the listview
            lvwCards.Items.Add(loLVI)
            ConfigureButtons()

        End If
        lvwCards.Focus()
    End Sub

    Private Sub picSelectAll_Click(sender As Object, e As EventArgs) Handles picSelectAll.Click
        '==================================================
        ' Check all debts
        '==================================================

        Dim loMethod As New C_Listview

        loMethod.CheckAll(Me.lvwCards)

        Me.lvwCards.Focus()
        ConfigureButtons()
        ClearListview()
    End Sub

    Private Sub picTrash_Click(sender As Object, e As EventArgs) Handles picTrash.Click
        '==================================================
        ' Remove the selected item from the listview
        '==================================================

        Dim loMsg As New C_StringBuilder

        loMsg.AppendString("Remove ")
        loMsg.AppendString(Me.lvwCards.SelectedItems(0).SubItems(1).Text)
        loMsg.AppendString(" from the list?")

        If M_Common.UserIsSerious(Me, loMsg.FullText, "Delete", False, True) Then
            Me.lvwCards.SelectedItems(0).Remove()
            ConfigureButtons()
            ClearListview()
        End If
        loMsg = Nothing

        Me.lvwCards.Focus()
    End Sub

    Private Sub picUnselectAll_Click(sender As Object, e As EventArgs) Handles picUnselectAll.Click
        '==================================================
        ' Uncheck all debts
        '==================================================

        Dim loMethod As New C_Listview

        loMethod.UncheckAll(Me.lvwCards)

        Me.lvwCards.Focus()
        ConfigureButtons()
        ClearListview()
    End Sub

    Private Sub picUp_Click(sender As Object, e As EventArgs) Handles picUp.Click
        '==================================================
        ' Move the selected item up 
        '==================================================

        MoveUp()
    End Sub

    Private Sub TextboxGotFocus(ByVal sender As Object, e As EventArgs) Handles txtPaying.GotFocus
        '==================================================
        ' Select the contents of the textbox
        '==================================================

        CType(sender, System.Windows.Forms.TextBox).SelectAll()
    End Sub

    Private Sub txtPaying_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtPaying.KeyDown
        '==================================================
        ' Validate the entered character
        '==================================================

        moNT.ValidateKeystroke(CType(sender, System.Windows.Forms.TextBox), e, False, True)
    End Sub

    Private Sub txtPaying_LostFocus(sender As Object, e As System.EventArgs) Handles txtPaying.LostFocus
        '==================================================
        ' Re-format the balance to money 
        '==================================================

        If Me.txtPaying.TextLength > 0 Then
            Me.txtPaying.Text = M_Common.MoneyFormat(M_Common.DecimalFromText(Me.txtPaying.Text), False, 2, False)
        End If
    End Sub

    ''' <summary>
    ''' Adds this debt's Amount/Due column pair to lvwSchedule and appends rows until the debt is
    ''' paid off. Call it once per checked debt, in the same order the columns were added, with
    ''' FirstCard True only on the first call. Returns False after showing an error.
    ''' </summary>
    Private Function AddCreditCard(ByRef ss As F_Snowball_Schedule, NextCard As C_Debt_Credit_Card, RowDate As C_Date, NextCardAmount As Decimal, FirstCard As Boolean) As Boolean
        '==================================================
        ' Add a debt to the schedule lvw item  
        '==================================================
        ' NOTE 1: FirstCard is an item with the lowest balance in the 
        '           group being processed
        ' NOTE 2: SnowPaymentNbr keeps track of the total number
        '           of payments required to pay off all debts 

        Static SnowPaymentNbr As Integer = 0
        Static lcSnowAmount As Decimal = 0D
        Static lnSnowColACount As Decimal = 0D
        Static loSnowDate As New C_Date

        If FirstCard Then
            SnowPaymentNbr = 0
            lcSnowAmount = 0D
            lnSnowColACount = 0D
            ' Months are counted from the first debt's start month, with one row per month.
            loSnowDate.SortDateString = RowDate.SortDateString
        End If

        Dim lbSuccess As Boolean = False
        Dim loDueDate As New C_Date(NextCard.NextDueDateSortDate)
        Dim liMonthsLater As Integer = 0
        Dim loSchedDate As New C_Date(loSnowDate.SortDateString)
        Dim liNbrPayments As Integer = 0
        Dim lcRemaining As Decimal = 0
        Dim lcCurAmount As Decimal = NextCardAmount
        Dim loLvwItem As ListViewItem
        Dim lcNewBalance As Decimal = 0
        Dim lcCalcBalance As Decimal = 0
        Dim liIdx As Integer

        With loSchedDate

            ' Count the months between the first row of lvwSchedule
            ' and the due date of this debt
            While loDueDate.YearMonth > loSchedDate.YearMonth
                liMonthsLater += 1
                loSchedDate.AddMonths(1)
            End While

            ' Calculate payment amount and number of payments 
            If FirstCard Then
                CalculateNumberOfPayments(NextCard.Balance, NextCardAmount, NextCard.InterestRate, liNbrPayments, lcRemaining)

                ' Check for minor difference that can be added to the final payment
                If lcRemaining <= 0D Then
                    lcCurAmount += lcRemaining
                    lcRemaining = 0D
                Else
                    lcCurAmount = lcRemaining
                End If

            End If
        End With

        Dim liIdxStart As Integer
        Dim cc As Integer


        ' Add the correct number of months to the listview for the next
        ' card if the card pays off sooner than one of the other debts
        If liMonthsLater > 0 Then
            ' Add a row in lvwSchedule for each cycle between loSnowDate and the current mo/yr

            liIdxStart = liMonthsLater - 1

            For cc = 0 To liIdxStart
                If FirstCard Then
                    loLvwItem = New ListViewItem
                    With loLvwItem
                        .UseItemStyleForSubItems = False
                        .SubItems(0).Text = String.Empty
                        SnowPaymentNbr += 1
                        .SubItems.Add(SnowPaymentNbr.ToString)
                        .SubItems.Add(RowDate.MonthYear)
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                    End With
                    ss.lvwSchedule.Items.Add(loLvwItem)
                    RowDate.AddMonths(1)
                Else
                    ' Earlier debts created the rows before this debt's due month. A blank pair
                    ' keeps this debt's column aligned in those rows.
                    With ss.lvwSchedule.Items(cc)
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                    End With
                End If
            Next
        End If

        ' Add the minimum payments of the current debt to the rows
        ' in which the previous debts are paid off
        lcCalcBalance = NextCard.Balance
        lcNewBalance = 0D
        Dim liIdx2 As Integer
        Dim lnFirstCardAmount As Decimal

        If Not FirstCard Then
            ' SnowPaymentNbr counts rows, so this is the index of the last row written by earlier
            ' debts.
            liIdx2 = SnowPaymentNbr - 1

            ' When the previous debt ended with a partial payment, its last row goes to the mop-up
            ' step below, not to the minimum payment loop.
            If lcSnowAmount > 0D Then
                ' Adjust the index for mop up
                liIdx2 -= 1
            End If

            ' While earlier debts are being paid off, this debt gets only its minimum, compounded
            ' one month at a time.
            For cc = (0 + liMonthsLater) To liIdx2

                If Not CalculateRemainingBalance(lcCalcBalance, NextCard.InterestRate,
                                                 1, NextCard.MinimumPayment, lcNewBalance) Then
                    M_Common.DisplayError("Unable to complete calculations. Try reordering the debts or increasing the payment amount.", "Error", False)
                    GoTo ExitRoutine2
                End If

                ' A balance already below the minimum would reach zero before the snowball reaches
                ' this debt, and the column layout cannot show that.
                If lcCalcBalance < NextCard.MinimumPayment Then
                    M_Common.DisplayError("A debt is paid off too soon. Reorder the debts.", "Error", False)
                    GoTo ExitRoutine2
                End If

                With ss.lvwSchedule.Items(cc)
                    .SubItems.Add(M_Common.MoneyFormat(NextCard.MinimumPayment, True, 2, False))
                    .SubItems.Add(NextCard.NextDueDate.Day.ToString)
                End With

                lcCalcBalance = lcNewBalance
            Next

            If lcSnowAmount > 0D Then
                ' In the month the previous debt ends, the rest of the pool goes to this debt. A
                ' pool of 500 with a final previous payment of 120 leaves 380.
                lnFirstCardAmount = NextCardAmount - lcSnowAmount

                If Not CalculateRemainingBalance(lcCalcBalance, NextCard.InterestRate,
                                                 1, lnFirstCardAmount, lcNewBalance) Then
                    M_Common.DisplayError("Unable to complete calculations. Try reordering the debts or increasing the payment amount.", "Error", False)
                    GoTo ExitRoutine2
                End If

                If lcCalcBalance < NextCard.MinimumPayment Then
                    M_Common.DisplayError("A debt is paid off too soon. Reorder the debts.", "Error", False)
                    GoTo ExitRoutine2
                End If

                With ss.lvwSchedule.Items(liIdx2 + 1)
                    .SubItems.Add(M_Common.MoneyFormat(lnFirstCardAmount, True, 2, False))
                    .SubItems.Add(NextCard.NextDueDate.Day.ToString)
                End With

                ' Color the mop-up column red
                Dim liIndex4 As Integer = 0

                ' This relies on row 0 already holding this debt's pair. Its last index is this
                ' debt's Due column, so minus 1 is this debt's amount and minus 3 is the previous
                ' debt's amount in the mop-up row.
                liIndex4 = ss.lvwSchedule.Items(0).SubItems.Count - 1
                With ss.lvwSchedule.Items(liIdx2 + 1)
                    .UseItemStyleForSubItems = False
                    .SubItems(liIndex4 - 1).ForeColor = Color.Red
                    .SubItems(liIndex4 - 3).ForeColor = Color.Red
                End With

                lcCalcBalance = lcNewBalance

            End If

        End If


        ' Now add the data for the current card 
        If Not FirstCard Then
            ' Calculate payment amount and number of payments 
            CalculateNumberOfPayments(lcCalcBalance, NextCardAmount, NextCard.InterestRate, liNbrPayments, lcRemaining)

            ' Check for minor difference that can be added to the final payment
            If lcRemaining <= 0D Then
                ' This is the same final-payment rule as for the first debt, applied to the
                ' balance left after the minimum and mop-up payments above.
                lcCurAmount += lcRemaining
                lcRemaining = 0D
            Else
                lcCurAmount = lcRemaining
            End If
        End If

        ' These rows hold full payments only; the last payment gets its own red row below. With
        ' liNbrPayments of 1, no rows are added here.
        For cc = 1 To liNbrPayments - 1
            loLvwItem = New ListViewItem
            With loLvwItem
                .SubItems(0).Text = String.Empty
                SnowPaymentNbr += 1
                .SubItems.Add(SnowPaymentNbr.ToString)
                .SubItems.Add(RowDate.MonthYear)
                If Not FirstCard Then
                    ' One blank pair per earlier debt column, so the amount lands in this debt's
                    ' column.
                    For xx As Integer = 1 To CInt(lnSnowColACount)
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                    Next
                End If
                .SubItems.Add(M_Common.MoneyFormat(NextCardAmount, True, 2, False))
                .SubItems.Add(NextCard.NextDueDate.Day.ToString)
            End With
            ss.lvwSchedule.Items.Add(loLvwItem)

            RowDate.AddMonths(1)
        Next

        ' A zero final amount adds no row and leaves nothing for the next debt to mop up.
        If lcCurAmount > 0D Then
            loLvwItem = New ListViewItem
            With loLvwItem
                .UseItemStyleForSubItems = False
                .SubItems(0).Text = String.Empty
                SnowPaymentNbr += 1
                .SubItems.Add(SnowPaymentNbr.ToString)
                .SubItems.Add(RowDate.MonthYear)
                If Not FirstCard Then
                    liIdx = CInt(lnSnowColACount)
                    For xx As Integer = 1 To liIdx
                        .SubItems.Add(" ")
                        .SubItems.Add(" ")
                    Next
                End If
                .SubItems.Add(M_Common.MoneyFormat(lcCurAmount, True, 2, False))
                .SubItems(.SubItems.Count - 1).ForeColor = Color.Red
                .SubItems.Add(NextCard.NextDueDate.Day.ToString)
            End With
            ss.lvwSchedule.Items.Add(loLvwItem)

            RowDate.AddMonths(1)

            ' The next call reads this as the previous debt's final partial payment.
            lcSnowAmount = lcCurAmount
        Else
            lcSnowAmount = 0D
        End If
        ' Rows written so far; CalculateSnowball reads this as this debt's payoff time.
        mcPaymentNbr = SnowPaymentNbr

        ' Track which column contains mop-up 
        lnSnowColACount += 1D

        lbSuccess = True

' Every error path jumps here with lbSuccess still False.
ExitRoutine2:
        Return lbSuccess

    End Function

    Private Sub AddScheduleColumn(ByRef LView As ListView, ColText As String,
                                  ColWidth As Integer, ColAlign As HorizontalAlignment)
        '==================================================
        ' Add Listview column
        '==================================================

        Dim loCH As New ColumnHeader

        loCH.Text = ColText
        loCH.Width = ColWidth
        loCH.TextAlign = ColAlign
        LView.Columns.Add(loCH)
    End Sub

    Private Sub CalculateSnowball()
        '==================================================
        ' Calculate the debt snowball schedule 
        '==================================================

        '--------------------------------------------------
        ' Validate the data 
        '--------------------------------------------------

        ' Is anything checked? 
        If Me.lvwCards.CheckedItems.Count <= 0 Then
            M_Common.DisplayError("At least one debt must be checked", "Calculate", False)
            Me.lvwCards.Focus()
            Return
        End If

        ' Save the collection
        SaveTheCollection()

        ' Create a sub-collection containing the checked items only 
        Dim loDebts As New C_Debt_Credit_Cards(M_Common.gtApp_CC_Path)
        Dim loDM As New C_DateMethods
        Dim loLvwMeth As New C_Listview
        Dim ltNow As String = loDM.GetLocalSortDateString(Now)

        ' Is the NextDueDate <= now?
        For Each d As C_Debt_Credit_Card In loDebts.CheckedItems
            ' Sort-date strings are compared as text, so both sides must come from
            ' GetLocalSortDateString.
            If d.NextDueDateSortDate < ltNow Then
                M_Common.DisplayError("The Next Due Date for " & d.Name & " is not current", "Calculate", False)
                With Me.lvwCards.Items(loLvwMeth.FindInTag(Me.lvwCards, d.Key, True))
                    .Selected = True
                End With
                Me.lvwCards.Focus()
                Return
            End If
        Next


        Dim lcTotalMin As Decimal = 0D

        ' Does each card require at least one payment?
        For Each d As C_Debt_Credit_Card In loDebts.CheckedItems
            If d.Payments <= 0 Then
                M_Common.DisplayError("The " & d.Name & " debt has 0 payments and cannot be included", "Calculate", False)
                Me.lvwCards.Focus()
                Return
            End If

            lcTotalMin += d.MinimumPayment
        Next

        Dim lcPaying As Decimal = M_Common.DecimalFromText(Me.txtPaying.Text)
        ' Is the total minimum mo. payment <= Paying each mo? 
        If lcPaying < lcTotalMin Then
            M_Common.DisplayError("The total paying each month must be equal to " &
                                  "or more then the total minimum monthly payment", "Calculate", False)

            Me.txtPaying.Focus()
            Return
        End If

        '--------------------------------------------------
        ' Now start calculating total monthly snowball 
        '--------------------------------------------------

        ' Get the earliest due date and set cumulative collection
        ' The cumulative collection is payments towards 1 or more cards
        ' beyond the minimum payments
        Dim loEarliest As New C_Date
        ' The earliest checked due date becomes the month of the first schedule row.
        Dim lbFirst As Boolean = True

        M_Common.TurnOnHourglass()

        ' Find the earliest due date
        For Each loRepayNext As C_Debt_Credit_Card In loDebts.CheckedItems

            If lbFirst Then
                loEarliest.SortDateString = loRepayNext.NextDueDateSortDate
                lbFirst = False
            Else
                ' Is the current sort date earlier than the stored sort date?
                If loRepayNext.NextDueDateSortDate < loEarliest.SortDateString Then
                    loEarliest.SortDateString = loRepayNext.NextDueDateSortDate
                End If
            End If

        Next

        Dim loSS As New F_Snowball_Schedule

        ' Clear the schedule lvw
        With loSS.lvwSchedule
            .BeginUpdate()
            .Items.Clear()
            .Columns.Clear()

            ' Initialize listview columns
            AddScheduleColumn(loSS.lvwSchedule, " ", 0, HorizontalAlignment.Left)
            AddScheduleColumn(loSS.lvwSchedule, "", 40, HorizontalAlignment.Right)
            AddScheduleColumn(loSS.lvwSchedule, "Mo/Yr", 60, HorizontalAlignment.Right)

            ' Adds one Amount/Due pair per checked debt, in the order AddCreditCard receives them.
            ' A different order would put amounts under the wrong name.
            For Each loItem As C_Debt_Credit_Card In loDebts.CheckedItems
                AddScheduleColumn(loSS.lvwSchedule, loItem.Name, 60, HorizontalAlignment.Right)
                AddScheduleColumn(loSS.lvwSchedule, "Due", 40, HorizontalAlignment.Center)
            Next
            AddScheduleColumn(loSS.lvwSchedule, "Paid/Mo", 60, HorizontalAlignment.Right)

        End With

        ' Clear the debt list 
        With loSS.lvwDebts
            .BeginUpdate()
            .Items.Clear()
        End With

        Dim lcMinimum As Decimal = 0D
        Dim lcCumulative As Decimal = 0D
        Dim lbFirstCard As Boolean = True
        Dim loRepayDate As New C_Date(loEarliest.SortDateString)

        ' Add each credit card to the schedule, ordered from the lowest balance to the
        '   highest balance. Add any difference between the sum of the minimum payments
        '   and the total to each succeeding account
        For Each loRepayNext As C_Debt_Credit_Card In loDebts.CheckedItems

            lcCumulative += loRepayNext.MinimumPayment
            ' Each debt's pool is the monthly total less the minimums of the debts not reached
            ' yet. With 600 paying and minimums of 50, 75 and 100 (total 225), the pools are 600 -
            ' 175 = 425, 600 - 100 = 500 and 600.
            lcMinimum = lcPaying - (lcTotalMin - lcCumulative)

            ' Add the credit card to the lvw schedule 
            If Not AddCreditCard(loSS, loRepayNext, loRepayDate, lcMinimum, lbFirstCard) Then
                ' Exit the routine if an error occurred while creating the schedule(s)
                loSS.lvwSchedule.EndUpdate()
                loSS.lvwDebts.EndUpdate()
                M_Common.TurnOnArrow()
                loSS.Dispose()
                Exit Sub
            End If
            lbFirstCard = False

            'Add to the Pay Off In This Order Listview
            With loSS.lvwDebts
                Dim loLvwIt As New ListViewItem

                With loLvwIt
                    .SubItems(0).Text = loRepayNext.Name
                    .SubItems.Add(M_Common.MoneyFormat(loRepayNext.Balance, True, 2, False))
                    .SubItems.Add(loRepayNext.MinPaymentText)
                    ' mcPaymentNbr is the number of schedule rows at the point this debt was paid
                    ' off.
                    .SubItems.Add(loDM.GetYearsAndMonths(mcPaymentNbr))

                End With
                loSS.lvwDebts.Items.Add(loLvwIt)
            End With
        Next

        Dim lcTotal As Decimal = 0D

        For xx As Integer = 0 To loSS.lvwSchedule.Items.Count - 1
            ' Add up the payment amounts
            lcTotal = 0D
            ' Start with the first debt column up to the second-last column
            For yy As Integer = 3 To loSS.lvwSchedule.Items(xx).SubItems.Count - 2 Step 2
                lcTotal += M_Common.DecimalFromText(loSS.lvwSchedule.Items(xx).SubItems(yy).Text)
            Next
            loSS.lvwSchedule.Items(xx).SubItems.Add(M_Common.MoneyFormat(lcTotal, True, 2, False))
        Next

        With loSS.lvwSchedule
            .EndUpdate()
        End With
        With loSS.lvwDebts
            .EndUpdate()
        End With
        M_Common.TurnOnArrow()

        loSS.PayingEachMonth = M_Common.DecimalFromText(Me.txtPaying.Text)
        loSS.Show(M_Common.moF_MDIMain)
        loSS.Focus()

    End Sub

    Private Sub CalculateMinimum()
        '==================================================
        ' Add the minimum payments of all checked cards 
        '==================================================

        If mbLoadingForm Then Exit Sub

        If Me.lvwCards.CheckedItems.Count <= 0 Then
            ' Restore the original label
            Me.lblMinimum.Text = mtMinLabel
            Exit Sub
        End If

        Dim lcTotal As Decimal = 0D

        For Each loItem As ListViewItem In Me.lvwCards.CheckedItems
            lcTotal += M_Common.DecimalFromText(loItem.SubItems(3).Text)
        Next

        Me.lblMinimum.Text = mtMinLabel & M_Common.MoneyFormat(lcTotal, True, 2, False)

    End Sub

    ''' <summary>
    ''' moCN is shared, so each call overwrites its inputs before Calculate.
    ''' </summary>
    Private Sub CalculateNumberOfPayments(Balance As Decimal, PaymentAmt As Decimal, IntRate As Decimal,
                                          ByRef NbrPayments As Integer, ByRef RemainingBal As Decimal)
        '==================================================
        ' Call the required class to calculate the number of payments 
        '==================================================

        With moCN
            .Balance = Balance
            .PaymentAmount = PaymentAmt
            .InterestRate = IntRate
        End With

        moCN.Calculate()

        With moCN
            NbrPayments = .NumberOfPayments
            RemainingBal = .RemainingBalance
        End With
        ' A balance left after the full payments is paid a month after them, with that month's interest.
        If RemainingBal > 0D Then CalculateRemainingBalance(RemainingBal, IntRate, 1, 0D, RemainingBal)

    End Sub

    ''' <summary>
    ''' RemainingBal is set even when Success is False.
    ''' </summary>
    Private Function CalculateRemainingBalance(Balance As Decimal, IntRate As Decimal, NbrPayments As Integer,
                                               PaymentAmt As Decimal, ByRef RemainingBal As Decimal) As Boolean
        '==================================================
        ' Call the required class to calculate the remaining balance 
        '==================================================

        With moRB
            .Balance = Balance
            .InterestRate = IntRate
            .NumberOfPayments = NbrPayments
            .PaymentAmount = PaymentAmt
        End With

        moRB.Calculate()

        With moRB
            RemainingBal = .RemainingBalance
        End With

        Return moRB.Success
    End Function

    Private Sub ClearListview()
        '==================================================
        ' Clear the selection and the focused item of the listview
        '==================================================

        If mbIgnoreClick Then Exit Sub

        With lvwCards
            For Each loItem As ListViewItem In .Items
                loItem.Selected = False
            Next
            Try
                ' FocusedItem can be Nothing here too, for example after the list is emptied.
                .FocusedItem.Focused = False
            Catch ex As Exception
                ' Ignore any errors
            End Try
        End With

    End Sub

    Private Sub ConfigureButtons()
        '==================================================
        ' Enable buttons based on listview contents 
        '==================================================

        ' Start with everything disabled 
        Me.picEdit.Enabled = False
        Me.picTrash.Enabled = False
        Me.picClear.Enabled = False
        Me.picUp.Enabled = False
        Me.picDown.Enabled = False

        ' Are there items? 
        If Me.lvwCards.Items.Count > 0 Then

            ' Yes - enable Delete All
            Me.picClear.Enabled = True

            ' Are there checked items? 
            If Me.lvwCards.CheckedItems.Count > 0 Then
                Me.picCalculate.Enabled = True
            End If

            ' Is there a selected item? 
            If Me.lvwCards.SelectedIndices.Count > 0 Then
                Me.picEdit.Enabled = True
                Me.picTrash.Enabled = True
                Me.picUp.Enabled = True
                Me.picDown.Enabled = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' ClearListview does nothing while mbIgnoreClick is set, so any ItemChecked raised during the
    ''' move leaves the moved item selected.
    ''' </summary>
    Private Sub MoveDown()
        '==================================================
        ' Move the selected listview item down 
        '==================================================

        mbIgnoreClick = True
        Dim loMeth As New C_Listview
        loMeth.MoveItemDown(Me.lvwCards)

        mbIgnoreClick = False
    End Sub

    Private Sub MoveUp()
        '==================================================
        ' Move the selected listview item up 
        '==================================================

        mbIgnoreClick = True
        Dim loMeth As New C_Listview
        loMeth.MoveItemUp(Me.lvwCards)

        mbIgnoreClick = False
    End Sub

    Private Sub SaveTheCollection()

        Dim loCards As New C_Debt_Credit_Cards(M_Common.gtApp_CC_Path)

        ' Replace the original collection with the new collection
        loCards.ClearCollection()

        ' Add cards to the collection
        Dim loCard As C_Debt_Credit_Card
        Dim loDM As New C_DateMethods
        Dim lt As String = String.Empty

        ' Add cards to the collection
        For Each loLI As ListViewItem In lvwCards.Items
            loCard = New C_Debt_Credit_Card
            loCard.Name = loLI.SubItems(1).Text
            loCard.Balance = M_Common.DecimalFromText(loLI.SubItems(2).Text)
            loCard.MinimumPayment = M_Common.DecimalFromText(loLI.SubItems(3).Text)
            loCard.InterestRate = M_Common.DecimalFromText(loLI.SubItems(4).Text)
            loCard.NextDueDateSortDate = loDM.GetLocalSortDateString(Convert.ToDateTime(loLI.SubItems(5).Text))

            lt = loLI.SubItems(6).Text
            ' The count is the text before the first space. Text with no space makes Substring
            ' throw.
            loCard.Payments = Convert.ToInt32(lt.Substring(0, lt.IndexOf(" ")))
            loCard.MinPaymentText = lt

            ' Tag may hold a key rather than a number; a failed parse leaves RemainingBalance
            ' unset.
            Try
                loCard.RemainingBalance = M_Common.DecimalFromText(loLI.Tag.ToString)
            Catch ex As Exception
                ' Ignore any errors
            End Try
            loCard.Checked = loLI.Checked
            loCard.Key = loLI.Tag.ToString

            loCards.Add(loCard)

        Next

        loCards.Save()
        loCards = Nothing
    End Sub
End Class
