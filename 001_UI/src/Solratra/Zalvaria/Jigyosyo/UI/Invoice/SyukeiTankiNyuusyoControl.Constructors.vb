' Holds the fields and navigation handlers of a Windows Forms invoice user control that reports
' page changes to an observer through an InvoiceObservable. The two-argument constructor builds
' the controls, registers the observer, stores the page mode and then calls SetGuide. The Return
' and Back buttons ask for confirmation unless the mode is Reference. A confirmed Back also clears
' the totals and this control's initialization flags before asking for the previous page. Detail
' and master lists are kept per facility category.
Imports System.Windows.Forms
Imports GrapeCity.Win.Editors
Imports Solratra.Zalvaria.Jigyosyo.TO.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Style
Imports Solratra.Zalvaria.Jigyosyo.BR.Invoice
Imports Solratra.Zalvaria.UI.Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    Public WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiGRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents lbl_insuranceTradingVolumeUnitPrice As System.Windows.Forms.Label
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TokuteiTotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    Public WithEvents Label19 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseTradingVolumeUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi3_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi2_Kasan As System.Windows.Forms.Label
    Public WithEvents lbl_Kouhi1_Kasan As System.Windows.Forms.Label

    ''' <summary>
    ''' Every page transition in this file is sent through this object, but SetObserver is called
    ''' only by the two-argument constructor.
    ''' </summary>
    Private observable As InvoiceObservable = New InvoiceObservable
    '一時的に保存する情報一覧
    Private detailInfoList(3) As System.Collections.IList
    '明細情報一覧の位置（施設区分 1:通常、2:加算１、3:加算２）
    Private Const INDEX_NORMAL As Integer = 1
    ''' <summary>
    ''' detailInfoList and masterInfoList are declared with upper bound 3, so the indexes 1 to 3
    ''' named here fit inside them.
    ''' </summary>
    Private Const INDEX_FIRST_ADD As Integer = 2
    Private Const INDEX_SECOND_ADD As Integer = 3

    '一時的に保存するマスタ情報一覧
    Private masterInfoList(3) As System.Collections.IList

    Private flgSyoguksnNothing As New ArrayList

    '自動計算時の単位が(加算単位なし)の場合の表示を変更
    Private flgTradingVolume As Boolean = False

    'サービス種類コンボボックスの選択行Index
    Private lastSelectedIndex As Integer = 0

    '取引量の単位（画面表示時）
    Private tradingVolumeUnitPrice As Integer = 10

    ''' <summary>Next実行中フラグ</summary>
    Private flgNext As Boolean = False

    Private flgKinkyuMessage As Boolean = True

    '初期表示要フラグ
    Private flgScreenInitialize As New ArrayList

    ''' <summary>
    ''' Only builds the child controls, so currentMode keeps its default and no observer is
    ''' registered.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Me.New has to run first so InitializeComponent creates the controls before SetGuide uses
        ' them.
        Me.New()
        observable.SetObserver(observer)
        '画面モード
        currentMode = mode
        SetGuide()
    End Sub


    ''' <summary>
    ''' In Reference mode this cancels at once. In any other mode, answering No leaves the user on
    ''' this screen.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", "利用者選択画面") = DialogResult.No Then
                Return
            End If
        End If
        observable.NotifyCancel()
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", "明細情報画面") = DialogResult.No Then
                Return
            End If
            ' Totals are removed only in editable modes, and only after the user confirms.
            StyleInvoice.RemoveAllTotalInfo()
        End If
        ' This runs in every mode, so re-entering the page starts without initialization flags and
        ' with Next not marked as running.
        flgScreenInitialize.Clear()
        flgNext = False
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub
End Class
End Namespace
