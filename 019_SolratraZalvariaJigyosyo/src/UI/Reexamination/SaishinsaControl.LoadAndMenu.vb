' Drives the reexamination screen: the load handler, the toolbar actions, the closing checks and
' the reset of the entry fields. Menu observers passed to the constructor are held in observable,
' and NotifyMenu on it runs just before the control disposes itself. The editting flag is shared
' state. SetBlankMode sets it, the load handler clears it, and DoReturn, DoHandle and SetBlankMode
' show a confirmation dialog only while it is true.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.TO.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Controller
Imports Solratra.Zalvaria.Jigyosyo.Common.CommonConst
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger_Office
Imports Solratra.Zalvaria.Jigyosyo.TO.Master
Imports Solratra.Zalvaria.Jigyosyo.TO.Ledger_Office
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master_Office
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger_Insurance


Namespace UI.Reexamination
Partial Public Class SaishinsaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    Private observable As New UIObservable()
    ''' <summary>
    ''' Becomes True only at the end of SetBlankMode and False in the load handler.
    ''' </summary>
    Private editting As Boolean = False                         '追加モード
    Private isChanged As Boolean = False
    Private isReference As Boolean = False

    Public WithEvents btn_Down As System.Windows.Forms.Button
    Public Sub New()

        InitializeComponent()

    End Sub

    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        ' Registering here lets DoReturn reach this observer through NotifyMenu.
        observable.AddObserver(observer)
    End Sub

    Private Sub SaishinsaControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any exception in these steps is shown in an error dialog and skips the remaining steps.
        Try
            'ガイドのセット
            SetGuide()

            '明細のクリア
            Me.spr_UnitageNotification_Sheet1.RowCount = 0
            ' Both detail sheets start with zero rows.
            Me.spr_Reexamination_Sheet1.RowCount = 0

            '検索の審査年月のセット
            SetExaminationYM()

            '再審査一覧のセット
            SetReexaminationList()

            'サービス区分のセット
            SetServiceKinds()

            '申請事由のセット
            SetRequestReasons()

            'grp_Reexamination1をクリア
            ClearGrpReexamination()

            ' ClearGrpReexamination runs after the lists are filled, so the combos it resets start
            ' with no selection. Both entry groups and btn_Down then stay disabled on first
            ' display.
            Me.grp_Reexamination1.Enabled = False
            Me.grp_Reexamination2.Enabled = False
            Me.btn_Down.Enabled = False
            editting = False
            Me.tab_Information.SelectedIndex = 1
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    '''ツールバーのクリックイベント
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' Actions are chosen by the clicked button's position in the toolbar, so reordering
        ' buttons changes which action runs. Indices other than 0, 2 and 4 do nothing.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0          '戻る
                DoReturn()
            Case 2          '新規
                SetBlankMode()
            Case 4          '印刷
                PrintReexaminationRequest()
        End Select
    End Sub

    ''' <summary>
    ''' 閉じるボタン処理
    ''' </summary>
    Private Sub DoReturn()
        If editting Then
            ' Only a Yes answer to C002 leaves the screen. Otherwise the control stays open
            ' unchanged.
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                '戻るが押された時は、メニューへ通知
                observable.NotifyMenu()
                Dispose()
            End If
        Else
            ' When not editing, DeleteUnnecessaryClaimYears runs before the menu is notified and
            ' the control is disposed.
            Dim controller As New ReexaminationController()
            Controller.DeleteUnnecessaryClaimYears()
            '戻るが押された時は、メニューへ通知
            observable.NotifyMenu()
            Dispose()
        End If
    End Sub

    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' The warning is skipped when the close comes from an application exit call. A No answer
        ' to C004 cancels the close.
        If editting Then
            If Not e.CloseReason = CloseReason.ApplicationExitCall Then
                '編集中の閉じる時、警告メッセージボックスを表示
                If MessageBoxViewer.ShowDialog("C004") = DialogResult.No Then
                    e.Cancel = True
                End If
            End If
        End If
        ' This runs whether or not the close was cancelled above.
        Dim controller As New ReexaminationController()
        Controller.DeleteUnnecessaryClaimYears()
    End Sub

    ''' <summary>
    ''' Text fields are blanked, combos get index -1 for no selection, and numeric fields get
    ''' Nothing.
    ''' </summary>
    Private Sub ClearGrpReexamination()
        Me.ied_InsuranceNo.Text = ""
        Me.ied_InsuredNo.Text = ""
        Me.ied_UserName.Text = ""
        Me.idt_ServiceYM.Text = ""
        Me.icmb_ServiceKind.SelectedIndex = -1
        Me.icmb_ServiceItem.SelectedIndex = -1
        Me.inm_ClaimUnitage.Value = Nothing
        Me.inm_FixationUnitage.Value = Nothing
        Me.inm_RequestUnitage.Value = Nothing
        Me.icmb_RequestTargetItem.SelectedIndex = -1
        Me.icmb_RequestReason.SelectedIndex = -1
    End Sub


    ''' <summary>
    ''' 新規処理
    ''' </summary>
    Private Sub SetBlankMode()
        ' Declining C002 returns before editting is set. Accepting, or starting while not editing,
        ' clears the fields, calls SetControlForBlankMode1 and then marks the screen as editing.
        If editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                ClearGrpReexamination()
                SetControlForBlankMode1()
            Else
                Me.ResumeLayout()
                Return
            End If
        Else
            ClearGrpReexamination()
            SetControlForBlankMode1()
        End If
        editting = True
    End Sub

End Class
End Namespace
