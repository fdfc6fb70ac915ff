' Shows a notice text picked by the program ID in kaigo_l_v.ini and writes the user's checkbox
' choice back to that ini file. Load reads ID from section ZALVARIA_VER through the Win32 profile
' API, builds the name Notice<ID>.txt and reads that file from Guide\Notice under the folder above
' the startup folder. Both the ini path and the notice folder derive from Application.StartupPath.
Imports System.Runtime.InteropServices
Imports System.Security.Permissions
Imports System.Text
Public Class NoticeForm
    <System.Runtime.InteropServices.DllImport("KERNEL32.DLL", CharSet:=CharSet.Auto)> _
    Public Shared Function GetPrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As StringBuilder, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    End Function

    <System.Runtime.InteropServices.DllImport("KERNEL32.DLL")> _
    Public Shared Function WritePrivateProfileString(ByVal lpAppName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
    End Function


    Private Sub NoticeForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim i_Directry As String = ""
        Dim i_Pgm_Id As String = ""
        Try
            Dim iniName As String = GetApplicationDirectory() + "kaigo_l_v.ini"

            'iniファイルから介護システムバージョン情報を取得
            Dim strbuff As New System.Text.StringBuilder
            strbuff.Capacity = 256
            ' A missing section or key yields the default "", so the file looked up becomes
            ' Notice.txt; a value too long for the 256-character buffer comes back truncated.
            GetPrivateProfileString("ZALVARIA_VER", "ID", "", strbuff, strbuff.Capacity, iniName)
            i_Pgm_Id = strbuff.ToString

            '変数の初期化
            i_Directry = GetKaigoPath() + "\Guide\Notice\"
            Dim NoticeFile As String = "Notice" + i_Pgm_Id + ".txt"

            'テキストファイルを開く
            i_Directry += NoticeFile
            ' The notice file is saved in Shift_JIS (code page 932).
            Dim DebugSr As New System.IO.StreamReader(i_Directry, System.Text.Encoding.GetEncoding(932))

            'テキストボックスに読み込む
            ied_Notice.Text = DebugSr.ReadToEnd

            'スクロールバーを付ける
            ied_Notice.ScrollBars = ScrollBars.Vertical

        Catch ex As Exception
            ' Any failure, such as a missing notice file, shows the error and closes the form
            ' before the user can read it.
            UI.MessageBoxViewer.ShowErrorDialog(ex)
            Me.Close()
            Exit Sub
        End Try
    End Sub

    Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click
        '終了ボタン
        Me.Close()
    End Sub

    Private Sub Chk_NoticeHyoji_CheckedChanged(sender As Object, e As EventArgs) Handles Chk_NoticeHyoji.CheckedChanged
        Dim iniName As String = GetApplicationDirectory() + "kaigo_l_v.ini"

        'チェックボックスにチェックがついている場合
        If Chk_NoticeHyoji.Checked Then
            ' Each toggle rewrites NoticeFlag, but the check month is written only when ticked, so
            ' unticking leaves the earlier NoticeCheckDate in the file.
            WritePrivateProfileString("Setting", "NoticeFlag", "1", iniName)
            ' 現在の年月を ini ファイルに書き込む
            Dim noticeCheckDate As String = Util.DateUtil.ToDominicalMonth(DateTime.Now)
            WritePrivateProfileString("Setting", "NoticeCheckDate", noticeCheckDate, iniName)
        Else
            WritePrivateProfileString("Setting", "NoticeFlag", "0", iniName)
        End If
    End Sub

#Region "Private Method"
    ''' <summary>
    ''' Drops the last 12 characters of StartupPath without checking them, e.g. C:\X\Application
    ''' becomes C:\X; a path shorter than 12 characters makes Substring throw.
    ''' </summary>
    Public Function GetKaigoPath() As String
        'カレントパスを取得
        Dim result As String = Application.StartupPath
        '末尾の "\Application" を削除し、Applicationフォルダの一つ上を取得
        Return result.Substring(0, result.Length - "\Application".Length)
    End Function

    Public Function GetApplicationDirectory() As String
        '介護ソフトのフォルダの配置場所を返す
        ''カレントパス + "\"
        Return Application.StartupPath + "\"
    End Function
#End Region

End Class
