''' <summary>
''' Chooses a projector by the income's pattern type, runs it once in the constructor and exposes
''' the resulting collection through ProjectionIncomes. The daily, weekly, monthly and yearly
''' projectors each receive the income and projection dates through properties and are then told to
''' project. The unpredictable projector takes both through its constructor and does its work there.
''' </summary>
Public Class C_Get_Projection_Incomes

   Private moProjectionIncomes As C_Projection_Incomes

   Public Sub New(ByVal Income As C_Income, ByVal ProjectionDates As C_Projection_Dates, Optional ByVal SkipAdjustments As Boolean = False)
      '
      '  01/17/2012  Added logic here to determine which of the
      '              child classes should be invoked to perform
      '              the projection.
      '
      Select Case Income.TypeOfPattern
         Case M_Enums.PatternType.Daily
            Dim loProject As New C_Project_Income_Daily
            loProject.Income = Income
            loProject.ProjectionDates = ProjectionDates
            ' Income and ProjectionDates must be assigned before DoProjection runs, and the flag
            ' is passed through unchanged.
            loProject.DoProjection(SkipAdjustments)
            Me.moProjectionIncomes = loProject.ProjectionIncomes
         Case M_Enums.PatternType.Weekly
            Dim loProject As New C_Project_Income_Weekly
            loProject.Income = Income
            loProject.ProjectionDates = ProjectionDates
            loProject.DoProjection(SkipAdjustments)
            Me.moProjectionIncomes = loProject.ProjectionIncomes
         Case M_Enums.PatternType.Monthly
            Dim loProject As New C_Project_Income_Monthly
            loProject.Income = Income
            loProject.ProjectionDates = ProjectionDates
            loProject.DoProjection(SkipAdjustments)
            Me.moProjectionIncomes = loProject.ProjectionIncomes
         Case M_Enums.PatternType.Yearly
            Dim loProject As New C_Project_Income_Yearly
            loProject.Income = Income
            loProject.ProjectionDates = ProjectionDates
            loProject.DoProjection(SkipAdjustments)
            Me.moProjectionIncomes = loProject.ProjectionIncomes
         Case M_Enums.PatternType.Unpredictable
            ' SkipAdjustments is not passed to this projector, so the flag has no effect for
            ' unpredictable incomes.
            Dim loProject As New C_Project_Income_Unpredictable(Income, ProjectionDates)
            Me.moProjectionIncomes = loProject.ProjectionIncomes
         Case Else
            'Oops, exit and return Nothing
      End Select

   End Sub

   Public ReadOnly Property ProjectionIncomes() As C_Projection_Incomes
      Get
         ' Holds whatever the chosen projector produced, or Nothing for an unmatched pattern type,
         ' so a caller reading Count or Items has to allow for Nothing.
         Return Me.moProjectionIncomes
      End Get
   End Property

End Class
