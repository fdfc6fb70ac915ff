Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Controller.ExaminationOutcomePrint

Namespace UI.ExaminationOutcomePrint
''' <summary>
''' 審査結果印刷画面. Lists the examination-result files the federation returned (a folder, the
''' transmission software's receive folder at first, with its month folders, or the files the
''' user picks) with the report each one is, and prints the checked ones.
''' </summary>
Public Class ExaminationOutcomePrintControl
    Implements IMenuClosingHandler

#Region "フィールド"

    ''' <summary>
    ''' Holds the menu passed to the second constructor; DoReturn notifies it when the user goes
    ''' back.
    ''' </summary>
    Private observable As New UIObservable

#End Region

#Region "コンストラクタ"

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer">戻る時に通知するメニュー</param>
    Public Sub New(ByVal observer As IUIObserver)
        ' Me.New runs first so that InitializeComponent has built the controls before the observer
        ' is registered.
        Me.New()
        observable.AddObserver(observer)
    End Sub

#End Region

#Region "画面イベント処理"

    Private Sub ExaminationOutcomePrintControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '受信フォルダの審査結果を一覧にセット
            Dim controller As New ExaminationOutcomePrintController
            ' The folder box is filled before the listing, so it also serves as the starting
            ' folder for both selection dialogs.
            ied_FolderPath.Text = controller.GetReceiveDirectory()
            ' The count is not checked here, so an empty receive folder shows an empty list on
            ' opening without the N089 message the buttons show.
            ShowOutcomes(controller.GetReceiveFiles(ied_FolderPath.Text))
        Catch ex As Exception
            LogUtil.WriteLog(ex, ied_FolderPath.Text)
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ツールバーのクリックイベント
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' The indexes count the separators too, as on the other screens.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0          '戻る
                DoReturn()
            Case 2          '印刷
                DoPrint()
        End Select
    End Sub

    ''' <summary>
    ''' フォルダ選択：フォルダとその下の審査結果を一覧にする
    ''' </summary>
    Private Sub btn_SelectFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectFolder.Click
        Dim folderDialog As New FolderBrowserDialog
        folderDialog.SelectedPath = ied_FolderPath.Text
        folderDialog.ShowNewFolderButton = False
        folderDialog.Description = "審査結果のファイルがあるフォルダを選択して下さい。"
        ' On cancel, both the folder box and the list stay as they were.
        If folderDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            Dim controller As New ExaminationOutcomePrintController
            ' The box is updated before listing, so it shows the new folder even if the listing
            ' then fails.
            ied_FolderPath.Text = folderDialog.SelectedPath
            If ShowOutcomes(controller.GetReceiveFiles(folderDialog.SelectedPath)) = 0 Then
                MessageBoxViewer.ShowDialog("N089")
            End If
        Catch ex As IOException
            LogUtil.WriteLog(ex, folderDialog.SelectedPath)
            MessageBoxViewer.ShowDialog("W043")
        Catch ex As Exception
            LogUtil.WriteLog(ex, folderDialog.SelectedPath)
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' ファイル選択：選択されたファイルのうち審査結果を一覧にする
    ''' </summary>
    Private Sub btn_SelectFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectFile.Click
        Dim fileDialog As New OpenFileDialog
        fileDialog.InitialDirectory = ied_FolderPath.Text
        fileDialog.Filter = "審査結果ファイル(*.csv)|*.csv"
        fileDialog.Multiselect = True
        If fileDialog.ShowDialog() <> DialogResult.OK Then
            Return
        End If
        Try
            ' On OK the dialog returns at least one name, all from one folder, so the first name's
            ' folder is the folder of every picked file.
            ied_FolderPath.Text = Path.GetDirectoryName(fileDialog.FileNames(0))
            ' Picked files are listed in the order the dialog returns them, without the sorting
            ' GetReceiveFiles does.
            If ShowOutcomes(fileDialog.FileNames) = 0 Then
                MessageBoxViewer.ShowDialog("N089")
            End If
        Catch ex As IOException
            LogUtil.WriteLog(ex, fileDialog.FileName)
            MessageBoxViewer.ShowDialog("W043")
        Catch ex As Exception
            LogUtil.WriteLog(ex, fileDialog.FileName)
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' メニューFormから閉じられた時に実行する
    ''' </summary>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        'この画面は編集しないため、なにもしない
    End Sub

#End Region

#Region "制御用メソッド"

    ''' <summary>
    ''' 戻る処理
    ''' </summary>
    Private Sub DoReturn()
        '戻るが押された時は、メニューへ通知
        observable.NotifyMenu()
        ' The control disposes itself after notifying the menu, so it must not be used after a
        ' return.
        Dispose()
    End Sub

    ''' <summary>
    ''' ファイルのうち審査結果のものを、帳票名を付けて一覧に表示する
    ''' </summary>
    ''' <param name="filePaths">ファイル</param>
    ''' <returns>一覧の件数</returns>
    Private Function ShowOutcomes(ByVal filePaths As String()) As Integer
        Dim controller As New ExaminationOutcomePrintController
        ' EndUpdate sits in Finally so the list redraws even when a file read throws partway. The
        ' list then keeps only the files added before the failure, since Clear has already run.
        lsv_Outcome.BeginUpdate()
        Try
            lsv_Outcome.Items.Clear()
            For Each filePath As String In filePaths
                Dim reportName As String = controller.GetReportName(filePath)
                If reportName IsNot Nothing Then
                    Dim item As New ListViewItem(Path.GetFileName(filePath))
                    item.SubItems.Add(reportName)
                    item.SubItems.Add(Path.GetDirectoryName(filePath))
                    ' The full path kept in Tag is what DoPrint passes to the controller; the
                    ' visible columns hold only the name and folder.
                    item.Tag = filePath
                    lsv_Outcome.Items.Add(item)
                End If
            Next
        Finally
            lsv_Outcome.EndUpdate()
        End Try
        Return lsv_Outcome.Items.Count
    End Function

    ''' <summary>
    ''' 印刷処理：チェックされた審査結果を一覧の順に印刷する
    ''' </summary>
    Private Sub DoPrint()
        ' With nothing checked, nothing is printed and the N089 message is shown.
        If lsv_Outcome.CheckedItems.Count = 0 Then
            MessageBoxViewer.ShowDialog("N089")
            Return
        End If

        Dim controller As New ExaminationOutcomePrintController
        ' Declared outside the Try so that the Catch blocks can log the file that was being
        ' printed.
        Dim filePath As String = Nothing
        Try
            Cursor.Current = Cursors.WaitCursor
            ' Files print in list order, and the first exception ends the loop. Files printed
            ' before it stay printed, and checked files after it are not printed.
            For Each item As ListViewItem In lsv_Outcome.CheckedItems
                filePath = CStr(item.Tag)
                controller.PrintExaminationOutcome(filePath)
            Next
        Catch ex As IOException
            '受信後に移動・削除されたファイルなど
            LogUtil.WriteLog(ex, filePath)
            MessageBoxViewer.ShowDialog("W043")
        Catch ex As Exception
            LogUtil.WriteLog(ex, filePath)
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' Restored in Finally so the wait cursor is cleared on both success and failure.
            Cursor.Current = Cursors.Default
        End Try
    End Sub

#End Region

End Class
End Namespace
