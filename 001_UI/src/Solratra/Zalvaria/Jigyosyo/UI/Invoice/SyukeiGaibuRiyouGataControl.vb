' Declares the designer-generated part of a user control that implements IInvoiceDataOperation. It
' declares the numeric editors, drop-down buttons, combo box, buttons, labels, group boxes, tab
' control with its pages, web browser and spreadsheet the control uses. It also declares private
' state: the style object, the total, detail and master lists, a ProcessTotal array indexed per
' page, and the current PageMode. Dispose frees the designer's component container before handing
' off to the base control's disposal.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.TO
Imports Solratra.Zalvaria.Jigyosyo.TO.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Print
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes MyBase.Dispose run even when disposing the component container
        ' throws, so the base control still releases its own resources.
        Try
            ' Managed components are released only when disposing is True, meaning a call from
            ' Dispose rather than from finalization. The Nothing check covers a control whose
            ' container was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is a Friend WithEvents field, so Handles clauses can attach to its events, and
    ''' rebinding the field moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GcShortcut1 As GrapeCity.Win.Editors.GcShortcut
    Friend WithEvents DropDownButton8 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents GcNumberValidator1 As GrapeCity.Win.Editors.GcNumberValidator
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton6 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton10 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents tab_List As GrapeCity.Win.Containers.GcTabControl
    Friend WithEvents tab_p_Guide As GrapeCity.Win.Containers.GcTabPage
    ''' <summary>
    ''' AxWebBrowser is the ActiveX interop wrapper around the browser control, so it follows
    ''' ActiveX hosting rules rather than those of a plain managed control.
    ''' </summary>
    Friend WithEvents WebBrowser As AxSHDocVw.AxWebBrowser
    Friend WithEvents tab_p_Service As GrapeCity.Win.Containers.GcTabPage
    Friend WithEvents spr_List As FarPoint.Win.Spread.FpSpread
    ''' <summary>
    ''' The sheet is declared as its own WithEvents field, so sheet-level events can be handled
    ''' apart from the FpSpread control that owns it.
    ''' </summary>
    Friend WithEvents spr_List_Sheet1 As FarPoint.Win.Spread.SheetView
    Friend WithEvents grp_Kouhi As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' ScreenSwitchControl and TitleControl are custom controls from the same Invoice namespace,
    ''' embedded in this control like the library controls.
    ''' </summary>
    Friend WithEvents ctrl_ScreenSwitchControl As Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl
    Friend WithEvents DropDownButton5 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents DropDownButton3 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents ctrl_Title As Solratra.Zalvaria.Jigyosyo.UI.Invoice.TitleControl
    Friend WithEvents inm_GaibuKyufuLimit As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton2 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_InsuranceUserWeightedAmount As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton4 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton9 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton7 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_PublicExpenseAmountClaimed1 As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents inm_InsuranceAmountClaimed As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Info As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Comment2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    Friend WithEvents btn_FReviseButton As System.Windows.Forms.Button
    Friend WithEvents btn_KReviseButton As System.Windows.Forms.Button
    Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
    Friend WithEvents btn_AutoButton As System.Windows.Forms.Button
    Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
    Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
    Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
    Friend WithEvents inm_Kouhi3_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton18 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi2_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton17 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Kouhi1_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
    Friend WithEvents inm_Hoken_KasanTani As GrapeCity.Win.Editors.GcNumber
    Friend WithEvents DropDownButton15 As GrapeCity.Win.Editors.DropDownButton
    ''' <summary>
    ''' The numeric editors pair with DropDownButton fields, and their names split amounts into one
    ''' insurance value and three numbered public-expense values.
    ''' </summary>
    Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button

#Region "フィールド"

    ''' <summary>様式クラス</summary>
    Private styleInvoice As IStyleInvoice
    ''' <summary>ヘッダー及び行の最大数</summary>
    Private maxPage As Integer
    ''' <summary>合計情報 プロパティへ値を保持</summary>
    Private totalInfoList As IList
    ''' <summary>明細情報 プロパティへ値を保持</summary>
    Private detailInfoList As IList
    ''' <summary>マスタ情報 プロパティへ値を保持</summary>
    Private masterInfoList As IList
    ''' <summary>各種管理情報クラス配列</summary>
    ''' <remarks>各種管理情報をページごとに格納する。配列の添え字は最初のページの念書から0</remarks>
    Private tableProcessTotal() As ProcessTotal
    ''' <summary>現在のコントロールモード</summary>
    Private currentMode As PageMode
    ''' <summary>
    ''' The circle mark is a String constant, so any use of it compares or assigns by text value.
    ''' </summary>
    Private Const constCircle As String = "○"
#End Region

End Class
End Namespace
