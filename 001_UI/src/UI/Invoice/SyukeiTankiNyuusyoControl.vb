' Declares the designer-generated half of a Windows Forms user control that implements
' IInvoiceDataOperation, listing the child controls it hosts and the private state it keeps
' between calls. Most numeric and combo-box controls come in three groups suffixed _m1, _m2 and
' _m3, and each group pairs one combo box with four CustomNumber fields for Hoken and Kouhi1 to
' Kouhi3. Every field here starts at its language default (Nothing, 0 or False) until it is
' assigned.
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Common.Constants
Imports Business.Common.Extensions
Imports Common.Constants
Imports System.ComponentModel
Imports System.Windows.Forms.DataGridViewCellStyle
Imports UI.Helper.DGVHelper
Imports Common.Resources

Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is declared WithEvents, so it can be wired to handlers with Handles clauses.
    ''' Assigning a new instance to one of these fields moves those handlers from the old control to
    ''' the new one.
    ''' </summary>
    Friend WithEvents icmb_TktKasan_m2 As CustomControl.CustomComboBox
    Friend WithEvents icmb_BaseKasan_m3 As CustomControl.CustomComboBox
    Friend WithEvents icmb_TktKasan_m3 As CustomControl.CustomComboBox
    Friend WithEvents icmb_BaseKasan_m1 As CustomControl.CustomComboBox
    ''' <summary>
    ''' The CustomNumber fields follow one pattern: the payer prefix (Hoken or Kouhi1 to Kouhi3),
    ''' then the item (BaseKasanTani, TktKasanTani or KasanTani), then the group suffix _m1 to _m3.
    ''' That gives 4 payers times 3 groups, or 12 fields per item and 36 in all, each written out by
    ''' name.
    ''' </summary>
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents icmb_BaseKasan_m2 As CustomControl.CustomComboBox
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m3 As CustomControl.CustomNumber
    ''' <summary>
    ''' The nine combo boxes split the same way: icmb_BaseKasan, icmb_TktKasan and icmb_Kasan, each
    ''' with suffixes _m1 to _m3, one per group of four numbers.
    ''' </summary>
    Friend WithEvents icmb_TktKasan_m1 As CustomControl.CustomComboBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents icmb_Kasan_m1 As CustomControl.CustomComboBox
    Friend WithEvents inm_Kouhi3_TktKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_TktKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_TktKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_TktKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_TktKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_TktKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_TktKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_TktKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_TktKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_TktKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_TktKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_TktKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_KasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_KasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_KasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_KasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_KasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_KasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_KasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_KasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_KasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_KasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_KasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_KasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents icmb_Kasan_m3 As CustomControl.CustomComboBox
    Friend WithEvents icmb_Kasan_m2 As CustomControl.CustomComboBox
    Friend WithEvents Lbl_ToMakeScrollBarShow As System.Windows.Forms.Label
    Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button
    Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
    Friend WithEvents btn_ReSetButton As System.Windows.Forms.Button
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents inm_foodCostUserWeightedTotal As CustomControl.CustomNumber
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    ''' <summary>
    ''' The Insurance and PublicExpense amount fields come in pairs of claimed and user-weighted
    ''' amounts, with one insurance field and three public-expense fields numbered 1 to 3. The
    ''' trading-volume fields below repeat this 4-by-2 layout.
    ''' </summary>
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceUserWeightedAmount As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed1 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceAmountClaimed As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount3 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount2 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount1 As CustomControl.CustomNumber
    Friend WithEvents inm_insuranceTradingVolumeUserWeightedAmount As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed3 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed2 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed1 As CustomControl.CustomNumber
    Friend WithEvents inm_insuranceTradingVolumeAmountClaimed As CustomControl.CustomNumber
    Friend WithEvents icmb_Code As CustomControl.CustomComboBox
    Friend WithEvents inm_IKeikakuTani As CustomControl.CustomNumber
    Friend WithEvents ctrl_Title As TitleControl
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents spr_List As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label

    ''' <summary>
    ''' observable and StyleInvoice stay Nothing until assigned, so any member that reads them needs
    ''' them set first.
    ''' </summary>
    Private observable As InvoiceObservable
    Private StyleInvoice As IStyleInvoice

    Private maxPage As Integer

    ''' <summary>
    ''' totalInfoList is a single IList, while the other InfoList fields are arrays of IList
    ''' declared without a bound. Such an array is Nothing until assignment or ReDim gives it a
    ''' size, and each of its elements is Nothing until filled.
    ''' </summary>
    Private totalInfoList As IList
    Private detailInfoList() As IList
    Private masterInfoList() As IList
    Private tktDetailInfoList() As IList
    Private tktMasterInfoList() As IList
    Private baseUpDetailInfoList() As IList
    Private baseUpMasterInfoList() As IList
    ''' <summary>
    ''' flgSyoguksnNothing and flgScreenInitialize are ArrayList, so their items are Object and need
    ''' a conversion when read as Boolean or any other type.
    ''' </summary>
    Private flgSyoguksnNothing As ArrayList
    ''' <summary>
    ''' The default arrays match detailInfoList, tktDetailInfoList and baseUpDetailInfoList in
    ''' shape. If an element of a default array and its working array hold the same IList object, an
    ''' edit through either one is seen by both.
    ''' </summary>
    Private defaultDetailInfoList() As IList
    Private defaultTktDetailInfoList() As IList
    ''' <summary>
    ''' tktChangeIdx1 to tktChangeIdx3 start at 0, which is also a valid index, so 0 by itself
    ''' cannot show that no index was stored.
    ''' </summary>
    Private tktChangeIdx1 As Integer
    Private tktChangeIdx2 As Integer
    Private tktChangeIdx3 As Integer
    ''' <summary>
    ''' The numbered DetailInfo fields come in two sets of three, tkt and baseUp, matching the three
    ''' _m control groups in count. Each one is Nothing until assigned.
    ''' </summary>
    Private tktChangeInfo1 As DetailInfo
    Private tktChangeInfo2 As DetailInfo
    Private tktChangeInfo3 As DetailInfo
    Private checkSyoguksnFlag As Boolean
    Private defaultBaseUpDetailInfoList() As IList
    Private baseUpChangeInfo1 As DetailInfo
    Private baseUpChangeInfo2 As DetailInfo
    Private baseUpChangeInfo3 As DetailInfo

    ''' <summary>
    ''' tableProcessTotal is an unsized array and is Nothing until assigned.
    ''' </summary>
    Private tableProcessTotal() As ProcessTotal

    Private currentMode As PageMode

    ''' <summary>
    ''' flgTradingVolume starts False, while lastSelectedIndex and tradingVolumeUnitPrice start at
    ''' 0. A 0 in lastSelectedIndex therefore reads as the first entry, not as no selection.
    ''' </summary>
    Private flgTradingVolume As Boolean
    Private lastSelectedIndex As Integer
    Private tradingVolumeUnitPrice As Integer

    ''' <summary>
    ''' constCircle holds a single circle character. Because it is a Const, its value is compiled
    ''' into each place that uses it, so changing it requires rebuilding those callers.
    ''' </summary>
    Private Const constCircle As String = "○"

    Private flgNext As Boolean
    Private flgKinkyuMessage As Boolean
    Private flgScreenInitialize As ArrayList

End Class
End Namespace
