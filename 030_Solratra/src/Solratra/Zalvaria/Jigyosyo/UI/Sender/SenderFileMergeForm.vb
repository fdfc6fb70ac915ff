' Merges two sender files for the logged-in office into one output file, on a Windows form. DoLoad
' fills the office fields and the drive list, restores the last-used folders and sets up the
' medium combo. DoMerg copies or extracts both inputs into a scratch merging directory, validates
' and reads them, then joins them into one SenderFile. That result is generated in the scratch
' directory and moved to the destination chosen by GetPath. The targetDirectory field is loaded at
' startup and saved after each successful merge, so DoLoad must run before
' SaveMargeTargetDirectoryCondition.
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO


Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    ''' <summary>
    ''' CSVファイル結合機能のGUIクラスです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SenderFileMergeForm


        ''' <summary>
        ''' Holds the last-used folders for this office; it is set by SetDataToFilePathEditBox and
        ''' changed and saved by SaveMargeTargetDirectoryCondition, which would fail on Nothing if
        ''' loading had not run first.
        ''' </summary>
        Private targetDirectory As MargeTargetDirectory = Nothing

        ''' <summary>
        ''' ロード時にデータのセットを行います。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub FileMerg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
            Call DoLoad()
        End Sub

        ''' <summary>
        ''' 参照ボタンクリック時にフォルダダイアログを表示します。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_SelectDirectory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SelectDirectory.Click

            ' The dialog starts from the current text, so reopening it returns to the folder
            ' picked last time.
            Dim selectfolder As FolderBrowserDialog = New FolderBrowserDialog
            selectfolder.SelectedPath = ied_MakeFilePath.Text
            selectfolder.ShowNewFolderButton = True
            selectfolder.Description = "保存先のフォルダを選択して下さい。"

            If selectfolder.ShowDialog = System.Windows.Forms.DialogResult.OK Then

                'パスの末尾が「\」ではない場合は「\」を付加する
                If selectfolder.SelectedPath.EndsWith("\") = False Then
                    ' The trailing separator is needed because GetPath's result is joined directly
                    ' to a file name in DoMerg, with no separator added there.
                    Me.ied_MakeFilePath.Text = selectfolder.SelectedPath & "\"
                Else
                    Me.ied_MakeFilePath.Text = selectfolder.SelectedPath
                End If

            End If

            ' The dialog is disposed on both OK and cancel, since disposal follows the If block.
            selectfolder.Dispose()
            selectfolder = Nothing

        End Sub

        ''' <summary>
        ''' 送付ファイル1の参照ボタンをクリックしたとき、ファイルダイアログを表示する。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_File1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_File1.Click

            ' On cancel ShowFileDialog returns the text it was given, so the box keeps its old
            ' path.
            Me.ied_File1Path.Text = ShowFileDialog(Me.ied_File1Path.Text)

        End Sub

        ''' <summary>
        ''' 送付ファイル2の参照ボタンをクリックしたとき、ファイルダイアログを表示する。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_File2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_File2.Click

            Me.ied_File2Path.Text = ShowFileDialog(Me.ied_File2Path.Text)

        End Sub

        ''' <summary>
        ''' 結合ボタン押下時にファイル結合処理を呼び出します。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Merg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Merg.Click
            Call DoMerg()
        End Sub

        ''' <summary>
        ''' キャンセルボタン押下時にフォームを終了します。
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
            Me.Close()
        End Sub

        ''' <summary>
        ''' コントロールの表示/非表示と値を初期化します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControlSelectedMakingMedium()

            '伝送（インターネット）が選択されていた場合、TextBox表示、文言変更
            If "伝送（インターネット）".Equals(icmb_Transmission.SelectedValue) Then
                ' Branches compare SelectedValue with the displayed strings, so if nothing
                ' matches, the visibility and labels stay as they were.
                ied_MakeFilePath.Visible = True
                'データ受渡しを初期化
                ied_MakeFilePath.Text = SenderApplicationInfo.GetDataSendOfficeDirectoryInternet()
                ' Only one of the path box and the drive combo is visible at a time; GetPath and
                ' CheckPrior rely on this to decide which one gives the destination.
                icmb_Drive.Visible = False

                lbl_Drive.Text = "保存先"

                btn_SelectDirectory.Visible = False

            ElseIf "伝送（ＩＳＤＮ）".Equals(icmb_Transmission.SelectedValue) Then

                ied_MakeFilePath.Visible = True
                'データ受渡しを初期化
                ied_MakeFilePath.Text = SenderApplicationInfo.GetDataSendOfficeDirectory()
                icmb_Drive.Visible = False

                lbl_Drive.Text = "保存先"

                btn_SelectDirectory.Visible = False
            ElseIf "ＦＤ".Equals(icmb_Transmission.SelectedValue) Then
                'ドライブ選択コンボの表示
                ied_MakeFilePath.Visible = False
                ' For FD the destination comes from icmb_Drive, and ied_MakeFilePath keeps its old
                ' text.
                icmb_Drive.Visible = True

                lbl_Drive.Text = "作成ドライブ"

                btn_SelectDirectory.Visible = False
            ElseIf "指定フォルダ".Equals(icmb_Transmission.SelectedValue) Then
                'TextBox表示、文言変更
                ied_MakeFilePath.Visible = True
                'データ受渡しを初期化
                ied_MakeFilePath.Text = Util.Info.ApplicationInfo.GetInstance.GetKaigoPath & "\"
                icmb_Drive.Visible = False

                lbl_Drive.Text = "保存先"

                btn_SelectDirectory.Visible = True
            End If

            ' Processes pending window messages so the visibility and label changes are redrawn at
            ' once.
            Application.DoEvents()

        End Sub

        ''' <summary>
        ''' データをセットします。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDataToControls()

            Dim senderDataController As New Controller.Sender.SenderDataController()
            Dim office As Business.Ledger.MOffice.TO.Office

            '事業所No、事業所名をセット
            office = senderDataController.GetLoginOffice()

            ' The login office is fetched again in Save and LoadMargeTargetDirectoryCondition
            ' rather than cached here.
            ied_OfficeNo.Text = office.GetOfficeNo()
            ied_OfficeName.Text = office.GetOfficeName()


            'CD-RW（ﾄﾞﾗｲﾌﾞ）コンボボックスへデータを設定する
            'コンボのデータをクリア
            icmb_Drive.Items.Clear()
            'フロッピードライブのドライブレター一覧を取得
            Dim floppyDrives As Collections.ICollection = Util.Info.DriveInfo.GetInstance.GetFloppyDrives()
            'コンボにデータを追加
            Dim strDriveLetter As String
            ' The combo is cleared first, so calling this method again does not duplicate drive
            ' letters.
            For Each strDriveLetter In floppyDrives
                icmb_Drive.Items.Add(strDriveLetter)
            Next

            If (icmb_Drive.Items.Count > 0) Then
                ' The first drive is preselected only when at least one exists; otherwise the
                ' combo stays empty and CheckPrior's required check fails when FD is used.
                icmb_Drive.SelectedIndex = 0
            End If

            '伝送がインストールされていない場合、ＦＤを選択する
            If Util.Info.ApplicationInfo.GetInstance().IsInstalledDenso = False Then
                icmb_Transmission.SelectedValue = "ＦＤ"
            End If

        End Sub

        Private Sub SetDataToFilePathEditBox()

            ' Folders saved for this office after an earlier merge; each box is overwritten only
            ' when its saved folder is not empty.
            targetDirectory = LoadMargeTargetDirectoryCondition()

            If targetDirectory.GetSenderDirectory1.Equals(String.Empty) = False Then
                Me.ied_File1Path.Text = targetDirectory.GetSenderDirectory1
            End If

            If targetDirectory.GetSenderDirectory2.Equals(String.Empty) = False Then
                Me.ied_File2Path.Text = targetDirectory.GetSenderDirectory2
            End If

        End Sub

        ''' <summary>
        ''' データロード処理を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoLoad()

            ' Controls are filled before the combo items are removed and before
            ' SetControlSelectedMakingMedium, which reads the final selection.
            Call SetDataToControls()

            Call SetDataToFilePathEditBox()

            If Util.Info.ApplicationInfo.GetInstance.IsInstalledDenso = False Then
                '伝送がインストールされていない場合、伝送の選択肢を外す
                Me.icmb_Transmission.Items.RemoveAt(1)
                Me.icmb_Transmission.Items.RemoveAt(0)
            Else
                ' Changing SelectedIndex also raises icmb_Transmission_SelectedIndexChanged, so
                ' the medium layout may be applied twice here.
                icmb_Transmission.SelectedIndex = Util.DensoUserCheck.SetCombBoxValue()
            End If

            Call SetControlSelectedMakingMedium()

            ' Creates the data-send folders only when transmission is installed; the defaults set
            ' above may name a folder that is created here, after they were assigned.
            Call CreateDirectory()


        End Sub

        ''' <summary>
        ''' 前提チェック処理を行います。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckPrior()

            'チェック
            ied_File1Path.BackColor = System.Drawing.Color.White
            ' Colours are reset to white before any check, so each run starts from the same
            ' colours.
            ied_File2Path.BackColor = System.Drawing.Color.White
            icmb_Drive.BackColor = System.Drawing.Color.White
            ' The drive is required only when the drive combo is visible, meaning the FD medium is
            ' selected.
            If icmb_Drive.Visible = True Then
                UIDataValidator.CheckRequire(icmb_Drive)
            End If
            UIDataValidator.CheckRequire(ied_File1Path)
            UIDataValidator.CheckRequire(ied_File2Path)
            ' Checks run in order: required, file exists, then agreement between the two files;
            ' the first failure stops the rest.
            SenderDataValidator.CheckFileExists(ied_File1Path)
            SenderDataValidator.CheckFileExists(ied_File2Path)

            SenderDataValidator.CheckFileAgreement(ied_File1Path, ied_File2Path)

        End Sub


        ''' <summary>
        ''' ファイルの内容をマージする。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DoMerg()

            ' Only InvalidDataException is caught below; other exceptions still pass through the
            ' Finally block, which removes the merging directory.
            Try

                CheckPrior()

                'マージ用フォルダの存在チェック
                If SenderFileManipulator.IsExistMargeingDirectory() Then

                    'マージ用フォルダを消す前に、直下の読み取り専用状態を解除
                    Util.IO.FileManipulator.UncheckReadOnly(SenderFileManipulator.GetMargeingDirectory)

                    ' Read-only flags are cleared first so an old merging directory left by an
                    ' earlier failed run can be deleted before a fresh one is made.
                    SenderFileManipulator.DeleteMargeingDirectory()
                End If

                'マージ用フォルダの新規作成
                SenderFileManipulator.CreateMargeingDirectory()

                '送付ファイル１コピー
                SenderFileManipulator.CopyFile(ied_File1Path.Text, SenderFileManipulator.GetMargeingFile1Directory())

                'アーカイブの場合、解凍してコピー
                SenderFileManipulator.ExtractArchive(ied_File1Path.Text, SenderFileManipulator.GetMargeingFile1Directory())

                '送付ファイル２コピー
                SenderFileManipulator.CopyFile(ied_File2Path.Text, SenderFileManipulator.GetMargeingFile2Directory())

                'アーカイブの場合、解凍してコピー
                SenderFileManipulator.ExtractArchive(ied_File2Path.Text, SenderFileManipulator.GetMargeingFile2Directory())

                ' Each input is first copied and, if it is an archive, extracted into its own
                ' subfolder; both checks and the reads use the csv path built from the input's
                ' file name in that subfolder.
                SenderDataValidator.CheckBenefitSenderFile(ied_File1Path, GetMargeingCsvFilePath(ied_File1Path, SenderFileManipulator.GetMargeingFile1Directory()))
                SenderDataValidator.CheckBenefitSenderFile(ied_File2Path, GetMargeingCsvFilePath(ied_File2Path, SenderFileManipulator.GetMargeingFile2Directory()))

                Dim senderFile1 As Business.Sender.TO.SenderFile = SenderFileReader.Read(GetMargeingCsvFilePath(ied_File1Path, SenderFileManipulator.GetMargeingFile1Directory()))
                Dim senderFile2 As Business.Sender.TO.SenderFile = SenderFileReader.Read(GetMargeingCsvFilePath(ied_File2Path, SenderFileManipulator.GetMargeingFile2Directory()))

                'ログインしている事業所であること
                SenderDataValidator.CheckLoginOfficeNo(ied_File1Path, senderFile1)
                ' Both files must belong to the logged-in office and share a claim month; this
                ' lets the merge take its header from the first file only.
                SenderDataValidator.CheckLoginOfficeNo(ied_File2Path, senderFile2)

                '請求年月が同一であること
                SenderDataValidator.CheckClaimMonth(senderFile1, senderFile2)

                'マージ処理
                Dim megedSenderFile As Business.Sender.TO.SenderFile = MergeSenderFiles(senderFile1, senderFile2)


                '上書きチェック

                Dim isOverWrite As Boolean = True
                ' AndAlso means the C038 dialog is shown only when a file with the output name
                ' already exists at the destination; answering No skips generation, and the
                ' Finally block still cleans up.
                If (SenderFileManipulator.IsExistFile(megedSenderFile.CreateClaimYear().CreationMargeClaimFileName() & GetExtension(), GetPath()) _
                            AndAlso (MessageBoxViewer.ShowDialog("C038") = Windows.Forms.DialogResult.No)) Then
                    isOverWrite = False
                End If

                If isOverWrite = True Then

                    '作成処理
                    Dim generator As New CSVFileCreator()
                    ' The file is generated inside the merging directory; the medium code and the
                    ' archive flag both come from the current combo selection, so the selection
                    ' must not change during the merge.
                    generator.GenerateFile(megedSenderFile.CreateClaimYear(), megedSenderFile.GetSenderFileDetails(), SenderFileManipulator.GetMargeingDirectory(), megedSenderFile.CreateClaimYear().CreationMargeClaimFileName(), GetMakingMediumCode(), CanArchive())

                    '　最後にマージファイルをコピー(削除)を行う
                    '　ファイルの移動
                    Dim fileName As String = megedSenderFile.CreateClaimYear().CreationMargeClaimFileName() & GetExtension()
                    ' The name plus GetExtension must match what the generator wrote: ".lzh" goes
                    ' with CanArchive being true, as both depend on the ISDN option alone.
                    Dim FilePathList() As String = {SenderFileManipulator.GetMargeingDirectory() & fileName}
                    ' GetPath is joined without a separator, so the destination text has to end in
                    ' one; the folder dialog and the specified-folder default make sure of this.
                    Dim path As String = GetPath() & fileName
                    Util.IO.FileManipulator.MoveFiles(FilePathList, GetPath, True)


                    '処理結果のセット
                    ied_ResultPath.Text = path
                    ' The month and the count come from the merged object, not from the output
                    ' file; for example, detail lists of 3 and 2 lines show a count of 5.
                    lbl_ResultServiceMonth.Text = Util.DateUtil.ToJapaneseMonth(megedSenderFile.GetSenderFileHeaderClaimMonth())
                    lbl_ResultCount.Text = Util.StringConverter.ToCommaEditZeroToZero(megedSenderFile.GetSenderFileDetailCount())

                    '前回結合入力項目の保存
                    SaveMargeTargetDirectoryCondition()

                    '件数を表示する
                    Call MessageBoxViewer.ShowDialog("I013")

                    ' Deleting the inputs is optional; if deleting file 1 throws, file 2 is left
                    ' untouched and E004 is shown.
                    If (MessageBoxViewer.ShowDialog("C039") = Windows.Forms.DialogResult.Yes) Then
                        '送付ファイル１の削除
                        Try
                            DeleteFile(ied_File1Path, path)

                            '送付ファイル２の削除
                            DeleteFile(ied_File2Path, path)

                        Catch ex As Exception
                            Call MessageBoxViewer.ShowDialog("E004")
                        End Try
                    End If

                End If


            Catch ex As InvalidDataException
                ' The exception carries its own message code, parameters and, where set, the
                ' control to focus, so the user lands on the failing input.
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
                If (ex.GetControl() IsNot Nothing) Then
                    ex.GetControl().Focus()
                End If
            Finally
                'マージ用フォルダの削除
                If SenderFileManipulator.IsExistMargeingDirectory() Then
                    ' Runs whether the merge succeeded, failed validation or threw, so the scratch
                    ' directory never outlives a merge attempt.
                    Util.IO.FileManipulator.UncheckReadOnly(SenderFileManipulator.GetMargeingDirectory)
                    SenderFileManipulator.DeleteMargeingDirectory()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 引数で渡されたパスをファイルダイアログにセットして返却する。
        ''' </summary>
        ''' <param name="filePath"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ShowFileDialog(ByVal filePath As String) As String
            ' The dialog result is used only when IsResult is true; otherwise the caller's path is
            ' returned unchanged.
            Dim info As SenderDialogInfo = SenderCommonDialog.ShowFileDialig(Me, filePath)
            If info.IsResult Then
                Return info.GetPath()
            End If
            Return filePath
        End Function

        ''' <summary>
        ''' 作成媒体コードを返却する。
        ''' </summary>
        ''' <remarks></remarks>
        Private Function GetMakingMediumCode() As String
            Dim makingMediumCode As String = String.Empty

            '伝送（インターネット）が選択されていた場合
            If "伝送（インターネット）".Equals(icmb_Transmission.SelectedValue) Then
                ' Internet gives "7" and ISDN gives "1"; every other selection, the specified
                ' folder as well as FD, falls to "4".
                makingMediumCode = "7"
            ElseIf "伝送（ＩＳＤＮ）".Equals(icmb_Transmission.SelectedValue) Then
                makingMediumCode = "1"
            Else
                'ＦＤが選択されていた場合、"4"を保存先情報としてセットする
                makingMediumCode = "4"
            End If

            Return makingMediumCode

        End Function

        ''' <summary>
        ''' アーカイブを作成するかどうかを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CanArchive() As Boolean

            '伝送（ＩＳＤＮ）が選択されていた場合
            If "伝送（ＩＳＤＮ）".Equals(icmb_Transmission.SelectedValue) Then
                'アーカイブ作成を許可
                Return True
            Else
                ' Only the ISDN option produces an archive; GetExtension keeps the same split so
                ' the moved file name matches.
                Return False
            End If

        End Function

        ''' <summary>
        ''' 拡張子を返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetExtension() As String
            If "伝送（ＩＳＤＮ）".Equals(icmb_Transmission.SelectedValue) Then
                Return ".lzh"
            Else
                Return ".csv"
            End If
        End Function

        ''' <summary>
        ''' パスを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetPath() As String
            ' The three folder-based options take the path box; FD, and any value matching none of
            ' them, takes the drive combo's text.
            If "伝送（ＩＳＤＮ）".Equals(icmb_Transmission.SelectedValue) _
                Or "伝送（インターネット）".Equals(icmb_Transmission.SelectedValue) _
                Or "指定フォルダ".Equals(icmb_Transmission.SelectedValue) Then

                Return ied_MakeFilePath.Text

            Else
                Return icmb_Drive.Text
            End If

        End Function

        ''' <summary>
        ''' マージ用ディレクトリの結合ファイル１のパスを返す。
        ''' </summary>
        ''' <param name="editBox"></param>
        ''' <returns></returns>
        ''' <remarks>マージ用ディレクトリの結合ファイル１のパスを返す。</remarks>
        Private Function GetMargeingCsvFilePath(ByVal editBox As GrapeCity.Win.Editors.GcTextBox, ByVal margeingDirectoryPath As String) As String

            ' Only the input's file name is used; the result is the merging directory directly
            ' followed by that name through DeleteExtension plus ".csv", so margeingDirectoryPath
            ' must end in a separator.
            Dim file As FileInfo = New FileInfo(editBox.Text)
            Return margeingDirectoryPath + SenderFileManipulator.DeleteExtension(file.Name) + ".csv"

        End Function

        ''' <summary>
        ''' 引数の給付管理票作成ファイルをマージする。
        ''' </summary>
        ''' <param name="senderFile1"></param>
        ''' <param name="senderFile2"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function MergeSenderFiles(ByVal senderFile1 As Business.Sender.TO.SenderFile, ByVal senderFile2 As Business.Sender.TO.SenderFile) As Business.Sender.TO.SenderFile

            ' The header is copied from file 1 only; the detail lines of file 1 are added first,
            ' then those of file 2, with no deduplication or reordering.
            Dim sf As New Business.Sender.TO.SenderFile

            'ヘッダ部
            sf.SetSenderFileHeader(senderFile1.GetSenderFileHeader())

            '明細1
            Dim str As String
            For Each str In senderFile1.GetSenderFileDetails()
                sf.AddSenderFileDetails(str)
            Next

            '明細2
            Dim str2 As String
            For Each str2 In senderFile2.GetSenderFileDetails()
                sf.AddSenderFileDetails(str2)
            Next

            Return sf

        End Function

        ''' <summary>
        ''' 必要なディレクトリを作成します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CreateDirectory()

            ' Without transmission installed neither folder is created, which matches DoLoad
            ' removing the transmission options.
            If Util.Info.ApplicationInfo.GetInstance.IsInstalledDenso = True Then

                If SenderApplicationInfo.IsDataSendOfficeDirectory() = False Then
                    SenderApplicationInfo.CreateDataSendOfficeDirectory()
                End If

                If SenderApplicationInfo.IsDataSendOfficeDirectoryInternet() = False Then
                    SenderApplicationInfo.CreateDataSendOfficeDirectoryInternet()
                End If

            End If

        End Sub

        ''' <summary>
        ''' 前回指定した結合ファイルのパスを保存する。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SaveMargeTargetDirectoryCondition()

            Dim history As New SenderFileSelectionHistory
            Dim senderDataController As New Controller.Sender.SenderDataController
            Dim office As Business.Ledger.MOffice.TO.Office = senderDataController.GetLoginOffice()

            Dim file1Info As New FileInfo(ied_File1Path.Text)
            Dim file2Info As New FileInfo(ied_File2Path.Text)

            ' Only the folders of the chosen files are stored, not the file names, so the boxes
            ' are later restored to directories.
            targetDirectory.SetSenderDirectory1(file1Info.DirectoryName)
            targetDirectory.SetSenderDirectory2(file2Info.DirectoryName)

            ' History is keyed by the login office number, which matches the key used by
            ' LoadMargeTargetDirectoryCondition.
            history.SaveMargeTargetDirectoryCondition(office.GetOfficeNo, targetDirectory)

        End Sub

        ''' <summary>
        ''' ファイルを削除し、テキストボックスにディレクトリを表示する。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub DeleteFile(ByVal editBox As GrapeCity.Win.Editors.GcTextBox, ByVal path As String)

            ' Both paths are upper-cased so the comparison ignores case, as Windows paths do.
            Dim file As String = editBox.Text.ToUpper
            Dim outputFile As String = path.ToUpper

            '結合ファイルが変更されていない場合、削除しない
            If file.Equals(outputFile) = False Then

                'ファイルの削除と、フォルダの出力
                Util.IO.FileManipulator.DeleteFile(editBox.Text)

                '結合処理①のtextbox にテキストBOX のパスのディレクトリのみ表示
                Dim fileInfo As System.IO.FileInfo
                fileInfo = New FileInfo(editBox.Text)
                ' After deletion the box shows just the folder, which the next browse dialog opens
                ' in.
                editBox.Text = fileInfo.DirectoryName

            End If

        End Sub

        ''' <summary>
        ''' 前回指定した結合ファイルのパスを取得する。
        ''' </summary>
        ''' <remarks></remarks>
        Private Function LoadMargeTargetDirectoryCondition() As MargeTargetDirectory

            Dim history As New SenderFileSelectionHistory
            Dim senderDataController As New Controller.Sender.SenderDataController
            Dim office As Business.Ledger.MOffice.TO.Office = senderDataController.GetLoginOffice()

            ' The returned object is kept in targetDirectory by the caller and later changed in
            ' place and saved back.
            Dim directory As MargeTargetDirectory = history.LoadMargeTargetDirectoryCondition(office.GetOfficeNo)

            Return directory
        End Function

        Private Sub icmb_Transmission_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Transmission.SelectedIndexChanged
            ' Every change of medium re-applies the layout and resets the default destination text
            ' for the path-based options, discarding any folder picked by hand.
            SetControlSelectedMakingMedium()
        End Sub
    End Class
End Namespace
