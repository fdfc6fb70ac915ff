' A page of the facility-service aggregation screen that hands page changes to an observer. The
' observer is the list screen passed to the second constructor. Return, Back and Next handlers
' check currentMode. In Reference mode nothing is validated or written: Back and Next only change
' page, and Return cancels without asking. In other modes, Next validates the input and pushes
' totals to StyleInvoice. It then replaces StyleInvoice's detail rows with the control's three
' detailInfoList slots (1 to 3), reloads those slots, and runs the public-expense checks before
' moving on.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Common
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.Style

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' 集計サービス種類(施設入所支援)画面の処理
''' </summary>
''' <remarks></remarks>
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' WithEvents lets the rest of this partial class attach handlers to these labels with Handles
    ''' clauses.
    ''' </summary>
    Public WithEvents lbl_TTanka As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label

    ''' <summary>
    ''' フラグ＿集計明細呼び出されたかチェック
    ''' </summary>
    ''' <remarks></remarks>
    Dim flgSyoguksnNothing As New ArrayList
    ''' <summary>
    ''' サービス種類明細から呼ばれる場合
    ''' </summary>
    ''' <remarks></remarks>
    Private flgTradingVolume As Boolean = False

    ''' <summary>
    ''' アクティブなコンボボックスindex(使用する加算項目module)
    ''' </summary>
    ''' <remarks></remarks>
    Private lastSelectedIndex As Integer = 0
    ''' <summary>
    ''' サービス利用者毎単価
    ''' </summary>
    ''' <remarks></remarks>
    Private tradingVolumeUnitPrice As Integer = 10 '単価(From M_Int)10 DSK-S-福祉用具１７対応24/03/27

    ''' <summary>
    ''' 画面章遷移オブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Private ReadOnly observable As New InvoiceObservable

    ''' <summary>
    ''' フラグ:klick次へ
    ''' </summary>
    ''' <remarks></remarks>
    Private flgNext As Boolean = False

    ''' <summary>
    ''' フラグ:緊急時加算自動付加メッセージ表示するため
    ''' </summary>
    ''' <remarks></remarks>
    Private flgKinkyuMessage As Boolean = True

    ''' <summary>
    ''' フラグ:画面初期化したか（保険加算追加されると再初期化する）
    ''' </summary>
    ''' <remarks></remarks>
    Private flgScreenInitialize As New ArrayList

    ''' <summary>
    ''' 明細情報リスト
    ''' </summary>
    ''' <remarks></remarks>
    Private detailInfoList(3) As IList

    ''' <summary>
    ''' 明細情報マスタリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private masterInfoList(3) As IList

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer">一覧画面オブジェクト</param>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Chaining to the parameterless constructor runs InitializeComponent, so the controls
        ' exist before the observer and mode are set.
        Me.New()
        ' 一覧画面をオブザーバーに登録
        observable.SetObserver(observer)
        ' The navigation handlers read the stored mode later to decide whether to confirm,
        ' validate and write, or just move on.
        currentMode = mode
        SetGuide()
    End Sub
    ''' <summary>
    ''' 施設種類選択画面にページ遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' 『変更前の画面に遷移しますか?』と表示する
        If Me.currentMode <> PageMode.Reference AndAlso
            MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"}) = DialogResult.No Then
            ' Declining keeps the user on this screen and sends no cancel notification.
            Exit Sub
        End If
        ' 一覧画面に戻る
        observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' 1ページ戻る
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' 『変更前の画面に遷移しますか?』と表示する
        If Me.currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", New String() {"明細情報画面"}) = DialogResult.No Then
                Exit Sub
            End If
            ' Stored totals are dropped only in editing modes, after the user confirms; Reference
            ' mode leaves them in place.
            StyleInvoice.RemoveAllTotalInfo()
        End If
        ' Clearing happens in every mode, so the screen is initialized again the next time it is
        ' reached.
        flgScreenInitialize.Clear()

        ' Resetting flgNext records that this page was left backward.
        flgNext = False
        observable.NotifyNextPage(PageTransition.PrePage)

    End Sub

    ''' <summary>
    ''' 次の画面へ遷移
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        Try
            ' Reference mode skips everything below and goes straight to the next page.
            If Me.currentMode <> PageMode.Reference Then
                '入力チェック
                ValidateDataAll(Me.icmb_Code.SelectedIndex)

                '集計情報更新
                UpdateTotalInfoForSyoguksn(True)

                ' Totals are written only after UpdateTotalInfoForSyoguksn(True) has refreshed
                ' totalInfoList.
                For Each totalInfo As TotalInfo In Me.totalInfoList
                    '集計情報更新
                    StyleInvoice.UpdateTotalInfo(totalInfo)
                Next
                ' The stored rows are removed first, so re-adding the screen's rows below replaces
                ' them instead of duplicating them; Nothing entries are skipped.
                For Each delDetailInfo As DetailInfo In StyleInvoice.GetDetailInfoListForSyoguksn()
                    If IsNothing(delDetailInfo) Then
                        Continue For
                    End If
                    StyleInvoice.RemoveDetailInfo(delDetailInfo)
                Next

                ' Slots 1, 2 and 3 are added in that order, skipping Nothing entries.
                For Each addCheckDetailInfoRiyouTaniList As DetailInfo In detailInfoList(1)
                    If IsNothing(addCheckDetailInfoRiyouTaniList) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(addCheckDetailInfoRiyouTaniList)
                Next
                For Each addCheckDetailInfoKihontanniList As DetailInfo In detailInfoList(2)
                    If IsNothing(addCheckDetailInfoKihontanniList) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(addCheckDetailInfoKihontanniList)
                Next
                For Each addCheckDetailInfoTokuteiTaniList As DetailInfo In detailInfoList(3)
                    If IsNothing(addCheckDetailInfoTokuteiTaniList) Then
                        Continue For
                    End If
                    StyleInvoice.AddDetailInfo(addCheckDetailInfoTokuteiTaniList)
                Next

                ' Reloading from StyleInvoice keeps the local slots matching what is now stored.
                detailInfoList(1) = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                detailInfoList(2) = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                detailInfoList(3) = StyleInvoice.GetDetailInfoListForSyoguksn(3)

                'サービス実績情報行から費用情報行を作成する
                StyleInvoice.CheckUsePublicExpense()

                '2014/10/14 TPOI 032 共同生活援助以外のサービス詳細でも共同生活援助の明細情報のパブリック系費用情報ができない。
                Try
                    ' An InvoiceException here asks for confirmation: Yes continues to the next
                    ' page, while No restores the totals and stays.
                    StyleInvoice.ComparePublicExpenseWeightedAmount()
                Catch ex As Business.Invoice.TO.InvoiceException
                    ' 『運賃等の額の合計金額がサービス費単位数×1000円を超えています。』と表示する
                    If MessageBoxViewer.ShowConfirmDialog(ex) = DialogResult.No Then
                        '集計情報更新
                        UpdateTotalInfoForSyoguksn(False)
                        ' The totals are rolled back with False before staying on the page.
                        Exit Sub
                    End If
                Catch ex As Business.BusinessException
                    '集計情報更新
                    UpdateTotalInfoForSyoguksn(False)
                    ' A BusinessException always stops the transition, after the totals are rolled
                    ' back.
                    MessageBoxViewer.ShowAttentionDialog(ex)
                    Exit Sub
                End Try
                '2014/10/14 TPOI 032 共同生活援助以外のサービス詳細でも共同生活援助の明細情報のパブリック系費用情報ができない。
            End If

            ' flgNext is set only once every check above has passed, or in Reference mode.
            flgNext = True
            observable.NotifyNextPage(PageTransition.NextPage)

        Catch ex As InvalidDataException
            ' Validation failures show the exception's code, and focus moves to the offending
            ' control when one is attached.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not (ex.GetControl() Is Nothing) Then
                ex.GetControl().Focus()
            End If
        Catch ex As Business.Invoice.TO.InvoiceException
            ' This catches InvoiceExceptions from the earlier steps; the ones from the comparison
            ' are handled by the inner Try.
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Business.BusinessException
            ' Other business errors from validation or the total and detail updates show an error
            ' dialog, and the page stays.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

End Class
End Namespace
