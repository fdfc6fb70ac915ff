' Holds the designer-maintained half of a Windows Forms user control: the Friend WithEvents fields
' for its grid columns, toolbar buttons, tab pages, filter inputs and labels, plus the ClickReturn
' event it raises to its host. Because the fields are WithEvents, handlers anywhere in the partial
' class can attach to them with Handles clauses instead of AddHandler. A private list field holds
' the rows meant for the grid, and a few private constants and a scroll-bar field sit beside it.
' Disposal here tears down only the designer component container and then defers to the base
' control.
Imports System.Data.SqlTypes
Imports UI.U_Common.TO
Imports UI.U_Common.DAO
Imports UI.U_Resource.AttributesResource
Imports System.Runtime.InteropServices

Namespace UI.Invoice
    <Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class RiyousyaControl
        Inherits System.Windows.Forms.UserControl
        Implements IMenuClosingHandler
#Region " Windows フォーム デザイナで生成されたコード "
        ''' <summary>
        ''' Private Shared P/Invoke into the Text Services Framework library; the empty body is
        ''' normal for DllImport, since the runtime binds the native entry point on the first call.
        ''' SetLastError:=True means a caller can read Marshal.GetLastWin32Error right after a
        ''' failed call. The native function returns an HRESULT, received here as IntPtr, so zero
        ''' means success.
        ''' </summary>
        <DllImport("msctf.dll", EntryPoint:="SetInputScope", CharSet:=CharSet.Auto, SetLastError:=True)>
        Private Shared Function SetInputScope(ByVal hwnd As IntPtr, ByVal inputscope As IntPtr) As IntPtr
        End Function

        '上記の「Windows フォーム デザイナ」で必要です。
        'Windows フォーム デザイナを使用して変更できます。  
        'コード エディタを使って変更しないでください。
        Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' All twelve grid columns are text-box columns, so each cell is edited as text and shown
        ''' through the column's cell style formatting.
        ''' </summary>
        Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
        Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
        ''' <summary>
        ''' Columns 7 to 12 use the short type name; they resolve only because System.Windows.Forms
        ''' is imported for the whole project, not in this file's Imports list.
        ''' </summary>
        Friend WithEvents Column7 As DataGridViewTextBoxColumn
        Friend WithEvents Column8 As DataGridViewTextBoxColumn
        Friend WithEvents Column9 As DataGridViewTextBoxColumn
        Friend WithEvents Column10 As DataGridViewTextBoxColumn
        Friend WithEvents Column11 As DataGridViewTextBoxColumn
        Friend WithEvents Column12 As DataGridViewTextBoxColumn
        ''' <summary>
        ''' The legacy ToolBar raises one ButtonClick event for every button, passing the clicked
        ''' button in e.Button, so handlers tell buttons apart by comparing that reference with
        ''' these fields.
        ''' </summary>
        Friend WithEvents tlb_btn_New As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Return As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Menu As System.Windows.Forms.ToolBar
        ''' <summary>
        ''' The separator fields are ToolBarButton instances too, so they also count in the
        ''' toolbar's Buttons collection and its indexes.
        ''' </summary>
        Friend WithEvents tlb_Sep1 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep2 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Open As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep3 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Delete As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep4 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Reference As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep7 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Print As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep5 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_BatchPrint As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_Sep6 As System.Windows.Forms.ToolBarButton
        Friend WithEvents tlb_btn_Manual As System.Windows.Forms.ToolBarButton
        Friend WithEvents tbl_Sep8 As System.Windows.Forms.ToolBarButton
        ''' <summary>
        ''' A ToolBar picks each button's picture from an attached ImageList by ImageIndex, so
        ''' reordering images changes which icon each button shows.
        ''' </summary>
        Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
        ''' <summary>
        ''' Each ToolTip component can serve any number of controls; two separate instances let each
        ''' keep its own delay and display settings.
        ''' </summary>
        Friend WithEvents lbl_RisyoshaG_Tip As System.Windows.Forms.ToolTip
        Friend WithEvents lbl_YoushikiG_Tip As System.Windows.Forms.ToolTip
        Friend WithEvents ipm_Furigana As CustomControl.CustomTextBox
        Friend WithEvents btn_Clear As System.Windows.Forms.Button
        Friend WithEvents icmb_HokensyaNo As CustomControl.CustomComboBox
        Friend WithEvents btn_Refine As System.Windows.Forms.Button
        Friend WithEvents lbl_KaigoCondition As System.Windows.Forms.Label
        Friend WithEvents icmb_KaigoCondition As CustomControl.CustomComboBox
        Friend WithEvents ipm_HihokensyaNo As CustomControl.CustomTextBox
        Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_HokensyaNo As System.Windows.Forms.Label
        Friend WithEvents lbl_HihokensyaNo As System.Windows.Forms.Label
        Friend WithEvents lbl_Furigana As System.Windows.Forms.Label
        Friend WithEvents Label5 As System.Windows.Forms.Label



        ''' <summary>
        ''' Tab pages are numbered p1 to p12 in their names and belong to the TabControl declared
        ''' below; SelectedIndex on that control follows page order in its TabPages collection, not
        ''' these names.
        ''' </summary>
        Friend WithEvents gtab_p1_All As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p2_A As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p3_Ka As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p4_Sa As System.Windows.Forms.TabPage
        Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_RisyoshaG As System.Windows.Forms.Label
        Friend WithEvents gtab_p5_Ta As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p6_Na As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p7_Ha As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p8_Ma As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p9_Ya As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p10_Ra As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p11_Wa As System.Windows.Forms.TabPage
        Friend WithEvents gtab_p12_Option As System.Windows.Forms.TabPage
        ''' <summary>
        ''' Changing the selected page raises SelectedIndexChanged on this TabControl, not on the
        ''' pages themselves.
        ''' </summary>
        Friend WithEvents gtab_AkasatanaSort As System.Windows.Forms.TabControl
        Friend WithEvents Label6 As System.Windows.Forms.Label
        Friend WithEvents btn_Reset As System.Windows.Forms.Button
        Friend WithEvents btn_Settei As System.Windows.Forms.Button
        Friend WithEvents icmb_Youshiki As CustomControl.CustomComboBox
        Friend WithEvents idt_Date As CustomControl.CustomDateTime
        Friend WithEvents spr_List As System.Windows.Forms.DataGridView
        Friend WithEvents lbl_YoushikiG As System.Windows.Forms.Label
        Friend WithEvents ied_ServiceKind As System.Windows.Forms.TextBox
        Friend WithEvents lbl_SakuseiYoushiki As System.Windows.Forms.Label
        Friend WithEvents lbl_Teikyo As System.Windows.Forms.Label
        Friend WithEvents icmb_Hyoji As CustomControl.CustomComboBox
        Friend WithEvents grp_TeikyoNengetsu As System.Windows.Forms.GroupBox
        Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
        Friend WithEvents CustomComboBox3 As CustomControl.CustomComboBox
        Friend WithEvents CustomTextBox5 As CustomControl.CustomTextBox
        Friend WithEvents CustomTextBox6 As CustomControl.CustomTextBox
        Friend WithEvents Button5 As System.Windows.Forms.Button
        Friend WithEvents Button6 As System.Windows.Forms.Button
        Friend WithEvents Label9 As System.Windows.Forms.Label
        Friend WithEvents Label10 As System.Windows.Forms.Label
        Friend WithEvents Label11 As System.Windows.Forms.Label
        Friend WithEvents CustomComboBox2 As CustomControl.CustomComboBox
        Friend WithEvents ToolBarButton2 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton4 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton6 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton8 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton10 As System.Windows.Forms.ToolBarButton
        Friend WithEvents ToolBarButton12 As System.Windows.Forms.ToolBarButton

#End Region

        'オブザーバからのフラグ

        'ユーザーコントロールのクリックイベント
        Public Event ClickReturn As ClickReturnEventHandler

        'グリッドに設定するデータ用のリスト
        Private currentUsers As IList    'ユーザーコントロール上都市のユーザー(オフィス利用者)

        'コントロール上の一番上の行の行インデックス
        Const BASICSPECIFICCNT As Integer = 6
        ''' <summary>
        ''' Class-level Const values are private by default and are replaced by their literal value
        ''' at every use at compile time.
        ''' </summary>
        Const BASICDETAILCNTJUSYO As Integer = 5
        Const DETAILCNTJUSYO As Integer = 9

        ' iniﾌｧｲﾙ名
        Const INI_FILE_NANME As String = "kaigo_l.ini"

        ' 明細表示用コンボ名

        'UIデータバリデータ
        Dim spr_ListVsBar As VScrollBar

        '検索フラグ,保険者番号,被保険者番号


        <System.Diagnostics.DebuggerNonUserCode()>
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally makes the base UserControl disposal run even when disposing the
            ' container throws, so the window handle is still released.
            Try
                ' When disposing is False the call comes from the finalizer, where other managed
                ' objects may already be finalized, so only the base class is touched.
                If disposing Then
                    ' components stays Nothing unless the designer created a container, so this
                    ' test avoids a NullReferenceException on controls without designer
                    ' components.
                    If Not (components Is Nothing) Then
                        ' Disposing the container also disposes every component that was added to
                        ' it, such as the ImageList and ToolTips when registered there.
                        components.Dispose()
                    End If
                End If
            Finally
                ' Always reached, so child controls and the handle are freed through the base
                ' implementation in both the disposing and finalizer paths.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        ' Visual Basic がコンポーネント デザイナでの作業に必要です。
        Private components As System.ComponentModel.IContainer
    End Class
End Namespace
