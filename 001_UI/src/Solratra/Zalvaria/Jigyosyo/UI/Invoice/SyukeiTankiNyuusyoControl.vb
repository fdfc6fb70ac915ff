' Declares a Windows Forms user control that implements IInvoiceDataOperation, holding its child
' controls as fields and releasing them when it is disposed. The child controls are GrapeCity
' numeric editors each followed by a drop-down button, combo boxes, a tab control whose pages host
' a web browser and a FarPoint spread sheet, group boxes, labels and buttons. Private state shared
' across the class includes the IStyleInvoice reference, the page count, totalInfoList, the
' ProcessTotal array, the current PageMode and a circle-mark constant. Disposal releases the
' components container first and then always calls the base Dispose.
Imports System.Collections
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.UI.Common.Utils
Imports FarPoint.Win.Spread
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.Common
Imports Solratra.Zalvaria.Jigyosyo.UI.Resources.Message
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Common
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' Container for non-visual components such as the tooltip. Dispose frees it only when it is
    ''' non-null, so a control that never created it still disposes cleanly.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods bind to these controls' events through Handles clauses, and Friend
    ''' makes each control reachable from anywhere in the assembly. Reassigning one of these fields
    ''' moves every Handles binding to the new instance.
    ''' </summary>
    Friend WithEvents inm_PublicExpenseAmountClaimed1 As GrapeCity.Win.Editors.GcNumber
    ''' <summary>
    ''' A GcShortcut holds keyboard shortcut mappings for GrapeCity editors on the control.
    ''' </summary>
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' A GcNumberValidator attaches validation rules to GcNumber editors; no rule is set by any
    ''' line in this class.
    ''' </summary>
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_InsuranceAmountClaimed As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_InsuranceUserWeightedAmount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As TitleControl
    ''' <summary>
    ''' The tab control holds two pages, tab_p_Guide with the web browser and tab_p_Service with the
    ''' spread.
    ''' </summary>
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    ''' <summary>
    ''' AxWebBrowser is the ActiveX interop wrapper of the browser control, so it needs the COM
    ''' component registered on the machine at run time.
    ''' </summary>
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Service As GrapeCity.Win.Containers.GcTabPage
    ''' <summary>
    ''' Rows and cells are reached through spr_List_Sheet1, the SheetView that belongs to this
    ''' spread; the two fields must stay paired.
    ''' </summary>
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The trading-volume editors mirror the claimed-amount and user-amount editors above, with one
    ''' insurance editor and three public-expense editors numbered 1 to 3.
    ''' </summary>
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_insuranceTradingVolumeUserWeightedAmount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton17 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton13 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_foodCostUserWeightedTotal As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton18 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton11 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_IKeikakuTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_publicExpenseTradingVolumeAmountClaimed2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_insuranceTradingVolumeAmountClaimed As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_ScreenSwitchControl As ScreenSwitchControl
    ''' <summary>
    ''' One ToolTip instance serves all the buttons that are given tooltip text.
    ''' </summary>
    Friend WithEvents ttp_Buttons As System.Windows.Forms.ToolTip
    Friend WithEvents btn_KinkyuTokutei As System.Windows.Forms.Button
    Friend WithEvents btn_TokuteiNyusyo As System.Windows.Forms.Button
    Friend WithEvents lbl_Comment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_AutoButton As System.Windows.Forms.Button
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
    Friend WithEvents grp_TradingVolume As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The suffixes m1, m2 and m3 each group one combo box with four numeric editors for Hoken and
    ''' Kouhi1 to Kouhi3, so any change to one set must be repeated across all three.
    ''' </summary>
    Friend WithEvents icmb_Kasan_m2 As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton24 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi1_KasanTani_m2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton25 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi2_KasanTani_m2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton26 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hoken_KasanTani_m2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton28 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi3_KasanTani_m2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton29 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents icmb_Kasan_m3 As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton30 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi1_KasanTani_m3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton31 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi2_KasanTani_m3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton32 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hoken_KasanTani_m3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton33 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi3_KasanTani_m3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton34 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents Lbl_ToMakeScrollBarShow As System.Windows.Forms.Label
    Friend WithEvents icmb_Kasan_m1 As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton27 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents inm_Kouhi3_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton20 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi2_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton21 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi1_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton22 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hoken_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton23 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' A combo box next to lbl_ServiceKindCode, backed by DropDownButton19 like the other combo
    ''' boxes.
    ''' </summary>
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton19 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
    Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
    Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button

    ''' <summary>
    ''' Typed as the IStyleInvoice interface, so any implementation can be used here; the class
    ''' itself never assigns or reads it.
    ''' </summary>
    Private StyleInvoice As Business.Invoice.IStyleInvoice

    ''' <summary>
    ''' 最大ページ数
    ''' </summary>
    ''' <remarks></remarks>
    Private maxPage As Integer

    'ログインユーザーの加算情報
    Private totalInfoList As IList

    'Userの情報

    ''' <summary>
    ''' 統計処理制御部品
    ''' </summary>
    Private tableProcessTotal() As ProcessTotal

    ''' <summary>
    ''' 現在のモード
    ''' </summary>
    ''' <remarks></remarks>
    Private currentMode As PageMode

    ''' <summary>
    ''' ○
    ''' </summary>
    ''' <remarks></remarks>
    Private Const constCircle As String = "○"

    ''' <summary>
    ''' DebuggerNonUserCode makes the debugger step over this method when only user code is being
    ''' debugged.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base class still releases the window handle and child
        ' controls if components.Dispose throws.
        Try
            ' disposing is False when the call comes from the finalizer, and other managed objects
            ' must not be touched then, so the container is freed only on an explicit Dispose
            ' call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' The base UserControl disposes the child controls in its Controls collection and
            ' releases the native handle. It runs after the container so that components are freed
            ' before the controls that use them.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
