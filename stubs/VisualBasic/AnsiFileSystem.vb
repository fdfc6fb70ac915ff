' Stand-in for the Visual Basic run-time's sequential-file members (FileOpen, LineInput, PrintLine ...)
' as the print capsules use them: Shift-JIS as on a Japanese Windows; compiled into part 013.
Imports System.IO
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' Stand-in for the Visual Basic run-time members FreeFile, FileOpen, PrintLine, LineInput, EOF
    ''' and FileClose (Microsoft.VisualBasic.FileSystem) as PrintFileUnite (Print.vb) uses them for
    ''' sequential text files. On Windows these read and write text in the system's ANSI code page,
    ''' which for this program is Shift-JIS (code page 932): CsvWriter writes the report data in it,
    ''' the layouts are written in it and the capsule declares it. Mono's run-time library reads and
    ''' writes these files as UTF-8 whatever the system, so the capsule of an invoice lost every
    ''' Japanese character. This module stands in for those members in this namespace only, with the
    ''' same calls and the same file numbers, and reads and writes Shift-JIS.
    ''' </summary>
    Friend Module AnsiFileSystem

        Private ReadOnly ansi As Encoding = Encoding.GetEncoding(932)
        Private ReadOnly files As New Dictionary(Of Integer, IDisposable)

        ''' <summary>The lowest file number not in use (1 to 255).</summary>
        Public Function FreeFile() As Integer
            SyncLock files
                For number As Integer = 1 To 255
                    If Not files.ContainsKey(number) Then Return number
                Next
            End SyncLock
            Throw New IOException("Too many files")
        End Function

        ''' <summary>Opens a text file for Input, Output (created anew) or Append under the number.</summary>
        Public Sub FileOpen(ByVal fileNumber As Integer, ByVal fileName As String, ByVal mode As OpenMode, _
                            ByVal access As OpenAccess, ByVal share As OpenShare)
            Dim lock As FileShare = If(share = OpenShare.LockReadWrite, FileShare.None, FileShare.Read)
            Dim file As IDisposable
            Select Case mode
                Case OpenMode.Input
                    file = New StreamReader(New FileStream(fileName, FileMode.Open, FileAccess.Read, lock), ansi)
                Case OpenMode.Output, OpenMode.Append
                    Dim writer As New StreamWriter(New FileStream(fileName, If(mode = OpenMode.Append, FileMode.Append, FileMode.Create), _
                                                                  FileAccess.Write, lock), ansi)
                    writer.NewLine = vbCrLf
                    file = writer
                Case Else
                    Throw New NotSupportedException(mode.ToString())
            End Select
            SyncLock files
                files.Add(fileNumber, file)
            End SyncLock
        End Sub

        ''' <summary>Writes the text and a line break.</summary>
        Public Sub PrintLine(ByVal fileNumber As Integer, ByVal output As String)
            CType(files(fileNumber), StreamWriter).WriteLine(output)
        End Sub

        ''' <summary>Reads one line; past the end it throws, as LineInput does.</summary>
        Public Function LineInput(ByVal fileNumber As Integer) As String
            Dim line As String = CType(files(fileNumber), StreamReader).ReadLine()
            If line Is Nothing Then Throw New EndOfStreamException()
            Return line
        End Function

        ''' <summary>True when an input file has no more text.</summary>
        Public Function EOF(ByVal fileNumber As Integer) As Boolean
            Return CType(files(fileNumber), StreamReader).Peek() = -1
        End Function

        ''' <summary>Closes the files given, or every file opened here when none is given.</summary>
        Public Sub FileClose(ByVal ParamArray fileNumbers As Integer())
            SyncLock files
                Dim numbers As IEnumerable(Of Integer) = If(fileNumbers.Length = 0, files.Keys.ToArray(), fileNumbers)
                For Each number As Integer In numbers
                    If files.ContainsKey(number) Then
                        files(number).Dispose()
                        files.Remove(number)
                    End If
                Next
            End SyncLock
        End Sub

    End Module

End Namespace
