Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Global.Solratra.Zalvaria.Jigyosyo.Util.Logger

    ''' <summary>
    ''' ログ出力クラス
    ''' </summary>
    ''' <remarks>例外の内容をApplicationInfoのログフォルダのログファイルに書き込む。
    ''' ログ出力の失敗は呼び出し元に伝えない。</remarks>
    Public Class LogUtil

#Region " 定数定義 "

        ''' <summary>ログファイル名(日付ごと)</summary>
        Private Const LogFileFormat As String = "yyyyMMdd"

        ''' <summary>書き込みの排他用</summary>
        Private Shared ReadOnly lockObject As New Object

#End Region

#Region " ログ出力処理 "

        '----------------------------------------------------------------
        ' ログ出力処理(例外のみ)
        '----------------------------------------------------------------
        Public Shared Sub WriteLog(ByVal ex As Exception)
            Write(ex, Nothing, Nothing)
        End Sub

        '----------------------------------------------------------------
        ' ログ出力処理(例外と対象オブジェクト)
        '----------------------------------------------------------------
        Public Shared Sub WriteLog(ByVal ex As Exception, ByVal target As Object)
            Write(ex, Nothing, target)
        End Sub

        '----------------------------------------------------------------
        ' ログ出力処理(例外とSQLと対象オブジェクト)
        '----------------------------------------------------------------
        Public Shared Sub WriteLog(ByVal ex As Exception, ByVal sql As String, ByVal target As Object)
            Write(ex, sql, target)
        End Sub

#End Region

#Region " 内部処理 "

        '----------------------------------------------------------------
        ' ログファイルのパスを取得する
        '----------------------------------------------------------------
        Private Shared Function GetLogFilePath() As String
            ' A failure to get the application settings is swallowed so that a fallback folder can
            ' still be chosen.
            Dim info As ApplicationInfo = Nothing
            Try
                info = ApplicationInfo.GetInstance()
            Catch
            End Try
            Dim dir As String
            ' Without settings the folder is the Log folder beside the startup folder; a startup
            ' folder of ...\App\bin gives ...\App\Log.
            If info Is Nothing Then
                ' アプリケーション情報が読めない時はEXEフォルダの隣のLogフォルダ
                dir = Path.Combine(Path.GetDirectoryName(System.Windows.Forms.Application.StartupPath), "Log")
            Else
                dir = info.GetLogDirectory()
            End If
            ' One file per local calendar day, named by the eight-digit year-month-day plus
            ' ".log", so entries from the same day land in the same file.
            Return Path.Combine(dir, DateTime.Now.ToString(LogFileFormat) & ".log")
        End Function

        Private Shared Sub Write(ByVal ex As Exception, ByVal sql As String, ByVal target As Object)
            ' Every failure, from locating the folder to writing the file, is caught below, so
            ' logging never throws back into the caller's own error handling.
            Try
                ' The whole entry is built in memory first and appended in one call: a timestamp
                ' line with the type and message, then optional SQL and target lines, then the
                ' full exception text.
                Dim buffer As New StringBuilder
                buffer.Append(DateTime.Now.ToString("yyyy/MM/dd HH:mm:ss")).Append(" ")
                If ex Is Nothing Then
                    buffer.AppendLine("(例外なし)")
                Else
                    buffer.Append(ex.GetType().FullName).Append(": ").AppendLine(ex.Message)
                End If
                If sql IsNot Nothing Then
                    buffer.Append("SQL: ").AppendLine(sql)
                End If
                If target IsNot Nothing Then
                    buffer.Append("対象: ").AppendLine(DescribeTarget(target))
                End If
                If ex IsNot Nothing Then
                    ' ToString of an exception repeats the type and message but also adds inner
                    ' exceptions and the stack trace.
                    buffer.AppendLine(ex.ToString())
                End If
                Dim file As String = GetLogFilePath()
                ' The lock serialises folder creation and appending among threads of this process
                ' only; CreateDirectory does nothing if the folder already exists.
                SyncLock lockObject
                    Directory.CreateDirectory(Path.GetDirectoryName(file))
                    System.IO.File.AppendAllText(file, buffer.ToString(), Encoding.UTF8)
                End SyncLock
            Catch
                ' ログ出力の失敗は無視する
            End Try
        End Sub

        ''' <summary>
        ''' Strings are logged as is, arrays as a bracketed list with "Nothing" for null elements,
        ''' so {1, Nothing} gives "[1, Nothing]", and any other object as its full type name, a
        ''' space and its ToString.
        ''' </summary>
        Private Shared Function DescribeTarget(ByVal target As Object) As String
            If TypeOf target Is String Then
                Return DirectCast(target, String)
            End If
            If TypeOf target Is Array Then
                Dim items As New List(Of String)
                For Each item As Object In DirectCast(target, Array)
                    items.Add(If(item Is Nothing, "Nothing", item.ToString()))
                Next
                Return "[" & String.Join(", ", items.ToArray()) & "]"
            End If
            Return target.GetType().FullName & " " & target.ToString()
        End Function

#End Region

    End Class

End Namespace
