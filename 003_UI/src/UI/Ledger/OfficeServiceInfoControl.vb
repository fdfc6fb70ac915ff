' Declares the designer-side half of a WinForms user control for a list of office services and an
' entry panel for editing them. The panel holds combo boxes, two month date fields, a number box,
' radio buttons and buttons, and the grid shows the list in nineteen text columns. The private
' fields keep the current Office, several child form instances, OfficeService records and a scroll
' bar. The control's behaviour lives in the other half of this partial class.
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Common
Imports Common.ClsMessager
Imports Common.FixedPhraseCode
Imports Common.FixedPhraseManager
Imports Common.WarningMessager
Imports Common.XLSExporter
Imports CustomControl
Imports CMCBusiness

Namespace UI.Ledger
<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    'UserControl は、コンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base Dispose still runs when disposing the component
        ' container throws.
        Try
            ' disposing is False when the call comes from the finalizer, so the component
            ' container is disposed only on an explicit Dispose. components is Nothing when
            ' nothing was added to it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Lets UserControl release its own resources and child controls after the container
            ' has been handled.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer
    Friend WithEvents btn_CareManager As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    ''' <summary>
    ''' Four separate ToolTip components are declared, so each one can be configured on its own.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Down_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents btn_Up_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents idt_EndNengetsu_Tip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' WithEvents on each control lets methods in the other half of the class attach handlers with
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents spr_ServiceList As System.Windows.Forms.DataGridView
    Friend WithEvents lbl_CareManager As System.Windows.Forms.Label
    Friend WithEvents grp_Touroku As System.Windows.Forms.Panel
    Friend WithEvents grp_ServiceInfo As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_Kijyunhoyiogaku As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents icmb_ServiceKind As CustomControl.CustomComboBox
    Friend WithEvents inm_Waribiki As CustomControl.CustomNumber
    Friend WithEvents icmb_Syogukaizen As CustomControl.CustomComboBox
    Friend WithEvents icmb_TokuteiJigyousyo As CustomControl.CustomComboBox
    Friend WithEvents icmb_ChiikiKubun As CustomControl.CustomComboBox
    Friend WithEvents icmb_ServiceType As CustomControl.CustomComboBox
    Friend WithEvents idt_StartNengetsu As CustomControl.CustomDateTime
    Friend WithEvents lbl_ServiceEndMonth As System.Windows.Forms.Label
    Friend WithEvents btn_ChiikiList As System.Windows.Forms.Button
    Friend WithEvents lbl_Syogukaizen As System.Windows.Forms.Label
    Friend WithEvents lbl_Percent As System.Windows.Forms.Label
    Friend WithEvents lbl_ChiikiKubun As System.Windows.Forms.Label
    Friend WithEvents idt_EndNengetsu As CustomControl.CustomDateTime
    Friend WithEvents lbl_TokuteiJigyousyo As System.Windows.Forms.Label
    Friend WithEvents lbl_Syahuku As System.Windows.Forms.Label
    Friend WithEvents lbl_Waribikiritsu As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceStartMonth As System.Windows.Forms.Label
    Friend WithEvents grp_SyahukuKeigen As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Radio buttons that share one parent container are mutually exclusive, so at most one of
    ''' these two is checked at a time.
    ''' </summary>
    Friend WithEvents rdo_SyahukuNasi As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_SyahukuAri As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Service As System.Windows.Forms.Label
    Friend WithEvents lbl_ChiikiKubun_disable_hatena As System.Windows.Forms.Label
    Friend WithEvents lbl_ChiikiKubun_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents icmb_ChiikiKubunSougou As CustomControl.CustomComboBox
    Friend WithEvents lbl_ChiikiKubun_able_hatena As System.Windows.Forms.Label
    Friend WithEvents icmb_Tokuteisyogukaizen As CustomControl.CustomComboBox
    Friend WithEvents lbl_Tokuteisyogukaizen As Label
    Friend WithEvents icmb_BaseupSien As CustomControl.CustomComboBox
    Friend WithEvents lbl_BaseupSien As Label
    ''' <summary>
    ''' The order of these field declarations does not set the grid's column order. The Columns
    ''' collection and each column's DisplayIndex do.
    ''' </summary>
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column17 As DataGridViewTextBoxColumn
    Friend WithEvents Column18 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column19 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn

#Region "メンバー変数"
    ''' <summary>
    ''' Nothing until it is assigned, so code that reads it must run after an Office has been set.
    ''' </summary>
    Private currentOffice As Office
    ''' <summary>
    ''' The child form references live as fields so they outlive a single method call. Each stays
    ''' Nothing until an instance is created.
    ''' </summary>
    Private careManagerForm As CareManagerForm
    Private officeKijyunhiyougakuForm As OfficeKijyunhiyougakuForm
    Private communityCareManagerForm As CommunityCareManagerForm
    ''' <summary>
    ''' officeService and officeServices are separate fields of the same type that differ only by a
    ''' trailing s, so each edit must target the intended one.
    ''' </summary>
    Private officeService As OfficeService
    Private spr_ServiceListVsBar As VScrollBar

    ''' <summary>SpreadColumnパターン適用のデリゲート</summary>
    Private Event SetCtrolGridStyleList As SetCtrolGridStyleListEventHandler
    ''' <summary>介護さーびす種類の構造体</summary>
    Private officeServices As OfficeService
    ''' <summary>削除した介護さーびす種類の構造体</summary>
    Private newofficeService As OfficeService
#End Region

End Class
End Namespace
