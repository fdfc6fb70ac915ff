Imports System.IO
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Foundation

    Public Class LogUtilTests

        <Fact>
        Public Sub WriteLogAppendsTheExceptionAndItsTargetToTheDaysLogFile()
            Dim marker As String = "LogUtilTests " & Guid.NewGuid().ToString()
            LogUtil.WriteLog(New InvalidOperationException(marker), "SELECT * FROM M_JIGYOSYO WHERE JGYS_NO = ?", "事業所番号:1234567890")

            ' The run-time root is the parent of the Application folder.
            Dim logDir As String = Path.Combine(Directory.GetParent(System.Windows.Forms.Application.StartupPath).FullName, "Log")
            Dim logFile As String = Path.Combine(logDir, DateTime.Now.ToString("yyyyMMdd") & ".log")
            Assert.True(File.Exists(logFile), logFile)
            Dim text As String = File.ReadAllText(logFile, System.Text.Encoding.UTF8)
            Dim entry As String = text.Substring(text.IndexOf(marker) - "System.InvalidOperationException: ".Length)
            Assert.StartsWith("System.InvalidOperationException: " & marker, entry)
            Assert.Contains("SQL: SELECT * FROM M_JIGYOSYO WHERE JGYS_NO = ?", entry)
            Assert.Contains("対象: 事業所番号:1234567890", entry)
        End Sub

    End Class

End Namespace
