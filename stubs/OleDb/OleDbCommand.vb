' Stand-in for System.Data.OleDb.OleDbCommand with the Jet provider: the Jet SQL is rewritten for
' SQLite (JetSql) and run on the connection's SQLite file. The values of the parameters are bound
' to the ? markers by position; values beyond the number of markers are not used.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>SQL文</summary>
    Public NotInheritable Class OleDbCommand
        Inherits DbCommand
        Implements ICloneable

        Private text As String = String.Empty
        Private timeout As Integer = 30
        Private kind As CommandType = CommandType.Text
        Private conn As OleDbConnection
        Private tx As OleDbTransaction
        Private ReadOnly params As New OleDbParameterCollection()
        Private visible As Boolean = True
        Private rowSource As UpdateRowSource = UpdateRowSource.Both

        Public Sub New()
        End Sub

        Public Sub New(ByVal cmdText As String)
            CommandText = cmdText
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            CommandText = cmdText
            conn = connection
        End Sub

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection, ByVal transaction As OleDbTransaction)
            CommandText = cmdText
            conn = connection
            tx = transaction
        End Sub

#Region " プロパティ "

        Public Overrides Property CommandText As String
            Get
                Return text
            End Get
            Set(ByVal value As String)
                text = If(value, String.Empty)
            End Set
        End Property

        Public Overrides Property CommandTimeout As Integer
            Get
                Return timeout
            End Get
            Set(ByVal value As Integer)
                If value < 0 Then Throw New ArgumentException("Invalid CommandTimeout value " & value & "; the value must be >= 0.")
                timeout = value
            End Set
        End Property

        Public Sub ResetCommandTimeout()
            timeout = 30
        End Sub

        Public Overrides Property CommandType As CommandType
            Get
                Return kind
            End Get
            Set(ByVal value As CommandType)
                ' The stub stores this value only: execution always runs CommandText as SQL text.
                ' The real OleDbCommand treats the text differently for StoredProcedure and
                ' TableDirect.
                kind = value
            End Set
        End Property

        Public Shadows Property Connection As OleDbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As OleDbConnection)
                conn = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return conn
            End Get
            Set(ByVal value As DbConnection)
                conn = DirectCast(value, OleDbConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OleDbParameterCollection
            Get
                Return params
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return params
            End Get
        End Property

        Public Shadows Property Transaction As OleDbTransaction
            Get
                Return tx
            End Get
            Set(ByVal value As OleDbTransaction)
                tx = value
            End Set
        End Property

        Protected Overrides Property DbTransaction As DbTransaction
            Get
                Return tx
            End Get
            Set(ByVal value As DbTransaction)
                tx = DirectCast(value, OleDbTransaction)
            End Set
        End Property

        Public Overrides Property DesignTimeVisible As Boolean
            Get
                Return visible
            End Get
            Set(ByVal value As Boolean)
                visible = value
            End Set
        End Property

        Public Overrides Property UpdatedRowSource As UpdateRowSource
            Get
                Return rowSource
            End Get
            Set(ByVal value As UpdateRowSource)
                rowSource = value
            End Set
        End Property

#End Region

#Region " 実行 "

        Public Overrides Sub Cancel()
            ' Jet runs each statement to its end; there is nothing to cancel.
        End Sub

        ''' <summary>
        ''' Unlike the real Prepare, this stub does not check the connection. The real method throws
        ''' InvalidOperationException when Connection is not set or not open.
        ''' </summary>
        Public Overrides Sub Prepare()
            ' The statement is prepared when it runs.
        End Sub

        Public Shadows Function CreateParameter() As OleDbParameter
            Return New OleDbParameter()
        End Function

        Protected Overrides Function CreateDbParameter() As DbParameter
            Return CreateParameter()
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Dim c As OleDbConnection = CheckedConnection("ExecuteNonQuery")
            Dim list As String = Nothing, newTable As String = Nothing, rest As String = Nothing, source As String = Nothing
            Dim sql As String = text
            Try
                If JetSql.IsSelectInto(sql, list, newTable, rest, source) Then
                    ' SELECT ... INTO: a new table with the columns (and, from one table, the
                    ' declarations) of the source, filled with the rows of the query.
                    c.CloseReaders()
                    Dim ddl As String = If(source Is Nothing, Nothing, c.TableDdl(source))
                    If ddl IsNot Nothing Then
                        Run(c, JetSql.RenameCreateTable(ddl, newTable))
                        Return Run(c, "INSERT INTO " & newTable & " " & JetSql.Translate("SELECT * FROM " & rest))
                    End If
                    Run(c, "CREATE TABLE " & newTable & " AS " & JetSql.Translate("SELECT " & list & " FROM " & rest))
                    Using count As New SqliteCommand("SELECT count(*) FROM " & newTable, c.Sqlite)
                        Return Convert.ToInt32(count.ExecuteScalar())
                    End Using
                End If
                Dim primaryKey As String = JetSql.TranslateAddPrimaryKey(sql)
                If primaryKey IsNot Nothing Then
                    c.CloseReaders()
                    Run(c, primaryKey)
                    Return 0
                End If
                Dim translated As String = JetSql.Translate(sql)
                Select Case JetSql.FirstWord(translated)
                    Case "INSERT", "UPDATE", "DELETE"
                        Return Run(c, translated)
                    Case "SELECT"
                        Run(c, translated)
                        Return -1
                    Case Else
                        ' DDL: SQLite can't drop or change a table while a statement on it is open.
                        c.CloseReaders()
                        Run(c, translated)
                        Return 0
                End Select
            Catch ex As SqliteException
                Throw OleDbException.FromSqlite(ex, sql)
            End Try
        End Function

        Public Shadows Function ExecuteReader() As OleDbDataReader
            Return ExecuteReader(CommandBehavior.Default)
        End Function

        Public Shadows Function ExecuteReader(ByVal behavior As CommandBehavior) As OleDbDataReader
            Dim c As OleDbConnection = CheckedConnection("ExecuteReader")
            Dim translated As String = JetSql.Translate(text)
            Dim command As SqliteCommand = NewSqliteCommand(c, translated)
            Try
                Dim reader As SqliteDataReader = command.ExecuteReader(behavior And Not CommandBehavior.CloseConnection)
                Return New OleDbDataReader(c, command, reader, translated, behavior)
            Catch ex As SqliteException
                command.Dispose()
                Throw OleDbException.FromSqlite(ex, text)
            End Try
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return ExecuteReader(behavior)
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Using reader As OleDbDataReader = ExecuteReader()
                If reader.Read() AndAlso reader.FieldCount > 0 Then Return reader.GetValue(0)
                Return Nothing
            End Using
        End Function

        Public Function Clone() As OleDbCommand
            Dim copy As New OleDbCommand(text, conn, tx)
            copy.timeout = timeout
            copy.kind = kind
            copy.visible = visible
            copy.rowSource = rowSource
            For Each p As OleDbParameter In params
                ' Only the name and value of each parameter are copied. The real Clone copies
                ' every parameter with all its settings, including direction, type, size and
                ' precision.
                copy.params.Add(New OleDbParameter(p.ParameterName, p.Value))
            Next
            Return copy
        End Function

        Private Function CloneObject() As Object Implements ICloneable.Clone
            Return Clone()
        End Function

        ''' <summary>接続とトランザクションを確かめる(OleDbCommandと同じ規則)</summary>
        Private Function CheckedConnection(ByVal method As String) As OleDbConnection
            If conn Is Nothing Then Throw New InvalidOperationException(method & ": Connection property has not been initialized.")
            If conn.State <> ConnectionState.Open Then
                Throw New InvalidOperationException(method & " requires an open and available Connection. The connection's current state is closed.")
            End If
            Dim pending As OleDbTransaction = conn.PendingTransaction
            If tx IsNot Nothing AndAlso tx IsNot pending Then
                Throw New InvalidOperationException("The transaction is either not associated with the current connection or has been completed.")
            End If
            If pending IsNot Nothing AndAlso tx Is Nothing Then
                Throw New InvalidOperationException(method & " requires the command to have a transaction when the connection assigned to the command is in a pending local transaction.  The Transaction property of the command has not been initialized.")
            End If
            Return conn
        End Function

        ''' <summary>SQLiteのコマンドを作り、? の数だけパラメータを順に結び付ける</summary>
        Private Function NewSqliteCommand(ByVal c As OleDbConnection, ByVal sql As String) As SqliteCommand
            Dim needed As Integer = JetSql.CountParameters(sql)
            If needed > params.Count Then
                Throw OleDbException.Create("No value given for one or more required parameters. SQL: " & text, OleDbException.DB_E_PARAMNOTOPTIONAL, "3061")
            End If
            Dim command As New SqliteCommand(sql, c.Sqlite)
            command.CommandTimeout = timeout
            If c.PendingTransaction IsNot Nothing Then command.Transaction = c.PendingTransaction.Sqlite
            For i As Integer = 0 To needed - 1
                Dim value As Object = params(i).Value
                ' Only Value reaches SQLite. Direction, type and size are ignored, so output and
                ' return-value parameters are never filled back after execution, as they would be
                ' by the real OleDbCommand.
                command.Parameters.Add(New SqliteParameter() With {.Value = If(value Is Nothing, DBNull.Value, value)})
            Next
            Return command
        End Function

        Private Function Run(ByVal c As OleDbConnection, ByVal sql As String) As Integer
            Using command As SqliteCommand = NewSqliteCommand(c, sql)
                Return command.ExecuteNonQuery()
            End Using
        End Function

#End Region

    End Class

End Namespace
