' Holds the per-instance state of the main multi-document form, along with its constructor and
' disposal. Fields are grouped by a prefix: flags (mb), decimal totals and per-column total arrays
' (mc), indexes (mi), colors (mr), captions and keys (mt, str), and statement reconciliation
' values (the Friend md and ma fields). Field initializers run when an instance is created, before
' the constructor calls InitializeComponent, so every default here is already set when the
' controls are built. Dispose releases the designer's component container and then always defers
' to the base form.
Option Explicit On
Imports System.Data.OleDb
Partial Public Class F_MDIMain
    Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Captures the clock when the form instance is created, not when it is first shown.
   ''' </summary>
   Private compDate As Date = Now
   Private lastAlphaDate As String = "#08/31/2016#"
   Private compMode As CompileMode = CompileMode.Live
   Private mbFirstTimeAppIsRun As Boolean = False
   Private mbIgnoreClear As Boolean = False
   Private mbIgnoreIndexChange As Boolean = False
   Private mbIgnoreClick As Boolean = False
   ''' <summary>
   ''' This is the only flag here that starts True; the other Boolean flags default to False.
   ''' </summary>
   Private mbLoadingForm As Boolean = True
   Private mbDidProjectionAction As Boolean = False
   Private mbSelectFirstBill As Boolean = True
   Private mbUnpredictableIncome As Boolean = False
   Private mbUnscheduledBill As Boolean = False
   Private mbUserCancelled As Boolean = False
   Private mcAvailableTotal As Decimal = 0
   Private mcBillTotal As Decimal = 0
   Private mcCreditCardTotal As Decimal = 0
   ''' <summary>
   ''' The array fields start as empty arrays rather than Nothing, so reading their Length gives 0
   ''' and For Each over them runs no iterations until they are resized.
   ''' </summary>
   Private mcLineAmount() As Decimal = {}
   Private mcRemainingTotal As Decimal = 0
   Private mcSavingsTotal As Decimal = 0
   Private mcSpecialFocusTotal As Decimal = 0
   Private mcSpendingMoneyTotal As Decimal = 0
   Private mcOnHand() As Decimal = {}
   Private mcLedgers() As Decimal = {}
   Private mcIncomeColumnTotals() As Decimal = {}
   Private mcSpendingMoneyTotals() As Decimal = {}
   Private mcPaymentColumnTotals() As Decimal = {}
   Private mcCreditCardColumnTotals() As Decimal = {}
   Private mcSpecialFocusTotals() As Decimal = {}
   Private mcSavingsTotals() As Decimal = {}
   Private mcCreditCardPaymentTotals() As Decimal = {}
   Private mcSubtotals() As Decimal = {}
   Private miBottomLineIndex As Integer = 0
   Private miNumericColumns As Integer = 0
   Private miSMRowIndex As Integer = 0
   Private miSidePanelWidth As Integer = 523
   Private moPaymentFilePaths As New List(Of String)
   Private moLV As New C_Listview
   Private moBill_And_CC_Balances As New List(Of C_Bill_And_CC_Balances)
   Private moCharged_Payments As New List(Of C_Bill_And_CC_Balances)
   ''' <summary>
   ''' The Friend fields can be read and set by any code in the same assembly, not only by this
   ''' form.
   ''' </summary>
   Friend moPastDueIncomes As New C_Projection_Incomes
   Friend mrBillCategoryForecolor As Color = Color.Blue
   Private mrCreditCardPaymentForecolor As Color = Color.SlateBlue
   Private mrFirstColumnBackcolor As Color = Color.LightGoldenrodYellow
   Friend mrNormalAmountForecolor As Color = Color.Black
   Private mrOutgoHighlightBackcolor As Color = Color.LightGray
   Friend mrAmountWarningForecolor As Color = Color.Red
   Private mrRowTotalColor As Color = Color.PeachPuff
   Private mrBlack As Color = Color.Black
   Private mrYellow As Color = Color.Yellow
   ''' <summary>
   ''' mtTotalLine below begins with the same five spaces, so the total line lines up with the
   ''' indented bill names.
   ''' </summary>
   Private mtBillNameIndent As String = "     "
   Private mtEntries() As String = {}
   Private mtHideRowTotals As String = "Hide row totals"
   Private mtLinkToSaving As String = "Link to saving"
   Private mtPaymentsNotIncluded As String = "Payments are not included in look ahead"
   Private mtProjectionDate As String = String.Empty
   Private mtRemoveLinkToSaving As String = "Remove link"
   Private mtScheduledPayments As String = "Payments scheduled for the next 12 months"
   Private mtShowRowTotals As String = "Show row totals"
   Private mtZeroValue As String = String.Empty
   ''' <summary>
   ''' Only the leading spaces make this caption differ from a plain "Total".
   ''' </summary>
   Private mtTotalLine As String = "     Total"
   Private strBILL_CAT As String = "BillCat"
   Private strCCs As String = "CreditCrds"
   Private strHOLIDAYS As String = "Holidays"
   Private strSAVINGS_ID As String = "SavingsCat"
   Private strSFs As String = "SpecFoci"
   Private strSUBTOTAL_KEY As String = "SubTotal"
   Private strTOTAL_AVAIL_KEY As String = "TotalAvailable"
   Private strCHECKING_ACCT As String = "CheckingAcct"
   Private strCUSHION As String = "Unallocated balance"
   Private strLEDGERS As String = "From bills & credit cards"
   Private strINCOME_TOTAL As String = "Incomes"
   Private strAVAILABLE As String = "Expected to be available"
   ''' <summary>
   ''' strBILLS and strBILLS_TOTAL hold the same text, as do the CREDIT_CARDS, SPECIAL_FOCUS and
   ''' SAVING pairs, so changing one caption of a pair does not change its partner.
   ''' </summary>
   Private strBILLS As String = "Bill payments"
   Private strBILLS_TOTAL As String = "Bill payments"
   Private strCREDIT_CARDS As String = "Credit card payments"
   Private strCC_TOTAL As String = "Credit card payments"
   Private strSPECIAL_FOCUS As String = "Sinking fund set asides"
   Private strSF_TOTAL As String = "Sinking fund set asides"
   Private strSAVING As String = "Saving set asides"
   Private strSAVINGS_TOTAL As String = "Saving set asides"
   Private strOUTGO As String = "Cash payments & set asides"
   Private strNET_CASH_FLOW As String = "Net cash flow"
   Private strPLUS_MINUS As String = "Chg in unallocated balance"
   Private strPAID_WITH_CC As String = "Credit card payments"
   Private strSET_ASIDES As String = "Set asides"
   Friend maStatementDate As String = String.Empty
   Friend mdStatementEndingBalance As Decimal = 0
   Friend mdDepositsNotOnStatement As Decimal = 0
   Friend mdChecksNotOnStatement As Decimal = 0
   Friend mdRegisterEndingBalance As Decimal = 0
   ''' <summary>
   ''' A non-generic Hashtable, so its keys and values are typed as Object and need casting when
   ''' read.
   ''' </summary>
   Friend moClearedEntries As Hashtable = New Hashtable

    ''' <summary>
    ''' VB runs the field initializers above before this body, so InitializeComponent sees every
    ''' default already in place.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure MyBase.Dispose still runs even if disposing the components
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

End Class
