' Backs up the application's data, or restores it from a chosen backup file, in a modal dialog
' whose mode is fixed by whichever Show method is called before it opens. The target directory
' comes from two radio buttons: the configured backup folder or a usable drive picked from a combo
' box. In restore mode the file combo is filled from that directory with backup files of the
' current major version, each shown as a converted date with its relative name kept as a sub-item.
' The action button stays disabled until the choice is complete; clicking it asks for
' confirmation, then hands the directory (and file) to MaintenanceController. A successful restore
' closes the dialog with OK, after which the whole application exits.
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.IO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Controller.Maintenance

Namespace UI.Maintenance
Public Class BackupRestoreForm
    ''' <summary>
    ''' Read once, when the class is first used, so a later change to the backup directory is not
    ''' seen here, while SetFolderPath and the tooltip read it afresh each time.
    ''' </summary>
    Private Shared DefaultPath As String = ApplicationInfo.GetInstance.GetBackupDirectory()

    ''' <summary>
    ''' Mode values held in action; the Show methods set it so that Load and the event handlers
    ''' below can branch on it.
    ''' </summary>
    Const BackupAction As Integer = 0
    Const RestoreAction As Integer = 1
    Dim action As Integer
    Private folderToolTip As ToolTip

    '------------------------------------------------------------------------------
    '機能：バックアップダイアログの表示
    '------------------------------------------------------------------------------
    Public Sub ShowBackupDialog(ByVal owner As IWin32Window)
        Me.Text = "バックアップ"
        Me.btn_Action.Text = "バックアップ"
        Me.lbl_File.Visible = False
        Me.icmb_File.Visible = False
        ' Must be set before ShowDialog, because the Load handler runs inside ShowDialog and reads
        ' it.
        action = BackupAction
        ShowDialog(owner)
    End Sub

    '------------------------------------------------------------------------------
    '機能：リストアダイアログの表示
    '------------------------------------------------------------------------------
    Public Sub ShowRestoreDialog(ByVal owner As IWin32Window)
        Me.Text = "リストア"
        Me.btn_Action.Text = "リストア"
        ' In restore mode nothing can run until a backup file is selected;
        ' icmb_File_SelectedIndexChanged enables the button again.
        Me.btn_Action.Enabled = False
        action = RestoreAction
        ' A successful restore ends the program once this dialog's loop is over (under Mono, Exit
        ' inside that loop ends only the dialog's loop, and the menu's loop runs on with no window).
        If ShowDialog(owner) = Global.System.Windows.Forms.DialogResult.OK Then System.Windows.Forms.Application.Exit()
    End Sub

    '------------------------------------------------------------------------------
    '機能：フォームの表示
    '------------------------------------------------------------------------------
    Private Sub BackupRestoreForm_Load( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Finally resets the owner's cursor even if listing the files fails; it relies on
        ' Owner, which ShowDialog(owner) sets from the argument.
        Try
            SetFolderPath()
            If Me.action = RestoreAction Then
                SetTargetDateFiles(DefaultPath)
            End If
        Finally
            'マウスカーソルを元に戻す
            Me.Owner.Cursor = System.Windows.Forms.Cursors.Default
        End Try
    End Sub

    '------------------------------------------------------------------------------
    '機能：[キャンセル]ボタンのクリックイベント
    '------------------------------------------------------------------------------
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------
    '機能：保存先コントロールのチェックイベント
    '------------------------------------------------------------------------------
    Private Sub rdo_Folder_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo_Folder.CheckedChanged
        If Me.action = RestoreAction Then
            If rdo_Folder.Checked = True Then
                ' Setting the indexes to -1 raises the SelectedIndexChanged handlers, which return
                ' at once because nothing is selected, so the button stays disabled until a file
                ' from the default folder is picked.
                Me.icmb_Drive.SelectedIndex = -1
                Me.icmb_File.SelectedIndex = -1
                Me.icmb_Drive.Enabled = False
                Me.icmb_File.Enabled = True
                Me.btn_Action.Enabled = False
                SetTargetDateFiles(DefaultPath)
            End If
        ElseIf Me.action = BackupAction Then
            ' In backup mode this runs on both check and uncheck; the folder needs no further
            ' choice, so the button is enabled immediately.
            Me.icmb_Drive.Items.Clear()
            Me.icmb_Drive.Enabled = False
            Me.btn_Action.Enabled = True
        End If
    End Sub

    Private Sub rdo_Drive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdo_Drive.CheckedChanged
        If rdo_Drive.Checked = True Then
            Me.lbl_Folder.Enabled = False
            ' The light green background with the label disabled marks the default folder as not
            ' in use while a drive is the target; white restores it.
            Me.lbl_Folder.BackColor = Drawing.Color.FromArgb(192, 255, 192)
            Me.icmb_Drive.Items.Clear()
            SetUseDrives()
            Me.icmb_Drive.Enabled = True
            ' The button waits for a drive choice, and in restore mode for a file as well;
            ' icmb_Drive_SelectedIndexChanged handles that.
            Me.btn_Action.Enabled = False

            If Me.action = RestoreAction Then
                Me.icmb_File.Items.Clear()
                Me.icmb_File.Enabled = False
            End If

            Me.icmb_Drive.Focus()
        Else
            Me.lbl_Folder.Enabled = True
            Me.lbl_Folder.BackColor = Drawing.Color.FromArgb(255, 255, 255)
        End If
    End Sub

    Private Sub icmb_Drive_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Drive.SelectedIndexChanged
        ' Clearing the items or setting the index to -1 also raises this event; with no selection
        ' it returns without touching the button.
        If Me.icmb_Drive.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If Me.action = BackupAction Then
            If Me.icmb_Drive.SelectedIndex >= 0 Then
                btn_Action.Enabled = True
            Else
                btn_Action.Enabled = False
            End If
        Else
            Me.icmb_File.Items.Clear()

            Me.btn_Action.Enabled = False
            ' The combo's text, one of the drive strings from SetUseDrives, is used directly as
            ' the directory to search, and GetTargetFiles cuts that string's length off each found
            ' path.
            SetTargetDateFiles(Me.icmb_Drive.Text)
            Me.icmb_File.Enabled = True
        End If
    End Sub

    Private Sub icmb_File_SelectedIndexChanged( _
    ByVal sender As Object, ByVal e As EventArgs) Handles icmb_File.SelectedIndexChanged
        If Me.icmb_File.SelectedItem Is Nothing Then
            Exit Sub
        End If

        If Me.icmb_File.SelectedIndex >= 0 Then
            btn_Action.Enabled = True
        Else
            btn_Action.Enabled = False
        End If
    End Sub

    '------------------------------------------------------------------------------
    '機能：実行ボタンのクリックイベント
    '------------------------------------------------------------------------------
    Private Sub btn_Action_Click( _
    ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Action.Click
        ' Each branch asks for confirmation first and does nothing unless the user answers Yes;
        ' the codes are message keys passed to MessageBoxViewer.
        If Me.action = BackupAction Then
            ' バックアップ実行の確認
            If MessageBoxViewer.ShowDialog("C007") <> Global.System.Windows.Forms.DialogResult.Yes Then
                Return
            End If
            ' バックアップを実行
            If DoBackup() = True Then
                ' バックアップ終了のメッセージ
                MessageBoxViewer.ShowDialog("I003")
            End If
        ElseIf Me.action = RestoreAction Then
            ' リストア実行の確認
            If MessageBoxViewer.ShowDialog("C008") <> Global.System.Windows.Forms.DialogResult.Yes Then
                Return
            End If
            If DoRestore() = True Then
                'リストアが正常終了の場合、メッセージを表示してシステムを終了する
                MessageBoxViewer.ShowDialog("I004")
                ' The whole application exits only after a successful restore (ShowRestoreDialog);
                ' on failure the dialog stays open.
                Me.DialogResult = Global.System.Windows.Forms.DialogResult.OK
            End If
        End If
    End Sub

    '------------------------------------------------------------------------------
    '機能：フォームに表示するフォルダパスを取得
    '------------------------------------------------------------------------------
    Private Sub SetFolderPath()
        Dim backupDir As String = ApplicationInfo.GetInstance.GetBackupDirectory()
        ' Long paths are cut to 30 characters plus "...": a 45-character path shows its first 30
        ' characters and the ellipsis, 33 in all; the full path appears in the tooltip from
        ' lbl_Folder_MouseEnter.
        If backupDir.Length > 30 Then
            backupDir = backupDir.Substring(0, 30) & "..."
        End If
        Me.lbl_Folder.Text = backupDir
    End Sub

    '------------------------------------------------------------------------------
    '機能：フォームに表示する使用可能なドライブを取得
    '------------------------------------------------------------------------------
    Private Sub SetUseDrives()
        ' Each entry is added as a string; with no usable drives the combo is disabled.
        Dim drives As ICollection = DriveInfo.GetInstance.GetUsableDrives()
        If drives.Count > 0 Then
            Dim drive As String
            For Each drive In drives
                Me.icmb_Drive.Items.Add(drive)
            Next drive
            Me.icmb_Drive.Enabled = True
        Else
            Me.icmb_Drive.Enabled = False
        End If
    End Sub

    '------------------------------------------------------------------------------
    '機能：指定したフォルダから対象となるバックアップファイルを抽出し、
    '　　　日付を表示する。
    '------------------------------------------------------------------------------
    Private Sub SetTargetDateFiles(ByVal dir As String)
        ' targetFiles holds names relative to dir, as GetTargetFiles returns them, despite the
        ' loop variable's name.
        Dim targetFiles As IList = GetTargetFiles(dir)
        If targetFiles.Count > 0 Then
            Me.icmb_File.Items.Clear()
            Dim idx As Integer
            Dim dateStr As String
            For Each fullPath As String In targetFiles
                ' The first 14 characters of each relative name are taken as the timestamp that
                ' DateUtil turns into the displayed text.
                dateStr = DateUtil.ToJapaneseTime(fullPath.Substring(0, 14))
                ' Any name containing "auto", such as one matching the .auto.kaigo pattern, gets
                ' the suffix marking an automatic backup.
                If fullPath.Contains("auto") Then dateStr += " (自動)"
                idx = Me.icmb_File.Items.Add(dateStr)
                ' The relative name is kept as sub-item 1 beside the shown date; DoRestore reads
                ' it back from there.
                Me.icmb_File.Items.Item(idx).SubItems.Add(fullPath)
            Next
            Me.icmb_File.Enabled = True
            Me.icmb_File.Focus()
        Else
            ' The list is cleared only when something was found; otherwise the existing items
            ' stay, the combo is disabled and focus goes to the drive combo.
            Me.icmb_File.Enabled = False
            Me.icmb_Drive.Focus()
        End If
    End Sub

    '------------------------------------------------------------------------------
    '機能：指定したフォルダから対象となるバックアップファイルを抽出する。
    '　　　ファイル名は現在のメジャーバージョンの .kaigo ファイルに限定する。
    '引数：dir - フォルダ
    '戻値：バックアップファイル名の一覧（新しい順）
    '------------------------------------------------------------------------------
    Private Function GetTargetFiles(ByVal dir As String) As IList
        Try
            ' *-(メジャーバージョン).*.*.kaigo に該当するファイルを検索。
            Dim version As String = ApplicationInfo.GetInstance().GetZalvariaVersion()
            ' Only the part before the first dot counts: a version of "3.1.2" gives major "3" and
            ' the search pattern "*-3.*.*.kaigo".
            Dim valArray As String() = version.Split(CChar("."))
            Dim searchMajorVersion As String = valArray(0)
            Dim searchPattern As String = String.Format("*-{0}.*.*.kaigo", searchMajorVersion)
            Dim files As String() = FileManipulator.FindFiles(dir, searchPattern)

            ' 正規表現によるチェックを行い、(メジャーバージョン).(整数).(整数).kaigo または、
            ' (メジャーバージョン).(整数).(整数).auto.kaigo に合致するファイルのみを対象とする。
            Dim list As List(Of String) = New List(Of String)
            ' Continuing that example, the filters become "3.\d+.\d+.kaigo" and
            ' "3.\d+.\d+.auto.kaigo"; IsMatch looks anywhere in the file name, and the dots are
            ' regex wildcards.
            Dim regex As String = String.Format("{0}.\d+.\d+.kaigo", searchMajorVersion)
            Dim regexAuto As String = String.Format("{0}.\d+.\d+.auto.kaigo", searchMajorVersion)
            Dim filename As String
            For Each file As String In files
                filename = System.IO.Path.GetFileName(file)
                If System.Text.RegularExpressions.Regex.IsMatch(filename, regex) OrElse _
                System.Text.RegularExpressions.Regex.IsMatch(filename, regexAuto) Then
                    list.Add(file)
                End If
            Next file

            Dim arrayList As ArrayList = New ArrayList
            Dim i As Integer
            ' Walking backwards returns the names in the reverse of the order FindFiles gave them.
            For i = list.Count - 1 To 0 Step -1
                ' The prefix cut off is the length of the searched directory string, so each
                ' stored name is relative to it; when called with DefaultPath both branches cut
                ' the same length.
                If Me.rdo_Folder.Checked = True Then
                    arrayList.Add(list.Item(i).Substring(DefaultPath.Length))
                Else
                    arrayList.Add(list.Item(i).Substring(dir.Length))
                End If
            Next
            Return arrayList

        Catch ex As Exception
            ' A failed search is logged with the directory, reported by message E002 and turned
            ' into an empty list, so SetTargetDateFiles disables the file combo instead of
            ' failing.
            LogUtil.WriteLog(ex, dir)
            MessageBoxViewer.ShowDialog("E002")
            Return New ArrayList
        End Try
    End Function

    Private Function DoBackup() As Boolean
        ' The directory is chosen by the same radio-button rule used when listing files: the
        ' default folder, or the text of the drive combo.
        Dim dir As String = Nothing
        If Me.rdo_Folder.Checked = True Then
            dir = DefaultPath
        Else
            dir = Me.icmb_Drive.Text
        End If

        Try
            ' Controls are locked while the controller runs and unlocked in Finally whatever the
            ' outcome, so a failed backup leaves the dialog usable for another try.
            btn_Action.Enabled = False
            btn_Cancel.Enabled = False
            grp_Folder.Enabled = False
            icmb_File.Enabled = False

            Dim c As MaintenanceController = New MaintenanceController
            c.Backup(dir)

            ' True only when Backup returned without throwing; any exception is logged, shown and
            ' turned into False, so btn_Action_Click shows I003 only on success.
            Return True
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            MessageBoxViewer.ShowErrorDialog(ex)
            Return False
        Finally
            btn_Action.Enabled = True
            btn_Cancel.Enabled = True
            grp_Folder.Enabled = True
            icmb_File.Enabled = True
        End Try
    End Function

    Private Function DoRestore() As Boolean
        Dim dir As String = Nothing
        If Me.rdo_Folder.Checked = True Then
            dir = DefaultPath
        Else
            dir = Me.icmb_Drive.Text
        End If

        ' A BusinessException is shown as a warning without logging, other exceptions are logged
        ' and shown as errors; both return False, so btn_Action_Click leaves the dialog open.
        Try
            btn_Action.Enabled = False
            btn_Cancel.Enabled = False
            grp_Folder.Enabled = False
            icmb_File.Enabled = False

            ' Sub-item 1 holds the name relative to dir stored by SetTargetDateFiles; the
            ' controller receives the directory and that name separately.
            Dim backupFile As String = Me.icmb_File.SelectedItem.SubItems.Item(1).Value
            Dim c As MaintenanceController = New MaintenanceController
            c.Restore(dir, backupFile)

            Return True
        Catch ex As BusinessException
            MessageBoxViewer.ShowWarningDialog(ex)
            Return False
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            MessageBoxViewer.ShowErrorDialog(ex)
            Return False
        Finally
            btn_Action.Enabled = True
            btn_Cancel.Enabled = True
            grp_Folder.Enabled = True
            icmb_File.Enabled = True
        End Try
    End Function

    Private Sub lbl_Folder_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl_Folder.MouseEnter
        Dim backupDir As String = ApplicationInfo.GetInstance.GetBackupDirectory()
        ' The tooltip is built on the first hover and reused; each hover sets its text to the
        ' current full backup directory rather than the truncated label text.
        If folderToolTip Is Nothing Then
            folderToolTip = New ToolTip
            folderToolTip.ShowAlways = True
            folderToolTip.ReshowDelay = 500
            folderToolTip.AutoPopDelay = 5000
            folderToolTip.InitialDelay = 1000
        End If
        Dim tool As ToolTip = folderToolTip
        tool.SetToolTip(Me.lbl_Folder, backupDir)
    End Sub

    ''' <summary>
    ''' Disposes the tooltip created by lbl_Folder_MouseEnter and clears the field, so a later hover
    ''' would build a new one.
    ''' </summary>
    Private Sub BackupRestoreForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        If folderToolTip IsNot Nothing Then
            folderToolTip.Dispose()
            folderToolTip = Nothing
        End If
    End Sub

End Class
End Namespace
