' Declares part of a Windows Forms form class: control fields marked WithEvents so Handles clauses
' can bind their events, private fields for the form's working objects and state, and two user32
' imports for bringing a window back into view. Option Explicit On makes every variable need a
' declaration before use.
Option Explicit On

Imports System.Drawing.Printing

Imports Ionic
Imports Ionic.Zip
Imports System.Security.Cryptography

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reference field that starts as Nothing until a container is assigned; components registered
    ''' with it can then be disposed together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, a method with a Handles clause on one is attached when
    ''' the field is assigned and detached when it is reassigned, so swapping a control at run time
    ''' moves its handlers with it.
    ''' </summary>
    Friend WithEvents btnCalculators_GrowingAnnuity As Button
    Friend WithEvents btnCalculators_AnnuityOrdinaryDue As Button
    Friend WithEvents btnCalculators_AnnualPercentYield As Button
    Friend WithEvents grpCalculators_Links As GroupBox
    Friend WithEvents lblCalculators_RightClickToEdit As Label
    Friend WithEvents btnCalculators_LinkCopy As Button
    Friend WithEvents btnCalculators_LinkGo As Button
    Friend WithEvents lvwCalculators_Links As C_FlashFreeListview
    Friend WithEvents chdrName As ColumnHeader
    Friend WithEvents chdrURL As ColumnHeader
    Friend WithEvents btnCalculators_RemoveLink As Button
    Friend WithEvents btnCalculators_AddLink As Button
    Friend WithEvents btnBudget_Income As Button
    Friend WithEvents btnBudget_CheckingAcct As Button
    Friend WithEvents btnBudget_Allowance As Button
    Friend WithEvents btnBudget_Bills As Button
    Friend WithEvents btnBudget_CreditCards As Button
    Friend WithEvents btnBudget_SinkingFunds As Button
    Friend WithEvents btnBudget_Savings As Button
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_Payments As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBillsHistory_ByOutgoCategory As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_PayBills As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_DTI As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_NetWorth As ToolStripMenuItem
    Friend WithEvents mnuProjection_BudgetSpace_Sep3 As ToolStripSeparator
    Friend WithEvents btnBudgetSpaces As Button
    Friend WithEvents mnuProjection_BudgetSpace_CheckingAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_Items As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_Incomes As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_Allowance As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_Bills As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_CreditCards As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_SinkingFunds As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Items_Savings As ToolStripMenuItem
    Friend WithEvents mnuProjection_Budget_Sep3 As ToolStripSeparator
    Friend WithEvents mnuProjection_Budget_PayBills_For As ToolStripMenuItem
    Friend WithEvents btnSupport_GettingStarted As Button

    ''' <summary>
    ''' These fields start at their type defaults (False, 0D, Nothing, the enum's zero value and
    ''' Color.Empty) until code assigns them.
    ''' </summary>
    Private mbShowGroups As Boolean
    Private mcItemsListed As Decimal
    Private moIncome As C_Income
    Private moBill As C_Bill
    Private moLedgers As C_Ledgers
    Private moPayments As C_Payments
    Private moProjectionDates As C_Projection_Dates
    Private moSaving As C_Saving
    Private moTempListview As ListView
    Private moCurrentPanel As M_Enums.ShownMainPanel
    Private mrGrpColor As Color

    ''' <summary>
    ''' OpenIcon restores a minimized window from its handle and SetForegroundWindow moves a window
    ''' to the front; each returns nonzero on success, and being Public they can be called from
    ''' outside this form.
    ''' </summary>
    Public Declare Function OpenIcon Lib "user32" (ByVal hwnd As IntPtr) As Long
    Public Declare Function SetForegroundWindow Lib "user32" (ByVal hwnd As IntPtr) As Long

End Class
