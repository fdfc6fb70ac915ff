Option Strict Off
Option Explicit On

Imports UI.Invoice.InvoiceObservable


Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    '----------------------定数・変数-----------------------------------

#Region "クラス変数"

    ''' <summary>
    ''' Created by a field initializer, so each instance gets its own observable, and it already
    ''' exists before InitializeComponent runs in the constructor.
    ''' </summary>
    Private observable As New InvoiceObservable
    ''' <summary>
    ''' False until changed. A fresh instance never starts with this flag set.
    ''' </summary>
    Private flgNext As Boolean = False
    Private addressInsuranceNoFlag As Boolean = False

    'オプション表示判断用
    ''' <summary>
    ''' Starts True, unlike the other flags here, which start False.
    ''' </summary>
    Private serviceFirstFlg As Boolean = True


    ''' <summary>
    ''' Starts as String.Empty, not Nothing, so string members can be called on it before the first
    ''' assignment without a null check.
    ''' </summary>
    Private editServiceCode As String = String.Empty
#End Region

    '----------------------コンストラクタ-------------------------------
    Public Sub New()

        '  コントロールの初期化
        InitializeComponent()
    End Sub

End Class

End Namespace
