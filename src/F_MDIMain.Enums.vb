Imports System.Xml, System.Drawing, System.Math, System.IO, System.Threading, Microsoft.Win32, System.Text.RegularExpressions, A_Real_Budget.C_Global
Imports System.Windows.Forms.VisualStyles.VisualStyleElement, System.Text, System.ComponentModel, System.Data.OleDb
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Values are explicit, so an Integer cast back to IncomeChart always gives the same view.
    ''' </summary>
    Private Enum IncomeChart
        AllIncomes = 0
        OneIncome = 1
        vsOutgo = 2
        vsExpenses = 3
    End Enum
    Private Enum CalculatorButton
        Income = 0
        Savings = 1
        Debt = 2
        Links = 3
    End Enum
    Private Enum Subtotal
        Bills = 0
        CreditCards = 1
        SpecialFocus = 2
        Savings = 3
        ''' <summary>
        ''' CheckAll and UncheckAll sit among the groupings, so Income is 6, not 4.
        ''' </summary>
        CheckAll = 4
        UncheckAll = 5
        Income = 6
    End Enum
    ''' <summary>
    ''' Development is 0, so an unassigned CompileMode variable defaults to it.
    ''' </summary>
    Private Enum CompileMode
        Development = 0
        Alpha = 1
        Live = 2
        Custom = 3
    End Enum
End Class
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
#Enable Warning BC42105 ' Function doesn't return a value on all code paths
