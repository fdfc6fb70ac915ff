' Sets up the user control's constructor and the state it keeps between events: a search list of
' users, the selected row in that list, the saved scroll position, the stored search criteria and
' several Boolean flags.
Imports B_Ledger_Office
Imports B_Ledger_Office_TO
Imports B_Ledger_Insurance
Imports B_Ledger_Insurance_TO
Imports B_Sender_TO
Imports B_Sender
Imports B_Invoice
Imports B_Invoice_TO
Imports B_Ledger_User_TO
Imports B_Ledger_User
Imports B_Master_TO
Imports B_Master
Imports B_Common
Imports B_ControlMaster
Imports B_ControlMaster_TO
Imports U_Common
Imports U_Resource
Imports CustomControl
Imports D_Common
Imports U_Logger
Imports U_Info
Imports B_Print

Namespace UI.Invoice
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl

    Implements IMenuClosingHandler

    ''' <summary>
    ''' The field initializers below run before InitializeComponent is called, so the list and
    ''' validator already exist when the designer controls are built.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    Private observable As IObservable = New InvoiceObservable()
    Dim editting As Boolean = False
    Private eventCtl As Boolean = False
    Private searchUsers As ArrayList = New ArrayList()           '検索用利用者リスト
    ''' <summary>
    ''' -1 is outside any valid row index, so it marks that no row is selected yet.
    ''' </summary>
    Private selectedRowNumber As Integer = -1      '検索用利用者リストで選択された行番号
    Private keepedTopRow As Integer = 0            '検索用利用者リストのスクロールを再現するための前回のスクロール位置を保持する
    Dim obdatevalidator As New UIDataValidator()  'UI状態データバリデータ

    Private searchFlag As Boolean = False
    ''' <summary>
    ''' The saved search criteria start as empty strings, with searchFlag off.
    ''' </summary>
    Private searchHokensyaNo As String = String.Empty
    Private searchKaigoCondition As String = String.Empty
    Private searchFurigana As String = String.Empty
    Private searchHihokensyaNo As String = String.Empty
    Private serviceYMflag As Boolean = True

End Class
End Namespace
