Imports System.Threading
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.Business.Maintenance.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' MDB更新画面. Runs MenuController.UpdateMDB on a worker thread, shows how many of the update SQL
''' have completed, then the result. hasMDBUpdate tells the caller whether an update completed, so
''' that it can drop the login office.
''' </summary>
Public Class MDBUpdateForm

    #Region "フィールド"

    ''' <summary>True:表示と同時に更新を開始する（起動時）、False:実行ボタンで開始する（メニュー）</summary>
    Private isAutoUpdate As Boolean = False

    ''' <summary>更新処理スレッド</summary>
    Private updateThread As Thread = Nothing

    ''' <summary>
    ''' Written by DoUpdate on the worker thread and read only after that thread is joined.
    ''' </summary>
    Private updateError As Exception = Nothing

    ''' <summary>更新が完了した場合True</summary>
    Private isUpdated As Boolean = False

    #End Region

    #Region "プロパティ"

    ''' <summary>
    ''' MDB更新が実行されたかを返す
    ''' </summary>
    Public ReadOnly Property hasMDBUpdate() As Boolean
        Get
            Return isUpdated
        End Get
    End Property

    #End Region

    #Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    #End Region

    #Region "公開メソッド"

    ''' <summary>
    ''' MDB更新画面を表示する
    ''' </summary>
    ''' <param name="owner">親画面</param>
    ''' <param name="autoUpdate">True:表示と同時に更新を開始する、False:実行ボタンで開始する</param>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal autoUpdate As Boolean) As DialogResult
        isAutoUpdate = autoUpdate
        Return MyBase.ShowDialog(owner)
    End Function

    #End Region

    #Region "イベントプロセス定義"

    Private Sub MDBUpdateForm_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If isAutoUpdate Then
            StartUpdate()
        End If
    End Sub

    ''' <summary>
    ''' 実行ボタン押下時の処理
    ''' </summary>
    Private Sub btn_Update_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Update.Click
        StartUpdate()
    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時の処理
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An update can't be stopped midway, so the dialog stays open until the worker has ended.
    ''' </summary>
    Private Sub MDBUpdateForm_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing
        If updateThread IsNot Nothing AndAlso updateThread.IsAlive Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Polls the shared update result while the worker runs; once it has ended, shows the result.
    ''' </summary>
    Private Sub tmr_Progress_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmr_Progress.Tick
        ShowProgress()
        If updateThread.IsAlive Then
            Return
        End If
        tmr_Progress.Stop()
        updateThread.Join()
        ShowResult()
    End Sub

    #End Region

    #Region "privateメソッド"

    ''' <summary>
    ''' 更新を開始する
    ''' </summary>
    Private Sub StartUpdate()
        btn_Update.Enabled = False
        btn_Close.Enabled = False
        lbl_Message.Text = "データベースを更新しています。" & Environment.NewLine & "しばらくお待ちください。"

        updateThread = New Thread(AddressOf DoUpdate)
        updateThread.Priority = ThreadPriority.BelowNormal
        updateThread.Start()
        tmr_Progress.Start()
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. An unhandled exception there would end the process, so it is
    ''' kept in updateError and shown on the UI thread.
    ''' </summary>
    Private Sub DoUpdate()
        Try
            Dim controller As New MenuController
            controller.UpdateMDB()
        Catch ex As Exception
            updateError = ex
        End Try
    End Sub

    ''' <summary>
    ''' 進捗（完了SQL数／実行SQL数）を表示する
    ''' </summary>
    Private Sub ShowProgress()
        Dim result As MDBUpdateResult = New MenuController().GetMDBUpdateResult()
        Dim executableCount As Integer = result.GetExecutableSqlCount()
        Dim completeCount As Integer = Math.Min(result.GetCompleteSqlCount(), executableCount)

        prg_Update.Maximum = executableCount
        prg_Update.Value = completeCount
        lbl_Count.Text = completeCount & " / " & executableCount
    End Sub

    ''' <summary>
    ''' UPDATE_NO means no update SQL was run: nothing applies to this version, or the backup
    ''' before the update failed.
    ''' </summary>
    Private Sub ShowResult()
        Dim result As MDBUpdateResult = New MenuController().GetMDBUpdateResult()
        isUpdated = result.GetUpdateState() = MDBUpdateState.UPDATE_COMPLETE

        If updateError IsNot Nothing Then
            lbl_Message.Text = "データベースの更新に失敗しました。"
            MessageBoxViewer.ShowErrorDialog(updateError)
        ElseIf result.GetUpdateState() = MDBUpdateState.UPDATE_COMPLETE Then
            lbl_Message.Text = "データベースの更新が完了しました。"
        Else
            lbl_Message.Text = "更新するデータはありません。"
        End If

        btn_Close.Enabled = True
        btn_Close.Focus()
    End Sub

    #End Region

End Class
End Namespace
