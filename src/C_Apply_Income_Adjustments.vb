''' <summary>
''' Applies each planned amount change to the already projected receipts that fall in that change's
''' date range. The passed collection is modified in place.
''' </summary>
Public Class C_Apply_Income_Adjustments

   Private moProjectionIncomes As C_Projection_Incomes

   Public Sub New(ByVal Income As C_Income, _
                  ByVal ProjectionIncomes As C_Projection_Incomes, _
                  ByVal ProjectionDates As C_Projection_Dates)

      ' With no amount changes, ProjectionIncomes stays Nothing rather than returning the input.
      If Income.AmountChangeItems.Count > 0 Then
         Me.moProjectionIncomes = ProjectionIncomes
         '
         '  Extract dates and transaction keys from all
         '  projected incomes for later reference.
         '
         Dim loProjectedIncCalDates As New List(Of String)
         ' Filled in step with the dates above, so position liSub refers to the same receipt in
         ' both lists.
         Dim loProjectedIncKeys As New List(Of String)
         For Each loProjectedIncome As C_Projection_Income In ProjectionIncomes.Items
            loProjectedIncCalDates.Add(loProjectedIncome.ReceiptSortDate)
            loProjectedIncKeys.Add(loProjectedIncome.Key)
         Next
         '
         ' Prepare to calculate adjustments
         '
         Dim loTempIncome As C_Income = Income
         Dim loTempProjectionIncomes As C_Projection_Incomes = Nothing
         Dim loFirstDate As New C_Date
         Dim loLastDate As New C_Date
         Dim liProjectionIncomeKey As Integer = 0
         Dim liIndexOfDate As Integer = 0
         Dim loDateProperties As New C_DateProperties
         Dim loSavedLifeSpan As C_Lifespan = Income.LifeSpan
         Dim lcSavedNormalAmount As Decimal = Income.NormalAmount
         '
         ' Calculate and apply adjustments
         '
         For Each loAmountChange As C_Income_Amount_Change In Income.AmountChangeItems
            '
            '  Set up variables needed within the loop
            '
            loTempIncome.LifeSpan = loAmountChange.LifeSpan
            If Income.TypeOfIncome = M_Enums.IncomeType.Hourly Then
               ' Receipts are built from NormalAmount, so for hourly pay the re-projection below
               ' carries the changed amount.
               Income.NormalAmount = loAmountChange.Amount
            End If
            '
            '  Get a set of projected incomes.
            '
            loTempProjectionIncomes = (New C_Get_Projection_Incomes(loTempIncome, _
                                                                    ProjectionDates, _
                                                                    False)).ProjectionIncomes
            If loTempProjectionIncomes.Count > 0 Then
               '
               '  Loop through the previously projected incomes, and
               '  for the ones within the date range of this adjustment,
               '  change the receipt amount to the amount in the new set of
               '  projected incomes.
               '
               loFirstDate.BaseDate = loTempProjectionIncomes.Items(0).ReceiptDate
               loLastDate.BaseDate = loTempProjectionIncomes.Items(loTempProjectionIncomes.Count - 1).ReceiptDate
               For liSub As Integer = 0 To loProjectedIncCalDates.Count - 1
                  '
                  '  Is this projected income in the correct date range?
                  '
                  If loDateProperties.DateWithinRange(loProjectedIncCalDates(liSub), _
                                                      loFirstDate.SortDateString, _
                                                      loLastDate.SortDateString) Then
                     '
                     '  Yes, but does the new set of projected incomes
                     '  have a matching date?  If so, get the projected
                     '  income key for the incomes.
                     '
                     liProjectionIncomeKey = moProjectionIncomes.IndexOf(loProjectedIncKeys(liSub))
                     ' With no exact date match this falls back to an item dated on or before the
                     ' date.
                     liIndexOfDate = loTempProjectionIncomes.IndexOfDate(loProjectedIncCalDates(liSub))
                     Select Case Income.TypeOfIncome
                        Case M_Enums.IncomeType.Paycheck
                           ' A paycheck takes the change amount directly. Changes are applied in
                           ' list order, so a later change overwrites an earlier one on shared
                           ' dates.
                           Me.moProjectionIncomes.Item(liProjectionIncomeKey).ReceiptAmount = loAmountChange.Amount
                        Case M_Enums.IncomeType.Hourly
                           If liIndexOfDate >= 0 Then
                              Me.moProjectionIncomes.Item(liProjectionIncomeKey).ReceiptAmount = loTempProjectionIncomes.Items(liIndexOfDate).ReceiptAmount
                           End If
                     End Select
                  End If
               Next
               '
            End If
            '
            loTempProjectionIncomes = Nothing
            '
         Next
         Income.LifeSpan = loSavedLifeSpan
         Income.NormalAmount = lcSavedNormalAmount
         '
      End If

   End Sub

   Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
      Get
         Return Me.moProjectionIncomes
      End Get
   End Property

End Class
