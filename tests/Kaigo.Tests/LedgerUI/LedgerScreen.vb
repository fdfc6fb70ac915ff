Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Xunit

Namespace LedgerUI

    ''' <summary>
    ''' What the ledger screen tests share: the ReportPrinter stand-in's spool (&lt;root&gt;\Spool\NNNNNN-KK-&lt;layout&gt;.csv,
    ''' Shift-JIS) and the person at a modal window, who answers each message box with its first button
    ''' (はい / OK) and notes it as "title:text".
    ''' </summary>
    Friend Module LedgerScreen

        Friend Function SpoolFolder() As String
            Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool")
        End Function

        Friend Sub ClearSpool()
            If Directory.Exists(SpoolFolder()) Then
                For Each file As String In Directory.GetFiles(SpoolFolder())
                    System.IO.File.Delete(file)
                Next
            End If
        End Sub

        ''' <summary>The one CSV spooled for the layout.</summary>
        Friend Function Spooled(ByVal layout As String) As String
            Dim file As String = Assert.Single(Directory.GetFiles(SpoolFolder(), "*-" & layout & ".csv"))
            Return System.IO.File.ReadAllText(file, Encoding.GetEncoding(932))
        End Function

        Friend Function FindControl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
            Return DirectCast(parent.Controls.Find(name, True)(0), T)
        End Function

        ''' <summary>
        ''' Runs the action (which may open a modal window); meanwhile a timer answers every message box
        ''' that comes up and, once the window given shows, runs the person's steps on it. Returns the
        ''' message boxes seen.
        ''' </summary>
        Friend Function Answering(ByVal action As Action, Optional ByVal window As Form = Nothing,
                                  Optional ByVal steps As Action = Nothing) As List(Of String)
            Dim shown As New List(Of String)
            Dim failure As Exception = Nothing
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Using person As New Timer(), answerer As New Timer()
                person.Interval = 100
                AddHandler person.Tick,
                    Sub()
                        If window Is Nothing OrElse Not window.Visible Then Return
                        person.Stop()
                        Try
                            steps()
                        Catch ex As Exception
                            failure = ex
                            window.Close()
                        End Try
                    End Sub
                answerer.Interval = 100
                AddHandler answerer.Tick,
                    Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                            Dim text As FieldInfo = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                            shown.Add(box.Text & ":" & CStr(text.GetValue(box)))
                            box.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                        Next
                        If clock.Elapsed > TimeSpan.FromMinutes(1) AndAlso failure Is Nothing AndAlso window IsNot Nothing Then
                            failure = New TimeoutException("The window did not close; message boxes: " & String.Join(", ", shown))
                            window.Close()
                        End If
                    End Sub
                person.Start()
                answerer.Start()
                action()
                person.Stop()
                answerer.Stop()
            End Using
            If failure IsNot Nothing Then
                Throw New Exception("Steps at the window failed", failure)
            End If
            Return shown
        End Function

    End Module

End Namespace
