Imports System.IO
Imports System.Text

''' <summary>
''' ブラウザ設定の取得
''' </summary>
''' <remarks>Configフォルダの KDS_Browser.ini から、アプリケーションIDの節の Browser の値
''' (「既定ブラウザ」または「実行ファイル,表示名」)を返す。
''' ファイルが無い時は "0005"、値が無い時は "0006" を返す。</remarks>
Module BrowserSetting

    ''' <summary>ブラウザ設定ファイル名</summary>
    Private Const BrowserIniName As String = "KDS_Browser.ini"

    Public Function GFnc_Browser(ByVal appId As String) As String
        Dim iniPath As String = Info.ApplicationInfo.GetInstance().GetConfigDirectory() & BrowserIniName
        If Not File.Exists(iniPath) Then
            Return "0005"
        End If
        Dim section As String = Nothing
        ' Lines are read in order, and section holds the name from the last bracketed line. Keys
        ' before the first section are ignored, because section is still Nothing and does not
        ' match any non-null appId.
        For Each line As String In File.ReadAllLines(iniPath, Encoding.UTF8)
            Dim text As String = line.Trim()
            If text.StartsWith("[") AndAlso text.EndsWith("]") Then
                section = text.Substring(1, text.Length - 2)
            ElseIf String.Equals(section, appId, StringComparison.OrdinalIgnoreCase) AndAlso text.Contains("=") Then
                Dim pos As Integer = text.IndexOf("="c)
                ' Only the Browser key counts, in any letter case. The split is at the first '=',
                ' so the value may itself contain '='. An empty value is skipped, so a later line
                ' can still win: "Browser=" followed by "Browser=x" returns "x".
                If String.Equals(text.Substring(0, pos).Trim(), "Browser", StringComparison.OrdinalIgnoreCase) Then
                    Dim value As String = text.Substring(pos + 1).Trim()
                    If value.Length > 0 Then Return value
                End If
            End If
        Next
        ' This is also reached when the appId section exists but has no non-empty Browser value.
        Return "0006"
    End Function

End Module
