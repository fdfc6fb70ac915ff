''' <summary>
''' Returns the browser code that GFnc_Browser gives for "SKAIGO". It turns "0005" and "0006" into
''' "EK0005" and "EK0006" and passes every other code through unchanged.
''' </summary>
Public Class BrowserUtil

    ''' <summary>
    ''' ブラウザコード取得
    ''' </summary>
    ''' <returns>ブラウザコード</returns>
    Public Shared Function GetBrowser() As String
        Dim browserCd As String = GFnc_Browser("SKAIGO")
        If browserCd.Equals("0005") Then
            'エラー対応のため
            Return "EK0005"
        ElseIf browserCd.Equals("0006") Then
            'エラー対応のため
            Return "EK0006"
        Else
            Return browserCd
        End If
    End Function


End Class
