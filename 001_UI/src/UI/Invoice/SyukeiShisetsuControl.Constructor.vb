' Declares part of a Windows Forms user control: public labels for burden amounts, benefit rates,
' law numbers and addition figures, plus private per-instance state used by the control's other
' members. Every field below holds its initializer value once construction finishes.
Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Public WithEvents lets code outside the control reach these labels directly and attach
    ''' handlers through Handles clauses.
    ''' </summary>
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Public WithEvents lbl_BaseKasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_BaseKasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_BaseKasan_1 As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_TktKasan_3 As System.Windows.Forms.Label
    Public WithEvents lbl_KasanFrm_3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_TktKasan_2 As System.Windows.Forms.Label
    Public WithEvents lbl_KasanFrm_2 As System.Windows.Forms.Label

    Private observable As InvoiceObservable = New InvoiceObservable

#Region "フィールド"

    ''' <summary>
    ''' セルCountrol格納配列
    ''' </summary>
    Private detailInfoList(3) As IList
    ''' <summary>
    ''' In VB an array declared with (3) has upper bound 3, so each of these holds four IList slots,
    ''' indices 0 through 3, all Nothing until assigned.
    ''' </summary>
    Private masterInfoList(3) As IList
    Private tktDetailInfoList(3) As IList
    Private tktMasterInfoList(3) As IList
    ''' <summary>
    ''' Each starts at -1, a value that no valid zero-based index takes.
    ''' </summary>
    Private tktChangeIdx1 As Integer = -1
    Private tktChangeIdx2 As Integer = -1
    Private tktChangeIdx3 As Integer = -1
    Private baseUpDetailInfoList(3) As IList
    Private baseUpMasterInfoList(3) As IList

    ''' <summary>
    ''' Created empty here, so calls such as Add work without a prior Nothing check.
    ''' </summary>
    Private flgSyoguksnNothing As ArrayList = New ArrayList

    ''' <summary>取引の内容有無フラグ</summary>
    Private flgTradingVolume As Boolean = False

    ''' <summary>保険項目の最終フォーカス位置</summary>
    Private lastSelectedIndex As Integer = 0

    ''' <summary>取引の内容の単価</summary>
    Private tradingVolumeUnitPrice As Integer = 10

    ''' <summary>次の画面へ遷移するフラグ</summary>
    Private flgNext As Boolean = False

    ''' <summary>緊急画面の警告を表示するフラグ</summary>
    Private flgKinkyuMessage As Boolean = True

    Private flgScreenInitialize As ArrayList = New ArrayList
    Private checkSyoguksnFlag As Boolean = True

#End Region

    ''' <summary>
    ''' VB runs the field initializers above before this body, then InitializeComponent builds the
    ''' child controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
End Namespace
