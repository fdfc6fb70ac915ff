''' <summary>
''' Shows a modal notice; on close, a ticked checkbox makes MenuController.UpdatetOfficeLedgerUse
''' record "1" before the form disposes itself.
''' </summary>
Public Class LimitFormSeidoKaisei

#Region "イベント配信"

    Public Shadows Sub ShowDialog()
        MyBase.ShowDialog()
    End Sub

#Region "ボタン押下イベント"
    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        '次回から表示しないにチェックが入っている場合、制御マスタ情報を更新
        If chk_Hyouji.Checked Then
            Dim mdCtl As New Controller.Menu.MenuController
            mdCtl.UpdatetOfficeLedgerUse("1")
        End If

        Me.Dispose()
    End Sub
#End Region

#End Region

End Class
