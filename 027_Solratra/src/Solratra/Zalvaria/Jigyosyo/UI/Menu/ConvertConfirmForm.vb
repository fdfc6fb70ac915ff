' Confirmation dialog shown before conversion. The caller supplies a password through the
' ShowDialog overload. Continue stores it via LoginController, opens MenuForm, and then either
' initializes the application or runs the conversion, depending on chk_NonConvert. Cancel closes
' the dialog without storing anything.
Imports Solratra.Zalvaria.Jigyosyo.Util.Configure
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class ConvertConfirmForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set only by the ShowDialog overload; it stays Nothing if the base ShowDialog is used
    ''' instead.
    ''' </summary>
    Private password As String

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()

        '通常のコンポーネント初期化
        InitializeComponent()

    End Sub
    ''' <summary>
    ''' ダイアログ表示
    ''' </summary>
    ''' <remarks></remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal password As String) As DialogResult
        ' This must be stored before MyBase.ShowDialog, which blocks until the dialog closes, so
        ' the Continue handler can read it.
        Me.password = password
        Return MyBase.ShowDialog(owner)
    End Function

    ''' <summary>
    ''' 解除ボタンクリック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    Private Sub btn_Continue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Continue.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            SetPassword(password)
            Dim cForm = New MenuForm()

            'データコンバートを実行しない場合
            If chk_NonConvert.Checked Then

                'メニューフォームを表示
                cForm.Show()
                ' The menu is shown and this dialog hidden before the longer initialization
                ' starts, so the menu is on screen while that work runs.
                Me.Visible = False


                'アプリケーションを初期化
                cForm.InitializeApplication()

                'データコンバートを実行する場合
            Else

                'メニューフォームを表示
                cForm.Show()
                Me.Visible = False

                'データコンバートを実行してログイン
                cForm.ConvertMDB()

            End If

            Me.Close()
        Catch ex As Exception

            'ログ書き込み
            LogUtil.WriteLog(ex, Nothing)

            'エラー
            MessageBoxViewer.ShowErrorDialog(ex)

        Finally
            ' The cursor is reset even after an error, because the Catch only logs the exception
            ' and shows a message.
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Private Sub SetPassword(ByVal password As String)

        'コントローラを生成
        Dim c As LoginController = New LoginController

        c.SetPassword(Me.password)
    End Sub
End Class
End Namespace
