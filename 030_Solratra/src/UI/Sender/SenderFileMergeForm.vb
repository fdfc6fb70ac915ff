' Windows Forms dialog that merges two benefit sender CSV files chosen by the user into a single
' claim file and writes it to the chosen output medium. On load it shows the login office, lists
' floppy drives, restores the input directories last used for that office and picks a medium based
' on IsInstalledDenso. A merge copies both inputs into a scratch merging directory, validates
' them, appends all details under file 1's header, writes the result there and moves it to the
' destination. The scratch directory is cleared both before and after every merge attempt, failed
' ones included.
Imports Business.Ledger.MOffice.TO

Namespace UI.Sender
Public Class SenderFileMergeForm

    ''' <summary>
    ''' Directory history loaded by SetDataToFilePathEditBox during DoLoad, then updated and written
    ''' back by SaveMargeTargetDirectoryCondition; it stays Nothing until the form has loaded.
    ''' </summary>
    Private targetDirectory As Business.Sender.TO.MargeTargetDirectory = Nothing

    ''' <summary>
    ''' 画面ロード時の処理です。
    ''' </summary>
    Private Sub FileMerg_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        DoLoad()

    End Sub
    ''' <summary>
    ''' フォルダブラウザボタンクリックイベント
    ''' </summary>
    Private Sub btn_SelectDirectory_Click(sender As Object, e As System.EventArgs) Handles btn_SelectDirectory.Click

        Dim fBrowseDirectoryDialog As New FolderBrowserDialog

        ' The dialog opens at the current save path, so a later browse starts from the last
        ' choice.
        fBrowseDirectoryDialog.SelectedPath = Me.ied_MakeFilePath.Text
        fBrowseDirectoryDialog.ShowNewFolderButton = True
        fBrowseDirectoryDialog.Description = "保存先のフォルダを選択して下さい。"

        If fBrowseDirectoryDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            ' GetPath's result is joined directly to the file name when the destination is built,
            ' so a trailing backslash is needed; for example C:\Out becomes C:\Out\ and the output
            ' is C:\Out\name.csv.
            If fBrowseDirectoryDialog.SelectedPath.EndsWith("\") = False Then
                Me.ied_MakeFilePath.Text = fBrowseDirectoryDialog.SelectedPath + "\"
            Else
                Me.ied_MakeFilePath.Text = fBrowseDirectoryDialog.SelectedPath
            End If
        End If

        fBrowseDirectoryDialog.Dispose()
        fBrowseDirectoryDialog = Nothing

    End Sub

    ''' <summary>
    ''' 結合１ファイル選択ボタンクリック時処理
    ''' </summary>
    Private Sub btn_File1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_File1.Click

        ' ShowFileDialog returns the old text on cancel, so the box keeps its value.
        Me.ied_File1Path.Text = ShowFileDialog(Me.ied_File1Path.Text)

    End Sub

    ''' <summary>
    ''' 結合2ファイル選択ボタンクリック時処理
    ''' </summary>
    Private Sub btn_File2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_File2.Click

        Me.ied_File2Path.Text = ShowFileDialog(Me.ied_File2Path.Text)

    End Sub

    ''' <summary>
    ''' 結合ボタンクリック時処理
    ''' </summary>
    Private Sub btn_Merg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_Merg.Click

        DoMerg()
    End Sub

    ''' <summary>
    ''' キャンセルボタンクリック時処理
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btn_Cancel.Click

        Me.Close()

    End Sub
    ''' <summary>
    '''作成媒体の選択に応じてコントロールの表示を設定します。
    ''' </summary>
    Private Sub SetControlSelectedMakingMedium()

        ' Each medium sets its own visible controls: transmission fixes the path to the internet
        ' sending directory with no browse button, FD hides the path box and shows the drive list,
        ' and directory resets the path to GetKaigoPath plus a backslash each time it is selected,
        ' replacing any earlier browse choice.
        If Me.rdo_Transmission.Checked Then
            Me.ied_MakeFilePath.Visible = True
            Me.ied_MakeFilePath.Text = Business.Sender.IO.SenderApplicationInfo.GetDataSendOfficeDirectoryInternet
            Me.icmb_Drive.Visible = False
            Me.lbl_Drive.Text = "保存先"
            Me.btn_SelectDirectory.Visible = False
        ElseIf Me.rdo_Fd.Checked Then
            Me.ied_MakeFilePath.Visible = False
            Me.icmb_Drive.Visible = True
            Me.lbl_Drive.Text = "作成ドライブ"
            Me.btn_SelectDirectory.Visible = False
        ElseIf Me.rdo_Directory.Checked Then
            Me.ied_MakeFilePath.Visible = True
            Me.ied_MakeFilePath.Text =
                  Util.Info.ApplicationInfo.GetInstance.GetKaigoPath & "\"
            Me.icmb_Drive.Visible = False
            Me.lbl_Drive.Text = "保存先"
            Me.btn_SelectDirectory.Visible = True
        End If
        ' Lets pending window messages be processed before the label is restyled.
        Application.DoEvents()
        ' Only the FD medium draws the drive label in lime and bold; the other media share the
        ' light cyan, regular style.
        If Me.rdo_Fd.Checked Then
            Me.lbl_Drive.BackColor = Color.Lime
            Me.lbl_Drive.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            Me.lbl_Drive.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Drive.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

    ''' <summary>
    ''' 画面へデータを設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataToControls()

        Dim controller As New Controller.Sender.SenderDataController
        Dim loginOffice As Business.Ledger.MOffice.TO.Office

        ' The login office supplies the office number and name shown at the top of the form.
        loginOffice = controller.GetLoginOffice
        '事業所情報
        Me.ied_OfficeNo.Text = loginOffice.GetOfficeNo
        Me.ied_OfficeName.Text = loginOffice.GetOfficeName

        ' ドライブ情報(フロッピードライブ)
        Me.icmb_Drive.Clear()
        Dim drives As System.Collections.ICollection = Util.Info _
                                                         .DriveInfo _
                                                         .GetInstance _
                                                         .GetFloppyDrives

        Dim drive As String
        For Each drive In drives
            Me.icmb_Drive.Items.Add(drive)
        Next

        If Me.icmb_Drive.Items.Count > 0 Then
            Me.icmb_Drive.SelectedIndex = 0
        End If

        ' Without IsInstalledDenso the directory medium is preselected, which also raises its
        ' CheckedChanged handler.
        If Util.Info.ApplicationInfo.GetInstance.IsInstalledDenso = False Then
            Me.rdo_Directory.Checked = True
        End If


    End Sub
    ''' <summary>
    ''' 前回指定したディレクトリをセットします。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataToFilePathEditBox()
        ' History is looked up by login office number; only non-empty stored directories overwrite
        ' the file boxes, so designer defaults remain otherwise.
        targetDirectory = LoadMargeTargetDirectoryCondition()

        If targetDirectory.GetSenderDirectory1.Equals(String.Empty) = False Then
            Me.ied_File1Path.Text = targetDirectory.GetSenderDirectory1
        End If

        If targetDirectory.GetSenderDirectory2.Equals(String.Empty) = False Then
            Me.ied_File2Path.Text = targetDirectory.GetSenderDirectory2
        End If

    End Sub

    ''' <summary>
    ''' 画面ロード時の初期設定を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoLoad()

        ' The result box only displays the output path and is never edited by the user.
        Me.ied_ResultPath.Enabled = False
        Me.SetDataToControls()
        Me.SetDataToFilePathEditBox()

        ' When IsInstalledDenso is false, transmission is disabled and directory is forced;
        ' otherwise transmission is chosen only when SetCombBoxValue is 0, and if not, the current
        ' radio state stays.
        If Util.Info.ApplicationInfo.GetInstance.IsInstalledDenso = False Then
            Me.rdo_Transmission.Enabled = False
            Me.rdo_Directory.Enabled = True
            Me.rdo_Directory.Checked = True
        ElseIf Util.DensoUserCheck.SetCombBoxValue = 0 Then
            Me.rdo_Transmission.Checked = True
        End If

        ' Called explicitly because setting Checked to a value it already has raises no
        ' CheckedChanged, so the controls would otherwise keep their designer layout.
        Me.SetControlSelectedMakingMedium()
        ' Must run after the medium is set; it creates the internet sending directory only when
        ' IsInstalledDenso is true and that directory is missing.
        Me.CreateDirectory()

    End Sub

    ''' <summary>
    ''' 前処理を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckPrior()

        ' Backgrounds are set back to white before every check pass, so colors from an earlier
        ' attempt do not remain.
        Me.ied_File1Path.BackColor = Color.White
        Me.ied_File2Path.BackColor = Color.White
        Me.icmb_Drive.BackColor = Color.White

        ' The drive is required only while it is visible, which is only for the FD medium.
        If Me.icmb_Drive.Visible = True Then
            UIDataValidator.CheckRequire(Me.icmb_Drive)
        End If

        ' Order is required, then existence, then agreement between the two files; a failure
        ' raising InvalidDataException reaches DoMerg's handler, which shows the message and
        ' focuses the control.
        UIDataValidator.CheckRequire(Me.ied_File1Path)
        UIDataValidator.CheckRequire(Me.ied_File2Path)

        SenderDataValidator.CheckFileExists(Me.ied_File1Path)
        SenderDataValidator.CheckFileExists(Me.ied_File2Path)
        SenderDataValidator.CheckFileAgreement(Me.ied_File1Path, Me.ied_File2Path)


    End Sub

    ''' <summary>
    ''' ファイルを結合します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoMerg()

        ' The Finally block below clears the merging directory whether the merge succeeds, is
        ' declined or fails.
        Try

            '前処理を行います。
            Me.CheckPrior()

            ' マージング用ディレクトリをクリアする
            If Business.Sender.IO.SenderFileManipulator.IsExistMargeingDirectory Then
                ' Read-only flags are cleared before deleting the leftover directory from a
                ' previous run, then a fresh one is created.
                Util.IO.FileManipulator.UncheckReadOnly(Business.Sender.IO.SenderFileManipulator.GetMargeingDirectory())
                Business.Sender.IO.SenderFileManipulator.DeleteMargeingDirectory()
            End If
            Business.Sender.IO.SenderFileManipulator.CreateMargeingDirectory()

            ' Each input is copied into its own merging subdirectory; every later check and read
            ' uses these copies, never the originals.
            Business.Sender.IO.SenderFileManipulator.CopyFile(Me.ied_File1Path.Text, Business.Sender.IO.SenderFileManipulator.GetMargeingFile1Directory)
            Business.Sender.IO.SenderFileManipulator.CopyFile(Me.ied_File2Path.Text, Business.Sender.IO.SenderFileManipulator.GetMargeingFile2Directory)

            '給付情報CSVフォーマットのチェック
            SenderDataValidator.CheckBenefitSenderFile(Me.ied_File1Path, Me.GetMargeingCsvFilePath(Me.ied_File1Path, Business.Sender.IO.SenderFileManipulator.GetMargeingFile1Directory))
            ' The format check runs on the copy at the path from GetMargeingCsvFilePath, while
            ' error reporting points at the original edit box.
            SenderDataValidator.CheckBenefitSenderFile(Me.ied_File2Path, Me.GetMargeingCsvFilePath(Me.ied_File2Path, Business.Sender.IO.SenderFileManipulator.GetMargeingFile2Directory))

            Dim senderFile1 As Business.Sender.TO.SenderFile =
                    Business.Sender.IO.SenderFileReader.Read(Me.GetMargeingCsvFilePath(Me.ied_File1Path, Business.Sender.IO.SenderFileManipulator.GetMargeingFile1Directory))
            Dim senderFile2 As Business.Sender.TO.SenderFile = Business.Sender.IO.SenderFileReader.Read(Me.GetMargeingCsvFilePath(Me.ied_File2Path, Business.Sender.IO.SenderFileManipulator.GetMargeingFile2Directory))

            'ログイン事業所チェック
            SenderDataValidator.CheckLoginOfficeNo(Me.ied_File1Path, senderFile1)
            ' Each file must belong to the login office before the claim months are compared.
            SenderDataValidator.CheckLoginOfficeNo(Me.ied_File2Path, senderFile2)

            '請求年月チェック(チェックエラーの時はエラーメッセージを表示します。)
            SenderDataValidator.CheckClaimMonth(senderFile1, senderFile2)

            ' The merged file takes file 1's header, so the claim month check just above is what
            ' makes that header valid for file 2's details.
            Dim senderFile As Business.Sender.TO.SenderFile = Me.MergeSenderFiles(senderFile1, senderFile2)

            ' Stays True unless an output file with the same name already exists and the user
            ' answers No to QKC038.
            Dim result As Boolean = True

            ' AndAlso means the overwrite question is shown only when the file exists in the
            ' destination.
            If Business.Sender.IO.SenderFileManipulator.IsExistFile(senderFile.CreateClaimYear.CreationMargeClaimFileName & ".csv", Me.GetPath) = True AndAlso MessageBoxViewer.ShowDialog("QKC038") = DialogResult.No Then
                result = False
            End If

            If result = True Then

                ' 結合ファイルをCSVファイルにて生成する
                Dim creator As Business.Sender.IO.CSVFileCreator = New Business.Sender.IO.CSVFileCreator
                ' The CSV is written into the merging directory first, with medium code 7 for
                ' transmission or 4 otherwise, then moved out.
                creator.GenerateFile(senderFile.CreateClaimYear, senderFile.GetSenderFileDetails, Business.Sender.IO.SenderFileManipulator.GetMargeingDirectory, senderFile.CreateClaimYear.CreationMargeClaimFileName, Me.GetMakingMediumCode())

                Dim fileName As String = senderFile.CreateClaimYear.CreationMargeClaimFileName & ".csv"
                Dim filePaths() As String = {Business.Sender.IO.SenderFileManipulator.GetMargeingDirectory & fileName}
                ' Built from the same GetPath value used for the move, so the displayed path
                ' matches where the file lands.
                Dim destination As String = GetPath() & fileName
                Util.IO.FileManipulator.MoveFiles(filePaths, Me.GetPath(), True)

                'コントロール（送付ファイル）へディレクトリ設定
                Me.ied_ResultPath.Visible = True
                ' The result panel shows the destination, the header claim month as a Japanese
                ' month and the detail count with comma grouping.
                Me.ied_ResultPath.Text = destination
                Me.lbl_ResultServiceMonth.Text = _
                   Util.DateUtil.ToJapaneseMonth(senderFile.GetSenderFileHeaderClaimMonth)
                Me.lbl_ResultCount.Text =
                    Util.StringConverter.ToCommaEditZeroToZero(senderFile.GetSenderFileDetailCount)

                'SelectionHistoryにマージ時の設定値を保存する。
                Me.SaveMargeTargetDirectoryCondition()
                ' The directory history is saved only after a successful write, so declined or
                ' failed merges keep the previous history.
                MessageBoxViewer.ShowDialog("IKI013")

                ' Deleting the inputs is optional; if either deletion throws, EKE004 is shown and,
                ' when the first one fails, the second is not tried.
                If MessageBoxViewer.ShowDialog("QKC039") = DialogResult.Yes Then
                    Try
                        Me.DeleteFile(Me.ied_File1Path, destination)
                        Me.DeleteFile(Me.ied_File2Path, destination)
                    Catch ex As System.Exception
                        MessageBoxViewer.ShowDialog("EKE004")
                    End Try
                End If

            End If

        Catch ex As InvalidDataException

            ' InvalidDataException carries the message code, its parameters and an optional
            ' control to focus; other exception types are not caught here, but the Finally cleanup
            ' still runs.
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If Not ex.GetControl Is Nothing Then
                ex.GetControl.Focus()

            End If

        Finally
            ' マージング用ディレクトリをクリアする
            If Business.Sender.IO.SenderFileManipulator.IsExistMargeingDirectory() Then
                ' Same cleanup as before the merge, so no copies or generated files remain in the
                ' scratch directory.
                Util.IO.FileManipulator.UncheckReadOnly(Business.Sender.IO.SenderFileManipulator.GetMargeingDirectory())
                Business.Sender.IO.SenderFileManipulator.DeleteMargeingDirectory()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' ファイル選択ダイアログを表示します。
    ''' </summary>
    ''' <param name="filePath">ファイルパス文字列</param>
    Private Function ShowFileDialog(ByVal filePath As String) As String

        Dim dialogInfo As SenderDialogInfo = SenderCommonDialog.ShowFileDialig(Me, filePath)

        ' On cancel the original path is returned unchanged.
        If dialogInfo.IsResult Then
            Return dialogInfo.GetPath
        End If

        Return filePath

    End Function

    ''' <summary>
    ''' 作成媒体コードを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetMakingMediumCode() As String

        ' Transmission gives 7; FD and directory both give 4.
        Dim result As String = String.Empty

        If Me.rdo_Transmission.Checked = True Then
            result = "7"
        Else
            result = "4"
        End If

        Return result

    End Function

    ''' <summary>
    ''' 結合ファイル作成先パスを取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPath() As String

        ' For FD the drive list text is returned and used as the path prefix that the file name is
        ' joined to.
        Dim result As String

        If Me.rdo_Transmission.Checked = True _
            OrElse Me.rdo_Directory.Checked = True Then
            result = Me.ied_MakeFilePath.Text
        Else
            result = Me.icmb_Drive.Text
        End If

        Return result

    End Function

    ''' <summary>
    ''' マージング用CSVファイルパスを取得します。
    ''' </summary>
    ''' <param name="editBox">取得元EditBoxインスタンス</param>
    ''' <param name="margeingDirectoryPath">マージング用ディレクトリパス</param>
    ''' <returns>マージング用CSVファイルパス</returns>
    ''' <remarks></remarks>
    Private Function GetMargeingCsvFilePath(
                        ByVal editBox As CustomControl.CustomTextBox,
                        ByVal margeingDirectoryPath As String) As String

        ' FileInfo is used only to take the file name from the box text; that name, passed through
        ' DeleteExtension, gets .csv and is joined to the merging directory path, which matches
        ' where CopyFile placed the copy only if the input's name yields that form.
        Dim fileInfo As System.IO.FileInfo = New System.IO.FileInfo(editBox.Text)

        Return margeingDirectoryPath &
               Business.Sender.IO.SenderFileManipulator.DeleteExtension(fileInfo.Name) & ".csv"

    End Function

    ''' <summary>
    ''' 送付ファイルをマージします。
    ''' </summary>
    ''' <param name="senderFile1">送付ファイル1インスタンス</param>
    ''' <param name="senderFile2">送付ファイル2インスタンス</param>
    ''' <returns>結合済み送付ファイルインスタンス</returns>
    ''' <remarks></remarks>
    Private Function MergeSenderFiles(
                        ByVal senderFile1 As Business.Sender.TO.SenderFile,
                        ByVal senderFile2 As Business.Sender.TO.SenderFile) _
                        As Business.Sender.TO.SenderFile

        ' Details are appended in order, all of file 1 then all of file 2, with no removal of
        ' duplicates; for example 3 and 5 details give 8, and file 2's header is dropped.
        Dim senderFile As Business.Sender.TO.SenderFile =
                New Business.Sender.TO.SenderFile

        Dim senderFileDetailText As String

        senderFile.SetSenderFileHeader(senderFile1.GetSenderFileHeader)

        For Each senderFileDetailText In senderFile1.GetSenderFileDetails

            senderFile.AddSenderFileDetails(senderFileDetailText)

        Next

        For Each senderFileDetailText In senderFile2.GetSenderFileDetails

            senderFile.AddSenderFileDetails(senderFileDetailText)

        Next

        Return senderFile

    End Function

    ''' <summary>
    ''' ディレクトリの作成を行います。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateDirectory()

        ' Nothing is created when IsInstalledDenso is false or the internet sending directory
        ' already exists.
        If (Util.Info.ApplicationInfo.GetInstance.IsInstalledDenso AndAlso
            Business.Sender.IO.SenderApplicationInfo.IsDataSendOfficeDirectoryInternet = False) Then
            Business.Sender.IO.SenderApplicationInfo.CreateDataSendOfficeDirectoryInternet()
        End If

    End Sub
    ''' <summary>
    ''' SelectionHistoryにマージ時のディレクトリ設定値を保存
    ''' </summary>
    Private Sub SaveMargeTargetDirectoryCondition()
        ' Reuses targetDirectory from load and stores only each input's parent directory, so the
        ' next load shows directories rather than files.
        Dim fileSelectionHistory As SenderFileSelectionHistory = New SenderFileSelectionHistory
        Dim controller As New Controller.Sender.SenderDataController
        Dim loginOffice As Business.Ledger.MOffice.TO.Office
        loginOffice = controller.GetLoginOffice

        Dim file1 As System.IO.FileInfo = New System.IO.FileInfo(Me.ied_File1Path.Text)
        Dim file2 As System.IO.FileInfo = New System.IO.FileInfo(Me.ied_File2Path.Text)
        Me.targetDirectory.SetSenderDirectory1(file1.DirectoryName)
        Me.targetDirectory.SetSenderDirectory2(file2.DirectoryName)

        fileSelectionHistory.SaveMargeTargetDirectoryCondition(loginOffice.GetOfficeNo, Me.targetDirectory)

    End Sub

    ''' <summary>
    ''' ファイルの削除を行います。
    ''' </summary>
    ''' <param name="editBox"></param>
    ''' <remarks></remarks>
    Private Sub DeleteFile(ByVal editBox As CustomControl.CustomTextBox,
                           ByVal path As String)

        ' Both paths are upper-cased so the comparison ignores case; an input whose path equals
        ' the merged output is never deleted.
        Dim target1 As String = editBox.Text.ToUpper
        Dim target2 As String = path.ToUpper

        If target1.Equals(target2) = False Then
            ' After deletion the box shows the file's former directory, so a rerun starts from a
            ' folder rather than a missing file.
            Util.IO.FileManipulator.DeleteFile(editBox.Text)

            Dim fileInfo As System.IO.FileInfo = New System.IO.FileInfo(editBox.Text)
            editBox.Text = fileInfo.DirectoryName

        End If

    End Sub
    ''' <summary>
    ''' SelectionHistoryのマージ時のディレクトリ情報を取得します。
    ''' </summary>
    ''' <returns>マージ対象ディレクトリ情報</returns>
    Private Function LoadMargeTargetDirectoryCondition() As Business.Sender.TO.MargeTargetDirectory
        Dim fileSelectionHistory As SenderFileSelectionHistory = New SenderFileSelectionHistory
        Dim controller As New Controller.Sender.SenderDataController
        Dim loginOffice As Business.Ledger.MOffice.TO.Office

        ' History is kept per office, so the login office number is the lookup key.
        loginOffice = controller.GetLoginOffice

        Return fileSelectionHistory.LoadMargeTargetDirectoryCondition(loginOffice.GetOfficeNo)

    End Function

#Region "イベントハンドラ"
    ''' <summary>
    ''' RadioButton.CheckChanged 作成媒体(伝送).InternetDirectory変更を制御します
    ''' </summary>
    Private Sub rdo_Transmission_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
         Handles rdo_Transmission.CheckedChanged

        ' CheckedChanged fires for both the button being cleared and the one being set, so a
        ' switch runs this twice; it reads only the current checked state, so the result is the
        ' same.
        SetControlSelectedMakingMedium()

    End Sub

    ''' <summary>
    ''' RadioButton.CheckChanged 作成媒体(FD).DISK変更を制御します
    ''' </summary>
    Private Sub rdo_Fd_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles rdo_Fd.CheckedChanged

        SetControlSelectedMakingMedium()

    End Sub

    ''' <summary>
    ''' RadioButton.CheckChanged 作成媒体(指定ﾌｫﾙﾀﾞ).InternetDirectory変更を制御します
    ''' </summary>
    Private Sub rdo_Directory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
            Handles rdo_Directory.CheckedChanged

        SetControlSelectedMakingMedium()

    End Sub

#End Region

End Class
End Namespace
