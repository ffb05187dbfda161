''' <summary>
''' A dialog that deletes financial history older than a chosen number of months. The cutoff is the
''' first day of the current month moved back by the spinner value, and it is recomputed on load and
''' on every spinner change. After the user confirms OK, DeleteHistory runs a fixed sequence of
''' purges over the cushion, spending money, income, bill, credit card, special focus and savings
''' data, the transaction register and the pay bills files. Most steps load their own collection
''' from its path, remove items and save only when something was removed. Ledger removals all go
''' into the shared moLedgers, which is saved once at the end. Every step resets the shared
''' miCounter, so DeleteHistory reads it right after each ledger step, and ProjectionDates must be
''' set before OK because several steps read it.
''' </summary>
Public Class F_Delete_History

  'Always

#Region "Always - Declarations"

  Private ar As New C_Arrays
  Private st As New C_String_Sort_DEC

  ''' <summary>
  ''' Cutoff date: the first day of a month. Items dated before it are purged.
  ''' </summary>
  Private maThresholdDate As Date
  ''' <summary>
  ''' Shared removal count. Each Delete step overwrites it, so it only holds the result of the most
  ''' recent step.
  ''' </summary>
  Private miCounter As Integer = 0
  Private miProjectionMonths As Integer = 0
  Private moDeleteDates As C_Projection_Dates
  Private moProjectionDates As C_Projection_Dates
  ''' <summary>
  ''' Loaded when the form is built and shared by every ledger purge, so all ledger removals are
  ''' written by the single Save at the end of DeleteHistory.
  ''' </summary>
  Private moLedgers As New C_Ledgers(M_Common.gtApp_Ledgers_Path)

#End Region

#Region "Always - Properties"

  ''' <summary>
  ''' Set by the caller before OK is pressed. The bill, income and spending money steps read its
  ''' start and end dates to decide what is still in use.
  ''' </summary>
  Public WriteOnly Property ProjectionDates() As C_Projection_Dates
    Set(ByVal value As C_Projection_Dates)
      moProjectionDates = value
    End Set
  End Property

  Public WriteOnly Property ProjectionMonths() As Integer
    Set(ByVal value As Integer)
      miProjectionMonths = value
    End Set
  End Property

#End Region

#Region "Always - Methods / Functions"

  ''' <summary>
  ''' Example: on any day of the seventh month, with 3 in the spinner, the first day of the month
  ''' becomes the first day of the fourth month.
  ''' </summary>
  Private Sub CalculateThreshold()

    Dim loDates As New C_DateMethods
    maThresholdDate = loDates.GetFirstDateInMonth(Now)
    maThresholdDate = maThresholdDate.AddMonths(CInt(-nudMonths.Value))
    loDates = Nothing

  End Sub

  Private Sub DeleteCreditCardLedgerTransactions()

    Dim lalistOfKeys As List(Of String) = New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path).AllKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each item As String In lalistOfKeys
      ' The second argument returns how many transactions were removed for this card's ledger, and
      ' it is summed into miCounter.
      moLedgers.ItemByParentKey(item).RemoveTransactionsBeforeDate(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next

    lalistOfKeys = Nothing

  End Sub

  ''' <summary>
  ''' Works in two passes, first collecting card and statement key pairs and then removing them, so
  ''' no collection is changed while it is being enumerated. Each pair is joined with a tab and
  ''' split again, which relies on card keys containing no tab.
  ''' </summary>
  Private Sub DeleteCreditCardReconciledStatements()

    Dim loCreditCards As C_Credit_Cards
    Dim loCreditCard As C_Credit_Card
    Dim loStatementItems As New List(Of C_Credit_Cards_Statement)
    Dim loStatementItem As C_Credit_Cards_Statement
    Dim laKeys As New List(Of String)
    Dim lsKey As String = String.Empty
    Dim lsKeys() As String
    Dim liIndex As Integer

    loCreditCards = New C_Credit_Cards(gtApp_Credit_Card_Path)
    For Each loCreditCard In loCreditCards.Items

      If loCreditCard.HasStatement Then

        loStatementItems = loCreditCard.StatementsBeforeDate(maThresholdDate)
        If loStatementItems.Count > 0 Then

          For Each loStatementItem In loStatementItems
            lsKey = loCreditCard.Key & vbTab & loStatementItem.Key
            laKeys.Add(lsKey)
          Next

        End If

      End If

    Next loCreditCard

    loStatementItems = Nothing

    If laKeys.Count > 0 Then

      lsKeys = New String() {}
      liIndex = 0

      For Each lsKey In laKeys
        lsKeys = lsKey.Split(ControlChars.Tab)
        liIndex = loCreditCards.IndexOf(lsKeys(0))
        loCreditCard = loCreditCards.Items(liIndex)
        ' The statement's transactions are removed first, while the statement can still be found
        ' by its key, and then the statement itself is removed.
        loCreditCard.RemoveTransactionsByStatementKey(lsKeys(1))
        loStatementItem = loCreditCard.StatementItemByKey(lsKeys(1))
        loCreditCard.RemoveStatement(loStatementItem)
        loCreditCards.Items(liIndex) = loCreditCard
      Next

      ' Saved once, after every pair has been removed. This step does not set miCounter.
      loCreditCards.Save()

    End If

    laKeys = Nothing
    loCreditCard = Nothing
    loCreditCards = Nothing
    loStatementItem = Nothing

  End Sub

  Private Sub DeleteCreditCardPaidPayments()
    Dim loCreditCards As New C_Credit_Cards(M_Common.gtApp_Credit_Card_Path)
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each loCreditCard As C_Credit_Card In loCreditCards.Items
      loCreditCard.RemoveAllPaymentsPaidBefore(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next
    If miCounter > 0 Then
      loCreditCards.Save()
    End If
    loCreditCards = Nothing
  End Sub

  Private Sub DeleteHistory()

    M_Common.TurnOnHourglass()

    ' The span covers the deleted months plus the projection months and starts at the cutoff.
    moDeleteDates = New C_Projection_Dates(Convert.ToInt32(nudMonths.Value) + miProjectionMonths, maThresholdDate)

    Dim lbLedgersHaveChanged As Boolean = False

    miCounter = 0
    ' The count of removed cushion ledger transactions comes back in miCounter. It is tested on
    ' the next line because the following steps reset it.
    moLedgers.ItemByParentKey(M_Common.strCUSHION_KEY).RemoveTransactionsBeforeDate(maThresholdDate, miCounter)

    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteRegularIncomeAmountChanges()

    DeleteUnpredictableIncomeExpectedDeposits()

    DeleteWeeklySchedules()

    DeleteSpendingMoneyChanges()
    Dim loLedgerSpendMoney As C_Ledger = moLedgers.ItemByParentKey(M_Common.strSPENDING_MONEY_KEY)
    miCounter = 0
    loLedgerSpendMoney.RemoveTransactionsBeforeDate(maThresholdDate, miCounter)

    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteRegularBillAmountChanges()

    DeleteRegularBillUnscheduledPayments()

    DeleteRegularBillLedgerTransactions()

    ' Tests the count from DeleteRegularBillLedgerTransactions, the last step to run. Each flag
    ' check sits directly after a ledger step for this reason.
    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteUnscheduledBillUnscheduledPayments()

    DeleteUnscheduledBillLedgerTransactions()

    If miCounter > 0 Then lbLedgersHaveChanged = True

    'to delete from: "historic paid payments"
    DeleteCreditCardPaidPayments()

    DeleteCreditCardReconciledStatements()

    DeleteCreditCardLedgerTransactions()

    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteSpecialFocus()

    DeleteSpecialFocusLedgerTransactions()

    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteSavingLedgerTransactions()

    If miCounter > 0 Then lbLedgersHaveChanged = True

    DeleteTransactionRegisterEntries()

    DeletePayBillsData()

    ' Ledgers are written once, and only if at least one ledger step removed something.
    If lbLedgersHaveChanged Then
      moLedgers.Save()
    End If

    M_Common.TurnOnArrow()

  End Sub

  Private Sub DeleteTransactionRegisterEntries()

    Dim loRegisterEntries As New C_Transaction_Register_Entries(M_Common.gtApp_Transaction_Register_Path)

    miCounter = loRegisterEntries.RemoveByDate(maThresholdDate)

    If miCounter > 0 Then
      loRegisterEntries.Save()
    End If

    loRegisterEntries = Nothing

  End Sub

  ''' <summary>
  ''' Deletes pay bills files dated before the threshold date.
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub DeletePayBillsData()
    ' Deletes pay bills files whose month is earlier than the cutoff month, without opening them.
    Dim loMeth As New C_DateMethods
    Dim lsMonthSort As String
    Dim lsFilePrefix As String
    Dim lsFileMonthSort As String
    Dim loDir As System.IO.DirectoryInfo
    Dim loPayFiles() As System.IO.FileInfo
    lsMonthSort = loMeth.Item(maThresholdDate)

    miCounter = 0
    loDir = New System.IO.DirectoryInfo(M_Common.gtApp_Common_Path)
    lsFilePrefix = M_Common.PaymentsFilePrefix()
    loPayFiles = loDir.GetFiles(lsFilePrefix & "*.xml")

    For Each file As System.IO.FileInfo In loPayFiles
      lsFileMonthSort = M_Common.PaymentsFileDate(file.FullName)
      ' Both months are sort strings and are compared as strings, so a file in the cutoff month
      ' itself is kept.
      If lsFileMonthSort < lsMonthSort Then
        System.IO.File.Delete(file.FullName)
        miCounter += 1
      End If
    Next

  End Sub


  ''' <summary>
  ''' Collects amount changes that started by PaymentsEndDate(-1) and no longer yield any projected
  ''' payment, then removes them one bill at a time.
  ''' </summary>
  Private Sub DeleteRegularBillAmountChanges()

    miCounter = 0
    Dim loBills As New C_Bills(gtApp_Bills_Path)
    Dim loAmountChange As C_Amount_Change
    Dim lbChangeExpired As Boolean
    Dim laKey As String() = New String() {}
    Dim laAmtChange As String() = New String() {}
    Dim loProjectionBills As C_Get_Projection_Payments
    Dim lsCombinedKey As String
    Dim loBill As C_Bill
    Dim loTempBill As C_Bill
    Dim liExpectedCount As Integer

    For Each loBill In loBills.Items
      ' Bills with an Unpredictable or None pattern have no amount-change schedule to test.
      If loBill.TypeOfPattern <> PatternType.Unpredictable And _
        loBill.TypeOfPattern <> PatternType.None Then

        loTempBill = loBills.ItemByKey(loBill.Key)
        liExpectedCount = -1

        For Each loAmountChange In loBill.AmountChangeItems
          lbChangeExpired = (loAmountChange.LifeSpan.StartDateSortString <= moProjectionDates.PaymentsEndDate(-1).SortDateString)
          If lbChangeExpired Then
            ' The change's amount and span are copied onto the bill only to project it. The
            ' removal pass reloads bills from disk, so these edits are not saved.
            loTempBill.NormalAmount = loAmountChange.Amount
            loTempBill.LifeSpan = loAmountChange.LifeSpan
            loProjectionBills = New C_Get_Projection_Payments(loTempBill, moProjectionDates, True)

            If loProjectionBills.ProjectionPayments.Count <= 0 Then
              liExpectedCount += 1
              ' A per-bill counter padded to 10 digits makes each key unique, even when a bill has
              ' several expired changes. Example: a second match on bill "B7" gives "B7" plus
              ' "0000000001".
              ar.AddStringToArray(laKey, loBill.Key & liExpectedCount.ToString.PadLeft(10, "0"c))
              ar.AddStringToArray(laAmtChange, loAmountChange.Key)
              miCounter += 1
            End If
          End If
        Next

      End If

    Next

    loTempBill = Nothing

    If laKey.Count > 0 Then

      ' Sorts laKey and passes laAmtChange with it so that both arrays keep matching positions.
      st.Sort(laKey, laAmtChange, True)
      lsCombinedKey = String.Empty

      For i As Integer = 0 To laKey.Count - 1
        ' Drops the 10-digit counter to recover the bill key, so "B7" plus "0000000001" gives
        ' "B7".
        lsCombinedKey = laKey(i).Substring(0, laKey(i).Length - 10)
        ' Bills are reloaded and saved for each removal, so every removal is written before the
        ' next one looks up its index.
        loBills = New C_Bills(M_Common.gtApp_Bills_Path)

        Dim liIndex As Integer = loBills.IndexOf(lsCombinedKey)
        loBill = loBills.Item(liIndex)

        loBill.RemoveAtAmountChange(loBill.AmountChangeIndexOf(laAmtChange(i)))
        loBills.Item(liIndex) = loBill
        loBill = Nothing

        loBills.Save()
        loBills = Nothing

      Next

    End If

  End Sub

  Private Sub DeleteRegularBillLedgerTransactions()

    Dim laKeys As List(Of String)
    Dim lsKey As String
    laKeys = New C_Bills(M_Common.gtApp_Bills_Path).RegularKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each lsKey In laKeys
      moLedgers.ItemByParentKey(lsKey).RemoveTransactionsBeforeDate(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next

  End Sub

  Private Sub DeleteRegularBillUnscheduledPayments()
    Dim loBills As New C_Bills(M_Common.gtApp_Bills_Path)
    Dim laKeys As List(Of String) = loBills.RegularKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0
    Dim loTempBill As C_Bill = Nothing
    Dim liIndex As Integer = 0

    For Each lsKey As String In laKeys
      liIndex = loBills.IndexOf(lsKey)
      loTempBill = loBills.Items(liIndex)
      ' Passes the start of the payments projection, not maThresholdDate, as the cutoff. The
      ' removal count returns in liNumDeleted, and the bill is written back only when something
      ' was removed.
      loTempBill.RemoveBeforeDateUnscheduledPayments(moProjectionDates.PaymentsStartDate.BaseDate, liNumDeleted, True)
      If liNumDeleted > 0 Then
        miCounter += liNumDeleted
        loBills.Items(liIndex) = loTempBill
      End If
    Next

    If miCounter > 0 Then
      loBills.Save()
    End If

    laKeys = Nothing
    loTempBill = Nothing
    loBills = Nothing

  End Sub

  ''' <summary>
  ''' Same approach as DeleteRegularBillAmountChanges, but it compares against IncomeEndDate and
  ''' keys a Hashtable with the counter first.
  ''' </summary>
  Private Sub DeleteRegularIncomeAmountChanges()

    miCounter = 0
    Dim loTempIncome As C_Income
    Dim loIncomes As New C_Incomes(gtApp_Incomes_Path)
    Dim laChanges As New Hashtable
    Dim liExpectedDepositCount As Integer
    Dim loIncome As C_Income
    Dim loAmountChange As C_Income_Amount_Change
    Dim lbChangeExpired As Boolean
    Dim loProjectedIncomes As C_Get_Projection_Incomes

    For Each loIncome In loIncomes.Items

      If loIncome.TypeOfPattern <> PatternType.Unpredictable And _
        loIncome.TypeOfPattern <> PatternType.None Then

        ' This is the same object as loIncome, so the projection edits change the loaded item.
        ' They are never saved, because the removal pass reloads incomes from disk.
        loTempIncome = loIncome
        liExpectedDepositCount = -1

        For Each loAmountChange In loIncome.AmountChangeItems

          lbChangeExpired = (loAmountChange.LifeSpan.StartDateSortString <= moProjectionDates.IncomeEndDate.SortDateString)
          If lbChangeExpired Then

            loTempIncome.NormalAmount = loAmountChange.Amount
            loTempIncome.LifeSpan = loAmountChange.LifeSpan
            loProjectedIncomes = New C_Get_Projection_Incomes(loTempIncome, moProjectionDates, True)

            If loProjectedIncomes.ProjectionIncomes.Count <= 0 Then
              liExpectedDepositCount += 1
              ' The padded counter makes each key unique for its income, since Hashtable.Add
              ' throws on a duplicate key. Example: the first match on "I3" gives "0000000000I3".
              laChanges.Add(liExpectedDepositCount.ToString.PadLeft(10, "0"c) & loIncome.Key, loAmountChange.Key)
              miCounter += 1
            End If
          End If
        Next
      End If
    Next

    If laChanges.Count > 0 Then

      Dim loEntry As DictionaryEntry
      Dim lsCombinedKey As String = String.Empty
      Dim liIndex As Integer

      ' Hashtable order is unspecified, so the removals run in no particular order. Each removal
      ' looks up its index again after a fresh reload.
      For Each loEntry In laChanges

        ' Removes the 10-character counter prefix to recover the income key.
        lsCombinedKey = loEntry.Key.ToString.Substring(10)
        loIncomes = New C_Incomes(M_Common.gtApp_Incomes_Path)

        liIndex = loIncomes.IndexOf(lsCombinedKey)
        loIncome = loIncomes.Item(liIndex)
        loIncome.RemoveAtAmountChange(loIncome.AmountChangeIndexOf(CStr(loEntry.Value)))
        loIncomes.Item(liIndex) = loIncome
        loIncome = Nothing
        loIncomes.Save()
        loIncomes = Nothing

      Next

    End If

    laChanges = Nothing

  End Sub

  Private Sub DeleteSavingLedgerTransactions()

    Dim laKeys As List(Of String)
    Dim lsKey As String
    laKeys = New C_Savings(M_Common.gtApp_Savings_Path).AllKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each lsKey In laKeys
      moLedgers.ItemByParentKey(lsKey).RemoveTransactionsBeforeDate(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next

    laKeys = Nothing

  End Sub

  Private Sub DeleteSpecialFocus()

    Dim loSpecialFocuses As New C_Special_Focuses(gtApp_Special_Focus_Path)

    miCounter = loSpecialFocuses.RemoveExpired(maThresholdDate)

    If miCounter > 0 Then
      loSpecialFocuses.Save()
    End If

    loSpecialFocuses = Nothing

  End Sub

  Private Sub DeleteSpecialFocusLedgerTransactions()

    Dim laKeys As List(Of String)
    Dim lsKey As String
    laKeys = New C_Special_Focuses(gtApp_Special_Focus_Path).AllKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each lsKey In laKeys
      moLedgers.ItemByParentKey(lsKey).RemoveTransactionsBeforeDate(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next

    laKeys = Nothing

  End Sub

  Private Sub DeleteWeeklySchedules()

    Dim loWeeklySchedules As New C_WeeklySchedules(M_Common.gtAPP_Weekly_Schedule_Path)

    miCounter = loWeeklySchedules.RemoveBeforeDate(maThresholdDate)

    If miCounter > 0 Then
      loWeeklySchedules.Save()
    End If

    loWeeklySchedules = Nothing

  End Sub

  ''' <summary>
  ''' Only the first spending money item is examined.
  ''' </summary>
  Private Sub DeleteSpendingMoneyChanges()
    Dim loSpendMonies As New C_Spending_Moneys(M_Common.gtApp_Spending_Money_Path)
    Dim loSpendMoney As C_Spending_Money = loSpendMonies(0)
    miCounter = 0

    If loSpendMoney.AmountChangeCount > 1 Then

      'need to save most current change that is expired
      Dim loLatest As C_Date = moProjectionDates.SpendingMoneyStartDate(loSpendMoney.FundedOn)

      For i As Integer = loSpendMoney.AmountChangeCount - 1 To 0 Step -1

        If loSpendMoney.AmountChangeItem(i).StartDateSortString < loLatest.SortDateString Then

          ' The change at index 0 has nothing below it to remove.
          If i = 0 Then Exit For

          ' Example: with changes 0 to 3 and a match at index 2, index 1 is removed and then index
          ' 0. Removing downward keeps the lower indices valid.
          For j As Integer = i - 1 To 0 Step -1
            loSpendMoney.RemoveAmountChange(loSpendMoney.AmountChangeItem(j))
            miCounter += 1
          Next

          Exit For

        End If

      Next i

    End If

    If miCounter > 0 Then
      loSpendMonies(0) = loSpendMoney
      loSpendMonies.Save()
    End If

    loSpendMoney = Nothing
    loSpendMonies = Nothing

  End Sub

  Private Sub DeleteUnscheduledBillLedgerTransactions()

    Dim laKeys As List(Of String)
    Dim lsKey As String
    laKeys = New C_Bills(M_Common.gtApp_Bills_Path).UnscheduledKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0

    For Each lsKey In laKeys
      moLedgers.ItemByParentKey(lsKey).RemoveTransactionsBeforeDate(maThresholdDate, liNumDeleted)
      miCounter += liNumDeleted
    Next

  End Sub

  Private Sub DeleteUnscheduledBillUnscheduledPayments()
    Dim loBills As New C_Bills(M_Common.gtApp_Bills_Path)
    Dim laKeys As List(Of String) = loBills.UnscheduledKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0
    Dim loTempBill As C_Bill = Nothing
    Dim liIndex As Integer = 0

    For Each lsKey As String In laKeys
      liIndex = loBills.IndexOf(lsKey)
      loTempBill = loBills.Items(liIndex)
      ' Same as the regular-bill step, except the final argument is False.
      loTempBill.RemoveBeforeDateUnscheduledPayments(moProjectionDates.PaymentsStartDate.BaseDate, liNumDeleted, False)
      If liNumDeleted > 0 Then
        miCounter += liNumDeleted
        loBills.Items(liIndex) = loTempBill
      End If
    Next

    If miCounter > 0 Then
      loBills.Save()
    End If

    laKeys = Nothing
    loTempBill = Nothing
    loBills = Nothing

  End Sub

  Private Sub DeleteUnpredictableIncomeExpectedDeposits()

    Dim loIncomes As New C_Incomes(M_Common.gtApp_Incomes_Path)
    Dim laKeys As List(Of String)
    Dim lsKey As String
    laKeys = loIncomes.UnpredictableKeys
    miCounter = 0
    Dim liNumDeleted As Integer = 0
    Dim loIncome As C_Income = Nothing
    Dim liIndex As Integer = 0

    For Each lsKey In laKeys
      liIndex = loIncomes.IndexOf(lsKey)
      loIncome = loIncomes.Items(liIndex)
      ' Unpredictable incomes are trimmed before the start of the income projection, not before
      ' maThresholdDate.
      loIncome.RemoveBeforeDateUnpredictableIncomes(moProjectionDates.IncomeStartDate.BaseDate, liNumDeleted)
      If liNumDeleted > 0 Then
        miCounter += liNumDeleted
        loIncomes.Items(liIndex) = loIncome
      End If
    Next

    If miCounter > 0 Then
      loIncomes.Save()
    End If

    loIncome = Nothing
    loIncomes = Nothing

  End Sub

#End Region

#Region "Always - Event Handlers"

  Private Sub F_Delete_History_KeyDown(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyEventArgs) _
                                       Handles Me.KeyDown

    ' Escape closes the dialog as Cancel. SuppressKeyPress stops the key from reaching the focused
    ' control.
    If e.KeyCode = Keys.Escape Then
      e.SuppressKeyPress = True
      Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
      Me.Close()
    End If

  End Sub

  Private Sub F_Delete_History_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    ' Sets the cutoff from the spinner's initial value.
    CalculateThreshold()

  End Sub

#End Region

#Region "Button Areas"

  Private Sub btnBackup_Click(ByVal sender As System.Object, _
                              ByVal e As System.EventArgs) _
                              Handles btnBackup.Click

    Dim lbBackupWasTaken As Boolean = False
    M_Common.TakeABackup(lbBackupWasTaken)
    Me.nudMonths.Focus()

  End Sub

  ''' <summary>
  ''' The user must confirm before anything is deleted. After the purge, the run date is written to
  ''' the INI file and the main window is refreshed.
  ''' </summary>
  Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
    Dim lbAns As Boolean

    lbAns = M_Common.UserIsSerious(Me, "Delete information more than " & _
                                nudMonths.Value.ToString & " months old?", _
                                "Delete Old Info", False, True)

    If Not lbAns Then
      Me.nudMonths.Focus()
      Exit Sub
    End If

    ' Lets pending paint messages run, so the confirmation box is cleared before the long purge
    ' begins.
    Application.DoEvents()

    DeleteHistory()

    Dim loDates As New C_DateMethods
    ' Stored in the same sort-string form that DeletePayBillsData compares against.
    M_Common.LocalINIValues.OldInfoLastDeleteDate = loDates.Item(Now)
    M_Common.LocalINIValues.WriteINI()

    With M_Common.moF_MDIMain
      .SetOldInfoDeleteMsg()
      .ShowCurrentPanel(ShownMainPanel.Allowance, "", "")
    End With

    System.Windows.Forms.MessageBox.Show("Old information successfully deleted", "Delete Old Info", MessageBoxButtons.OK, MessageBoxIcon.Information)

    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.Close()

  End Sub

#End Region

#Region "Checkbox Area"

  ''' <summary>
  ''' Colours the sending checkbox blue when it is checked and black when it is not.
  ''' </summary>
  Private Sub Checkbox_CheckedChanged(ByVal sender As Object, _
                                      ByVal e As System.EventArgs)

    Dim lrCheckType As System.Windows.Forms.CheckBox

    lrCheckType = CType(sender, System.Windows.Forms.CheckBox)

    Select Case lrCheckType.Checked

      Case True
        lrCheckType.ForeColor = Color.Blue

      Case Else
        lrCheckType.ForeColor = Color.Black

    End Select

  End Sub

#End Region

  Private Sub nudMonths_ValueChanged(ByVal sender As System.Object, _
                                     ByVal e As System.EventArgs) _
                                     Handles nudMonths.ValueChanged
    ' Keeps maThresholdDate in step with the spinner, so OK uses the value shown in the prompt.
    CalculateThreshold()
  End Sub

End Class
