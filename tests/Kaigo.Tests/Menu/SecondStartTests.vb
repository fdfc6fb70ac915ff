Imports System.IO
Imports System.Threading
Imports Xunit
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo

Namespace Menu

    ''' <summary>
    ''' A second start while one runs shows W013 and ends. The first start is a real
    ''' kaigo_l.exe process (it takes the named mutex "KaigoL", then stays at its first window); the
    ''' second is MenuManager.Main in this process, whose message box is answered here. The Mutex of
    ''' kaigo_l.exe is the stand-in stubs/Threading, a POSIX lock on a file, so /proc/locks tells
    ''' when a process holds it: the plainest way to know that the first start has got that far.
    ''' </summary>
    Public Class SecondStartTests

        <Fact>
        Public Sub SecondStartWhileOneRunsShowsW013AndANewStartWorksAfterIt()
            Using first As Process = StartProgram()
                Try
                    Assert.True(HoldsLock(first), "the first start did not take the mutex")
                    Dim culture As Globalization.CultureInfo = Thread.CurrentThread.CurrentCulture
                    Try
                        Assert.Equal(New String() {ShownMessage("W013")}, Answering(AddressOf MenuManager.Main).ToArray())
                    Finally
                        Thread.CurrentThread.CurrentCulture = culture
                    End Try
                Finally
                    first.Kill()
                    first.WaitForExit()
                End Try
            End Using
            Using again As Process = StartProgram()
                Try
                    Assert.True(HoldsLock(again), "a start after the first ended did not take the mutex")
                Finally
                    again.Kill()
                    again.WaitForExit()
                End Try
            End Using
        End Sub

        Private Shared Function StartProgram() As Process
            Dim info As New ProcessStartInfo("mono", """" & ApplicationFile("kaigo_l.exe") & """")
            info.UseShellExecute = False
            info.WorkingDirectory = Path.GetDirectoryName(ApplicationFile("kaigo_l.exe"))
            info.EnvironmentVariables("MONO_IOMAP") = "all"
            Return Process.Start(info)
        End Function

        ''' <summary>Waits up to a minute for a POSIX lock of the process in /proc/locks.</summary>
        Private Shared Function HoldsLock(ByVal program As Process) As Boolean
            Dim clock As Stopwatch = Stopwatch.StartNew()
            Do While clock.Elapsed < TimeSpan.FromMinutes(1) AndAlso Not program.HasExited
                If File.ReadAllLines("/proc/locks").Any(Function(l) l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)(4) = program.Id.ToString()) Then Return True
                Thread.Sleep(200)
            Loop
            Return False
        End Function

    End Class

End Namespace
