' Declares the fields of a Windows Forms screen and nothing else. The designer region holds
' references to a toolbar and menu, a tab control with its pages, two grids with their text
' columns, and text, date, numeric, check and radio inputs. The update regions hold working state:
' the current user and user list, two data tables, a prior care state, expense lists and
' references to other forms. A Win32 hit-test constant and a Text Services Framework import that
' sets a window's input scope close the class.
Imports Common
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.Logic
Imports Business.Ledger.MOffice.Logic
Imports Business.Ledger.MUser.Logic.UserCareStateLogic
Imports Business
Imports U_Resource
Imports U_Common
Imports Business.ControlMaster.MGroupMember
Imports System.Runtime.InteropServices
Imports Business.Ledger.MInsurance
Imports Business.ControlMaster.MPrinter


Namespace UI.Ledger

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements UI.IMenuClosingHandler

#Region "Windows フォーム デザイナで必要です。"

    ''' <summary>
    ''' In the usual designer pattern, non-visual components such as the ImageList and the two
    ''' ToolTips are added to this container so that disposing it releases them together.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Every control here is declared WithEvents, so Handles clauses can bind to it; assigning a
    ''' new instance to one of these fields moves those handlers to the new object and detaches them
    ''' from the old one.
    ''' </summary>
    Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
    Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents lbl_Title As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents btn_Touroku As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    ''' <summary>
    ''' A single ToolTip component can show text for any number of controls, so this field's name
    ''' does not limit which labels it serves.
    ''' </summary>
    Friend WithEvents lbl_SyokuhiHint_Tip As System.Windows.Forms.ToolTip
    Friend WithEvents lbl_TitleSansyou As System.Windows.Forms.Label
    Friend WithEvents tlb_Maryuau As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
    Friend WithEvents tlb_Sep5 As System.Windows.Forms.ToolBarButton
    Friend WithEvents pnl_UserInsuranceInfo As System.Windows.Forms.Panel
    Friend WithEvents lbl_Kihon As System.Windows.Forms.Label
    Friend WithEvents lbl_Name As System.Windows.Forms.Label
    Friend WithEvents lbl_Furigana As System.Windows.Forms.Label
    Friend WithEvents ied_Name As CustomControl.CustomTextBox
    Friend WithEvents ied_Furigana As CustomControl.CustomTextBox
    Friend WithEvents ied_HihokensyaNo As CustomControl.CustomTextBox
    Friend WithEvents lbl_Hihokensya As System.Windows.Forms.Label
    Friend WithEvents lbl_Hokensya As System.Windows.Forms.Label
    Friend WithEvents btn_Memo As System.Windows.Forms.Button
    Friend WithEvents btn_kakutei As System.Windows.Forms.Button
    Friend WithEvents idt_Birthday As CustomControl.CustomDateTime
    Friend WithEvents lbl_Birthday As System.Windows.Forms.Label
    ''' <summary>
    ''' WinForms radio buttons exclude each other only within the same parent container, so moving
    ''' one of these two into a different container would let both be checked at once.
    ''' </summary>
    Friend WithEvents rdo_Female As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_Male As System.Windows.Forms.RadioButton
    Friend WithEvents lbl_Sex As System.Windows.Forms.Label
    Friend WithEvents icn_SeibetsuWaku As System.Windows.Forms.Panel
    ''' <summary>
    ''' The pages below are shown in the order of the TabControl's TabPages collection, not in the
    ''' order of these field declarations.
    ''' </summary>
    Friend WithEvents tab_Main As System.Windows.Forms.TabControl
    Friend WithEvents tab_p1_kihonInfo As System.Windows.Forms.TabPage
    Friend WithEvents btn_Down As System.Windows.Forms.Button
    Friend WithEvents btn_Up As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btn_GoKaigo As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    ''' <summary>
    ''' This grid and spr_KaigoList are the only DataGridView fields declared; the column fields
    ''' that follow belong to whichever grid's Columns collection they are added to.
    ''' </summary>
    Friend WithEvents spr_HokenList As System.Windows.Forms.DataGridView
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents grp_HokenInfo As System.Windows.Forms.GroupBox
    Friend WithEvents tab_p3_kaigoInfo As System.Windows.Forms.TabPage
    Friend WithEvents btn_Down2 As System.Windows.Forms.Button
    Friend WithEvents btn_Up2 As System.Windows.Forms.Button
    Friend WithEvents btn_Delete2 As System.Windows.Forms.Button
    Friend WithEvents btn_GoService As System.Windows.Forms.Button
    Friend WithEvents btn_BackHoken As System.Windows.Forms.Button
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents spr_KaigoList As System.Windows.Forms.DataGridView
    Friend WithEvents tab_p4_serviceInfo As System.Windows.Forms.TabPage
    ''' <summary>
    ''' A column's position on screen comes from its grid's Columns order and DisplayIndex, not from
    ''' its field name, so these numbered names give no reliable ordering.
    ''' </summary>
    Friend WithEvents Column17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_Remarks As System.Windows.Forms.Label
    Friend WithEvents mnu_Manual As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents inm_SyokuhiTankiGaku As CustomControl.CustomNumber
    Friend WithEvents chk_SyokuhiTanki As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_chk_SyokuhiTanki As System.Windows.Forms.Label
    Friend WithEvents lbl_SyokuhiTanki As System.Windows.Forms.Label
    Friend WithEvents lbl_SyokuhiHint As System.Windows.Forms.Label
    Friend WithEvents inm_SyokuhiGaku As CustomControl.CustomNumber
    Friend WithEvents chk_Syokuhi As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_chk_Syokuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_Syokuhi As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu2 As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu1 As System.Windows.Forms.Label
    Friend WithEvents lbl_Tasyoshitsu3 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents lbl_TasyousituHint As System.Windows.Forms.Label
    Friend WithEvents chk_Tasyoshitsu3 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Tasyoshitsu2 As System.Windows.Forms.CheckBox
    Friend WithEvents chk_Tasyoshitsu1 As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' These three numeric inputs sit beside chk_Tasyoshitsu1 to 3 and lbl_Tasyoshitsu1 to 3, so
    ''' any change to one of the numbered sets should be mirrored in the other two.
    ''' </summary>
    Friend WithEvents inm_TasyoshitsuGaku1 As CustomControl.CustomNumber
    Friend WithEvents inm_TasyoshitsuGaku2 As CustomControl.CustomNumber
    Friend WithEvents inm_TasyoshitsuGaku3 As CustomControl.CustomNumber
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column23 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ダミー列 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lbl_TasyousituHint_Tip As System.Windows.Forms.ToolTip

#End Region

#Region "Update Code"

    ''' <summary>
    ''' Form-level state, kept outside the designer region so the designer does not overwrite it.
    ''' </summary>
    Private addressForm As UserLedgerAddressForm
    Private currentUser As User
    ''' <summary>
    ''' Untyped IList, so items must be cast when read; nothing in these declarations fixes their
    ''' element type.
    ''' </summary>
    Private currentUsers As IList
    ''' <summary>
    ''' Two separate DataTables: listViewData and listAllViewData can hold different row sets, for
    ''' example a filtered subset and the full set, without one replacing the other.
    ''' </summary>
    Private listViewData As DataTable
    Private listAllViewData As DataTable

    ''' <summary>
    ''' Despite the str prefix, this is a Boolean and defaults to False until it is assigned.
    ''' </summary>
    Private strIsRef As Boolean

#Region "Update Code 2"

    Private strCommInfo As CommonInfo

    ''' <summary>
    ''' .NET custom numeric format with a thousands separator and no decimals: 1234567 gives
    ''' "1,234,567", 0 gives "0", and 1234.6 rounds to "1,235".
    ''' </summary>
    Private Const FormatPattern As String = "#,##0"

    ''' <summary>
    ''' Held apart from any current care state, so a value read earlier can still be compared after
    ''' the on-screen inputs change.
    ''' </summary>
    Private oldUserCareState As UserCareState
    ''' <summary>
    ''' currentPublicExpenses and allPublicExpenses are separate IList references, so the current
    ''' list can hold a subset without changing the full one.
    ''' </summary>
    Private currentPublicExpenses As IList

    ''' <summary>
    ''' Start-up values with different types: an Int32 of 90 and a Double of 0.0; code that mixes
    ''' them must convert one of them.
    ''' </summary>
    Private Const InitialKyufuritsu As Int32 = 90
    Private Const InitialKeigenritsu As Double = 0.0

    Private allPublicExpenses As IList

    ''' <summary>
    ''' Six VScrollBar references, one per list name; none is assigned in these declarations, so
    ''' each stays Nothing until other code sets it.
    ''' </summary>
    Private spr_HokenListVsBar As VScrollBar
    Private spr_KaigoListVsBar As VScrollBar
    Private spr_KouhiListVsBar As VScrollBar
    Private spr_FutanListVsBar As VScrollBar
    Private spr_JusyochiListVsBar As VScrollBar
    Private spr_SyahukuListVsBar As VScrollBar

#End Region

#Region "Addition Code"
    ''' <summary>
    ''' References to other forms and helpers, all Nothing until assigned; perForm is typed only as
    ''' Form, so it can hold any form.
    ''' </summary>
    Private yomiConv As ImeListener
    Private insuranceLedgerControl As InsuranceLedgerControl
    Private offLeader As OfficeLedgerControl
    Private perForm As Form

#End Region
#End Region

    ''' <summary>
    ''' Equals the Win32 WM_NCHITTEST result for a window's title bar; returning it from a hit test
    ''' makes Windows treat a click as a click on the caption.
    ''' </summary>
    Public Const HTCAPTION As Integer = 2

    ''' <summary>
    ''' Imports SetInputScope from the Text Services Framework library, which sets the input scope
    ''' for the window whose handle is passed. The native function returns an HRESULT, declared here
    ''' as IntPtr, so a caller must check that value because failures do not raise exceptions.
    ''' SetLastError is True, so Marshal.GetLastWin32Error can be read after the call.
    ''' </summary>
    <DllImport("msctf.dll", EntryPoint:="SetInputScope", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SetInputScope(ByVal hwnd As IntPtr, ByVal inputscope As IntPtr) As IntPtr
    End Function

End Class

End Namespace
