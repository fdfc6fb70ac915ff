' Declares the designer-created child controls and a few screen-state fields of a user control
' that implements IInvoiceDataOperation. Dispose releases the designer's component container
' before handing off to the base UserControl. Every child control is declared WithEvents, so event
' handlers can attach to them through Handles clauses. The state fields hold the invoice style
' object, the current page mode, the page count, the total list, the process-total array and a
' circle marker constant.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Common.UI
Imports Solratra.Zalvaria.Master.Business
Imports Solratra.Zalvaria.Master.Business.TO
Imports Solratra.Zalvaria.Jigyosyo.Common
Imports Solratra.Zalvaria.Sender.Business
Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    ''' <summary>
    ''' 集計実績一覧画面のユーザーコントロールであり、下記機能を持つ。
    ''' <br>・当画面に属する画面操作を行う</br>
    ''' </summary>
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Public Class SyukeiShisetsuControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        'UserControl はコンポーネント一覧をクリーンアップするために dispose をオーバーライドします。
        <System.Diagnostics.DebuggerNonUserCode()> _
        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            ' Try/Finally makes sure the base Dispose still runs if disposing the component
            ' container throws.
            Try
                ' Components are released only on explicit disposal, when disposing is True, and
                ' are left alone during finalization. The Nothing check covers a container that
                ' was never created.
                If disposing AndAlso components IsNot Nothing Then
                    components.Dispose()
                End If
            Finally
                ' The base call releases the control itself and its child controls, which is why
                ' it sits in Finally.
                MyBase.Dispose(disposing)
            End Try
        End Sub

        'Windows フォーム デザイナで必要です。
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Each GcNumber editor here is declared next to a GrapeCity DropDownButton. Both are
        ''' WithEvents, so handlers can subscribe to their events directly.
        ''' </summary>
        Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount2 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton16 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_publicExpenseTradingVolumeUserWeightedAmount1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton14 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_insuranceTradingVolumeUserWeightedAmount As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton12 As GrapeCity.Win.Editors.DropDownButton
        ''' <summary>
        ''' The GroupBox and Panel fields are containers for layout. The editors and buttons sit
        ''' inside them, so hiding or disabling a container affects everything it holds.
        ''' </summary>
        Friend WithEvents grp_TKRiyosyaFtnGaku As System.Windows.Forms.GroupBox
        Friend WithEvents lbl_TKRFSyokuhiKyojuhi As System.Windows.Forms.Label
        Friend WithEvents ctrl_ScreenSwitchControl As Solratra.Zalvaria.Jigyosyo.UI.Invoice.ScreenSwitchControl
        Friend WithEvents ttp_Buttons As System.Windows.Forms.ToolTip
        Friend WithEvents btn_TokuteiNyusyo As System.Windows.Forms.Button
        Friend WithEvents btn_KinkyuTokutei As System.Windows.Forms.Button
        Friend WithEvents grp_TradingVolume As System.Windows.Forms.GroupBox
        Friend WithEvents grp_Shukei As System.Windows.Forms.GroupBox
        Friend WithEvents Panel1 As System.Windows.Forms.Panel
        ''' <summary>
        ''' The fields ending in m3, m2 and m1 follow the same set: one GcComboBox and four GcNumber
        ''' editors for Kouhi1, Kouhi2, Hoken and Kouhi3, each followed by a DropDownButton. A
        ''' change to one set usually has to be repeated in the other two.
        ''' </summary>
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
        Friend WithEvents icmb_Kasan_m1 As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton27 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Kouhi1_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton22 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Kouhi2_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton21 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Hoken_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton23 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents inm_Kouhi3_KasanTani_m1 As GrapeCity.Win.Editors.GcNumber
        Friend WithEvents DropDownButton20 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents Lbl_ToMakeScrollBarShow As System.Windows.Forms.Label
        ''' <summary>
        ''' The code combo box and its label are declared separately from the m1 to m3 sets.
        ''' </summary>
        Friend WithEvents icmb_Code As GrapeCity.Win.Editors.GcComboBox
        Friend WithEvents DropDownButton1 As GrapeCity.Win.Editors.DropDownButton
        Friend WithEvents lbl_ServiceKindCode As System.Windows.Forms.Label
        Friend WithEvents grp_KouhiKasan As System.Windows.Forms.GroupBox
        Friend WithEvents btn_SyGuReviseButton As System.Windows.Forms.Button

#Region "変数"

        '請求書画面の保存状態や開いているかを通知する。


#Region "請求書メインロジックのプロパティ"

        ''' <summary>
        ''' Dim at class level makes this field Private. It stays Nothing until it is assigned.
        ''' </summary>
        Dim StyleInvoice As IStyleInvoice

        '現在の画面モード
        Private currentMode As PageMode

        '総ページ数
        Dim maxPage As Integer

#End Region

#Region "画面転送時に受け渡されるべき項目を格納するプロパティ"

        'TO格納プロパティ
        '--------------------

        '総合計
        Private totalInfoList As IList

        '明細

        'その他情報

        'サービス種類の状況一覧

#End Region

#Region "その他"

        'サービス種類の状況を繰り返し格納する構造体
        Private tableProcessTotal() As ProcessTotal

        'スプレッドの最後に選択したインデックス
        'リストスプレッドを使用する画面のみ

        '丸文字
        Private Const constCircle As String = "○"
        '２倍モードの時、計算上数量単価はこの値として使用する

        '画面初期化済みフラグ（２画面構成である為、２つの画面が初期化済みかどうかを格納するArrayList
        '０：移動サービスコード入力画面　　　１：集計実績入力画面
        ' ソートされている為、０、１の並びは絶対である

#End Region

#End Region

    End Class
End Namespace
