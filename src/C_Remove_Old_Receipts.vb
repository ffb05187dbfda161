''' <summary>
''' Gathers the income's holiday sort dates over the projection period, then hands the projected
''' receipts to C_Remove_Income_On_Or_Before_Today. That class takes out receipts dated on or before
''' its cutoff date, adding them to moF_MDIMain.moPastDueIncomes, and also drops those dated after
''' the income end date.
''' </summary>
Public Class C_Remove_Old_Receipts

   Private moProjectionHolidays As New List(Of String)
   Private moProjectionIncomes As C_Projection_Incomes

   Public Sub New(ByVal Income As C_Income, _
                  ByVal ProjectionDates As C_Projection_Dates, _
                  ByVal ProjectionIncomes As C_Projection_Incomes)
      '
      ' Step 1. Get sort dates of all projected
      '         holidays over the projection dates.
      '
      Dim loGetHolidays As New C_Get_Holidays(Income, ProjectionDates)
      Me.moProjectionHolidays = loGetHolidays.ProjectionHolidays
      '
      '  Step 2. Delete old receipts.
      '
      Dim loRemoveProjIncomes As C_Remove_Income_On_Or_Before_Today
      ' Unpredictable incomes get no holiday list, and the remover then substitutes an empty one.
      If Income.TypeOfPattern = M_Enums.PatternType.Unpredictable Then
         loRemoveProjIncomes = New C_Remove_Income_On_Or_Before_Today(ProjectionIncomes, _
                                                                      Income.PaycheckDelay, _
                                                                      Income.OnWeekend, _
                                                                      ProjectionDates.IncomeEndDate)
      Else
         loRemoveProjIncomes = New C_Remove_Income_On_Or_Before_Today(ProjectionIncomes, _
                                                                      Income.PaycheckDelay, _
                                                                      Income.OnWeekend, _
                                                                      ProjectionDates.IncomeEndDate, _
                                                                      moProjectionHolidays)
      End If
      '
      Me.moProjectionIncomes = loRemoveProjIncomes.ProjectionIncomes
      '
   End Sub

   Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
      Get
         ' The remover works on the collection it was given, so this is the same instance the
         ' caller passed in, now with items removed.
         Return Me.moProjectionIncomes
      End Get
   End Property

End Class
