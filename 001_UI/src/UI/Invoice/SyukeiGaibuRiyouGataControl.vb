Imports Lanmelio.Message
Imports UI.ConstCls
Imports Business.ConstCls
Imports Lanmelio.Common

Namespace UI.Invoice
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'UserControl1 はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base UserControl is disposed even if disposing the
        ' component container throws.
        Try
            ' When disposing is False, the call comes from the finalizer, so the managed container
            ' is left alone. components stays Nothing when no non-visual components were added,
            ' which is why it is checked first.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on every path, after the container has been released, so the base class
            ' always frees its window handle and child controls.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents inm_PublicExpenseAmountClaimed1 As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount2 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceAmountClaimed As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseUserWeightedAmount1 As CustomControl.CustomNumber
    Friend WithEvents inm_InsuranceUserWeightedAmount As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed2 As CustomControl.CustomNumber
    Friend WithEvents inm_GaibuKyufuLimit As CustomControl.CustomNumber
    Friend WithEvents inm_PublicExpenseAmountClaimed3 As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi3_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi2_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Kouhi1_KasanTani As CustomControl.CustomNumber
    Friend WithEvents inm_Hoken_KasanTani As CustomControl.CustomNumber
    Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
    Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
    Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button

#Region "定数"
    ''' <summary>
    ''' Like the other reference fields below, this starts as Nothing until the class assigns it, so
    ''' it must be set before any member that uses it runs.
    ''' </summary>
    Private observable As InvoiceObservable
    ''' <summary>
    ''' スタイルインボイスへの参照
    ''' </summary>
    ''' <remarks></remarks>
    Private styleInvoice As Business.Invoice.IStyleInvoice

    ''' <summary>
    ''' 1画面内の最大表示数
    ''' </summary>
    ''' <remarks></remarks>
    Private maxPage As Integer

    ''' <summary>
    ''' 合計情報リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private totalInfoList As IList

    ''' <summary>
    ''' 明細情報リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private detailInfoList As IList

    ''' <summary>
    ''' 明細情報リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private masterInfoList As IList

    ''' <summary>
    ''' 明細情報リスト(外来MTT)
    ''' </summary>
    ''' <remarks></remarks>
    Private tktDetailInfoList As IList

    ''' <summary>
    ''' 明細情報リスト(外来MTT)
    ''' </summary>
    ''' <remarks></remarks>
    Private tktMasterInfoList As IList

    ''' <summary>
    ''' 請求書種類のパターンがNothingのパターンのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private flgSyoguksnNothing As ArrayList

    ''' <summary>
    ''' 初期表示時に差込むリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private defaultDetailInfoList As ArrayList

    ''' <summary>
    ''' 初期表示時に差込むリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private defaultTktDetailInfoList As ArrayList

    ''' <summary>
    ''' 保険会社請求上限額一時取得用
    ''' </summary>
    ''' <remarks></remarks>
    Private gaibuKyufuLimit As String

#Region "基本加算"

    ''' <summary>
    ''' 明細(基本加算)情報(全体件数)
    ''' </summary>
    ''' <remarks></remarks>
    Private baseUpDetailInfoList As IList

    ''' <summary>
    ''' 明細(基本加算)情報(1処理分)
    ''' </summary>
    ''' <remarks></remarks>
    Private baseUpMasterInfoList As IList

    ''' <summary>
    ''' 初期表示時に差込むリスト(基本加算)
    ''' </summary>
    ''' <remarks></remarks>
    Private defaultbaseUpDetailInfoList As ArrayList

    ''' <summary>
    ''' 基本加算(利用者請求)行タイプ単一保持構造体
    ''' </summary>
    ''' <remarks></remarks>
    Private tableProcessTotal As ProcessTotal()

#End Region

#End Region

#Region "変数"

    ''' <summary>
    ''' 画面モード保持
    ''' </summary>
    ''' <remarks></remarks>
    Private currentMode As PageMode

    ''' <summary>
    ''' 保持のために最後にカーソルがおかれた行番号
    ''' </summary>
    ''' <remarks></remarks>
    Private lastSelectedIndex As Integer

#End Region

#Region "定数"
    ''' <summary>
    ''' ○
    ''' </summary>
    ''' <remarks></remarks>
    Private Const constCircle As String = "○"
#End Region

#Region "見取保持"
    ''' <summary>
    ''' 次へボタン下段が押下されたか否かのフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private flgNext As Boolean

    ''' <summary>
    ''' 緊急メッセージが表示済みか否かのフラグ
    ''' </summary>
    ''' <remarks></remarks>
    Private flgKinkyuMessage As Boolean
#End Region

#Region "画面判定"
    ''' <summary>
    ''' 呼び出し条件の保持(全体で呼び出しているのか単一で呼び出しているのかの判定)
    ''' </summary>
    ''' <remarks></remarks>
    Private flgScreenInitialize As ArrayList
#End Region

End Class
End Namespace
