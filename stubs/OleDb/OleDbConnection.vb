' Stand-in for System.Data.OleDb.OleDbConnection with the Jet provider (Microsoft.Jet.OLEDB.4.0):
' the Data Source of the connection string names the database file, an SQLite file. Provider,
' the database password and Mode are not used. As with Jet, opening a file that does not exist
' fails with an OleDbException.
Imports System.Data.Common
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>データベースファイルへの接続</summary>
    Public NotInheritable Class OleDbConnection
        Inherits DbConnection
        Implements ICloneable

        ''' <summary>ほかの接続が書き込み中のときに待つ時間(ミリ秒)</summary>
        Private Const BusyTimeout As Integer = 5000

        Private connString As String = String.Empty
        Private db As SqliteConnection
        Private pending As OleDbTransaction
        Private ReadOnly readers As New List(Of OleDbDataReader)

        Public Sub New()
        End Sub

        Public Sub New(ByVal connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

#Region " プロパティ "

        Public Overrides Property ConnectionString As String
            Get
                Return connString
            End Get
            Set(ByVal value As String)
                If db IsNot Nothing Then Throw New InvalidOperationException("Not allowed to change the 'ConnectionString' property. The connection's current state is open.")
                connString = If(value, String.Empty)
            End Set
        End Property

        Public Overrides ReadOnly Property ConnectionTimeout As Integer
            Get
                ' The stub always returns 15, even when the connection string sets Connect
                ' Timeout. The real OleDbConnection reports that keyword's value and uses 15 only
                ' as its default.
                Return 15
            End Get
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return String.Empty
            End Get
        End Property

        ''' <summary>接続文字列の Data Source(データベースファイルのパス)</summary>
        Public Overrides ReadOnly Property DataSource As String
            Get
                Return Keyword("Data Source")
            End Get
        End Property

        Public ReadOnly Property Provider As String
            Get
                Return Keyword("Provider")
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                ' The stub returns the SQLite engine's version string, not the version reported by
                ' a Jet provider. When the connection is closed it still throws
                ' InvalidOperationException, as the real property does.
                Return Sqlite.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return If(db Is Nothing, ConnectionState.Closed, ConnectionState.Open)
            End Get
        End Property

        Private Function Keyword(ByVal name As String) As String
            Dim builder As New DbConnectionStringBuilder()
            builder.ConnectionString = connString
            Dim value As Object = Nothing
            If builder.TryGetValue(name, value) Then Return CStr(value)
            Return String.Empty
        End Function

#End Region

#Region " 開閉 "

        Public Overrides Sub Open()
            If db IsNot Nothing Then Throw New InvalidOperationException("The connection was not closed. The connection's current state is open.")
            Dim source As String = DataSource
            ' The program joins its paths with "\".
            Dim path As String = source.Replace("\"c, "/"c)
            If path.Length = 0 OrElse Not File.Exists(path) Then
                Throw OleDbException.Create("Could not find file '" & source & "'.", OleDbException.E_FAIL, "3024")
            End If
            Dim builder As New SqliteConnectionStringBuilder()
            builder.DataSource = path
            builder.FailIfMissing = True
            builder.Pooling = False
            Dim connection As New SqliteConnection(builder.ToString())
            Try
                connection.Open()
                Using command As New SqliteCommand("PRAGMA busy_timeout = " & BusyTimeout, connection)
                    command.ExecuteNonQuery()
                End Using
                ' reads the file header: a file that is no database fails here, as with Jet
                Using command As New SqliteCommand("SELECT count(*) FROM sqlite_master", connection)
                    command.ExecuteScalar()
                End Using
            Catch ex As SqliteException
                connection.Dispose()
                Throw OleDbException.FromSqlite(ex, Nothing)
            End Try
            db = connection
            OnStateChange(New StateChangeEventArgs(ConnectionState.Closed, ConnectionState.Open))
        End Sub

        ''' <summary>接続を閉じる。開いたままのリーダーは閉じ、保留中のトランザクションはロールバックする</summary>
        Public Overrides Sub Close()
            If db Is Nothing Then Return
            CloseReaders()
            If pending IsNot Nothing Then pending.Abandon()
            db.Close()
            db.Dispose()
            db = Nothing
            OnStateChange(New StateChangeEventArgs(ConnectionState.Open, ConnectionState.Closed))
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public Overrides Sub ChangeDatabase(ByVal value As String)
            Throw New NotSupportedException("A Jet database file holds one database.")
        End Sub

        Private Function Clone() As Object Implements ICloneable.Clone
            Return New OleDbConnection(connString)
        End Function

#End Region

#Region " コマンドとトランザクション "

        Public Shadows Function CreateCommand() As OleDbCommand
            Return New OleDbCommand(String.Empty, Me)
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Public Shadows Function BeginTransaction() As OleDbTransaction
            Return BeginTransaction(IsolationLevel.ReadCommitted)
        End Function

        Public Shadows Function BeginTransaction(ByVal isolationLevel As IsolationLevel) As OleDbTransaction
            Dim connection As SqliteConnection = Sqlite
            If pending IsNot Nothing Then Throw New InvalidOperationException("OleDbConnection does not support parallel transactions.")
            If isolationLevel = IsolationLevel.Unspecified Then isolationLevel = IsolationLevel.ReadCommitted
            Try
                ' BEGIN IMMEDIATE: the write lock is taken at the start, so two transactions
                ' wait for each other instead of failing when both start writing.
                pending = New OleDbTransaction(Me, connection.BeginTransaction(IsolationLevel.Serializable), isolationLevel)
            Catch ex As SqliteException
                Throw OleDbException.FromSqlite(ex, Nothing)
            End Try
            Return pending
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return BeginTransaction(isolationLevel)
        End Function

#End Region

#Region " スタンドインの内部 "

        ''' <summary>開いているSQLiteの接続</summary>
        Friend ReadOnly Property Sqlite As SqliteConnection
            Get
                If db Is Nothing Then Throw New InvalidOperationException("The connection is not open. The connection's current state is closed.")
                Return db
            End Get
        End Property

        ''' <summary>保留中のトランザクション</summary>
        Friend Property PendingTransaction As OleDbTransaction
            Get
                Return pending
            End Get
            Set(ByVal value As OleDbTransaction)
                pending = value
            End Set
        End Property

        Friend Sub Track(ByVal reader As OleDbDataReader)
            readers.Add(reader)
        End Sub

        Friend Sub Untrack(ByVal reader As OleDbDataReader)
            readers.Remove(reader)
        End Sub

        ''' <summary>
        ''' 開いたままのリーダーを閉じる。SQLiteは実行中の文がある接続で表を削除・変更できないため、
        ''' DDLの前と接続を閉じる時に呼ぶ。
        ''' </summary>
        Friend Sub CloseReaders()
            For Each reader As OleDbDataReader In readers.ToArray()
                reader.Close()
            Next
        End Sub

        ''' <summary>表の列数(表がなければ -1)</summary>
        Friend Function ColumnCount(ByVal table As String) As Integer
            Using command As New SqliteCommand("SELECT count(*) FROM pragma_table_info(?)", Sqlite)
                command.Parameters.Add(New SqliteParameter() With {.Value = table})
                Dim n As Integer = Convert.ToInt32(command.ExecuteScalar())
                Return If(n = 0, -1, n)
            End Using
        End Function

        ''' <summary>表のCREATE TABLE文(表がなければNothing)</summary>
        Friend Function TableDdl(ByVal table As String) As String
            Using command As New SqliteCommand("SELECT sql FROM sqlite_master WHERE type = 'table' AND name = ? COLLATE NOCASE", Sqlite)
                command.Parameters.Add(New SqliteParameter() With {.Value = table.Trim("["c, "]"c)})
                Dim ddl As Object = command.ExecuteScalar()
                Return If(ddl Is Nothing OrElse TypeOf ddl Is DBNull, Nothing, CStr(ddl))
            End Using
        End Function

#End Region

    End Class

End Namespace
