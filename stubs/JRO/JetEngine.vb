' Stand-in for the COM library JRO (Microsoft Jet and Replication Objects 2.6, "JRO.JetEngine"), as its
' interop assembly Interop.JRO shows it: the interface JetEngine and the class JetEngineClass.
' Only CompactDatabase is here, the one member the program calls (016 MDBOptimizer). The database is an
' SQLite file (see the System.Data.OleDb stand-in), so compacting writes a vacuumed copy of the source
' file to the destination with SQLite's VACUUM INTO, through Mono.Data.Sqlite.

Imports System.Data.Common
Imports System.IO
Imports System.Runtime.InteropServices
Imports Mono.Data.Sqlite

Namespace JRO

    ''' <summary>Jet engine operations (interop interface of JRO.JetEngine).</summary>
    <CoClass(GetType(JetEngineClass))>
    Public Interface JetEngine
        ''' <summary>Writes a compacted copy of the source database to the destination.</summary>
        ''' <param name="SourceConnection">Connection string naming the source database (Data Source=...).</param>
        ''' <param name="Destconnection">Connection string naming the new database file, which must not exist.</param>
        Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String)
    End Interface

    ''' <summary>The creatable class of JRO.JetEngine.</summary>
    Public Class JetEngineClass
        Implements JetEngine

        Public Sub CompactDatabase(ByVal SourceConnection As String, ByVal Destconnection As String) _
            Implements JetEngine.CompactDatabase

            Dim source As String = GetDataSource(SourceConnection)
            Dim dest As String = GetDataSource(Destconnection)
            If Not File.Exists(source) Then
                Throw New COMException("Could not find file '" & source & "'.")
            End If
            ' Like Jet, refuse to write over an existing file.
            If File.Exists(dest) Then
                Throw New COMException("Database already exists.")
            End If

            Using con As New SqliteConnection("Data Source=" & source)
                con.Open()
                Using cmd As SqliteCommand = con.CreateCommand()
                    cmd.CommandText = "VACUUM INTO ?"
                    cmd.Parameters.Add(New SqliteParameter() With {.Value = dest})
                    cmd.ExecuteNonQuery()
                End Using
            End Using
        End Sub

        ''' <summary>The file named by "Data Source" of a connection string, as a path of this system.</summary>
        Private Shared Function GetDataSource(ByVal connectionString As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connectionString
            Dim value As Object = Nothing
            If Not builder.TryGetValue("Data Source", value) OrElse String.IsNullOrEmpty(CStr(value)) Then
                Throw New COMException("No Data Source in '" & connectionString & "'.")
            End If
            ' The program writes Windows paths (\); SQLite opens the file by a path of this system.
            Dim path As String = CStr(value)
            If System.IO.Path.DirectorySeparatorChar = "/"c Then
                path = path.Replace("\"c, "/"c)
            End If
            Return path
        End Function

    End Class

End Namespace
