' Implements the partial summary-input user control that the invoice screens hand control to
' through an observer. On load it sets which numeric input fields the user can edit and leaves the
' two extra amount groups hidden. The Return and Back buttons each ask for confirmation unless the
' page is in reference mode. Then they report the choice to the observer through `observable`:
' cancel for Return, or a move to the previous page for Back. Back also clears stored totals and
' the screen-initialization flags first.
Imports Common.Const.ClosedCls
Imports Common.Const.ItemList
Imports Common.Const.ServiceCls
Imports Common.Const.ServiceKind
Imports Common.LogicClass
Imports Common.MessageUtility
Imports Common.Program
Imports Common.ValueObject
Imports Business.Common.ApplicationUtil
Imports Business.Common.DateManipulator
Imports Business.Invoice
Imports Business.Invoice.KyotakuService

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_TktKasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_KasanFrm_2 As System.Windows.Forms.Label

#Region "プロパティ"

    '現在の画面の状態

#End Region

#Region "初期処理"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' `MyClass.New()` runs this class's own parameterless constructor before the observer and
        ' mode are stored, so that setup happens before `observable` is given its observer.
        MyClass.New()
        observable.SetObserver(observer)
        ' The stored mode controls both navigation handlers: in reference mode they skip the
        ' confirmation dialog, and Back keeps the stored totals.
        currentMode = mode
    End Sub

    ''' <summary>
    ''' Runs once when the control is first shown. It sets the fixed enabled state of the input
    ''' fields; later code can still change these states.
    ''' </summary>
    Private Sub SyukeiShisetsuControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Both groups are shown here and hidden again at the end of this handler, so after loading
        ' they are hidden.
        grp_TradingVolume.Visible = True
        grp_TKRiyosyaFtnGaku.Visible = True

        '初期時のみの制御
        '項目非表示(編集不可)
        inm_Hoken_KasanTani_m1.Enabled = False
        inm_Kouhi1_KasanTani_m1.Enabled = True
        inm_Kouhi2_KasanTani_m1.Enabled = True
        inm_Kouhi3_KasanTani_m1.Enabled = True
        inm_Hoken_KasanTani_m2.Enabled = False
        inm_Kouhi1_KasanTani_m2.Enabled = False
        inm_Kouhi2_KasanTani_m2.Enabled = False
        inm_Kouhi3_KasanTani_m2.Enabled = False
        inm_Hoken_KasanTani_m3.Enabled = False
        inm_Kouhi1_KasanTani_m3.Enabled = True
        inm_Kouhi2_KasanTani_m3.Enabled = True
        inm_Kouhi3_KasanTani_m3.Enabled = True

        inm_IKeikakuTani.Enabled = False

        '単位数/金額(円)
        inm_InsuranceAmountClaimed.Enabled = True
        inm_PublicExpenseAmountClaimed1.Enabled = True
        inm_PublicExpenseAmountClaimed2.Enabled = True
        inm_PublicExpenseAmountClaimed3.Enabled = True

        '画面標準負担額（1割）
        inm_InsuranceUserWeightedAmount.Enabled = True
        inm_PublicExpenseUserWeightedAmount1.Enabled = True
        inm_PublicExpenseUserWeightedAmount2.Enabled = True
        inm_PublicExpenseUserWeightedAmount3.Enabled = True

        '単位数/金額(円)
        inm_insuranceTradingVolumeAmountClaimed.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = False
        inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = False

        '画面標準負担額（1割）
        inm_insuranceTradingVolumeUserWeightedAmount.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = False
        inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = False

        inm_foodCostUserWeightedTotal.Enabled = False

        grp_TradingVolume.Visible = False
        grp_TKRiyosyaFtnGaku.Visible = False

    End Sub

#End Region

#Region "コントロールイベント"

#Region " 戻るボタン（btn_Back の処理）"

    ''' <summary>
    ''' 戻るボタン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn

        ' 参照モードの場合確認メッセージ不要
        If currentMode <> PageMode.Reference Then
            '「QKC031」メッセージを表示する。
            If MessageBoxViewer.ShowDialog("QKC031", New String() {"利用者選択画面"}) = DialogResult.No Then
                ' Answering No leaves the user on this screen and does not notify the observer.
                Exit Sub
            End If
        End If

        ' Reached directly in reference mode, or after a Yes answer otherwise.
        observable.NotifyCancel()
    End Sub

#End Region

#Region "<<前へボタン（btn_Pre の処理）"
    ''' <summary>
    ''' <<前へボタン
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack

        ' 参照モードの場合確認メッセージ不要
        If currentMode <> PageMode.Reference Then
            '「QKC031」メッセージを表示する。
            If MessageBoxViewer.ShowDialog("QKC031", New String() {"明細情報画面"}) = DialogResult.No Then
                ' Answering No returns before any totals or flags are cleared, so the screen stays
                ' unchanged.
                Exit Sub
            End If
            ' Stored totals are discarded only after the user confirms in an editable mode. In
            ' reference mode they are kept.
            StyleInvoice.RemoveAllTotalInfo()
        End If

        '画面初期化処理
        Me.flgScreenInitialize.Clear()

        ' Clears the next-page flag before telling the observer to show the previous page, so the
        ' transition is not treated as a forward move.
        Me.flgNext = False
        '''' 画面イベント処理No：PE03 画面遷移
        'Returns：PageTransition.PrePage
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub
#End Region

#End Region

End Class
End Namespace
