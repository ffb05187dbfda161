' Chart launchers, projection row totals and bill, income and credit card upkeep for the main
' window. Most chart methods build a title in a C_StringBuilder, hand list view rows or running
' totals to a chart form, and show it modally between a C_GreyOutForm and a C_ClearForm built on
' this form. AddRowTotals fills mcAvailableTotal, which the two pie chart methods pass on.
' ManagedNetIncomeVs changes the subtotal and row total settings for its chart and puts the user's
' choices back afterward, with mbIgnoreClick set while the menu checks change. The clone and
' delete methods load the bill or income collection from its path, change it and save it straight
' away.
Imports System.IO

Partial Public Class F_MDIMain
	Inherits Form

''' <summary>
''' Builds an income-versus-outgo or income-versus-expenses chart from the projection list, forcing
''' subtotals so each outgo group arrives as one subtotal row.
''' </summary>
Private Sub ManagedNetIncomeVs(ByVal ChartType As IncomeChart)
		Dim oChartValues As F_Chart_Income_vs
		Dim lAgeCount As Integer
		Dim lvwi As ListViewItem
		Dim otag As String
		Dim otitle As String
		Dim oFormGrey As C_GreyOutForm
		Dim oFormClear As C_ClearForm
		Dim ProjectionGroup As M_Enums.ProjectionGroup
		Dim bSaveShowRowTotals As Boolean

		' Turn off row totals
		bSaveShowRowTotals = LocalINIValues.ShowRowTotals
		LocalINIValues.ShowRowTotals = False
		' Need proper subtotals inplace (more than just what is currently shown)
		' so save the current settings
		SaveSubtotalSettings()
		' SetSubtotal saves the settings again, so a copy keeps the user's own.
		Dim loSubtotals As S_Local_INI = LocalINIValues
		' Every group is subtotaled, then Income is shown in full again, which gives the chart one
		' subtotal row per outgo group. The menu checks are reset from the copy afterwards.
		SetSubtotal(Subtotal.CheckAll, False)
		SetSubtotal(Subtotal.Income, True)
		oFormGrey = New C_GreyOutForm(Me)
		oChartValues = New F_Chart_Income_vs
		oChartValues.SetDates(moProjectionDates)
		otitle = "Net Income vs "
		Select Case ChartType
			Case IncomeChart.vsOutgo
				otitle = otitle & "Outgo"
			Case IncomeChart.vsExpenses
				otitle = otitle & "Expenses"
		End Select
		oChartValues.yCaption = otitle
		' The title has three lines: data set name, chart name and the projected date range.
		With New C_StringBuilder
			.AppendString(gtCurrentDataSetName)
			.AppendString(vbNewLine)
			.AppendString(otitle)
			.AppendString(vbNewLine)
			.AppendString(ProjectionColumnsDateRange)
			oChartValues.Title = .FullText
		End With
		lAgeCount = 0
		' Each row's group comes from its group name parsed as a number; a group name that is not
		' numeric throws here.
		For Each lvwi In lvwProjection_Projection.Items
			ProjectionGroup = CType(Convert.ToInt32(lvwi.Group.Name), M_Enums.ProjectionGroup)
			Select Case ProjectionGroup
				Case M_Enums.ProjectionGroup.ExpectedIncome
					otag = lvwi.Tag.ToString
					' The total-available row and rows with a blank first column are left out.
					' Each income row sent to the chart gets a running number prefixed to its name
					' in the list itself, so the second income "Salary" becomes "2 Salary".
					If otag <> strTOTAL_AVAIL_KEY Then
						If lvwi.SubItems(0).Text.Trim.Length > 0 Then
							lAgeCount = lAgeCount + 1
							lvwi.SubItems(0).Text = CStr(lAgeCount) & " " & lvwi.SubItems(0).Text
							oChartValues.Income = lvwi
						End If
					End If

				' The spending money row always goes to the chart. Subtotal rows of every outgo
				' group count for vsOutgo, but only the credit card and bill subtotals count for
				' vsExpenses.
				Case Else
					Select Case lvwi.Tag.ToString
						Case strSPENDING_MONEY_KEY
							oChartValues.Outgo = lvwi
						Case strSUBTOTAL_KEY
							Select Case ChartType
								Case IncomeChart.vsOutgo
									oChartValues.Outgo = lvwi
								Case IncomeChart.vsExpenses
									Select Case ProjectionGroup
										Case M_Enums.ProjectionGroup.CreditCardPayments, M_Enums.ProjectionGroup.BillPayments
											oChartValues.Outgo = lvwi
									End Select
							End Select
					End Select
			End Select
		Next
		oChartValues.ShowDialog(Me)
		' mbIgnoreClick stays True while the menu checks are set back, so their click handling is
		' held off.
		mbIgnoreClick = True
		With loSubtotals
			mnuProjection_Spreadsheet_Subtotal_Income.Checked = .SubtotalIncome
			mnuProjection_Spreadsheet_Subtotal_Bills.Checked = .SubtotalBills
			mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked = .SubtotalCreditCards
			mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked = .SubtotalSpecialFocus
			mnuProjection_Spreadsheet_Subtotal_Saving.Checked = .SubtotalSavings
			LocalINIValues.ShowRowTotals = bSaveShowRowTotals
		End With
		mbIgnoreClick = False
		' The settings and the INI file get the user's subtotals and row totals back too, as the
		' chart window wrote the forced ones when it closed.
		SaveSubtotalSettings()
		LocalINIValues.WriteINI()
		ShowCurrentPanel(M_Enums.ShownMainPanel.Allowance, "", "")
		oFormClear = New C_ClearForm(Me)
	End Sub

	''' <summary>
	''' Charts the spending money set-asides from the projection row at miSMRowIndex over the
	''' projection dates.
	''' </summary>
	Private Sub SpendingMoney()

		Dim oBarGraphValues As F_Chart_Spending_Money

		oBarGraphValues = New F_Chart_Spending_Money
		oBarGraphValues.SetSubtotals(lvwProjection_Projection.Items(miSMRowIndex), moProjectionDates)
		With New C_StringBuilder
			.AppendString(gtCurrentDataSetName)
			.AppendString(vbNewLine)
			.AppendString(gtSpendingMoneyName)
			.AppendString(" Set Asides")
			.AppendString(vbNewLine)
			.AppendString(ProjectionColumnsDateRange)
			oBarGraphValues.Title = .FullText
		End With
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)
		oBarGraphValues.ShowDialog(Me)
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)

	End Sub

	''' <summary>
	''' Asks for a net worth chart title, starting from the saved title or the data set name when
	''' none is saved. Cancel ends here, before anything is saved or charted.
	''' </summary>
	Private Sub NetWorth()

		Dim otitle As String
		If LocalINIValues.chtNWChartTitle.Length <= 0 Then
			otitle = gtCurrentDataSetName
		Else
			otitle = LocalINIValues.chtNWChartTitle
		End If

		Dim oTextInputBox As F_TextInputBox = New F_TextInputBox

		oTextInputBox.FormText = "Chart Net Worth"
		oTextInputBox.Message = "Enter the title for the chart"
		oTextInputBox.DefaultValue = otitle
		oTextInputBox.ValueRequired = True
		Dim lDialogAnswer As DialogResult = oTextInputBox.ShowDialog

		If lDialogAnswer = Windows.Forms.DialogResult.Cancel Then Exit Sub
		otitle = oTextInputBox.NewValue
		' The accepted title goes to the INI file before the chart opens, so it becomes the
		' default next time.
		LocalINIValues.chtNWChartTitle = otitle
		LocalINIValues.WriteINI()

		Dim oBarGraphValues As F_Chart_Net_Worth
		oBarGraphValues = New F_Chart_Net_Worth
		' The current net worth is read back from the balance sheet label text.
		oBarGraphValues.NowValue = DecimalFromText(Me.lblBalSht_NetWorth.Text)
		oBarGraphValues.SetSubtotals()
		With New C_StringBuilder
			.AppendString(otitle)
			.AppendString(vbNewLine)
			.AppendString("Net Worth")
			oBarGraphValues.Title = .FullText
		End With
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)

		oBarGraphValues.ShowDialog(Me)
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)

	End Sub

	''' <summary>
	''' Charts net cash flow from the projection row at miBottomLineIndex.
	''' </summary>
	Private Sub NewCushionBalance()

		Dim oBarGraphValues As F_Chart_Bottom_Line

		oBarGraphValues = New F_Chart_Bottom_Line
		oBarGraphValues.SetSubtotals(lvwProjection_Projection.Items(miBottomLineIndex), moProjectionDates)
		With New C_StringBuilder
			.AppendString(gtCurrentDataSetName)
			.AppendString(vbNewLine)
			.AppendString("Net Cash Flow")
			.AppendString(vbNewLine)
			.AppendString(ProjectionColumnsDateRange)
			oBarGraphValues.Title = .FullText
		End With
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)

		oBarGraphValues.ShowDialog(Me)
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)

	End Sub

	''' <summary>
	''' Pie chart of the outgo totals as amounts or percents; the last slice value is 0, so no
	''' remaining or net cash flow slice is given. The totals must already be set, mcAvailableTotal
	''' by AddRowTotals.
	''' </summary>
	Private Sub OutgoPieChart(ByVal Type As M_Enums.ChartValues)

		Dim oPieChartValues As F_Chart_Outgo

		oPieChartValues = New F_Chart_Outgo
		oPieChartValues.ChartType = Type
		oPieChartValues.SetSubtotals(mcAvailableTotal, mcSpendingMoneyTotal, mcBillTotal, mcCreditCardTotal, mcSpecialFocusTotal, mcSavingsTotal, 0)
		With New C_StringBuilder
			.AppendString(gtCurrentDataSetName)
			.AppendString(vbNewLine)
			.AppendString("Row Totals Outgo ")
			' Types other than Numbers and Percent add nothing to the title line.
			Select Case Type
				Case M_Enums.ChartValues.Numbers
					.AppendString("Amounts")
				Case M_Enums.ChartValues.Percent
					.AppendString("Percents")
			End Select
			.AppendString(vbNewLine)
			.AppendString(ProjectionColumnsDateRange)
			oPieChartValues.Title = .FullText
		End With
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)

		oPieChartValues.ShowDialog(Me)
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)
	End Sub

	''' <summary>
	''' Same pie chart as OutgoPieChart, but mcRemainingTotal goes in as the last slice and the
	''' title gains a "With Net Cash Flow" line.
	''' </summary>
	Private Sub RowTotalsPieChart(ByVal Type As M_Enums.ChartValues)

		Dim oPieChartValues As F_Chart_Outgo

		oPieChartValues = New F_Chart_Outgo
		oPieChartValues.ChartType = Type
		oPieChartValues.SetSubtotals(mcAvailableTotal, mcSpendingMoneyTotal, mcBillTotal, mcCreditCardTotal, mcSpecialFocusTotal, mcSavingsTotal, mcRemainingTotal)
		With New C_StringBuilder
			.AppendString(gtCurrentDataSetName)
			.AppendString(vbNewLine)
			.AppendString("Row Totals Outgo ")
			Select Case Type
				Case M_Enums.ChartValues.Numbers
					.AppendString("Amounts")
				Case M_Enums.ChartValues.Percent
					.AppendString("Percents")
			End Select
			.AppendString(vbNewLine)
			.AppendString("With Net Cash Flow")
			.AppendString(vbNewLine)
			.AppendString(ProjectionColumnsDateRange)
			oPieChartValues.Title = .FullText
		End With
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)

		oPieChartValues.ShowDialog(Me)
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)

	End Sub

	''' <summary>
	''' Appends a dashed separator row and then a total row to the monthly bills or gross monthly
	''' income list. A Side that is neither Bill nor Income adds nothing.
	''' </summary>
	Private Sub AddDTITotal(ByVal Amount As Decimal, ByVal Side As M_Enums.DTISide)

		Dim lvwiBoundary As ListViewItem
		Dim lvwiTotal As ListViewItem
		lvwiBoundary = New ListViewItem

		With lvwiBoundary
			.SubItems(0).Text = String.Empty
			.SubItems.Add("---------------------")
		End With
		Select Case Side
			Case M_Enums.DTISide.Bill
				lvwDTI_MonthlyBills.Items.Add(lvwiBoundary)
			Case M_Enums.DTISide.Income
				lvwDTI_GrossMonthlyIncome.Items.Add(lvwiBoundary)
		End Select
		lvwiTotal = New ListViewItem
		With lvwiTotal
			.SubItems(0).Text = mtTotalLine
			.SubItems.Add(MoneyFormat(Amount, False, 2, False))
		End With
		Select Case Side
			Case M_Enums.DTISide.Bill
				lvwDTI_MonthlyBills.Items.Add(lvwiTotal)
			Case M_Enums.DTISide.Income
				lvwDTI_GrossMonthlyIncome.Items.Add(lvwiTotal)
		End Select

	End Sub

	''' <summary>
	''' Adds Row Total and Percent columns to the projection list when the setting is on. The
	''' available total is a running sum, so money on hand and income rows must come before the rows
	''' whose percent is taken against it.
	''' </summary>
	Private Sub AddRowTotals()

		If LocalINIValues.ShowRowTotals = False Then Exit Sub
		Dim lCount As Integer
		Dim lColNumber As Integer
		Dim lSumSubItem As Integer
		Dim lPercentSubItem As Integer
		' lColNumber is the last period column before the two new columns are added. With 13
		' columns (name plus 12 periods) it is 12, then the column count becomes 15, lSumSubItem
		' 13 and lPercentSubItem 14.
		lColNumber = lvwProjection_Projection.Columns.Count - 1
		AddProjectionColumn("Row Total", 80, HorizontalAlignment.Right)
		AddProjectionColumn("Percent", 80, HorizontalAlignment.Right)
		lSumSubItem = lvwProjection_Projection.Columns.Count - 2
		lPercentSubItem = lSumSubItem + 1
		Dim oLedgers As C_Ledgers = New C_Ledgers(gtApp_Ledgers_Path)
		Dim lvwi As ListViewItem
		Dim otag As String = String.Empty
		Dim lRowTotal As Decimal = 0
		Dim lAvailableTotal As Decimal = 0
		Dim lCreditCardTotal As Decimal = 0
		Dim lIncomeTotal As Decimal = 0
		Dim ProjectionGroup As M_Enums.ProjectionGroup = M_Enums.ProjectionGroup.MoneyOnHand
		For Each lvwi In Me.lvwProjection_Projection.Items
			' The two blank cells appended here land at lSumSubItem and lPercentSubItem only if
			' each row had one subitem per existing column.
			lvwi.SubItems.Add(" ")
			lvwi.SubItems(lSumSubItem).BackColor = mrRowTotalColor
			lvwi.SubItems.Add(" ")
			lvwi.SubItems(lPercentSubItem).BackColor = mrRowTotalColor
			lRowTotal = 0
			otag = lvwi.Tag.ToString
			' If the group name will not parse, ProjectionGroup keeps the previous row's value.
			Try
				ProjectionGroup = CType(Convert.ToInt32(lvwi.Group.Name), M_Enums.ProjectionGroup)
			Catch ex As Exception

			End Try
			' Bill category rows and the separator and double-rule rows keep their blank or copied
			' cells and take no part in the totals.
			If otag.StartsWith(strBILL_CAT) Then Continue For
			If lvwi.SubItems(1).Text = "---------------------" Then
				lvwi.SubItems(lSumSubItem).Text = "---------------------"
				Continue For
			End If
			If lvwi.SubItems(1).Text = "===========" Then
				lvwi.SubItems(lSumSubItem).Text = "==========="
				Continue For
			End If
            Select Case otag
                Case strCCs, strSFs, strSAVINGS_ID
                    Continue For
                ' The total-available row shows the running total reached at its position in the
                ' list, as 100.0 percent.
                Case strTOTAL_AVAIL_KEY
                    lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lAvailableTotal, False, 2, False)
                    lvwi.SubItems(lPercentSubItem).Text = "100.0"
                    Continue For
                Case Else
                    ' Ignore any category totals
                    ' If the group is actually allowance but has been subtotaled
                    ' then we need to be doing individual row totals the row totals
                    ' for the subgroups subitem.
                    If lvwi.SubItems(0).Text.Trim.Length <= 0 Then
                        If Not mbShowGroups OrElse ProjectionGroup <> M_Enums.ProjectionGroup.Allowance Then Continue For
                    End If
            End Select
            Select Case ProjectionGroup
				Case M_Enums.ProjectionGroup.MoneyOnHand
					Dim lGroupItem As String = lvwi.SubItems(0).Text
					Select Case lGroupItem
						' The cushion row adds only its first period column to the available
						' total, not a sum across periods.
						Case strCUSHION
							lAvailableTotal += DecimalFromText(lvwi.SubItems(1).Text)
							lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lAvailableTotal, False, 2, False)
						Case strLEDGERS
							lCreditCardTotal = 0
							' The ledgers row sums every period column (1 to lSumSubItem - 1, the
							' same range as 1 to lColNumber) and adds that to the available total.
							For lCount = 1 To lSumSubItem - 1
								lCreditCardTotal = lCreditCardTotal + DecimalFromText(lvwi.SubItems(lCount).Text)
							Next
							lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lCreditCardTotal, False, 2, False)
							lAvailableTotal += lCreditCardTotal
					End Select
				Case M_Enums.ProjectionGroup.ExpectedIncome
					lIncomeTotal = 0
					For lCount = 1 To lColNumber
						lIncomeTotal = lIncomeTotal + DecimalFromText(lvwi.SubItems(lCount).Text)
					Next lCount
					lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lIncomeTotal, False, 2, False)
					lAvailableTotal += lIncomeTotal
				' Percent is this row's total over the available total so far, to one decimal.
				Case M_Enums.ProjectionGroup.Allowance, M_Enums.ProjectionGroup.SinkingFundSetAsides, M_Enums.ProjectionGroup.SavingSetAsides, M_Enums.ProjectionGroup.CreditCardPayments
					For lCount = 1 To lColNumber
						lRowTotal = lRowTotal + DecimalFromText(lvwi.SubItems(lCount).Text)
					Next lCount
                    lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lRowTotal, False, 2, False)
                    lvwi.SubItems(lPercentSubItem).Text = PercentValue(lRowTotal, lAvailableTotal, 1)
				Case M_Enums.ProjectionGroup.BillPayments
					' The bill subtotal row takes mcBillTotal rather than summing its cells.
					If otag = strSUBTOTAL_KEY Then
						lRowTotal = mcBillTotal
					Else
						For lCount = 1 To lColNumber
							lRowTotal = lRowTotal + DecimalFromText(lvwi.SubItems(lCount).Text)
						Next lCount
					End If
                    lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lRowTotal, False, 2, False)
                    lvwi.SubItems(lPercentSubItem).Text = PercentValue(lRowTotal, lAvailableTotal, 1)
				Case M_Enums.ProjectionGroup.Outgo
					Select Case lvwi.SubItems(0).Text
						Case strOUTGO
							For lCount = 1 To lColNumber
								lRowTotal = lRowTotal + DecimalFromText(lvwi.SubItems(lCount).Text)
							Next lCount
							lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lRowTotal, False, 2, False)
							lvwi.SubItems(lPercentSubItem).Text = PercentValue(lRowTotal, lAvailableTotal, 1)

						' Net cash flow is not summed: its row total is the value in the last
						' period column.
						Case strNET_CASH_FLOW
							lRowTotal = DecimalFromText(lvwi.SubItems(lSumSubItem - 1).Text)
							lvwi.SubItems(lSumSubItem).Text = MoneyFormat(lRowTotal, False, 2, False)
							lvwi.SubItems(lPercentSubItem).Text = PercentValue(lRowTotal, lAvailableTotal, 1)
					End Select
			End Select
		Next
		' Publishes the final available total for the pie charts and flips the menu item to its
		' hide text.
		mcAvailableTotal = lAvailableTotal
		mnuProjection_Spreadsheet_ShowRowTotals.Text = mtHideRowTotals
	End Sub

	''' <summary>
	''' True only when all five subtotal menu items are checked.
	''' </summary>
	Private Function AllGroupsSubtotaled() As Boolean
		If mnuProjection_Spreadsheet_Subtotal_Bills.Checked _
		AndAlso mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked _
		AndAlso mnuProjection_Spreadsheet_Subtotal_Income.Checked _
		AndAlso mnuProjection_Spreadsheet_Subtotal_Saving.Checked _
		AndAlso mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
			Return True
		Else
			Return False
		End If

	End Function

    ''' <summary>
    ''' Returns the current balance of the ledger whose parent key is the spending money key,
    ''' formatted as money.
    ''' </summary>
    Friend Function AllowanceBalance() As String

        Dim oLedgers As New C_Ledgers(gtApp_Ledgers_Path)
        Dim oLedger As C_Ledger
        oLedger = oLedgers.ItemByParentKey(strSPENDING_MONEY_KEY)
        Return MoneyFormat(oLedger.CurrentBalance, False, 2, False)

    End Function

    ''' <summary>
    ''' Opens the amortize form for a credit card. For a card that is already amortized the user
    ''' first confirms, with Cancel as the default button, that its scheduled payments will be
    ''' cleared.
    ''' </summary>
    Private Sub AmortizeCreditCard(ByVal Key As String)

        ' If the credit card has a amortize now then warn we are wiping away
        ' these payments in the schedule.

        Dim oConfirm As Boolean
        Dim oCreditCards As C_Credit_Cards = New C_Credit_Cards(gtApp_Credit_Card_Path)
        Dim oCreditCard As C_Credit_Card
        oCreditCard = oCreditCards.ItemByKey(Key)
        oConfirm = oCreditCard.Amortized
        Dim msgResponse As MsgBoxResult
        Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)
        Dim oFormClear As C_ClearForm = New C_ClearForm
        ' When no question is asked, msgResponse keeps its default value, matches no case below,
        ' and the form opens with ClearPayments False.
        If oConfirm Then
            msgResponse = MessageBox.Show("All scheduled payments will be removed. Continue?", "Amortize Credit Card", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        End If
        Select Case msgResponse
            Case MsgBoxResult.Cancel
                oFormClear.ClearIt(Me)
                Return
        End Select
        With New F_Credit_Card_Amortize
            .BillStartDate = moProjectionDates.PaymentsStartDate.BaseDate
            .CallingForm = Me
            .ClearPayments = oConfirm
            .CreditCardKey = Key
            .ShowDialog(Me)
        End With
        oFormClear.ClearIt(Me)
    End Sub

	''' <summary>
	''' True when at least one of the five subtotal menu items is checked.
	''' </summary>
	Private Function AnyGroupSubtotaled() As Boolean
		If mnuProjection_Spreadsheet_Subtotal_Bills.Checked _
		OrElse mnuProjection_Spreadsheet_Subtotal_CreditCards.Checked _
		OrElse mnuProjection_Spreadsheet_Subtotal_Income.Checked _
		OrElse mnuProjection_Spreadsheet_Subtotal_Saving.Checked _
		OrElse mnuProjection_Spreadsheet_Subtotal_SpecialFocus.Checked Then
			Return True
		Else
			Return False
		End If

	End Function

	''' <summary>
	''' Opens pre-filled deposit forms for past-due incomes received between the last day the data
	''' set was opened and today, then records today.
	''' </summary>
	Private Sub AutoDeposit()

		If moPastDueIncomes.Items.Count <= 0 Then Exit Sub
		Dim oPayments As C_Payment_Files = New C_Payment_Files
		Dim mtPaymentFile As String = String.Empty
		Dim lFileCount As Integer
		Dim Olast As C_Date
		Dim OToday As C_Date
		Dim oYogiToday As C_Date
		Dim lDateDays As Integer
		Dim otestList As List(Of String)
		Dim otestKey As String
		Dim onewList As List(Of String)
		Dim Ond As C_DateProperties

		' Without payment files, or when the data set was already opened today, nothing is done
		' and the past-due list is left as it is.
		lFileCount = oPayments.Count
		If lFileCount <= 0 Then Exit Sub
		mtPaymentFile = oPayments.FileSortDates(lFileCount - 1)
		OToday = New C_Date
		If OToday.SortDateString = LocalINIValues.LastDateDataSetOpened Then Exit Sub
		With New C_DateMethods
		End With
		oYogiToday = New C_Date
		' On a first run the start date is the last entry in the payment files' sort-date list.
		If LocalINIValues.LastDateDataSetOpened.Length <= 0 Then
			OToday.SortDateString = mtPaymentFile
		Else
			OToday.SortDateString = LocalINIValues.LastDateDataSetOpened
		End If
		' A negative comparison means the start sorts before today, so the start moves one day on
		' and the last opened day is not offered again.
		lDateDays = OToday.SortDateString.CompareTo(oYogiToday.SortDateString)
		If lDateDays < 0 Then
			' We start with last established ending date and move to after today
			OToday.AddDays(1)
		End If
		otestList = New List(Of String)
		onewList = New List(Of String)
		' Incomes with the same income key, receipt date and formatted amount are duplicates;
		' every copy after the first is removed by key.
		For Each Othing As C_Projection_Income In moPastDueIncomes.Items
			otestKey = Othing.IncomeKey & Othing.ReceiptSortDate & MoneyFormat(Othing.ReceiptAmount, True, 2, False)
			If otestList.Contains(otestKey) Then
				onewList.Add(Othing.Key)
			Else
				otestList.Add(otestKey)
			End If
		Next
		For Each oIncomeKey As String In onewList
			' remove them from the list
			moPastDueIncomes.RemoveByKey(oIncomeKey)
		Next
		Ond = New C_DateProperties
		onewList = New List(Of String)
		' For each thing from the last date opened to today, 
		' we create pre-populated deposit forms for the user to modify.
		For Each Othing As C_Projection_Income In moPastDueIncomes.Items
			' A key already handled is skipped, and each income dated outside the start-to-today
			' range gets no form.
			If onewList.Contains(Othing.Key) Then Continue For
			onewList.Add(Othing.Key)
			If Not Ond.DateWithinRange(Othing.ReceiptDate, OToday.BaseDate, oYogiToday.BaseDate) Then Continue For
			' With ShowAutoDeposit off no forms appear, but the list is still emptied and today is
			' still recorded below.
			If LocalINIValues.ShowAutoDeposit Then
				With New F_Deposit	' creates one for each transaction date
					.txtDescription.Text = Othing.Description
					.IncomeKey = Othing.IncomeKey
					.dtpEntryDate.Value = Othing.ReceiptDate
					.txtAmount.Text = MoneyFormat(Othing.ReceiptAmount, True, 2, False)
					.AutoDeposit = True
					.Show(Me)
				End With
			End If
		Next
		' The list is replaced and today is saved, so the same incomes are not offered again on
		' the next call.
		moPastDueIncomes = New C_Projection_Incomes
		LocalINIValues.LastDateDataSetOpened = oYogiToday.SortDateString
		LocalINIValues.WriteINI()
	End Sub

	''' <summary>
	''' Builds a projected payment for a bill or card and adds Amount to the caller's Outgo unless
	''' the row uses the credit card payment forecolor. With Outgo at 100 and Amount 25, a normal
	''' row leaves Outgo at 125 and a card payment row leaves it at 100.
	''' </summary>
	Private Function BillPayment(ByVal PGrp As M_Enums.ProjectionGroup, ByVal Name As String, ByVal LastStmtClosingDate As String, ByVal HowIsPaid As M_Enums.HowPaid, ByVal Amount As Decimal, ByVal Forecolor As Color, ByRef Outgo As Decimal, ByVal DueDate As Date, Optional ByVal Automatic As Boolean = False, Optional ByVal ObjectKey As String = "", Optional ByVal TypeOfPattern As M_Enums.PatternType = M_Enums.PatternType.None, Optional ByVal KeyOfCCUsedToPay As String = "", Optional ByVal OutgoCategoryKey As String = "") As C_Payment

		Dim oDateMethods As C_DateMethods
		oDateMethods = New C_DateMethods
		Dim oPayment As C_Payment
		oPayment = New C_Payment
		With oPayment
			.ProjGroup = PGrp
			.Name = Name
			.LastStatementSortDate = LastStmtClosingDate
			.HowIsPaid = HowIsPaid
			.AutomaticPayment = Automatic
			.ProjectedAmount = Amount
			.ObjectKey = ObjectKey
			.TypeOfPattern = TypeOfPattern
			If Not Forecolor.Equals(mrCreditCardPaymentForecolor) Then
				Outgo += Amount
			End If

			.DueDateSortDate = oDateMethods.Sort(DueDate)

			.CreditCardUsedForPayment = KeyOfCCUsedToPay
			.OutgoCategoryKey = OutgoCategoryKey
			.ProjectionDateSortDate = mtProjectionDate
			.CheckMemo = ""
			.CheckNumber = ""
			' A payment counts as having a card assigned only when a card key was passed.
			If KeyOfCCUsedToPay.Length <= 0 Then
				.HasCreditCardAssigned = False
			Else
				.HasCreditCardAssigned = True
			End If
		End With
		Return oPayment
	End Function

	''' <summary>
	''' Clears the current data set name and puts back the plain window title.
	''' </summary>
	Private Sub ClearDataSet()
		gtCurrentDataSetName = String.Empty
		Me.Text = "A Real Budget"
	End Sub

    ''' <summary>
    ''' Deletes each file in the folder, ignoring files that will not delete, then removes the
    ''' folder recursively. Any other failure, such as a missing folder, is swallowed.
    ''' </summary>
    Private Sub CleanUpTempFolder(ByVal TempFolder As String)
        ' I'm still not sure why, but sometimes the A Real Budget folder in the temp directory
        ' doesn't get deleted when you use Zip versions of backup.
        ' This code tries to do it

        Dim oDirectoryInfo As New IO.DirectoryInfo(TempFolder)
        Try
            Dim oFileInfo As IO.FileInfo
            For Each oFileInfo In oDirectoryInfo.GetFiles("*.*")
                Try
                    File.Delete(oFileInfo.FullName)
                Catch ex As Exception

                End Try

            Next
            IO.Directory.Delete(TempFolder, True)
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Clones a bill under a new key and name the user confirms, with " (Clone)" appended to the
    ''' default name every time. On success the ByRef Key returns the new bill's key; on Cancel it
    ''' stays unchanged and nothing is saved.
    ''' </summary>
    Private Sub CloneBill(ByVal Name As String, ByRef Key As String)
        Dim oFormClear As New C_ClearForm
        Dim oFormGrey As C_GreyOutForm
        oFormGrey = New C_GreyOutForm(Me)
        Dim oText As String
        Dim oNewKey As String
        Dim oBills As C_Bills = New C_Bills(gtApp_Bills_Path)
        Dim oBill As C_Bill
        oBill = oBills.ItemByKey(Key).Clone
        oText = oBill.Name & " (Clone)"
        Dim oInputBox As New F_TextInputBox
        oInputBox.FormText = "Clone Bill"
        oInputBox.Message = "Enter a name for the cloned bill"
        oInputBox.DefaultValue = oText
        oInputBox.ValueRequired = True
        Dim lDialogAnswer As DialogResult = oInputBox.ShowDialog
        If lDialogAnswer = Windows.Forms.DialogResult.Cancel Then
            oFormClear.ClearIt(Me)
            Return
        End If
        oText = oInputBox.NewValue
        oBill.Name = oText
        oNewKey = (New C_Key).Key
        oBill.Key = oNewKey
        oBills.Add(oBill, True)
        oBills.Save()
        oBills = Nothing
        oBill = Nothing
        Key = oNewKey
        oFormClear.ClearIt(Me)
        Return
    End Sub

    ''' <summary>
    ''' Like CloneBill, but " (Clone)" is added only when the name does not already end with it, so
    ''' cloning a clone keeps a single suffix.
    ''' </summary>
    Private Sub CloneIncome(ByVal Name As String, ByRef Key As String)

        Dim oFormClear As New C_ClearForm
        Dim oFormGrey As C_GreyOutForm
        oFormGrey = New C_GreyOutForm(Me)
        Dim oText As String
        Dim oKey As C_Key

        Dim oIncomes As C_Incomes = New C_Incomes(gtApp_Incomes_Path)
        Dim oIncome As C_Income

        oIncome = oIncomes.ItemByKey(Key).Clone
        oText = oIncome.Name
        If Not oIncome.Name.EndsWith(" (Clone)") Then
            oText &= " (Clone)"
        End If

        Dim oInputBox As New F_TextInputBox
        oInputBox.FormText = "Clone Income"
        oInputBox.Message = "Enter a name for the cloned income"
        oInputBox.DefaultValue = oText
        oInputBox.ValueRequired = True
        Dim lDialogAnswer As DialogResult = oInputBox.ShowDialog
        If lDialogAnswer = Windows.Forms.DialogResult.Cancel Then
            oFormClear.ClearIt(Me)
            Return
        End If

        oText = oInputBox.NewValue
        oIncome.Name = oText
        oKey = New C_Key
        oIncome.Key = oKey.Key
        oIncomes.Add(oIncome)
        oIncomes.Save()
        oIncomes = Nothing
        oIncome = Nothing
        Key = oKey.Key
        oKey = Nothing
        oFormClear.ClearIt(Me)
    End Sub

	''' <summary>
	''' Shows the consolidate money dialog and then refreshes the ledger summary so it reflects any
	''' transfers.
	''' </summary>
	Private Sub ConsolidateMoney()
		Dim oDialog As F_Consolidate_Money

		oDialog = New F_Consolidate_Money
		oDialog.CallingForm = Me
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)
		oDialog.ShowDialog(Me)
		UpdateLedgerSummary()
		Dim oFormClear As C_ClearForm = New C_ClearForm(Me)
	End Sub

	''' <summary>
	''' Deletes a bill only when its ledger balance is zero, no payments file refers to it and the
	''' user confirms. Each refusal shows a message and leaves the file unchanged.
	''' </summary>
	Private Sub DeleteBill(ByVal Name As String, ByVal Key As String)

		Dim lsSB As C_StringBuilder
		Dim lIndex As Integer
		Dim oBills As C_Bills = New C_Bills(gtApp_Bills_Path)

		lsSB = New C_StringBuilder
		lIndex = oBills.IndexOf(Key)
		Dim oBill As C_Bill = oBills.Item(lIndex)

		If oBill.LedgerBalance <> 0 Then
			lsSB.AppendString("The ")
			lsSB.AppendString(oBill.Name)
			lsSB.AppendString(" ledger has a balance of ")
			lsSB.AppendString(MoneyFormat(oBill.LedgerBalance, True, 2, False))
			lsSB.AppendString(vbNewLine)
			lsSB.AppendString(vbNewLine)
			lsSB.AppendString("Unable to delete this bill")
			DisplayError(lsSB.FullText, "Error", False)
			Exit Sub
		End If

		If ObjectInAPaymentsFile(oBill.Key) Then
			DisplayError("The " & oBill.Name & " bill has payments on file and cannot be deleted", "Delete Bill", False)
			Exit Sub
		End If

		Dim oFormClear As C_ClearForm
		Dim oFormGrey As C_GreyOutForm = New C_GreyOutForm(Me)
		oFormClear = New C_ClearForm
		With lsSB
			.Clear()
			.AppendString("Bill ")
			.AppendString(Name)
			.AppendString(" will be permanently deleted")
			.AppendString(vbNewLine)
			.AppendString(vbNewLine)
			.AppendString("*** Deleting a bill cannot be undone! ***")
			If Not UserIsSerious(Me, .FullText, "Serious?", True, True) Then
				oFormClear.ClearIt(Me)
				Exit Sub
			End If
		End With
		lsSB = Nothing
		' Removes by the index found at the start and saves at once.
		oBills.RemoveAt(lIndex)
		oBills.Save()
		oBills = Nothing
		oFormClear.ClearIt(Me)

	End Sub

#Region " Property Sets "
#End Region

End Class
