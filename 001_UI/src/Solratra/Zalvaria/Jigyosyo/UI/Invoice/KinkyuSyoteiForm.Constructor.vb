' Declares part of a Windows Forms dialog: eight public header labels, a page index starting at 0,
' a cancel flag starting at False, and a constructor that runs the form's component setup.
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice
Imports Solratra.Ledger_Insurance.Business
Imports Solratra.Ledger_Insurance.Business.TransactionObject
Imports Solratra.JigyosyoCode.Business
Imports Solratra.JigyosyoCode.Business.TransactionObject

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

#Region "フィールド"

    '更新に使用する、初期状態のStyleInvoiceTO
    '更新に使用する、初期状態のJigyosyoInsuranceSyoteiTO
    '保存するJigyosyoInsuranceSyoteiTO
    '保存する緊急訂正情報
    '現在対象のページのIndex
    Private currentIndex As Integer = 0
    'キャンセルフラグ
    Private cancelFlag As Boolean = False

#End Region

    ''' <summary>
    ''' WithEvents lets methods with Handles clauses on these labels attach automatically whenever a
    ''' label is assigned; Public lets code outside the form reach them.
    ''' </summary>
    Public WithEvents lbl_Header7 As System.Windows.Forms.Label
    Public WithEvents lbl_Header6 As System.Windows.Forms.Label
    Public WithEvents lbl_Header8 As System.Windows.Forms.Label
    Public WithEvents lbl_Header5 As System.Windows.Forms.Label
    Public WithEvents lbl_Header4 As System.Windows.Forms.Label
    Public WithEvents lbl_Header3 As System.Windows.Forms.Label
    Public WithEvents lbl_Header2 As System.Windows.Forms.Label
    Public WithEvents lbl_Header1 As System.Windows.Forms.Label

    ''' <summary>
    ''' InitializeComponent has to run first so the controls exist before any other code touches
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

#Region "プロパティ"

    '画面制御項目
    '送り状コントロール用

#End Region

    '診断書コントロール用

End Class
End Namespace
