Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' サポート期限切れの警告画面. MenuManager.Main runs it after the support limit date; login
''' follows when it closes.
''' </summary>
Public Class SupportLimitWarningForm

    #Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    #End Region

    #Region "イベントプロセス定義"

    ''' <summary>
    ''' 閉じるボタン押下時の処理
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    #End Region

End Class
End Namespace
