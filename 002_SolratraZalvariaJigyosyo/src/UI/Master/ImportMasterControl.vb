' Imports Japanese care-benefit master data into the database through one user control with two
' tabs. The first tab lists master CSV files found on a floppy or CD drive and imports up to three
' masters in a fixed order. The second tab imports a per-insurer units master from a CSV chosen in
' a file dialog and shows one row per insurance number. Each import runs its business call on a
' worker thread while the UI thread polls shared completion flags every 100 ms, updates progress
' from the controllers' load results, joins the thread, and then reports from the shared errors
' and stops lists. While the `loading` flag is set, the control locks the other tab and blocks the
' hosting form from closing.
Imports System.IO
Imports System.Text.RegularExpressions
Imports FarPoint.Win.Spread.Model

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace UI.Master
''' <summary>
''' The host form calls DoHandle before it closes so that an import in progress can veto the close.
''' </summary>
Public Class ImportMasterControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler
#Region " Field "
    ''' <summary>
    ''' Lower bound for the six characters after the two-letter prefix of a drive file name,
    ''' compared as strings, so "KM050101.csv" is skipped and "KM070101.csv" is listed.
    ''' </summary>
    Private Const LOADABLE_DATE As String = "060401"
    ''' <summary>
    ''' Set to True by a worker thread as its last step and polled by the UI loop in the click
    ''' handler; reset before each run by SetControlSettings or SetUnitsControlSettings.
    ''' </summary>
    Private serviceMasterComplete As Boolean = False
    Private medicalCareMasterComplete As Boolean = False
    Private enterpriseServiceMasterComplete As Boolean = False
    ''' <summary>
    ''' True from the start of an import until its result is reported; DoHandle cancels form closing
    ''' while it is set.
    ''' </summary>
    Private loading As Boolean = False
    ''' <summary>
    ''' Collects exceptions raised on the worker threads; it is replaced with a new list before each
    ''' run, so its count reflects only the latest import.
    ''' </summary>
    Private errors As IList = New ArrayList
    ''' <summary>
    ''' Holds exceptions for units imports the user chose to abort; a non-empty list makes the
    ''' result "aborted" even when errors also has entries.
    ''' </summary>
    Private stops As IList = New ArrayList
    Private observable As UIObservable = New UIObservable
    Private importController As Controller.Master.MasterImportController _
        = New Controller.Master.MasterImportController
    Private importDataController As Controller.Master.MasterImportDataController _
        = New Controller.Master.MasterImportDataController
    Private tabNomalDispMode As Boolean = True       '標準のタブ表示モード
    ''' <summary>
    ''' Kept open from the file check until the units import ends or the control returns, so the
    ''' chosen CSV stays held during that span.
    ''' </summary>
    Private fileStream As FileStream = Nothing
    Private fileDialog As OpenFileDialog = New OpenFileDialog
    ''' <summary>
    ''' Receives the insurance number, result mark and imported count of the last units import;
    ''' SetUnitsMasterInfo copies these onto the matching list row.
    ''' </summary>
    Private enterpriseServiceAft As Business.Master.TO.EnterpriseService = New Business.Master.TO.EnterpriseService
    ''' <summary>
    ''' Holds the units list read by the previous SetUnitsMasterInfo call, so the next call can show
    ''' each insurer's count from before the import.
    ''' </summary>
    Private UnitsList As IList = Nothing

    Private unitsFlg As Boolean = False
#End Region

#Region " Constructor "
    ''' <summary>
    ''' Registers the observer so that the control can tell the host to toggle its control box and
    ''' to return to the menu.
    ''' </summary>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        observable.AddObserver(observer)
    End Sub
    Public Sub New()
        InitializeComponent()
    End Sub
#End Region


    Public Shared Sub Application_ThreadException(ByVal sender As Object, _
                                       ByVal e As Threading.ThreadExceptionEventArgs)
        MessageBoxViewer.ShowErrorDialog(e.Exception)
    End Sub

    ''' <summary>
    ''' Startup order matters: the drive list must be filled before the file search button is
    ''' enabled, and SetUnitsMasterInfo(False) must run before any call with True so that UnitsList
    ''' is set.
    ''' </summary>
    Private Sub ImportMasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Disabling cross-thread checks lets the worker threads started by the import buttons
            ' write straight to labels and sheet cells.
            Control.CheckForIllegalCrossThreadCalls = False
            Call SetDefaultMode()
            Call ClearData()
            spr_UnitsMasterList.TabStop = True
            Call ClearSourceFile()
            Call ClearSourceDate()
            Call SetGuide()
            Call SetDriveInfo()
            Call SetMasterInfo()
            Call SetUnitsMasterInfo(False)
            btn_ToSourceFile2.Enabled = True
            btn_ToResult2.Enabled = False
            btn_SanSyou.Focus()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    Private Sub SetDefaultMode()
        ' Delete is enabled when either the standard masters or the enterprise service master
        ' report imported data; both calls run because Or does not short-circuit.
        If importController.IsImported() Or importController.EnterpriseIsImported Then
            tlb_btn_Delete.Enabled = True
        Else
            tlb_btn_Delete.Enabled = False
        End If
    End Sub

    Private Sub ClearData()
        lbl_Count.Text = ""
        lbl_Count2.Text = ""
    End Sub

#Region " Implements IMenuControl "
    ''' <summary>
    ''' Button positions are fixed: index 0 returns to the menu and index 2 deletes. Any other
    ''' index, such as a separator at 1, does nothing.
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, _
         ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) _
         Handles tlb_Menu.ButtonClick
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                DoReturn()
            Case 2
                Try
                    DeleteMaster()
                Catch ex As Business.BusinessException
                    MessageBoxViewer.ShowErrorDialog(ex)
                End Try

        End Select
    End Sub

    ''' <summary>
    ''' What gets deleted depends on the visible tab. Tab 0 removes the imported standard masters
    ''' and resets the drive list and file grid. Tab 1 removes only the insurer whose number is in
    ''' column 0 of the active units row. Each path asks for confirmation first.
    ''' </summary>
    Private Sub DeleteMaster()
        Select Case tab_Unit.SelectedIndex
            Case 0
                If MessageBoxViewer.ShowDialog("C047") = Windows.Forms.DialogResult.Yes Then
                    importController.RemoveMaster()
                    SetDefaultMode()
                    ClearData()
                    SetGuide()
                    icmb_Drive.Items.Clear()
                    SetDriveInfo()
                    GameiClear()
                    btn_ToResult.Enabled = False
                    prg_Count.Value = prg_Count.Minimum()
                    icmb_Drive.Focus()
                End If
            Case 1
                If MessageBoxViewer.ShowDialog("C057") = System.Windows.Forms.DialogResult.Yes Then
                    ' The active row, not the highlighted selection, decides which insurance
                    ' number is removed.
                    Dim index As Integer = spr_UnitsMasterList_Sheet1.ActiveRowIndex
                    Dim sheetModel As ISheetDataModel = spr_UnitsMasterList_Sheet1.Models.Data
                    Dim itemStringa As String = sheetModel.GetValue(index, 0).ToString
                    Dim enterpriseServiceb As Business.Master.TO.EnterpriseService = Nothing

                    Call importController.RemoveHokenNoEnterpriseService(itemStringa)
                    MessageBoxViewer.ShowDialog("I002")
                    Call SetGuide()
                    Call ClearSourceFile()
                    Call ClearSourceDate()
                    Call SetUnitsMasterInfo(False)
                    Call SetUnitsDefaultMode()
                    btn_ToSourceFile2.Enabled = True
                    btn_ToResult2.Enabled = False
                    prg_Count2.Value = prg_Count2.Minimum()
                    lbl_Count2.Text = String.Empty
                    btn_SanSyou.Focus()
                End If
        End Select

    End Sub

#End Region

    'ファイル情報クリア後に編集
    Private Sub GameiClear()
        Dim sheetModel As ISheetDataModel = spr_File_Sheet1.Models.Data
        sheetModel.RowCount = 0
        Call SetMasterInfo()
        Call ClearSpr_Database()
    End Sub

    ''' <summary>
    ''' Lists importable master files from the selected drive. It is refused when the controller
    ''' reports a prior import for this step, and stays silent on IO failures unless the path is a
    ''' CD drive. Enabling the import button only after at least one file qualifies means
    ''' ImportServiceMaster and the others always have a file grid to read.
    ''' </summary>
    Private Sub btn_ToSourceFile_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn_ToSourceFile.Click
        Dim alreadyImported As Boolean = importController.IsImportedForTry
        If alreadyImported Then
            MessageBoxViewer.ShowDialog("W072")
            Return
        End If

        Dim directoryPath As String = Me.icmb_Drive.SelectedItem.Text
        Dim filePaths As String() = Nothing
        Try
            ' GetFiles is not recursive, so only files in the drive's root folder are considered.
            filePaths = Directory.GetFiles(directoryPath)
            If filePaths.Length = 0 Then
                MessageBoxViewer.ShowDialog("W001")
                Return
            End If
        Catch ex As IOException
            ' An unreadable non-CD drive, such as an empty floppy slot, just returns without a
            ' dialog.
            If Solratra.Zalvaria.Jigyosyo.Util.Info.DriveInfo.IsCDDrive(directoryPath) Then
                LogUtil.WriteLog(ex)
                MessageBoxViewer.ShowErrorDialog(ex)
            End If
            Return
        End Try

        Dim fileDisp As Boolean = False
        Dim sheetModel As ISheetDataModel = spr_File_Sheet1.Models.Data


        '取込み元ファイル内容クリア
        sheetModel.RowCount = 0

        Dim row As Integer = 0
        For Each filePath As String In filePaths

            Dim fileName As String = New FileInfo(filePath).Name

            ' And binds tighter than OrElse, so each prefix is paired with the ".csv" test. The
            ' prefix test is case-sensitive and the extension test is not: "KM070101.CSV" passes,
            ' "km070101.csv" does not.
            If fileName.StartsWith("KM") And fileName.ToLower.EndsWith(".csv") _
                OrElse fileName.StartsWith("TM") And fileName.ToLower.EndsWith(".csv") _
                OrElse fileName.StartsWith("SM") And fileName.ToLower.EndsWith(".csv") Then
                ' Substring(2, 6) throws on names shorter than eight characters, such as "KM.csv".
                If fileName.Substring(2, 6).CompareTo(LOADABLE_DATE) >= 0 Then
                    sheetModel.RowCount += 1

                    sheetModel.SetValue(row, 0, fileName)
                    sheetModel.SetValue(row, 1, Me.GetFileContentsName(fileName))
                    sheetModel.SetValue(row, 2, Me.GetFileDate(fileName))
                    ' Row tracks the next free index; after the first match RowCount is 1, so the
                    ' next file goes to row 1.
                    row = sheetModel.RowCount

                    fileDisp = True
                End If
            End If
        Next

        If (Not fileDisp) Then
            MessageBoxViewer.ShowDialog("W001")
            Return
        End If

        btn_ToResult.Enabled = True

    End Sub

    ''' <summary>
    ''' Runs the three master imports one after another: service master, then medical care master,
    ''' then enterprise service master. Each runs on its own below-normal thread. The UI thread
    ''' pumps messages and refreshes progress every 100 ms until that worker sets its flag, then
    ''' joins it before starting the next.
    ''' </summary>
    Private Sub btn_ToResult_Click(ByVal sender As System.Object, _
                                   ByVal e As System.EventArgs) Handles btn_ToResult.Click
        Dim result As DialogResult
        result = MessageBoxViewer.ShowDialog("C001")
        If result = Windows.Forms.DialogResult.No Then
            Return
        End If

        Me.Cursor = Cursors.WaitCursor

        ' Set before the workers start so that closing the form is blocked for the whole sequence.
        loading = True
        observable.NotifyControlBox(False)
        SetControlSettings()
        Dim serviceImportThread As Threading.Thread = New Threading.Thread(AddressOf ImportServiceMaster)
        serviceImportThread.Priority = Threading.ThreadPriority.BelowNormal
        serviceImportThread.Start()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            ' Progress is read once more after the flag is seen, so the label shows the final
            ' Complete state before the loop exits.
            If serviceMasterComplete Then
                CountUpServiceMasterProgress()
                Exit Do
            End If
            CountUpServiceMasterProgress()
        Loop
        ' Join is reached only after the flag is True, and the flag is each worker's last
        ' statement, so the wait here is short.
        serviceImportThread.Join()

        Dim careImportThread As Threading.Thread = New Threading.Thread(AddressOf ImportMedicalCareMaster)
        careImportThread.Priority = Threading.ThreadPriority.BelowNormal
        careImportThread.Start()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            If medicalCareMasterComplete Then
                CountUpMedicalCareMasterProgress()
                Exit Do
            End If
            CountUpMedicalCareMasterProgress()
        Loop
        careImportThread.Join()

        Dim enterpriseImportThread As Threading.Thread = New Threading.Thread(AddressOf ImportEnterpriseServiceMaster)
        enterpriseImportThread.Priority = Threading.ThreadPriority.BelowNormal
        enterpriseImportThread.Start()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            If enterpriseServiceMasterComplete Then
                CountUpEnterpriseServiceMasterProgress()
                Exit Do
            End If
            CountUpEnterpriseServiceMasterProgress()
        Loop
        enterpriseImportThread.Join()
        ' Errors from all three workers accumulate in one list, so one failed master yields the
        ' warning even if the others succeeded. Each collected exception is logged before the
        ' warning.
        If errors.Count = 0 Then
            Try
                Me.lbl_Count.Text = "介護給付費単位数表標準マスタ取込み完了"
                Call MessageBoxViewer.ShowDialog("I001")
            Catch ex As Exception
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        Else
            Dim error1 As Exception
            For Each error1 In errors
                LogUtil.WriteLog(error1)
            Next
            Call MessageBoxViewer.ShowDialog("W002")
        End If

        SetControlEnabled(True)
        SetDefaultMode()
        ' The import button is left disabled, so another import needs a new file search.
        btn_ToResult.Enabled = False
        loading = False
        observable.NotifyControlBox(True)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Shows the help page that matches the selected tab. Turning off drop targeting stops a
    ''' dragged file from navigating the browser away.
    ''' </summary>
    Private Sub SetGuide()
        Select Case tab_Unit.SelectedIndex
            Case 0
                WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Master/ImportMaster.html")
            Case 1
                WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Master/ImportMasterHoken.html")
        End Select
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' Items are appended, so callers that refill the list clear it first, as DeleteMaster does.
    ''' With no drive found, the search button stays disabled.
    ''' </summary>
    Private Sub SetDriveInfo()
        Dim collection As ICollection = Solratra.Zalvaria.Jigyosyo.Util.Info.DriveInfo.GetInstance.GetFloppyCDDrives()
        Dim File As String
        For Each File In collection
            icmb_Drive.Items.Add(File)
        Next

        If icmb_Drive.Items.Count > 0 Then
            icmb_Drive.Enabled = True
            icmb_Drive.SelectedIndex = 0
            btn_ToSourceFile.Enabled = True
        Else
            btn_ToSourceFile.Enabled = False
        End If
    End Sub

    Private Sub ClearSourceFile()
        ied_IncludeFile.Text = String.Empty
        btn_SanSyou.Enabled = True
    End Sub

    Private Sub ClearSourceDate()
        ied_No.Text = String.Empty
        ied_Meisyo.Text = String.Empty
        ied_Count.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Builds one grid row per insurance number from the units master list. Entries with the same
    ''' number must arrive next to each other: a row is written when the number changes, so the list
    ''' A, A, B yields two rows. The last group is written after the loop. With unitsFlg True, the
    ''' row matching enterpriseServiceAft takes its result mark and count. The "before" column is
    ''' taken from the matching entry of UnitsList, or 0 when none matches.
    ''' </summary>
    Private Sub SetUnitsMasterInfo(ByVal unitsFlg As Boolean)
        Dim sheetModel As ISheetDataModel = spr_UnitsMasterList_Sheet1.Models.Data
        Dim imedList As IList = importDataController.GetUnitsMasterList()
        If Not imedList Is Nothing Then
            ' Sized for the worst case of one row per entry and trimmed to the real group count
            ' after the loop.
            sheetModel.RowCount = imedList.Count

            Dim hokenNo As String = String.Empty
            Dim hokenName As String = String.Empty
            Dim trkmNumBef As Integer = 0
            Dim trkmYmd As String = String.Empty
            Dim trkmFlg As String = String.Empty
            Dim trkmNumAft As String = String.Empty
            Dim fileDisp As Integer = 0

            Dim imed As Business.Master.TO.EnterpriseService
            For Each imed In imedList

                ' A new group starts here. The previous group's values are flushed to row fileDisp
                ' - 1 before the counters are loaded for the new number. The empty starting
                ' hokenNo skips the flush on the first entry.
                If Not (hokenNo.Equals(imed.GetInsuranceNo)) Then

                    If Not hokenNo.Equals(String.Empty) Then
                        sheetModel.SetValue(fileDisp - 1, 0, hokenNo)
                        sheetModel.SetValue(fileDisp - 1, 1, hokenName)
                        sheetModel.SetValue(fileDisp - 1, 2, StringConverter.ToCommaEditZeroToZero(trkmNumBef))
                        sheetModel.SetValue(fileDisp - 1, 3, trkmYmd)
                        sheetModel.SetValue(fileDisp - 1, 4, trkmFlg)
                        If trkmNumAft.Equals("") Then
                            sheetModel.SetValue(fileDisp - 1, 5, trkmNumAft)
                        Else
                            sheetModel.SetValue(fileDisp - 1, 5, StringConverter.ToCommaEditZeroToZero(CInt(trkmNumAft)))

                        End If
                    End If
                    fileDisp = fileDisp + 1
                    hokenNo = imed.GetInsuranceNo
                    hokenName = importDataController.GetInsuranceName(hokenNo)
                    trkmYmd = DateUtil.ToJapaneseDate(imed.GetTrkmYmd)
                    trkmNumBef = imed.GetTrkmNumBef

                    ' Only the insurer just imported gets the new mark and count. Other rows keep
                    ' what the controller returned for them.
                    If unitsFlg AndAlso hokenNo.Equals(enterpriseServiceAft.GetInsuranceNo) Then
                        Call imed.SetTrkmFlg(enterpriseServiceAft.GetTrkmFlg)
                        Call imed.SetTrkmNumAft(enterpriseServiceAft.GetTrkmNumAft)
                    End If
                    trkmFlg = imed.GetTrkmFlg
                    trkmNumAft = imed.GetTrkmNumAft
                End If
                ' This runs for every entry, not only group starts. Each time it overwrites
                ' trkmNumBef with the previous list's count for the same number, or with 0 when
                ' the previous list is empty or has no match.
                If unitsFlg Then
                    If UnitsList.Count > 0 Then
                        Dim units As Business.Master.TO.EnterpriseService

                        For Each units In UnitsList
                            If imed.GetInsuranceNo.Equals(units.GetInsuranceNo) Then
                                trkmNumBef = units.GetTrkmNumBef
                                Exit For
                            End If
                            trkmNumBef = 0

                        Next
                    Else
                        trkmNumBef = 0
                    End If
                End If
            Next
            ' Saved so the next call with unitsFlg True can read the counts from before that
            ' import.
            UnitsList = imedList
            sheetModel.RowCount = fileDisp
            If fileDisp > 0 Then
                sheetModel.SetValue(fileDisp - 1, 0, hokenNo)
                sheetModel.SetValue(fileDisp - 1, 1, hokenName)
                sheetModel.SetValue(fileDisp - 1, 2, StringConverter.ToCommaEditZeroToZero(trkmNumBef))
                sheetModel.SetValue(fileDisp - 1, 3, trkmYmd)
                sheetModel.SetValue(fileDisp - 1, 4, trkmFlg)
                ' An empty count means the insurer has no post-import count, as after a failed
                ' import, and it is shown blank instead of going through CInt.
                If trkmNumAft.Equals("") Then
                    sheetModel.SetValue(fileDisp - 1, 5, trkmNumAft)
                Else
                    sheetModel.SetValue(fileDisp - 1, 5, StringConverter.ToCommaEditZeroToZero(CInt(trkmNumAft)))
                End If
            End If
            spr_UnitsMasterList_Sheet1.ClearSelection()
        Else
            sheetModel.RowCount = 0
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the seven fixed rows of the database grid with the current imported date in column
    ''' 1 and count in column 2. The two rows without an import date show "－". ImportServiceMaster
    ''' and the others later copy column 2 into column 5 when their file is absent.
    ''' </summary>
    Private Sub SetMasterInfo()
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data

        sheetModel.RowCount = 7

        Try
            Dim newFormat As String = "#,##0"
            sheetModel.SetValue(0, 0, "介護サービスマスタ")
            Dim ImportedDateOfCareService As String = DateUtil.ToJapaneseDate(importDataController.GetImportedDateOfCareService)
            If ImportedDateOfCareService.Equals(String.Empty) Then
                sheetModel.SetValue(0, 1, "－")
            Else
                sheetModel.SetValue(0, 1, ImportedDateOfCareService)
            End If
            sheetModel.SetValue(0, 2, Format(importDataController.GetCountOfCareService, newFormat))
            sheetModel.SetValue(1, 0, "地域密着型(取込)")
            ' Row 1 shows the same import date as row 0, because both rows are filled from the
            ' service master file.
            Dim ImportedDateOfCareService2 As String = DateUtil.ToJapaneseDate(importDataController.GetImportedDateOfCareService)
            If ImportedDateOfCareService2.Equals(String.Empty) Then
                sheetModel.SetValue(1, 1, "－")
            Else
                sheetModel.SetValue(1, 1, ImportedDateOfCareService2)
            End If

            sheetModel.SetValue(1, 2, Format(importDataController.GetCountOfCommunityService(False), newFormat))
            sheetModel.SetValue(2, 0, "地域密着型(手入力)")
            sheetModel.SetValue(2, 1, "－")
            sheetModel.SetValue(2, 2, Format(importDataController.GetCountOfCommunityService(True), newFormat))
            sheetModel.SetValue(3, 0, "市町村特別給付")
            sheetModel.SetValue(3, 1, "－")
            sheetModel.SetValue(3, 2, Format(importDataController.GetCountOfMunicipalityBenefit, newFormat))
            sheetModel.SetValue(4, 0, "介護特定診療マスタ")
            Dim ImportedDateOfMedicalCare As String = DateUtil.ToJapaneseDate(importDataController.GetImportedDateOfMedicalCare)
            If ImportedDateOfMedicalCare.Equals(String.Empty) Then
                sheetModel.SetValue(4, 1, "－")
            Else
                sheetModel.SetValue(4, 1, ImportedDateOfMedicalCare)
            End If
            sheetModel.SetValue(4, 2, Format(importDataController.GetCountOfMedicalCare, newFormat))
            sheetModel.SetValue(5, 0, "総合事業（みなし）")
            sheetModel.SetValue(5, 1, "－")
            sheetModel.SetValue(5, 2, Format(importDataController.GetCountOfA1EnterpriseServices, newFormat))
            sheetModel.SetValue(6, 0, "総合事業（独自）")
            sheetModel.SetValue(6, 1, "－")
            sheetModel.SetValue(6, 2, Format(importDataController.GetCountOfAFEnterpriseServices, newFormat))
        Catch ex As Exception
            sheetModel.SetValue(0, 0, String.Empty)
            sheetModel.SetValue(1, 0, String.Empty)
            sheetModel.SetValue(2, 0, String.Empty)
            sheetModel.SetValue(3, 0, String.Empty)
            sheetModel.SetValue(4, 0, String.Empty)
            sheetModel.SetValue(5, 0, String.Empty)
            sheetModel.SetValue(6, 0, String.Empty)
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' The menu is notified before the control disposes itself, and the held CSV stream is released
    ''' first.
    ''' </summary>
    Private Sub DoReturn()
        observable.NotifyMenu()
        If Not (fileStream Is Nothing) Then
            fileStream.Close()
        End If
        Me.Dispose()
    End Sub

    Private Sub CountUpServiceMasterProgress()
        Dim result As ServiceLoadResult = importDataController.GetServiceMasterLoadResult
        CountUpProgress(result, "介護サービスマスタ")
    End Sub

    Private Sub CountUpMedicalCareMasterProgress()
        Dim result As ServiceLoadResult = importDataController.GetMedicalCareMasterLoadResult
        CountUpProgress(result, "介護特定診療マスタ")
    End Sub

    Private Sub CountUpEnterpriseServiceMasterProgress()
        Dim result As ServiceLoadResult = importDataController.GetEnterpriseServiceMasterLoadResult
        CountUpProgress(result, "総合事業サービスマスタ")
    End Sub


    ''' <summary>
    ''' Maps a loader state to the progress bar and label. The percentage is imported divided by
    ''' loaded times 100, rounded by CInt: 250 of 1000 gives 25, and 1 of 3 gives 33. States other
    ''' than the four listed leave both unchanged.
    ''' </summary>
    Private Sub CountUpProgress(ByVal result As ServiceLoadResult, ByVal fileName As String)

        Select Case (result.GetLoadState())
            Case (ServiceLoadState.ReadStart)
                prg_Count.Value = 0
                Me.lbl_Count.Text = fileName & "読み込み中..."
            Case (ServiceLoadState.ReadComp)
                Dim percentage1 As Integer = (CInt(result.GetImportedCount / result.GetLoadedCount() * 100))
                prg_Count.Value = percentage1

                Me.lbl_Count.Text = fileName & "取込み中...  " & result.GetImportedCount & "/" & result.GetLoadedCount & " 件完了"
            Case (ServiceLoadState.Complete)
                Dim percentage2 As Integer = (CInt(result.GetImportedCount / result.GetLoadedCount() * 100))
                prg_Count.Value = percentage2

                Me.lbl_Count.Text = fileName & "取込み完了  " & result.GetImportedCount & "/" & result.GetLoadedCount & " 件完了"
            Case (ServiceLoadState.Error)
                Me.lbl_Count.Text = fileName & "取込み時にエラー発生"
        End Select

    End Sub

    ''' <summary>
    ''' Resets the flags and result lists and clears the result columns, then disables the inputs.
    ''' Update repaints at once, because the UI thread goes straight into the polling loop.
    ''' </summary>
    Private Sub SetControlSettings()
        serviceMasterComplete = False
        medicalCareMasterComplete = False
        enterpriseServiceMasterComplete = False
        errors = New ArrayList
        stops = New ArrayList
        prg_Count.Value = prg_Count.Minimum()

        ClearSpr_Database()

        SetControlEnabled(False)

        Me.Update()
    End Sub

    ''' <summary>
    ''' Toggles the standard-tab controls, every toolbar button, and the units tab, so the other tab
    ''' cannot be used during an import.
    ''' </summary>
    Private Sub SetControlEnabled(ByVal bool As Boolean)

        icmb_Drive.Enabled = bool
        btn_ToSourceFile.Enabled = bool
        btn_ToResult.Enabled = bool
        Dim button As ToolBarButton
        For Each button In tlb_Menu.Buttons
            button.Enabled = bool
        Next

        SetHknTabEnable(bool)
    End Sub

    ''' <summary>
    ''' First worker step. The service master file also fills the community-service (import) row, so
    ''' rows 0 and 1 are marked together. Rows 2 and 3 always get "no target file" with the count
    ''' carried over, since no file in this sequence updates them.
    ''' </summary>
    Private Sub ImportServiceMaster()
        Me.lbl_Count.Text = "介護サービスマスタ取込み準備中..."

        Dim drive As String = GetSelectedDrive()
        Dim serviceMasterFileName As String = GetServiceMasterFileName()
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        ' When no KM file was listed, the file name is empty and the test checks the drive path
        ' alone. File.Exists returns False for a directory, so the "no file" branch runs.
        If File.Exists(drive & serviceMasterFileName) Then
            ImportServiceMaster(drive, serviceMasterFileName)
        Else
            sheetModel.SetValue(0, 3, "－")
            sheetModel.SetValue(0, 4, "対象ファイル無し")
            sheetModel.SetValue(0, 5, sheetModel.GetValue(0, 2))
            sheetModel.SetValue(1, 3, "－")
            sheetModel.SetValue(1, 4, "対象ファイル無し")
            sheetModel.SetValue(1, 5, sheetModel.GetValue(1, 2))

        End If
        sheetModel.SetValue(2, 3, "－")
        sheetModel.SetValue(2, 4, "対象ファイル無し")
        sheetModel.SetValue(2, 5, sheetModel.GetValue(2, 2))
        sheetModel.SetValue(3, 3, "－")
        sheetModel.SetValue(3, 4, "対象ファイル無し")
        sheetModel.SetValue(3, 5, sheetModel.GetValue(3, 2))
        ' Must stay the last statement: the UI loop treats this flag as the signal that the grid
        ' cells are final.
        serviceMasterComplete = True
    End Sub

    ''' <summary>
    ''' Second worker step: imports the medical care master into row 4, or marks it "no file" and
    ''' carries the current count into column 5.
    ''' </summary>
    Private Sub ImportMedicalCareMaster()
        Me.lbl_Count.Text = "介護特定診療マスタ取込み準備中..."

        Dim drive As String = GetSelectedDrive()
        Dim medicalCareMasterFileName As String = GetMedicalCareMasterFileName()
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        If File.Exists(drive & medicalCareMasterFileName) Then
            ImportMedicalCareMaster(drive, medicalCareMasterFileName)
        Else
            sheetModel.SetValue(4, 3, "－")
            sheetModel.SetValue(4, 4, "対象ファイル無し")
            sheetModel.SetValue(4, 5, sheetModel.GetValue(4, 2))
        End If
        medicalCareMasterComplete = True
    End Sub

    ''' <summary>
    ''' Third worker step: one enterprise service file fills both rows 5 and 6, which are marked
    ''' together.
    ''' </summary>
    Private Sub ImportEnterpriseServiceMaster()
        Me.lbl_Count.Text = "総合事業サービスマスタ取込み準備中..."

        Dim drive As String = GetSelectedDrive()
        Dim enterpriseServiceMasterFileName As String = GetEnterpriseServiceMasterFileName()
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        If File.Exists(drive & enterpriseServiceMasterFileName) Then
            ImportEnterpriseServiceMaster(drive, enterpriseServiceMasterFileName)
        Else
            sheetModel.SetValue(5, 3, "－")
            sheetModel.SetValue(5, 4, "対象ファイル無し")
            sheetModel.SetValue(5, 5, sheetModel.GetValue(5, 2))
            sheetModel.SetValue(6, 3, "－")
            sheetModel.SetValue(6, 4, "対象ファイル無し")
            sheetModel.SetValue(6, 5, sheetModel.GetValue(6, 2))
        End If
        enterpriseServiceMasterComplete = True
    End Sub


    ''' <summary>
    ''' Runs the service master import, then fills rows 0 and 1 with a success mark, the date taken
    ''' from the file name, and the new counts. On failure both rows get "×" and the exception is
    ''' queued for the summary. Only non-business exceptions are logged here, though all are logged
    ''' again in the summary.
    ''' </summary>
    Private Sub ImportServiceMaster(ByVal drive As String, _
                                     ByVal serviceMasterFileName As String)
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        Try
            importController.ImportServiceMaster(drive & serviceMasterFileName)
            Dim count As Integer = importDataController.GetCountOfCareService
            sheetModel.SetValue(0, 3, "○")
            sheetModel.SetValue(0, 4, Me.GetFileDate(serviceMasterFileName))
            sheetModel.SetValue(0, 5, Format(count, "#,##0"))
            Dim A1count As Integer = importDataController.GetCountOfCommunityService(False)
            sheetModel.SetValue(1, 3, "○")
            sheetModel.SetValue(1, 4, Me.GetFileDate(serviceMasterFileName))
            sheetModel.SetValue(1, 5, Format(A1count, "#,##0"))
        Catch ex As BusinessException
            sheetModel.SetValue(0, 3, "×")
            sheetModel.SetValue(1, 3, "×")
            Me.errors.Add(ex)
        Catch ex As Exception
            LogUtil.WriteLog(ex)
            sheetModel.SetValue(0, 3, "×")
            sheetModel.SetValue(1, 3, "×")
            Me.errors.Add(ex)
        End Try

    End Sub
    Private Sub ImportMedicalCareMaster(ByVal drive As String, _
                                         ByVal medicalCareMasterFileName As String)

        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        Try
            importController.ImportMedicalCareMaster(drive & medicalCareMasterFileName)
            ' Counts are read through a new data controller instance rather than the field.
            Dim masterImportDataControllerTemp As Controller.Master.MasterImportDataController _
                    = New Controller.Master.MasterImportDataController
            Dim MedicalCareCount As Integer = masterImportDataControllerTemp.GetCountOfMedicalCare
            sheetModel.SetValue(4, 3, "○")
            sheetModel.SetValue(4, 4, Me.GetFileDate(medicalCareMasterFileName))
            sheetModel.SetValue(4, 5, Format(MedicalCareCount, "#,##0"))
        Catch ex As BusinessException
            sheetModel.SetValue(4, 3, "×")
            Me.errors.Add(ex)
        Catch ex As Exception
            LogUtil.WriteLog(ex)
            sheetModel.SetValue(4, 3, "×")
            Me.errors.Add(ex)
        End Try
    End Sub

    Private Sub ImportEnterpriseServiceMaster(ByVal drive As String, _
                                         ByVal enterpriseServiceMasterFileName As String)

        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data
        Try
            importController.ImportEnterpriseServiceMaster(drive & enterpriseServiceMasterFileName)
            Dim masterImportDataControllerTemp As Controller.Master.MasterImportDataController _
                    = New Controller.Master.MasterImportDataController

            Dim A1EnterpriseCount As Integer = masterImportDataControllerTemp.GetCountOfA1EnterpriseServices
            sheetModel.SetValue(5, 3, "○")
            sheetModel.SetValue(5, 4, Me.GetFileDate(enterpriseServiceMasterFileName))
            sheetModel.SetValue(5, 5, Format(A1EnterpriseCount, "#,##0"))

            Dim AFEnterpriseCount As Integer = masterImportDataControllerTemp.GetCountOfAFEnterpriseServices
            sheetModel.SetValue(6, 3, "○")
            sheetModel.SetValue(6, 4, Me.GetFileDate(enterpriseServiceMasterFileName))
            sheetModel.SetValue(6, 5, Format(AFEnterpriseCount, "#,##0"))

        Catch ex As BusinessException
            sheetModel.SetValue(5, 3, "×")
            sheetModel.SetValue(6, 3, "×")
            Me.errors.Add(ex)
        Catch ex As Exception
            LogUtil.WriteLog(ex)
            sheetModel.SetValue(5, 3, "×")
            sheetModel.SetValue(6, 3, "×")
            Me.errors.Add(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears only the result columns 3 to 5 and keeps names, dates and previous counts.
    ''' </summary>
    Private Sub ClearSpr_Database()
        Dim sheetModel As ISheetDataModel = spr_Database_Sheet1.Models.Data

        Dim i As Integer
        For i = 0 To sheetModel.RowCount - 1
            sheetModel.SetValue(i, 3, String.Empty)
            sheetModel.SetValue(i, 4, String.Empty)
            sheetModel.SetValue(i, 5, String.Empty)
        Next
    End Sub

    ''' <summary>
    ''' Label for the file grid's contents column, chosen by the same prefixes that
    ''' btn_ToSourceFile_Click filters on.
    ''' </summary>
    Private Function GetFileContentsName(ByVal fileName As String) As String
        If fileName.StartsWith("KM") Then Return "介護サービスマスタ"
        If fileName.StartsWith("TM") Then Return "介護特定診療マスタ"
        If fileName.StartsWith("SM") Then Return "総合事業標準マスタ"
        Return ""
    End Function

    ''' <summary>
    ''' Takes characters 2 to 7 and prefixes "20" before conversion, so "KM070101.csv" passes
    ''' "20070101" to DateUtil.ToJapaneseDate.
    ''' </summary>
    Private Function GetFileDate(ByVal fileName As String) As String
        Dim substring As String = fileName.Substring(2, 6)
        Return DateUtil.ToJapaneseDate("20" & substring)
    End Function

    Private Function GetSelectedDrive() As String
        Return icmb_Drive.SelectedItem.Text
    End Function

    ''' <summary>
    ''' Returns the first listed file starting with "KM", in Directory.GetFiles order, or an empty
    ''' string when none is listed. The TM and SM variants below work the same way.
    ''' </summary>
    Private Function GetServiceMasterFileName() As String
        Dim sheetModel As ISheetDataModel = spr_File_Sheet1.Models.Data
        Dim i As Integer
        For i = 0 To sheetModel.RowCount - 1
            Dim fileName As String = sheetModel.GetValue(i, 0).ToString
            If fileName.StartsWith("KM") Then
                Return fileName
            End If
        Next
        Return String.Empty
    End Function

    Private Function GetMedicalCareMasterFileName() As String
        Dim sheetModel As ISheetDataModel = spr_File_Sheet1.Models.Data
        Dim i As Integer
        For i = 0 To sheetModel.RowCount - 1
            Dim fileName As String = sheetModel.GetValue(i, 0).ToString
            If fileName.StartsWith("TM") Then
                Return fileName
            End If
        Next
        Return String.Empty
    End Function

    Private Function GetEnterpriseServiceMasterFileName() As String
        Dim sheetModel As ISheetDataModel = spr_File_Sheet1.Models.Data
        Dim i As Integer
        For i = 0 To sheetModel.RowCount - 1
            Dim fileName As String = sheetModel.GetValue(i, 0).ToString
            If fileName.StartsWith("SM") Then
                Return fileName
            End If
        Next
        Return String.Empty
    End Function

#Region " Implements IMenuClosingHandler "
    ''' <summary>
    ''' While an import runs, closing is always cancelled. The warning is skipped when the close
    ''' came from Application.Exit, where no dialog should appear.
    ''' </summary>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        If loading Then
            If e.CloseReason <> CloseReason.ApplicationExitCall Then
                MessageBoxViewer.ShowDialog("W003")
            End If
            e.Cancel = True
        End If
    End Sub
#End Region


    ''' <summary>
    ''' Each tab has its own rule for the delete button, and the help page follows the tab.
    ''' </summary>
    Private Sub tab_Unit_SelectedIndexChanged(ByVal sender As Object, _
                                              ByVal e As System.EventArgs) _
                                              Handles tab_Unit.SelectedIndexChanged
        If tab_Unit.SelectedIndex = 0 Then
            Call SetDefaultMode()
        Else
            Call SetUnitsDefaultMode()
        End If
        Call SetGuide()
    End Sub

    Private Sub tab_Unit_Selecting(ByVal sender As Object, _
                                   ByVal e As GrapeCity.Win.Containers.TabControlCancelEventArgs) _
                                   Handles tab_Unit.Selecting
        ' When the display mode flag is False, selecting the standard tab is refused and any other
        ' tab is allowed.
        If Not tabNomalDispMode AndAlso e.TabPageIndex = 0 Then
            e.Cancel = True
        Else
            e.Cancel = False
        End If

    End Sub


#Region " StartProcessing "
    ''' <summary>
    ''' Picking a file re-enables the check button and clears the previous check's number, name and
    ''' count. The import button stays off until the new file is checked.
    ''' </summary>
    Private Sub btn_SelectDrectory_Click(ByVal sender As System.Object, _
                                         ByVal e As System.EventArgs) _
                                         Handles btn_SanSyou.Click
        fileDialog.InitialDirectory = "::{20D04FE0-3AEA-1069-A2D8-08002B30309D}"
        fileDialog.Filter = "csv files (*.csv)|*.csv"
        fileDialog.FilterIndex = 1
        fileDialog.RestoreDirectory = False
        If fileDialog.ShowDialog() = DialogResult.OK Then
            Dim fileName As String = fileDialog.FileName
            ied_IncludeFile.Text = fileName
            btn_ToSourceFile2.Enabled = True
            Call ClearSourceDate()
            btn_ToResult2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Validates the chosen units CSV before import. The name must be non-empty, the file must
    ''' exist and open, and the controller must return exactly two values: an insurance number of
    ''' six digits and a record count. Each failure throws InvalidDataException with a message code
    ''' that the first catch shows. Business errors are logged and shown as one fixed warning. Any
    ''' other exception closes the stream and is passed up.
    ''' </summary>
    Private Sub btn_ToSourceFile2_Click(ByVal sender As System.Object, _
                                            ByVal e As System.EventArgs) _
                                            Handles btn_ToSourceFile2.Click
        Try
            Dim includeFileName As String = ied_IncludeFile.Text
            If String.Empty.Equals(includeFileName) Then
                Throw New InvalidDataException("N001")
            End If

            If Not File.Exists(includeFileName) Then
                Throw New InvalidDataException("W001")
            End If

            Dim nomInsuranceName As String


            Try
                If Not (fileStream Is Nothing) Then
                    fileStream.Close()
                End If
                ' The stream is kept in the field, which keeps the file open until the import ends
                ' or the control returns; any stream from an earlier check is closed first.
                fileStream = File.OpenRead(includeFileName)
            Catch ex As Exception
                Throw New InvalidDataException("W043")
            End Try

            Dim hokenList As IList = importController.GetImportHokenNo(includeFileName)

            If hokenList Is Nothing Then
                Throw New InvalidDataException("W069")
            End If
            Dim hokenNo As String = String.Empty
            Dim nomCount As String = String.Empty
            ' With any count other than two, hokenNo stays empty and fails the pattern below, so a
            ' malformed result ends as "N166".
            If hokenList.Count = 2 Then
                hokenNo = hokenList(0).ToString()
                nomCount = hokenList(1).ToString()
            End If
            Dim pattern As String = "^\d{6}$"

            ' Exactly six digits: "131011" passes, while "13101" and "13101A" fail.
            If Not Regex.IsMatch(hokenNo, pattern) Then
                Throw New InvalidDataException("N166")
            End If

            nomInsuranceName = importDataController.GetInsuranceName(hokenNo)
            ied_No.Text = hokenNo
            ied_Meisyo.Text = nomInsuranceName
            ' Integer.Parse throws FormatException for a non-numeric count. That lands in the
            ' general catch, which closes the stream and passes it up.
            ied_Count.Text = StringConverter.ToCommaEditZeroToZero(Integer.Parse(nomCount))

            btn_ToResult2.Enabled = True
            prg_Count2.Value = prg_Count2.Minimum()
            lbl_Count2.Text = String.Empty

        Catch ex As InvalidDataException
            If Not (fileStream Is Nothing) Then
                fileStream.Close()
            End If
            Call ClearSourceDate()
            btn_ToResult2.Enabled = False
            MessageBoxViewer.ShowDialog(ex.GetCode)
        Catch ex As BusinessException
            If Not (fileStream Is Nothing) Then
                fileStream.Close()
            End If
            LogUtil.WriteLog(ex)
            Call ClearSourceDate()
            btn_ToResult2.Enabled = False
            MessageBoxViewer.ShowDialog("W043")
        Catch ex As Exception
            If Not (fileStream Is Nothing) Then
                fileStream.Close()
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' True when the grid is empty or no row's number matches the checked number. This picks which
    ''' confirmation the import shows: a first load or a replacement of an existing insurer.
    ''' </summary>
    Private Function isNewLoad() As Boolean
        Dim sheetModel As ISheetDataModel = spr_UnitsMasterList_Sheet1.Models.Data
        If Me.spr_UnitsMasterList_Sheet1.RowCount = 0 Then
            Return True
        End If
        Dim dataHokenNo As String = String.Empty
        Dim hokenNo As String = ied_No.Text
        Dim i As Integer
        For i = 0 To spr_UnitsMasterList_Sheet1.RowCount - 1
            dataHokenNo = spr_UnitsMasterList_Sheet1.Cells.Get(i, 0).Text
            If hokenNo.Equals(dataHokenNo) Then
                Return False
            End If
        Next
        Return True
    End Function

    ''' <summary>
    ''' Worker entry for the units import. It reads the path from the text box and sets the
    ''' completion flag even when the file has vanished, so the polling loop always ends.
    ''' </summary>
    Private Sub ImportUnitsServiceMaster()
        Dim serviceMasterFileName As String = ied_IncludeFile.Text

        If File.Exists(serviceMasterFileName) Then
            ImportUnitsServiceMaster(serviceMasterFileName)
        End If
        serviceMasterComplete = True
    End Sub

    ''' <summary>
    ''' Records the outcome in enterpriseServiceAft: "○" with the imported count on success, and "×"
    ''' with an empty count on failure. For a payment-data exception it asks the user. Cancel calls
    ''' ChangeShikyuFlag and records an abort in stops; any other answer retries the import once,
    ''' and a second failure counts as an error.
    ''' </summary>
    Private Sub ImportUnitsServiceMaster(ByVal serviceMasterFileName As String)
        Dim hokenNo As String = Me.ied_No.Text
        Try
            importController.ImportUnitsServiceMaster(serviceMasterFileName, hokenNo)
            Dim masterImportDataControllerTemp As Controller.Master.MasterImportDataController _
                    = New Controller.Master.MasterImportDataController
            Dim count As Integer = masterImportDataControllerTemp.GetCountOfEnterpriseServices(hokenNo)
            Call enterpriseServiceAft.SetInsuranceNo(hokenNo)
            Call enterpriseServiceAft.SetTrkmFlg("○")
            Call enterpriseServiceAft.SetTrkmNumAft(count)
        Catch ex As BusinessException
            Call enterpriseServiceAft.SetInsuranceNo(hokenNo)
            Call enterpriseServiceAft.SetTrkmFlg("×")
            Call enterpriseServiceAft.SetTrkmNumAft("")
            Me.errors.Add(ex)
        Catch ex As InvalidShikyuDataException
            ' The dialog opens from the worker thread, and the UI polling loop keeps running while
            ' it is shown.
            If MessageBoxViewer.ShowDialog(ex.Message) = Windows.Forms.DialogResult.Cancel Then
                Call importController.ChangeShikyuFlag()
                Call stops.Add(ex)
            Else
                Try
                    Call importController.ImportUnitsServiceMaster(serviceMasterFileName, hokenNo)
                    Dim masterImportDataControllerTemp As Controller.Master.MasterImportDataController _
                            = New Controller.Master.MasterImportDataController
                    Dim count As Integer = masterImportDataControllerTemp.GetCountOfEnterpriseServices(hokenNo)
                    Call enterpriseServiceAft.SetInsuranceNo(hokenNo)
                    Call enterpriseServiceAft.SetTrkmFlg("○")
                    Call enterpriseServiceAft.SetTrkmNumAft(count)
                Catch ex2 As Exception
                    LogUtil.WriteLog(ex2)
                    Call enterpriseServiceAft.SetInsuranceNo(hokenNo)
                    Call enterpriseServiceAft.SetTrkmFlg("×")
                    Call enterpriseServiceAft.SetTrkmNumAft("")
                    Me.errors.Add(ex2)
                End Try
            End If
        Catch ex As Exception
            LogUtil.WriteLog(ex)
            Call enterpriseServiceAft.SetInsuranceNo(hokenNo)
            Call enterpriseServiceAft.SetTrkmFlg("×")
            Call enterpriseServiceAft.SetTrkmNumAft("")
            Me.errors.Add(ex)
        End Try
    End Sub


    ''' <summary>
    ''' Confirms, locks the UI, and runs the units import on a worker thread polled every 100 ms. It
    ''' then reports one of three outcomes, with abort taking precedence over error. Finally it
    ''' releases the file, refreshes the insurer list from the updated data, and selects the
    ''' imported row when there were no errors.
    ''' </summary>
    Private Sub btn_ToResult2_Click(ByVal sender As System.Object, _
                                       ByVal e As System.EventArgs) Handles btn_ToResult2.Click

        Dim result As DialogResult
        If isNewLoad() Then
            result = MessageBoxViewer.ShowDialog("C056")
            If result = Windows.Forms.DialogResult.No Then
                Return
            End If
        Else
            result = MessageBoxViewer.ShowDialog("C055")
            If result = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        Me.Cursor = Cursors.WaitCursor
        loading = True
        observable.NotifyControlBox(False)
        ' Captured before the import because the success branch clears ied_No through
        ' ClearSourceDate. GetIndex below needs the number afterwards.
        Dim importHokenNo As String = ied_No.Text
        SetUnitsControlSettings()
        Me.lbl_Count2.Text = "保険者単位数マスタ取込み準備中..."
        Dim serviceImportThread As Threading.Thread = New Threading.Thread(AddressOf ImportUnitsServiceMaster)
        serviceImportThread.Priority = Threading.ThreadPriority.BelowNormal
        serviceImportThread.Start()
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            If serviceMasterComplete Then
                CountUpUnitsServiceMasterProgress()
                Exit Do
            End If
            CountUpUnitsServiceMasterProgress()
        Loop
        serviceImportThread.Join()

        If errors.Count = 0 AndAlso stops.Count = 0 Then
            Try
                Me.lbl_Count2.Text = "保険者単位数マスタ取込み完了"
                Threading.Thread.Sleep(200)
                Call MessageBoxViewer.ShowDialog("I021")
                Call ClearSourceFile()
                Call ClearSourceDate()
            Catch ex As Exception
                Call MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        ElseIf Not stops.Count = 0 Then
            Dim stop1 As Exception
            For Each stop1 In stops
                LogUtil.WriteLog(stop1)
            Next
            Me.lbl_Count2.Text = "保険者単位数マスタ取込み中止"
            Call MessageBoxViewer.ShowDialog("I025")
        Else
            Dim error1 As Exception
            For Each error1 In errors
                LogUtil.WriteLog(error1)
            Next
            Me.lbl_Count2.Text = "保険者単位数マスタ取込み時にエラー発生"
            Call MessageBoxViewer.ShowDialog("W002")
        End If

        loading = False
        SetUnitsControlEnabled(True)
        btn_ToResult2.Enabled = False
        ' The CSV held since the check step is released only after the worker has finished with
        ' the file.
        If Not fileStream Is Nothing Then
            fileStream.Close()
        End If

        observable.NotifyControlBox(True)
        Me.Cursor = Cursors.Default

        If Not Me.errors.Count = 0 Then
            tlb_btn_Delete.Enabled = False
            spr_UnitsMasterList_Sheet1.ClearSelection()
        End If

        ' True makes the list show the new result mark and count for the imported insurer, and the
        ' previous counts from UnitsList.
        Call SetUnitsMasterInfo(True)
        If Me.errors.Count = 0 Then
            ' GetIndex returns the grid row holding that number, or -1 when none does.
            Call SelectServiceRow(GetIndex(importHokenNo))
            Call SetUnitsDefaultMode()
        End If

    End Sub


    ''' <summary>
    ''' Delete on the units tab is allowed only while the active row has a selected cell, which
    ''' SelectServiceRow and the click handler ensure.
    ''' </summary>
    Private Sub SetUnitsDefaultMode()
        If spr_UnitsMasterList_Sheet1.IsAnyCellInRowSelected(spr_UnitsMasterList_Sheet1.ActiveRowIndex) Then
            tlb_btn_Delete.Enabled = True
        Else
            tlb_btn_Delete.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The previous selection is cleared first so that exactly one row, columns 0 to 4, is
    ''' highlighted and matches the active row used by DeleteMaster.
    ''' </summary>
    Private Sub SelectServiceRow(ByVal rowIndex As Integer)
        '全ての条件を解除
        spr_UnitsMasterList_Sheet1.ClearSelection()
        '選択したセルをActive
        spr_UnitsMasterList_Sheet1.ActiveRowIndex = rowIndex
        '選択したセルの背景色を変更
        spr_UnitsMasterList_Sheet1.AddSelection(rowIndex, 0, 1, 5)
    End Sub

    Private Function GetIndex(ByVal hokenNo As String) As Integer
        Dim dataHokenNo As String
        Dim i As Integer
        For i = 0 To spr_UnitsMasterList_Sheet1.RowCount - 1
            dataHokenNo = spr_UnitsMasterList_Sheet1.Cells.Get(i, 0).Text
            If dataHokenNo.Equals(hokenNo) Then
                Return i
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' Reads progress from the import controller, unlike the standard masters, whose progress comes
    ''' from the data controller.
    ''' </summary>
    Private Sub CountUpUnitsServiceMasterProgress()
        Dim result As ServiceLoadResult = importController.GetUnitsServiceMasterLoadResult
        CountUpUnitsProgress(result)
    End Sub

    ''' <summary>
    ''' The same percentage rule as CountUpProgress: imported divided by loaded times 100, rounded
    ''' by CInt, so 40 of 80 gives 50.
    ''' </summary>
    Private Sub CountUpUnitsProgress(ByVal result As ServiceLoadResult)

        Select Case (result.GetLoadState())
            Case (ServiceLoadState.ReadStart)
                prg_Count2.Value = 0
                Me.lbl_Count2.Text = "保険者単位数マスタ読込み中..."
            Case (ServiceLoadState.ReadComp)
                Dim percentage1 As Integer = (CInt(result.GetImportedCount / result.GetLoadedCount() * 100))
                prg_Count2.Value = percentage1
                Me.lbl_Count2.Text = "保険者単位数マスタ取込み中..." & result.GetImportedCount & "/" & result.GetLoadedCount & " "
            Case (ServiceLoadState.Complete)
                Dim percentage2 As Integer = (CInt(result.GetImportedCount / result.GetLoadedCount() * 100))
                prg_Count2.Value = percentage2
                Me.lbl_Count2.Text = "保険者単位数マスタ取込み完了"
            Case (ServiceLoadState.Error)
                Me.lbl_Count2.Text = "保険者単位数マスタ取込み時にエラー発生"
        End Select

    End Sub

    ''' <summary>
    ''' The units-tab counterpart of SetControlEnabled: it toggles the toolbar, the three units
    ''' buttons, and the standard tab page.
    ''' </summary>
    Private Sub SetUnitsControlEnabled(ByVal bool As Boolean)
        Dim button As ToolBarButton
        For Each button In tlb_Menu.Buttons
            button.Enabled = bool
        Next
        btn_SanSyou.Enabled = bool
        btn_ToSourceFile2.Enabled = bool
        btn_ToResult2.Enabled = bool
        SetHyoTabEnable(bool)
    End Sub

    ''' <summary>
    ''' Only the first completion flag is reset, because the units worker signals through
    ''' serviceMasterComplete.
    ''' </summary>
    Private Sub SetUnitsControlSettings()
        serviceMasterComplete = False
        errors = New ArrayList
        stops = New ArrayList
        prg_Count2.Value = prg_Count2.Minimum()
        SetUnitsControlEnabled(False)
        Me.Update()
    End Sub


    ''' <summary>
    ''' Both single and double clicks select the whole row and refresh the delete button. Cancelling
    ''' stops the sheet's own click handling, so the row highlight from SelectServiceRow is what
    ''' remains.
    ''' </summary>
    Private Sub spr_UnitsMasterList_CellClick(ByVal sender As System.Object, _
                                             ByVal e As FarPoint.Win.Spread.CellClickEventArgs) _
                                             Handles spr_UnitsMasterList.CellDoubleClick, _
                                             spr_UnitsMasterList.CellClick
        If Not e.ColumnHeader Then
            '選択行を宣言
            Call Me.SelectServiceRow(e.Row)
            Call SetUnitsDefaultMode()
            e.Cancel = True
        End If
    End Sub


    ''' <summary>
    ''' The check skips the update when the grid has no rows, where there is no active row to test.
    ''' </summary>
    Private Sub spr_UnitsMasterList_SelectionChanged(ByVal sender As System.Object, _
                                                     ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) _
                                                     Handles spr_UnitsMasterList.SelectionChanged
        If spr_UnitsMasterList_Sheet1.RowCount <= 0 Then
            Return
        End If
        Dim row As Integer = e.Range.Row
        Call SetUnitsDefaultMode()
    End Sub

#End Region

#Region " SetTabDefault "
    ''' <summary>
    ''' Tab page 1 holds the units import; it is locked while a standard master import runs.
    ''' </summary>
    Private Sub SetHknTabEnable(ByVal enable As Boolean)
        Me.tab_Unit.TabPages.Item(1).Enabled = enable
    End Sub

    ''' <summary>
    ''' Tab page 0 holds the standard master import; it is locked while a units import runs.
    ''' </summary>
    Private Sub SetHyoTabEnable(ByVal enable As Boolean)
        Me.tab_Unit.TabPages.Item(0).Enabled = enable
    End Sub
#End Region


End Class
End Namespace
