' Declares the controls and private state of a Windows Forms user control that implements
' IInvoiceDataOperation; the class is partial and marked as designer-generated. Its WithEvents
' fields hold group boxes, labels, two buttons, combo boxes and CustomNumber inputs, so any
' handler declared with a Handles clause attaches when its field is assigned. The numeric inputs
' form two grids, BaseKasan and TktKasan, each with one combo box and four inputs (Hoken, Kouhi1,
' Kouhi2, Kouhi3) per suffix m1 to m3. The private fields hold style, mode, paging and total data
' for use across the class.
#Region "Imports"

Imports Business.Invoice.TO
Imports Business.Invoice
Imports Business
Imports Business.Common
Imports Business.Common.ResouceManager

#End Region

Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    ''' <summary>
    ''' ScreenSwitchControl comes from the same UI.Invoice namespace, unlike the inputs, which come
    ''' from CustomControl.
    ''' </summary>
    Friend WithEvents ctrl_ScreenSwitchControl As UI.Invoice.ScreenSwitchControl
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The three BaseKasan combo boxes share suffixes m1, m2 and m3 with the twelve BaseKasanTani
    ''' inputs below, four per suffix.
    ''' </summary>
    Friend WithEvents icmb_BaseKasan_m1 As CustomControl.CustomComboBox
    Friend WithEvents icmb_BaseKasan_m3 As CustomControl.CustomComboBox
    Friend WithEvents icmb_BaseKasan_m2 As CustomControl.CustomComboBox
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m2 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_BaseKasanTani_m1 As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_BaseKasanTani_m1 As CustomControl.CustomNumber
    ''' <summary>
    ''' The TktKasan combo boxes and the twelve TktKasanTani inputs use the same suffix layout as
    ''' the BaseKasan set.
    ''' </summary>
    Friend WithEvents icmb_TktKasan_m3 As CustomControl.CustomComboBox
    Friend WithEvents icmb_TktKasan_m2 As CustomControl.CustomComboBox
    Friend WithEvents icmb_TktKasan_m1 As CustomControl.CustomComboBox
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
    ''' <summary>
    ''' Only two public expense UserWeightedAmount inputs exist, against three AmountClaimed inputs,
    ''' so code that pairs them by number has no third weighted input.
    ''' </summary>
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount2 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount1 As CustomControl.CustomNumber
    Friend WithEvents inm_insuranceTradingVolumeUserWeightedAmount As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed3 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed2 As CustomControl.CustomNumber
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed1 As CustomControl.CustomNumber
    Friend WithEvents inm_insuranceTradingVolumeAmountClaimed As CustomControl.CustomNumber
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents inm_foodCostUserWeightedTotal As CustomControl.CustomNumber
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label

#Region "Consts"
    ''' <summary>
    ''' 入力状況を表す丸
    ''' </summary>
    ''' <remarks></remarks>
    Private Const constCircle As String = "○"
#End Region

#Region "private Member 2011/04/22追加"
    Private StyleInvoice As IStyleInvoice
    ''' <summary>
    ''' As a field of a value type, it starts at the enumeration's zero value until assigned.
    ''' </summary>
    Private currentMode As PageMode
    ''' <summary>
    ''' Defaults to 0 until assigned.
    ''' </summary>
    Private maxPage As Integer
    ''' <summary>
    ''' A non-generic IList, so each element comes out as Object and must be cast before its members
    ''' can be used.
    ''' </summary>
    Private totalInfoList As IList
    ''' <summary>
    ''' The three DetailInfo fields for TktKasan are numbered 1 to 3; like the baseUpChangeInfo
    ''' fields below, each is Nothing until assigned.
    ''' </summary>
    Private tktChangeInfo1 As DetailInfo
    Private tktChangeInfo2 As DetailInfo
    Private tktChangeInfo3 As DetailInfo
    Private baseUpChangeInfo1 As DetailInfo
    Private baseUpChangeInfo2 As DetailInfo
    Private baseUpChangeInfo3 As DetailInfo
    ''' <summary>
    ''' Declared without a size, the array is Nothing until assigned, so reading its Length or an
    ''' element before then throws a NullReferenceException.
    ''' </summary>
    Private tableProcessTotal() As ProcessTotal

#End Region

#Region "field"

#End Region
End Class
End Namespace
