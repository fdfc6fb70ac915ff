' Holds the per-instance state of a Windows Forms ledger screen and handles its construction and
' disposal. Boolean flags track edit, search and per-section editing modes, and start False.
' Remembered indexes and selected codes start at 0, -1 or an empty string. The helper objects
' (observable, print form, validator) are created once per form instance. Disposal releases the
' designer's component container before the base form cleans up.
Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

    'Windows フォーム デザイナーで必要です。

    ''' <summary>UIObservable</summary>
    Private observable As New UIObservable

    ''' <summary>編集モード
    ''' <para>trueなら編集中とする</para></summary>
    Private editting As Boolean = False

    ''' <summary>検索モード
    ''' <para>trueなら検索モードとする</para></summary>
    Private checkFlag As Boolean = False

    ''' <summary>編集からのみチェックフラグ変更判断
    ''' <para>trueなら検索モードとする</para></summary>
    Private isNew As Boolean = False

    ''' <summary>編集からのみチェックフラグ変更判断
    ''' <para>trueなら検索モードとする</para></summary>
    Private isKakutei As Boolean = False

    ''' <summary>イベント起動制御したい箇所に設定
    ''' <para>trueならイベントが起動しない</para></summary>
    Private eventCtl As Boolean = False

    ''' <summary>
    ''' 印刷画面
    ''' </summary>
    ''' <remarks></remarks>
    Private printForm As New UserPrintForm()

    ''' <summary>
    ''' タブ制御値
    ''' </summary>
    ''' <remarks></remarks>
    Private tabControlIndex As Integer = 0


    ''' <summary>
    ''' 選択中した利用者コードを格納する領域
    ''' </summary>
    ''' <remarks></remarks>
    Private strRiyousyaCode As String = String.Empty

    ''' <summary>
    ''' 入力チェッククラス
    ''' </summary>
    ''' <remarks></remarks>
    Private obdatevalidator As New UIDataValidator

    ''' <summary>自己負担額マスタ更新フラグ</summary>
    Private publicExpenseIpdateing As Boolean = False


    ''' <summary>日付更新用(訪問介護)</summary>
    Private userServiceEditting As Boolean = False

    ''' <summary>保険マスタ更新フラグ</summary>
    Private userInsurancesEditting As Boolean = False

    ''' <summary>日付更新用(介護保険居宅)</summary>
    Private userCareStateEditting As Boolean = False

    ''' <summary>日付更新用(自己負担額)</summary>
    Private userPublicExpenseEditting As Boolean = False

    ''' <summary>日付更新用(送迎)</summary>
    Private syahukuEditting As Boolean = False

    ''' <summary>日付更新用(住所地特例)</summary>
    Private userJusyochiEditting As Boolean = False

    ''' <summary>日付更新用(自己負担額請求書績)</summary>
    Private userCostEditting As Boolean = False

    ''' <summary>利用者マスタ更新フラグ</summary>
    Private userPublicExpenseUpdateing As Boolean = False

    ''' <summary>コンボボックスの直前Index</summary>
    Private perSelectedIndex As Integer = -1

    ''' <summary>
    ''' 選択中した保険者番号を格納する領域
    ''' </summary>
    ''' <remarks></remarks>
    Private strIsuranceCode As String = String.Empty

    ''' <summary>印刷ボタン押下可否</summary>
    Private printIsEnable As Boolean = False

    ''' <summary>
    ''' 選択タブの直前を格納する領域
    ''' </summary>
    ''' <remarks></remarks>
    Private oldSelectedTab As Integer = 0

    ''' <summary>コンボボックスの直前Index</summary>
    Private cmbName_OldSelectedIndex As Integer = 0

    Private isSaveBtn As Boolean = False

    ''' <summary>
    ''' Visual Basic runs the field initializers (UIObservable, UserPrintForm, UIDataValidator)
    ''' right after the implicit base constructor call, so they already exist when
    ''' InitializeComponent builds the controls.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The disposing check keeps managed components from being touched when the call comes
            ' from the finalizer. The null check covers a form whose designer created no component
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this call in Finally ensures the base form still releases its window handle
            ' and controls even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
End Namespace
