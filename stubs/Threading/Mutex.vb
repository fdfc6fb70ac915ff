' Stand-in for System.Threading.Mutex (mscorlib), with the members kaigo_l.exe calls: New(Boolean,
' String) and WaitOne(Int32, Boolean), which it calls through WaitHandle. Under Mono 6.8 a named
' mutex is seen by its own process only; here the name is a file <temp folder>/<name>.mutex whose
' first byte this process locks (FileStream.Lock: fcntl under Mono, LockFileEx on Windows). The lock
' is held while the process lives and the system releases it when the process exits.
Imports System.IO

Namespace System.Threading

    Public NotInheritable Class Mutex
        Inherits WaitHandle

        Private ReadOnly lockPath As String
        Private lockFile As FileStream

        Public Sub New(ByVal initiallyOwned As Boolean, ByVal name As String)
            lockPath = Path.Combine(Path.GetTempPath(), name & ".mutex")
            If initiallyOwned Then TryLock()
        End Sub

        ''' <summary>
        ''' True when this process holds the lock (again) within the time given; False when another
        ''' process holds it.
        ''' </summary>
        Public Overrides Function WaitOne(ByVal millisecondsTimeout As Integer, ByVal exitContext As Boolean) As Boolean
            Dim watch As Stopwatch = Stopwatch.StartNew()
            Do Until TryLock()
                If millisecondsTimeout <> Timeout.Infinite AndAlso watch.ElapsedMilliseconds >= millisecondsTimeout Then Return False
                Thread.Sleep(50)
            Loop
            Return True
        End Function

        Private Function TryLock() As Boolean
            If lockFile IsNot Nothing Then Return True
            Dim file As New FileStream(lockPath, FileMode.OpenOrCreate, FileAccess.ReadWrite, FileShare.ReadWrite)
            Try
                file.Lock(0, 1)
            Catch ex As IOException
                file.Dispose()
                Return False
            End Try
            lockFile = file
            Return True
        End Function

    End Class

End Namespace
