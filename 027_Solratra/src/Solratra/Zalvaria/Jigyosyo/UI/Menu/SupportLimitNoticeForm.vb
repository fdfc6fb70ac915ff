Imports System.Runtime.InteropServices

Namespace Solratra.Zalvaria.Jigyosyo.UI.Menu
''' <summary>
''' サポート期限前の通知画面. MenuManager.Main runs it from SUPPORT_LIMIT_END_DATE up to the
''' support limit date unless kaigo_l.ini [ConfMsg] SupportLimitmsg is "OFF"; the check box is
''' what writes that value. Login follows when it closes.
''' </summary>
Public Class SupportLimitNoticeForm

    #Region "フィールド"

    ''' <summary>Iniファイル名（MenuManager.Mainが読む設定ファイル）</summary>
    Private Const IniFileName As String = "kaigo_l.ini"

    <DllImport("KERNEL32.DLL")> _
    Private Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function

    #End Region

    #Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub
    #End Region

    #Region "イベントプロセス定義"

    ''' <summary>
    ''' 閉じるボタン押下時の処理
    ''' </summary>
    Private Sub btn_Close_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Close.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The setting is written on each toggle, as NoticeForm does, so the choice holds however the
    ''' dialog closes. Main skips the notice only for "OFF" exactly.
    ''' </summary>
    Private Sub chk_NotShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk_NotShow.CheckedChanged
        Dim iniName As String = Application.StartupPath & "\" & IniFileName

        If chk_NotShow.Checked Then
            WritePrivateProfileString("ConfMsg", "SupportLimitmsg", "OFF", iniName)
        Else
            WritePrivateProfileString("ConfMsg", "SupportLimitmsg", "ON", iniName)
        End If
    End Sub

    #End Region

End Class
End Namespace
