' Declares the fields of an invoice-editing UserControl that implements IInvoiceDataOperation:
' fifteen CustomNumber inputs, labels, a combo box, a DataGridView, a group box, a button and a
' TitleControl, plus non-visual state. The state fields hold an InvoiceObservable, an
' IStyleInvoice, paging values, several IList and ArrayList copies of detail, master and default
' data, and flags. None of them is assigned here, so each starts as Nothing, zero or False.
' Dispose frees the designer components container before handing off to the base control.
Imports Helper.Constant
Imports Business.Print
Imports UI.Invoice
Imports UI.Common

Imports Business.Invoice
Imports Common.Util.UOC.GeneralUtil

Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'UserControl がコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure MyBase.Dispose still runs if disposing the components container
        ' throws, so the base control is always released.
        Try
            ' Components are released only when disposing is True, which is the explicit Dispose
            ' path rather than finalization; the Nothing check covers a container that was never
            ' created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The CustomNumber inputs form parallel sets. Amounts claimed and user weighted amounts each
    ''' have one Insurance field plus PublicExpense 1 to 3. KasanTani has Hoken plus Kouhi1 to
    ''' Kouhi3.
    ''' </summary>
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed1 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceAmountClaimed As CustomControl.CustomNumber
    Friend WithEvents inm_foodCostUserWeightedTotal As CustomControl.CustomNumber
    Friend WithEvents inm_IKeikakuTani As CustomControl.CustomNumber
    Friend WithEvents inm_ServiceDays As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceUserWeightedAmount As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_KasanTani As CustomControl.CustomNumber
    Friend WithEvents lbl_Comment1 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    ''' <summary>
    ''' WithEvents on these fields lets event handlers bind to them with Handles clauses.
    ''' </summary>
    Friend WithEvents spr_List As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ctrl_Title As UI.Invoice.TitleControl
    Friend WithEvents icmb_Code As CustomControl.CustomComboBox
    ''' <summary>
    ''' This Label's field name is itself a Japanese word, which Visual Basic accepts as a Unicode
    ''' identifier.
    ''' </summary>
    Friend WithEvents 施設所在保険者 As System.Windows.Forms.Label
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
    ''' <summary>
    ''' The labels below match the four KasanTani inputs by name: lbl_Hoken_Kasan and
    ''' lbl_Kouhi1_Kasan to lbl_Kouhi3_Kasan.
    ''' </summary>
    Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
    Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button
    Friend WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Friend WithEvents lbl_Kasan_Label As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Friend WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label

    ''' <summary>請求書データ操作を宣言</summary>
    Private observable As InvoiceObservable
    ''' <summary>請求様式情報を宣言</summary>
    Private styleInvoice As Business.Invoice.IStyleInvoice

    ''' <summary>改ページ</summary>
    Private maxPage As Integer

    ''' <summary>ページモード</summary>
    Private currentMode As PageMode

    ''' <summary>ページカウンタ用のIlist</summary>
    Private totalInfoList As System.Collections.IList

    ''' <summary>明細情報のIlist（草取り時）</summary>
    Private detailInfoList As System.Collections.IList

    ''' <summary>マスタ情報のIlist</summary>
    Private masterInfoList As System.Collections.IList

    ''' <summary>
    ''' 特定入所者情報の基本サービスのIListデータ
    ''' </summary>
    ''' <remarks></remarks>
    Private tktDetailInfoList As System.Collections.IList

    ''' <summary>初期化時の明細情報保持用</summary>
    Private flgSyoguksnNothing As ArrayList

    ''' <summary>明細情報依頼者の初期値</summary>
    Private defaultDetailInfoList As ArrayList

    ''' <summary>ディフォルトの特定入所者情報の基本サービス部分</summary>
    Private defaultTktDetailInfoList As ArrayList

    ''' <summary>ディフォルトの特定入所者情報の加算部分</summary>
    Private defaultTktInfoList As System.Collections.IList

    ''' <summary>草取り時の特定入所者情報の基本サービス部分</summary>
    Private baseUpDetailInfoList As System.Collections.IList

    ''' <summary>
    ''' Declared as ArrayList like defaultDetailInfoList, unlike the IList defaultBaseInfoList that
    ''' follows. It stays Nothing until assigned.
    ''' </summary>
    Private defaultBaseDetailInfoList As ArrayList

    ''' <summary>ディフォルトの特定入所者情報の基本サービス部分</summary>
    Private defaultBaseInfoList As System.Collections.IList

    ''' <summary>自動振り分けが行われたフラグ</summary>
    Private autoFlag As Boolean

    ''' <summary>集計情報の判定</summary>
    Private tableProcessTotal As ProcessTotal()

    ''' <summary>選択されている行数</summary>
    Private lastSelectedIndex As Integer

    ''' <summary>定数</summary>
    Private Const constCircle As String = "○"

    ''' <summary>
    ''' 自動で入力されている場合、フォーカス移動を制御する
    ''' </summary>
    ''' <remarks></remarks>
    Private flgNext As Boolean

    ''' <summary>
    ''' 緊急メッセージを表示した場合
    ''' </summary>
    ''' <remarks></remarks>
    Private flgKinkyuMessage As Boolean

    ''' <summary>
    ''' コントロール越えない画面を初期化する
    ''' </summary>
    ''' <remarks></remarks>
    Private flgScreenInitialize As ArrayList

    ''' <summary>
    ''' As a 64-bit Long it holds totals beyond the Integer limit of 2,147,483,647 without overflow.
    ''' It starts at 0.
    ''' </summary>
    Private insuranceTotalMoney As Long

End Class
End Namespace
