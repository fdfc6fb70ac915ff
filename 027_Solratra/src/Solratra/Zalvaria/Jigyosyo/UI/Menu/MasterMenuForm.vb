' A menu form opens the master maintenance screens inside its owner form and switches the master
' between two states on a background thread. Load decides whether the enable/disable pair is shown
' and which side is clickable. The import and service buttons add a control to the owner and raise
' the master-use flag from "0" to "1". Each toggle handler confirms, locks the buttons through
' ControlButton, starts a worker, and polls GetUpdateResult every 100 ms until it returns 1
' (success) or 2 (failure). The worker reports an exception only through the shared tryError
' field.
Imports System.Threading
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Controller.Menu
Imports Solratra.Zalvaria.Jigyosyo.Util
Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
Public Class MasterMenuForm

    ''' <summary>
    ''' Back closes the menu without changing any master state or flag.
    ''' </summary>
    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' The new screen is added to the owner's Controls before this form closes, so it outlives the
    ''' menu; Me.Owner must be set when the form is shown.
    ''' </summary>
    Private Sub btn_ImportMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ImportMaster.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New Master.ImportMasterControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Dim menuController As New Controller.Menu.MenuController
        Dim limitMasterUse As String = menuController.GetLimitMasterUse
        ' Only "0" is promoted; any other value, for example "1", is left untouched, so opening
        ' the screen again does not rewrite the flag.
        If limitMasterUse.Equals("0") Then
            menuController.UpdateMasterUse("1")
        End If
        Me.Close()
    End Sub

    Private Sub btn_ServiceMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ServiceMaster.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New Master.ServiceMasterControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Dim menuController As New Controller.Menu.MenuController
        Dim limitMasterUse As String = menuController.GetLimitMasterUse
        If limitMasterUse.Equals("0") Then
            menuController.UpdateMasterUse("1")
        End If
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unlike the import and service buttons, this path never touches the master-use flag.
    ''' </summary>
    Private Sub btn_TokuteiMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_TokuteiMaster.Click
        Me.Cursor = Cursors.WaitCursor
        Me.Owner.Controls.Add(New Master.SpecificMasterControl(Me.Owner))
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' bln starts True, so a missing MDB file hides the toggle pair without calling
    ''' IsSeikiMasterTorigomi.
    ''' </summary>
    Private Sub MasterMenuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            Dim serviceController As New Controller.Master.ServiceMasterController
            Dim menuCtr As New MenuController
            Dim isMasterExist As Boolean = menuCtr.IsMdbFileExist
            Dim bln As Boolean = True
            If isMasterExist Then
                bln = serviceController.IsSeikiMasterTorigomi()
            End If
            ' The file is missing: hidden. The file exists and the check is True: hidden. The file
            ' exists and the check is False: shown, with IsImportedForTry choosing which side is
            ' clickable.
            If Not isMasterExist Or bln Then
                btn_ToEnable.Visible = False
                btn_ToDisable.Visible = False
                lbl_BgUnitMaster.Visible = False
                lbl_Back7.Visible = False
            Else
                ' Exactly one of the pair is enabled; the disEnabled image marks the inactive
                ' side.
                Dim isImportedTry As Boolean = serviceController.IsImportedForTry()
                If isImportedTry Then
                    btn_ToEnable.Enabled = False
                    btn_ToEnable.BackgroundImage = My.Resources.disEnabled
                    btn_ToDisable.Enabled = True
                    btn_ToDisable.BackgroundImage = My.Resources.enabled
                    lbl_BgUnitMaster.Visible = True
                    lbl_Back7.Visible = True
                Else
                    btn_ToEnable.Enabled = True
                    btn_ToEnable.BackgroundImage = My.Resources.enabled
                    btn_ToDisable.Enabled = False
                    btn_ToDisable.BackgroundImage = My.Resources.disEnabled
                    lbl_BgUnitMaster.Visible = True
                    lbl_Back7.Visible = True
                End If
            End If
            ' Once IsImported is True, the special master button stays disabled. ControlButton
            ' keeps that choice through a toggle.
            Dim medicalCareController As New MedicalCareMasterController
            If medicalCareController.IsImported Then
                btn_TokuteiMaster.Enabled = False
            Else
                btn_TokuteiMaster.Enabled = True
            End If
        Catch ex As Exception

            ' Any failure while deciding the button states shows the error and closes the menu
            ' rather than leaving a half-configured form.
            MessageBoxViewer.ShowErrorDialog(ex)
            Me.Close()
        End Try
    End Sub

    Private Sub btn_ToEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToEnable.Click
        Dim menuController As New MenuController
        Dim msgParameter(0) As String
        ' The confirmation C058 receives the date from GetManageTsdYmd, converted by
        ' DateUtil.ToJapaneseDate; any answer other than Yes returns with nothing changed.
        msgParameter(0) = DateUtil.ToJapaneseDate(menuController.GetManageTsdYmd)
        If MessageBoxViewer.ShowDialog("C058", msgParameter) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim serviceController As New ServiceMasterController
            ' The result is reset to 0 before the worker starts, so a leftover 1 or 2 from an
            ' earlier run cannot end the polling loop immediately.
            serviceController.SetUpdateResult(0)
            ' The buttons are locked first because DoEvents below still dispatches clicks. Without
            ' this, the user could start a second toggle or close the menu mid-move.
            ControlButton(False)

            Dim workerThread As New Thread(New ThreadStart(AddressOf MoveSeikiMasterIntoHikae))
            workerThread.Priority = ThreadPriority.BelowNormal
            workerThread.Start()


            ' The handler stays in this loop until a 1 or 2 is read, pumping messages every 100 ms
            ' so the form keeps repainting.
            While True
                Application.DoEvents()
                Thread.Sleep(100)
                ' On success, ControlButton(True) enables both toggle buttons, and the lines after
                ' it turn enable back off. The master-use flag gets the same "0" to "1" promotion,
                ' and the result is reset to 0 before I024 is shown.
                If serviceController.GetUpdateResult = 1 Then
                    ControlButton(True)
                    btn_ToEnable.Enabled = False
                    btn_ToEnable.BackgroundImage = My.Resources.disEnabled
                    btn_ToDisable.Enabled = True
                    btn_ToDisable.BackgroundImage = My.Resources.enabled
                    btn_ToDisable.Focus()

                    Dim limitMasterUse As String = menuController.GetLimitMasterUse
                    If limitMasterUse.Equals("0") Then
                        menuController.UpdateMasterUse("1")
                    End If

                    serviceController.SetUpdateResult(0)
                    Me.Cursor = Cursors.Default
                    Dim msgParameter2(0) As String
                    msgParameter2(0) = "有効"
                    MessageBoxViewer.ShowDialog("I024", msgParameter2)
                    Return
                ElseIf serviceController.GetUpdateResult = 2 Then
                    LogUtil.WriteLog(tryError, Nothing)
                    MessageBoxViewer.ShowErrorDialog(tryError)
                    ControlButton(True)

                    btn_ToEnable.Enabled = True
                    btn_ToEnable.BackgroundImage = My.Resources.enabled
                    btn_ToDisable.Enabled = False
                    btn_ToDisable.BackgroundImage = My.Resources.disEnabled

                    Me.Cursor = Cursors.Default
                    Return
                End If
            End While
        Catch ex As Exception
            ' This catches only failures on the UI side, such as starting the thread; worker
            ' exceptions arrive through tryError instead.
            MessageBoxViewer.ShowErrorDialog(ex)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btn_ToDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ToDisable.Click
        ' This is the reverse move with confirmation C059 and no parameter; it does not touch the
        ' master-use flag.
        If MessageBoxViewer.ShowDialog("C059") <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim serviceController As New ServiceMasterController
            serviceController.SetUpdateResult(0)
            Dim workerThread As New Thread(New ThreadStart(AddressOf MoveHikaeMasterIntoSeiki))
            workerThread.Priority = ThreadPriority.BelowNormal
            workerThread.Start()
            ' The buttons are locked after Start, but still before the first DoEvents, so no
            ' queued click is handled in between.
            ControlButton(False)
            While True
                Application.DoEvents()
                Thread.Sleep(100)
                If serviceController.GetUpdateResult = 1 Then

                    ControlButton(True)
                    btn_ToEnable.Enabled = True
                    btn_ToEnable.BackgroundImage = My.Resources.enabled
                    btn_ToDisable.Enabled = False
                    btn_ToDisable.BackgroundImage = My.Resources.disEnabled
                    btn_ToEnable.Focus()

                    serviceController.SetUpdateResult(0)
                    Me.Cursor = Cursors.Default
                    Dim msgParameter(0) As String
                    msgParameter(0) = "無効"
                    MessageBoxViewer.ShowDialog("I024", msgParameter)
                    Return
                ElseIf serviceController.GetUpdateResult = 2 Then
                    LogUtil.WriteLog(tryError, Nothing)
                    ' On failure, the pair stays as before the click, with disable still
                    ' clickable.
                    MessageBoxViewer.ShowErrorDialog(tryError)
                    ControlButton(True)
                    btn_ToEnable.Enabled = False
                    btn_ToEnable.BackgroundImage = My.Resources.disEnabled
                    btn_ToDisable.Enabled = True
                    btn_ToDisable.BackgroundImage = My.Resources.enabled
                    Me.Cursor = Cursors.Default
                    Return
                End If
            End While
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
            Me.Cursor = Cursors.Default
            Return
        End Try
    End Sub
    ' どこでキャッチしても、exceptionを返さないためのprivate変数
    Dim tryError As New Exception
    ''' <summary>
    ''' This is the worker entry point. It catches every exception into tryError so none escapes the
    ''' thread, which would otherwise end the process; the wrapper itself sets no update result.
    ''' </summary>
    Private Sub MoveSeikiMasterIntoHikae()
        Try
            Dim serviceController As New ServiceMasterController
            serviceController.MoveSeikiMasterIntoHikae()
        Catch ex As Exception
            tryError = ex
        End Try
    End Sub
    ''' <summary>
    ''' This mirrors MoveSeikiMasterIntoHikae for the reverse direction, with the same error
    ''' capture.
    ''' </summary>
    Private Sub MoveHikaeMasterIntoSeiki()
        Try
            Dim serviceController As New ServiceMasterController
            serviceController.MoveHikaeMasterIntoSeiki()
        Catch ex As Exception
            tryError = ex
        End Try
    End Sub
    ' Enabled state of the special registration button before the toggle work disabled it
    Private tokuteiEnabled As Boolean = True
    ''' <summary>
    ''' Locking snapshots the special button's state, and unlocking re-applies it. For example, a
    ''' button disabled at Load records False and stays disabled after ControlButton(True). Callers
    ''' must lock before unlocking, or the snapshot keeps its initial True.
    ''' </summary>
    Private Sub ControlButton(ByVal canUse As Boolean)
        If Not canUse Then
            tokuteiEnabled = btn_TokuteiMaster.Enabled
        End If
        btn_Back.Enabled = canUse
        btn_ImportMaster.Enabled = canUse
        btn_ServiceMaster.Enabled = canUse
        btn_ToDisable.Enabled = canUse
        btn_ToEnable.Enabled = canUse
        btn_TokuteiMaster.Enabled = canUse AndAlso tokuteiEnabled
    End Sub
End Class
End Namespace
