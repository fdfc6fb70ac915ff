Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace PromotionUI

    ''' <summary>
    ''' What the screen tests of 004 (PromotionUI) and 019 (ReexaminationUI) share: a screen hosted on a
    ''' window as the menu shows it, its toolbar, a person at the modal windows it opens, who answers
    ''' each message box with its first button (はい / OK) and notes it as "title:text", and the
    ''' ReportPrinter stand-in's spool (&lt;root&gt;\Spool\NNNNNN-KK-&lt;layout&gt;.csv, Shift-JIS).
    ''' </summary>
    Friend Module Screens

        ''' <summary>A window holding the screen, shown (which loads the screen).</summary>
        Friend Function Host(ByVal screen As Control) As Form
            Dim window As New Form()
            window.ClientSize = New Drawing.Size(1024, 740)
            window.Controls.Add(screen)
            window.Show()
            Return window
        End Function

        ''' <summary>Clicks the toolbar button at the index (separators count, as the screens count them).</summary>
        Friend Sub ClickToolbar(ByVal screen As Control, ByVal index As Integer)
            Dim toolbar As ToolBar = FindControl(Of ToolBar)(screen, "tlb_Menu")
            GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                toolbar, New Object() {New ToolBarButtonClickEventArgs(toolbar.Buttons(index))})
        End Sub

        Friend Function FindControl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
            Return DirectCast(parent.Controls.Find(name, True)(0), T)
        End Function

        ''' <summary>The message box the person sees for the message id ("title:text").</summary>
        Friend Function ShownMessage(ByVal code As String) As String
            Dim shown As UIMessage = UIMessageResource.GetInstance().GetUIMessage(code)
            Return shown.GetTitle() & ":" & shown.GetMessage()
        End Function

        ''' <summary>Runs the action and answers the message boxes it brings up; returns them.</summary>
        Friend Function Answering(ByVal action As Action) As List(Of String)
            Return Answering(Of Form)(action, Nothing)
        End Function

        ''' <summary>
        ''' Runs the action (which opens a modal window of type T); once that window shows, runs the
        ''' person's steps on it (the steps close it). Every message box meanwhile is answered and
        ''' noted. Steps that fail, or a window still open after a minute, fail the test.
        ''' </summary>
        Friend Function Answering(Of T As Form)(ByVal action As Action, ByVal steps As Action(Of T)) As List(Of String)
            Dim shown As New List(Of String)
            Dim failure As Exception = Nothing
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' Two timers: a tick handler that waits in a message box is not entered again, so the
            ' message boxes that the steps bring up are answered by the other timer.
            Using person As New Timer(), answerer As New Timer()
                person.Interval = 100
                AddHandler person.Tick,
                    Sub()
                        Dim window As T = OpenWindow(Of T)()
                        If steps Is Nothing OrElse window Is Nothing Then Return
                        person.Stop()
                        Try
                            steps(window)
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
                        If clock.Elapsed > TimeSpan.FromMinutes(1) AndAlso failure Is Nothing AndAlso steps IsNot Nothing AndAlso OpenWindow(Of T)() IsNot Nothing Then
                            failure = New TimeoutException("The window did not close; message boxes: " & String.Join(", ", shown))
                            OpenWindow(Of T)().Close()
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

        Private Function OpenWindow(Of T As Form)() As T
            Return Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
        End Function

#Region "Spool"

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

        ''' <summary>The spooled line that starts with the record tag ("D2" ...).</summary>
        Friend Function SpooledLine(ByVal layout As String, ByVal tag As String) As String
            Return Spooled(layout).Split(ControlChars.Lf).Select(Function(l) l.TrimEnd(ControlChars.Cr)).First(Function(l) l.StartsWith("""" & tag & """"))
        End Function

        Private Function SpoolFolder() As String
            Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool")
        End Function

#End Region

    End Module

End Namespace
