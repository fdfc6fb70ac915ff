''' <summary>
''' Shows a modal notice; closing it with the checkbox ticked makes MenuController.UpdateMasterUse
''' record "1", and the form then disposes itself.
''' </summary>
Public Class LimitForm

#Region "イベント配信"

    ''' <summary>
    ''' Shadows the base method by name, so callers here get no DialogResult back.
    ''' </summary>
    Public Shadows Sub ShowDialog()
        MyBase.ShowDialog()
    End Sub

#Region "ボタン押下イベント"
    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        '次回から表示しないにチェックが入っている場合、制御マスタ情報を更新
        If chk_Hyouji.Checked Then
            Dim mdCtl As New Controller.Menu.MenuController
            mdCtl.UpdateMasterUse("1")
        End If

        Me.Dispose()
    End Sub
#End Region

#Region "画面ロード"
    Private Sub LimitForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txt_CautionMessage.ScrollBars = ScrollBars.Vertical
    End Sub
#End Region

#End Region

End Class
