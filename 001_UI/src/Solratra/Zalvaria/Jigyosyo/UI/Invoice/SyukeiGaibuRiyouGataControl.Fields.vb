' Declares the public labels, the notification object and the protected state of a Windows Forms
' user control that implements IInvoiceDataOperation. The constructor runs InitializeComponent.
' The protected flags and lists start with fixed values, and the other parts of this partial class
' and any subclasses share them.
Imports Solratra.Zalvaria.Kyotsu
Imports Solratra.Zalvaria.Jigyosyo.Data
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.Data
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice.I_InvoiceUtility

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

Partial Public Class SyukeiGaibuRiyouGataControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' Each label is Public WithEvents, so any Handles clause on it follows whatever object the
    ''' field currently holds, and code outside the control can reach or replace it.
    ''' </summary>
    Public WithEvents lbl_BenefitRate2 As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate1 As System.Windows.Forms.Label
    Public WithEvents lbl_UnitPrice As System.Windows.Forms.Label
    Public WithEvents lbl_BenefitRate3 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount1 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount2 As System.Windows.Forms.Label
    Public WithEvents lbl_OwnBurdenAmount3 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_LawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_Kyuhuritsu As System.Windows.Forms.Label
    Public WithEvents lbl_Honninfutan As System.Windows.Forms.Label
    Public WithEvents lbl_Houbetsu As System.Windows.Forms.Label
    Public WithEvents lbl_GaibuLimitKanriTaisyo As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader3 As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader4 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituHkn As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh1 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh2 As System.Windows.Forms.Label
    Public WithEvents lbl_GRituKh3 As System.Windows.Forms.Label
    Public WithEvents Label34 As System.Windows.Forms.Label
    Public WithEvents Label35 As System.Windows.Forms.Label
    Public WithEvents lbl_totalUnitage As System.Windows.Forms.Label
    Public WithEvents Label37 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice1 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo3 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo2 As System.Windows.Forms.Label
    Public WithEvents lbl_TotalLawNo1 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice2 As System.Windows.Forms.Label
    Public WithEvents Label43 As System.Windows.Forms.Label
    Public WithEvents Label44 As System.Windows.Forms.Label
    Public WithEvents Label45 As System.Windows.Forms.Label
    Public WithEvents lbl_publicExpenseUnitPrice3 As System.Windows.Forms.Label
    Public WithEvents Label47 As System.Windows.Forms.Label
    Public WithEvents lbl_GaibuLimitKanriTaisyoGai As System.Windows.Forms.Label
    Public WithEvents lbl_IHeader5 As System.Windows.Forms.Label
    Public WithEvents lbl_Hoken_Kasan As System.Windows.Forms.Label

#Region " ◇定型外利用画面基底クラス トップページへの通知サービス宣言 ◇ "

    ''' <summary>
    ''' The observable is created with each control instance, so it is not Nothing unless something
    ''' assigns over it.
    ''' </summary>
    Public observable As New InvoiceObservable

#End Region

    ''' <summary>
    ''' The list starts empty for each instance, and because ArrayList is untyped, its entries need
    ''' casting when read.
    ''' </summary>
    Protected flgSyoguksnNothing As New ArrayList


    '===履歴保存制御フラグ===
    Protected lastSelectedIndex As Integer = 0
    ''' <summary>
    ''' flgNext starts False while flgKinkyuMessage starts True, so code that reads them before any
    ''' assignment sees these defaults.
    ''' </summary>
    Protected flgNext As Boolean = False
    Protected flgKinkyuMessage As Boolean = True
    Protected flgScreenInitialize As New ArrayList

    ''' <summary>
    ''' Field initializers run after the base constructor and before InitializeComponent, so the
    ''' observable and both lists already exist while the designer setup executes.
    ''' </summary>
    Sub New()

        InitializeComponent()

    End Sub

End Class
End Namespace
