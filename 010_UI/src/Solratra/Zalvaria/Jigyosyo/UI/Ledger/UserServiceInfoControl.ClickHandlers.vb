' Handlers for the user service control. The Kyotaku button copies the form checkboxes into the
' current user's service and opens the service support dialog. The burden list spreadsheet's
' click, double-click and selection handlers keep the Delete button and edit mode in step with the
' chosen row, and they share the editting flag and currentUser with the rest of the class. Before
' a click is allowed to discard an unsaved edit, the user must confirm.
#Region "Option/Import"
Option Strict On
Option Explicit On
Option Infer Off


Imports FarPoint.Win.Spread

Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Controller
Imports Solratra.Zalvaria.Jigyosyo.Business.Print
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.Util
#End Region

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Partial Public Class UserServiceInfoControl
    Inherits System.Windows.Forms.UserControl

#Region "Field"

#End Region

#Region "Button_Click"
    Private Sub Kyotaku_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kyotaku.Click
        '共通
        If currentUser.GetInsuredNo.StartsWith("H") Then
            currentUser.GetUserService.SetTargetForm(UserService.TargetForm.BenefitForm, False)
        Else
            currentUser.GetUserService.SetTargetForm(UserService.TargetForm.BenefitForm, chk_KyufuKanrihyo.Checked)
        End If
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No2Form, chk_Yoshiki2.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No3Form, chk_Yoshiki3.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No4Form, chk_Yoshiki4.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No5Form, chk_Yoshiki5.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No6Form, chk_Yoshiki6.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No8Form, chk_Yoshiki8.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No9Form, chk_Yoshiki9.Checked)
        currentUser.GetUserService.SetTargetForm(UserService.TargetForm.No10Form, chk_Yoshiki10.Checked)

        'ダイアログ呼出し
        serviceSupportForm.ShowDialog(Me, currentUser.GetUserService, chk_KyufuKanrihyo.Checked)

    End Sub
#End Region

#Region "SelectUserFoodResidenceCostRow"
    ''' <summary>
    ''' コントロールの状態を指定した月のサービス内容にする。
    ''' </summary>
    ''' <param name="userFoodResidenceCost">サービス内容</param>
    Private Sub SelectUserFoodResidenceCostRow(ByVal userFoodResidenceCost As UserFoodResidenceCost)
        With spr_FutanList_Sheet1.Models.Data
            Dim targetYearMonth As String
            ' Rows are scanned in order, and only the first row whose start month matches is
            ' selected. If no row matches, the selection is left as it is.
            For i As Integer = 0 To .RowCount - 1
                ' Column 0 holds the month, which is converted so it can be compared with
                ' GetStartMonth.
                targetYearMonth = DateUtil.ToDominicalMonth(.GetValue(i, 0).ToString)
                If targetYearMonth.Equals(userFoodResidenceCost.GetStartMonth) Then
                    ' This calls the row-index overload, which does the actual selection.
                    Call SelectUserFoodResidenceCostRow(i)
                    Exit For
                End If
            Next
        End With
    End Sub
#End Region

#Region "spr_FutanList_SelectionChanged"
    Public Sub spr_FutanList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_FutanList.SelectionChanged
        If spr_FutanList_Sheet1.RowCount <= 0 Then
            Exit Sub
        End If

        Dim row As Integer = e.Range.Row
        ' Only row 0 enables Delete. For example, row 0 enables it and row 3 disables it.
        If Not row > 0 Then
            btn_Delete4.Enabled = True
        Else
            btn_Delete4.Enabled = False
        End If
    End Sub
#End Region

#Region "spr_FutanList_Click"
    Private Sub spr_FutanList_Click(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_FutanList.CellClick
        ' A column-header click only moves focus to btn_Down4 and changes nothing else.
        If e.ColumnHeader Then
            Me.ActiveControl = btn_Down4
            Exit Sub
        End If

        If editting Then
            ' If the user answers Yes, the unsaved input is dropped and the list is reloaded from
            ' currentUser. Reloading clears the selection, so the clicked row is selected again by
            ' hand.
            If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                'クリック時と違う行がクリックされると入力が初期化されるのでContorolを初期化しておく。
                SetDefaultMode()
                SetUserFoodResidenceCost(currentUser)

                Dim row As Integer = e.Row
                Dim col As Integer = 0
                spr_FutanList_Sheet1.ClearSelection()
                spr_FutanList_Sheet1.ActiveRowIndex = row
                ' The selection covers one row and 11 columns, starting at column 0.
                spr_FutanList_Sheet1.AddSelection(row, col, 1, 11)

                If Not row > 0 Then
                    btn_Delete4.Enabled = True
                Else
                    btn_Delete4.Enabled = False
                End If
            Else
                'キャンセル時クリックイベントを発生させないようにする
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' With no edit pending, the control simply returns to default mode.
            SetDefaultMode()
        End If
    End Sub
#End Region

#Region "spr_FutanList_DoubleClick"
    Private Sub spr_FutanList_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_FutanList.CellDoubleClick
        If e.ColumnHeader Then
            Me.ActiveControl = btn_Down4
            Exit Sub
        End If

        ' A double-click on a data row runs the same logic as the Up button.
        btn_Up4_Click(sender, e)

        'ダブルクリック時クリックイベントを発生させないようにする
        e.Cancel = True
    End Sub
#End Region

End Class
End Namespace
