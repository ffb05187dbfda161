''' <summary>
''' Drops projected receipts dated on or before today's cutoff, and those after the income end date.
''' The passed collection is modified in place.
''' </summary>
Public Class C_Remove_Income_On_Or_Before_Today
   Private moProjectionIncomes As C_Projection_Incomes

   Public Sub New(ByVal ProjectionIncomes As C_Projection_Incomes, _
                  ByVal PaycheckDelay As Decimal, _
                  ByVal OnWeekend As M_Enums.OnWeekendAction, _
                  ByVal IncomeEndDate As C_Date, _
         Optional ByVal HolidaySortDates As List(Of String) = Nothing)

      Me.moProjectionIncomes = ProjectionIncomes

      If IsNothing(HolidaySortDates) Then
         ' An empty list lets later code use the holiday list without a Nothing check.
         HolidaySortDates = New List(Of String) 'Empty list prevents error
      End If
      '
      ' Get sort dates that are on or before today.
      '
      Dim loIncome As C_Projection_Income
      ' Keys are collected first and removed afterwards, so index positions do not shift during
      ' the scan.
      Dim loPrevProjTransKeys As New List(Of String)
      Dim loTempChangeProjDate As New C_Date
      '
      ' Sift through all projected incomes
      '
      For liSub As Integer = Me.moProjectionIncomes.Count - 1 To 0 Step -1
         loIncome = Me.moProjectionIncomes.Item(liSub)
         '
         '  Only process it if it has not previously been flagged
         '  to be deleted.
         '
         If loPrevProjTransKeys.Contains(loIncome.Key) Then
            'Continue, this projected income already flagged for removal
         Else
            '
            '  Remove if on or before today
            '
            If loIncome.ReceiptSortDate <= loTempChangeProjDate.SortDateString Then
               loPrevProjTransKeys.Add(loIncome.Key)
               ' Past-due receipts are also recorded on the main form before removal. Receipts
               ' beyond the end date are dropped without being recorded.
               moF_MDIMain.moPastDueIncomes.Add(loIncome)
               '
            ElseIf loIncome.ReceiptSortDate > IncomeEndDate.SortDateString Then
               loPrevProjTransKeys.Add(loIncome.Key)
            End If
         End If
      Next
      '
      '  Flagged items now need to be deleted
      '
      For liSub As Integer = 0 To loPrevProjTransKeys.Count - 1
         ' RemoveByKey ignores a key that is no longer present.
         Me.moProjectionIncomes.RemoveByKey(loPrevProjTransKeys(liSub))
      Next
      '
   End Sub

   Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
      Get
         Return Me.moProjectionIncomes
      End Get
   End Property

End Class
