' Stand-in for System.Data.OleDb.OleDbTransaction with the Jet provider: a transaction of the
' connection's SQLite file.
Imports System.Data.Common
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    ''' <summary>接続のトランザクション</summary>
    Public NotInheritable Class OleDbTransaction
        Inherits DbTransaction

        Private conn As OleDbConnection
        Private tx As SqliteTransaction
        Private ReadOnly level As IsolationLevel

        Friend Sub New(ByVal connection As OleDbConnection, ByVal transaction As SqliteTransaction, ByVal isolationLevel As IsolationLevel)
            conn = connection
            tx = transaction
            level = isolationLevel
        End Sub

        Friend ReadOnly Property Sqlite As SqliteTransaction
            Get
                Return tx
            End Get
        End Property

        ''' <summary>トランザクションの接続(終わった後はNothing)</summary>
        Public Shadows ReadOnly Property Connection As OleDbConnection
            Get
                Return conn
            End Get
        End Property

        Protected Overrides ReadOnly Property DbConnection As DbConnection
            Get
                Return conn
            End Get
        End Property

        Public Overrides ReadOnly Property IsolationLevel As IsolationLevel
            Get
                CheckPending()
                Return level
            End Get
        End Property

        Private Sub CheckPending()
            If conn Is Nothing Then Throw New InvalidOperationException("This OleDbTransaction has completed; it is no longer usable.")
        End Sub

        Public Overrides Sub Commit()
            CheckPending()
            Try
                tx.Commit()
            Catch ex As SqliteException
                ' still pending: the caller may roll back
                Throw OleDbException.FromSqlite(ex, Nothing)
            End Try
            Finish()
        End Sub

        Public Overrides Sub Rollback()
            CheckPending()
            ' Rollback goes through Abandon, which swallows a SqliteException from SQLite's
            ' rollback and still ends the transaction, whereas the OleDb provider reports a failed
            ' rollback as an exception.
            Abandon()
        End Sub

        ''' <summary>ロールバックする。SQLiteが失敗した文とともに既に終えていても例外にしない</summary>
        Friend Sub Abandon()
            Try
                tx.Rollback()
            Catch ex As SqliteException
            End Try
            Finish()
        End Sub

        Private Sub Finish()
            conn.PendingTransaction = Nothing
            tx.Dispose()
            conn = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso conn IsNot Nothing Then Abandon()
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
