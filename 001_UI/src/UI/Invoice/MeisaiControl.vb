' Declares the designer-side part of a Windows Forms user control that edits invoice detail lines
' and implements the invoice data operation interface. It keeps editing state in private fields:
' the current page mode, the detail being edited, an edit flag and a row number. It also holds the
' service master search conditions, an office service list and fixed Japanese display names for
' combo entries and reduction labels. Beside these it imports a Text Services Framework function
' for window input scopes and overrides Dispose so the designer component container is released
' before the base control. Every child control is declared as a WithEvents field, so Handles
' clauses can bind to its events.
Imports System.Runtime.InteropServices

Imports Business.Invoice.TO
Imports Business.Invoice
Imports Business.ControlMaster
Imports Common.Const.SystemConst
Imports Business.Master
Imports Business.Master.TO
Imports Common.Const
Imports Common
Imports Business.Invoice.Common
Imports Business.Ledger
Imports DORMERIA.Busi.CmnUtil
Imports DORMERIA.Base.Utility

Imports Common.Const.MessageConst
Imports Common.Const.OfficeConst
Imports Business.KaigoLimitAmount
Imports Business.Master.DAO
Imports Business.Master.SQL


Namespace UI.Invoice
''' <summary>
''' 明細情報登録コントロール
''' </summary>
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements Common.Interface.IInvoiceDataOperation

#Region "Fields"

    ''' <summary>
    ''' サービス種類別内容のインスタンス
    ''' </summary>
    ''' <remarks></remarks>
    Private styleInvoice As Business.Invoice.IStyleInvoice

    ''' <summary>
    ''' 現在の画面モード
    ''' </summary>
    ''' <remarks></remarks>
    Private currentMode As PageMode

    ''' <summary>
    ''' 編集中の明細情報
    ''' </summary>
    ''' <remarks></remarks>
    Private editDetailInfo As Business.Invoice.TO.DetailInfo

    ''' <summary>
    ''' 編集中フラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private isEdit As Boolean

    ''' <summary>
    ''' 行番号
    ''' </summary>
    ''' <remarks></remarks>
    Private editeRowNo As Integer

    ''' <summary>
    ''' 症候群サービスコード一覧
    ''' </summary>
    ''' <remarks></remarks>
    Private newSyoguksnList As IList

    ''' <summary>
    ''' サービスマスタ検索条件(速報用）Dto
    ''' </summary>
    ''' <remarks></remarks>
    Private optionCondition As Business.Master.TO.ServiceMasterOptionSearchCondition

    ''' <summary>
    ''' サービスマスタ検索条件Dto
    ''' </summary>
    ''' <remarks></remarks>
    Private searchCondition As Business.Master.TO.ServiceMasterSearchCondition

    ''' <summary>
    ''' サービス種類別情報ListのVスクロールバーコントロール
    ''' </summary>
    ''' <remarks></remarks>
    Private spr_ListVsBar As VScrollBar

    ''' <summary>
    ''' 事業所サービスリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private officeServices As IList

#Region "サービス長期特別定数"
    ''' <summary>
    ''' サービス長期特別コンボ用 対象外の名称
    ''' </summary>
    ''' <remarks></remarks>
    Private Const supplyLimitTypeName_0 As String = "対象外"

    ''' <summary>
    ''' サービス長期特別コンボ用 対象の名称
    ''' </summary>
    ''' <remarks></remarks>
    Private Const supplyLimitTypeName_1 As String = "対象"

#End Region

#Region "サービス加算減算コンボ定数"

    ''' <summary>
    ''' サービス加算減算コンボ用 対象外の名称
    ''' </summary>
    ''' <remarks></remarks>
    Private Const serviceDayTypeName_1 As String = "対象外"

    ''' <summary>
    ''' サービス加算減算コンボ用 対象の名称
    ''' </summary>
    ''' <remarks></remarks>
    Private Const serviceDayTypeName_2 As String = "対象"
#End Region

    ''' <summary>
    ''' These two constants carry no summary comment, unlike the reduction names below them, but
    ''' they work the same way: as Private Const values they are inlined wherever this class uses
    ''' them, so changing the text here changes every use after a rebuild.
    ''' </summary>
    Private Const Sybsgsn_Name As String = "共生型サービス"
    Private Const Smbldgsn_Name As String = "同一建物減算"

    ''' <summary>
    ''' 移行計画未提出減算
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Ikoumitei_Name As String = "移行計画未提出減算"

    ''' <summary>
    ''' 生活行為向上リハ継続減算
    ''' </summary>
    ''' <remarks></remarks>
    Private Const Seiriha_Name As String = "生活行為向上リハ継続減算"

    ''' <summary>
    ''' 過少サービス減算
    ''' </summary>
    ''' <remarks></remarks>
    Private Const KsySvsGsn_Name As String = "過少サービス減算"

    ''' <summary>
    ''' サテライト体制未整備減算
    ''' </summary>
    ''' <remarks></remarks>
    Private Const StrMsbGsn_Name As String = "サテライト体制未整備減算"

    ''' <summary>
    ''' 業務継続計画未策定減算
    ''' </summary>
    ''' <remarks></remarks>
    Private Const GyomuGsn_Name As String = "業務継続計画未策定減算"

#End Region

#Region " P/Invoke "

    ''' <summary>
    ''' Binds to SetInputScope in msctf.dll, the Windows Text Services Framework, which assigns an
    ''' input scope to the window whose handle is passed. Both arguments travel as raw IntPtr
    ''' values, so the caller must supply a live window handle and a valid scope value. Because
    ''' SetLastError is True, a failure code can be read right after the call with
    ''' Marshal.GetLastWin32Error, and the HRESULT-sized result comes back as IntPtr.
    ''' </summary>
    <DllImport("msctf.dll", SetLastError:=True, CharSet:=CharSet.Auto)> _
    Private Shared Function SetInputScope(ByVal hwnd As IntPtr, _
                                          ByVal inputscope As IntPtr) As IntPtr
    End Function

#End Region

    'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base UserControl is disposed, releasing its window handle
        ' and child controls, even if disposing the component container throws.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects may already be collected, so the container is touched only on an explicit
            ' Dispose. The container is also Nothing when the designer added no components, and
            ' the check skips it in that case.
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
    ''' Each control is declared WithEvents, so methods with Handles clauses are wired to its
    ''' events. Assigning a different instance to one of these fields moves those handlers to the
    ''' new control and detaches them from the old one.
    ''' </summary>
    Friend WithEvents btn_Decision As System.Windows.Forms.Button
    Friend WithEvents lbl_Header1 As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As UI.Invoice.TitleControl
    Friend WithEvents lbl_FukushiCode As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader4 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_CHeader1 As System.Windows.Forms.Label
    Friend WithEvents lbl_TasyoSitsuReason As System.Windows.Forms.Label
    Friend WithEvents ctrl_ScreenSwitchControl As UI.Invoice.ScreenSwitchControl
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents lbl_Number As System.Windows.Forms.Label
    Friend WithEvents lbl_Kensu As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Hokentannisu As System.Windows.Forms.Label
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents grp_MeisaiInfoList As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceMeisyo As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3_HoubetsuNo1 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Friend WithEvents lbl_IHeader1 As System.Windows.Forms.Label
    Friend WithEvents grp_MeisaiInfo As System.Windows.Forms.GroupBox
    Friend WithEvents grp_Comment As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Column1 through Column14 are fourteen text-box columns for the grid. Their display order
    ''' follows the order in which they are added to the grid's Columns collection, not the numbers
    ''' in their names.
    ''' </summary>
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These imsk_ fields, unlike imsk_ServiceCode further down, are the project's CustomTextBox
    ''' type, so the prefix alone does not tell which control type a field is; check the declared
    ''' type here before changing one.
    ''' </summary>
    Friend WithEvents inm_CTime As CustomControl.CustomTextBox
    Friend WithEvents imsk_UserCondition As CustomControl.CustomTextBox
    Friend WithEvents imsk_DpcCode As CustomControl.CustomTextBox
    Friend WithEvents grp_KihonTekiyo As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_DpcCode As System.Windows.Forms.Label
    Friend WithEvents lbl_UserCondition As System.Windows.Forms.Label
    Friend WithEvents lbl_Dummy As System.Windows.Forms.Label
    Friend WithEvents imsk_RecapitulationDate As CustomControl.CustomTextBox
    Friend WithEvents icmb_TasyoSitsuReason As CustomControl.CustomComboBox
    Friend WithEvents imsk_FukushiNo As CustomControl.CustomTextBox
    Friend WithEvents lbl_Seigen As System.Windows.Forms.Label
    Friend WithEvents lbl_HoubetsuNo3 As System.Windows.Forms.Label
    Friend WithEvents lbl_CareRate As System.Windows.Forms.Label
    Friend WithEvents lbl_HihokensyaAllotment As System.Windows.Forms.Label
    ''' <summary>
    ''' Each _title label has a value label with the same base name, for example lbl_Svsjitday_title
    ''' with lbl_Svsjitday and lbl_CareRate_title with lbl_CareRate.
    ''' </summary>
    Friend WithEvents lbl_Svsjitday_title As System.Windows.Forms.Label
    Friend WithEvents lbl_sumksijkn_title As System.Windows.Forms.Label
    Friend WithEvents lbl_skulmt_title As System.Windows.Forms.Label
    Friend WithEvents lbl_Svsjitday As System.Windows.Forms.Label
    Friend WithEvents lbl_sumksijkn As System.Windows.Forms.Label
    Friend WithEvents lbl_skulmt As System.Windows.Forms.Label
    Friend WithEvents icn_TaniBox As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_CTaniRight As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_CTaniLeft As System.Windows.Forms.RadioButton
    ''' <summary>
    ''' The public expense unit and count inputs come in suffix-numbered triples, 1 to 3. The
    ''' suffixes match those of lbl_HoubetsuNo1 to 3 and lbl_IHeader3_HoubetsuNo1 to 3, so keep the
    ''' numbers aligned when adding or renaming a slot.
    ''' </summary>
    Friend WithEvents inm_PublicExpenseServiceUnitage3 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseServiceUnitage2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseServiceUnitage1 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseCount3 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseCount2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseCount1 As CustomControl.CustomNumber
    Friend WithEvents inm_CDiscount As CustomControl.CustomNumber
    ''' <summary>
    ''' spr_MeisaiList is the grid of detail rows. The row number and edit flag fields above hold
    ''' the editing position separately from the grid's own selection.
    ''' </summary>
    Friend WithEvents spr_MeisaiList As System.Windows.Forms.DataGridView
    Friend WithEvents inm_ServiceCount As CustomControl.CustomNumber
    Friend WithEvents inm_UnitAge As CustomControl.CustomNumber
    Friend WithEvents cmb_ShisetsuInsurance As CustomControl.CustomComboBox
    ''' <summary>
    ''' imsk_ServiceCode is a standard MaskedTextBox, so the input it accepts is governed by its
    ''' Mask property rather than by CustomTextBox behaviour.
    ''' </summary>
    Friend WithEvents imsk_ServiceCode As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chk_Jyushothi As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btn_RetrievalButton As System.Windows.Forms.Button
    Friend WithEvents lbl_HihokensyaAllotment_title As System.Windows.Forms.Label
    Friend WithEvents lbl_CareRate_title As System.Windows.Forms.Label
    ''' <summary>
    ''' lbl_IHeader4 continues the lbl_IHeader1 to lbl_IHeader3 series declared earlier. Like every
    ''' field in this list, it is Friend, so any code in the same assembly can reach it directly.
    ''' </summary>
    Friend WithEvents lbl_IHeader4 As System.Windows.Forms.Label
    Friend WithEvents lbl_IComment1 As System.Windows.Forms.Label

End Class
End Namespace
