Imports Solratra.Zalvaria.Jigyosyo.Business.Menu
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.Business.Auth

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' [M13]CHANGE PASSWORD(パスワード変更)画面クラス
''' </summary>
''' <remarks></remarks>
Public Class ChangePassWordForm


#Region "コンストラクタ"
    ''' <summary>
    ''' [M13]CHANGE PASSWORD(パスワード変更)画面のコンストラクタ
    ''' </summary>
    ''' <remarks>デフォルトコンストラクタ</remarks>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
#End Region

#Region "メソッド"
    ''' <summary>
    ''' キャンセルボタンクリック時処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        Me.Close()

    End Sub
    ''' <summary>
    ''' [処理]設定ボタンクリック時処理
    ''' </summary>
    ''' <remarks>新パスワードセット処理を行います。</remarks>
    Private Sub btn_Action_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Action.Click
        Try

            '画面入力チェック　チェックエラーの場合、例外をスロー
            Me.CheckInputData()
            'パスワードを変更します。'
            If MessageBoxViewer.ShowDialog("C006") = DialogResult.No Then
                ' The dialog ends only through Close below, so it stays open when the user
                ' declines. (The Action button carries no DialogResult: Mono closes a modal form as
                ' soon as a button sets one, before this handler could set None again.)
                Me.DialogResult = Windows.Forms.DialogResult.None
                Exit Sub
            End If

            ' This is reached only after every check passes and the user confirms, so nothing is
            ' saved otherwise.
            Dim controller As New LoginController()
            '入力されたパスワードをセットする' 
            controller.SetPassword(ied_Password2.Text)
            ' The menu does not read the dialog's result.
            Me.Close()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            ' The failing control may be absent, so focus moves only when one is given.
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
            ' This keeps the dialog open so the entry can be corrected.
            Me.DialogResult = Windows.Forms.DialogResult.None
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
            Me.DialogResult = Windows.Forms.DialogResult.None
        End Try
    End Sub
    ''' <summary>
    ''' [チェック]各コントロールのチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CheckInputData()
        ' Earlier highlights are cleared first because the checks stop at the first failure, so
        ' only one field ends up pink.
        ied_Password1.BackColor = Color.White
        ied_Password2.BackColor = Color.White
        ied_Password3.BackColor = Color.White

        '現在のパスワード必須チェック'
        UIDataValidator.CheckRequire(ied_Password1)
        '新しいパスワードの設定必須チェック'
        UIDataValidator.CheckRequire(ied_Password2)
        '新しいパスワードの確認必須チェック'
        UIDataValidator.CheckRequire(ied_Password3)

        '現在のパスワードの文字数チェック' 
        If (ied_Password1.Text.Length < 8) Then
            ied_Password1.BackColor = Color.Pink
            ' With MaxLength 14, the accepted length is 8 to 14; for example, "abc12345" passes.
            Throw New InvalidDataException("W005", ied_Password1)
        Else
            ied_Password1.BackColor = Color.White
        End If

        '新しいパスワードの設定の文字数チェック' 
        If (ied_Password2.Text.Length < 8) Then
            ied_Password2.BackColor = Color.Pink
            Throw New InvalidDataException("W005", ied_Password2)
        Else
            ied_Password2.BackColor = Color.White
        End If

        '新しいパスワードの確認の文字数チェック' 
        If (ied_Password3.Text.Length < 8) Then
            ied_Password3.BackColor = Color.Pink
            Throw New InvalidDataException("W005", ied_Password3)
        Else
            ied_Password3.BackColor = Color.White
        End If

        '現在のパスワードの入力:小文字半角英数チェック' 
        UIDataValidator.CheckNumberSmallLetter(ied_Password1)
        '新しいパスワードの設定の入力:小文字半角英数チェック' 
        UIDataValidator.CheckNumberSmallLetter(ied_Password2)
        '新しいパスワードの確認の入力:小文字半角英数チェック' 
        UIDataValidator.CheckNumberSmallLetter(ied_Password3)

        '現在のパスワードの認証処理　認証エラーの場合例外をスロー' 
        Try
            '現在のパスワード比較' 
            Dim controller As New LoginController()
            ' This runs only after all format checks pass, and an authentication failure is
            ' reported as W007 on the current-password field.
            controller.Authenticate(ied_Password1.Text)
            ied_Password1.BackColor = Color.White
        Catch ex As AuthenticationException
            ied_Password1.BackColor = Color.Pink
            Throw New InvalidDataException("W007", ied_Password1)
        End Try

        '新しいパスワードの設定と新しいパスワードの確認の比較チェック'
        '２つのパスワードが一致しない場合例外をスロー' 
        If (Not ied_Password2.Text.Equals(ied_Password3.Text)) Then
            ' String.Equals compares ordinally, so case matters, and focus goes to the
            ' new-password field.
            ied_Password2.BackColor = Color.Pink
            ied_Password3.BackColor = Color.Pink
            Throw New InvalidDataException("W006", ied_Password2)
        Else
            ied_Password2.BackColor = Color.White
            ied_Password3.BackColor = Color.White

        End If
    End Sub

#End Region

End Class
End Namespace
