' Shows an about dialog whose labels come from the executing assembly's file version resource,
' except the version line, which ApplicationInfo supplies. Loading also resets the owner's cursor,
' and the return button closes the dialog.
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports System.Reflection

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class VersionForm
    ''' <summary>
    ''' Prefix joined to the version text; a returned value of 1.2 would show as "バージョン 1.2".
    ''' </summary>
    Private Const ConstVersion As String = "バージョン "

    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    ''' <summary>
    ''' The form must be shown with an owner, because Me.Owner is dereferenced to restore its
    ''' cursor.
    ''' </summary>
    Private Sub VersionForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '-----------------------------------------------------------------------
        ' 機能    :フォームの初期化
        '-----------------------------------------------------------------------
        '.......... バージョン情報の設定  ..........
        '   プロダクト名の表示
        lbl_Title.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).ProductName
        '   バージョン番号の表示
        lbl_Version.Text = ConstVersion & ApplicationInfo.GetInstance.GetZalvariaVersion()
        '   著作権情報の表示
        lbl_Copyright.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).LegalCopyright
        '   会社名の表示
        lbl_Company.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).CompanyName
        '   免責事項の表示
        lbl_Disclaimer.Text = FileVersionInfo.GetVersionInfo(Assembly.GetExecutingAssembly.Location).Comments

        '.......... カーソルを矢印に戻す ..........
        Me.Owner.Cursor = Cursors.Default

    End Sub

    Private Sub btn_Return_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Return.Click
        '-----------------------------------------------------------------------
        ' 機能    :戻るボタン押下時の処理。元の画面に戻る
        '-----------------------------------------------------------------------
        Me.Close()
    End Sub

End Class
End Namespace
