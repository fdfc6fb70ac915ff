Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Business

    ''' <summary>Keeps a copy of Db\ebisu.mdb and puts it back on Dispose.</summary>
    Friend NotInheritable Class SavedDatabase
        Implements IDisposable

        Private ReadOnly copy As String = Path.GetTempFileName()

        Public Sub New()
            File.Copy(ConnectionFactory.GetDBPath(), copy, True)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            File.Copy(copy, ConnectionFactory.GetDBPath(), True)
            File.Delete(copy)
        End Sub

        ''' <summary>Runs one statement on the database.</summary>
        Public Shared Sub Execute(ByVal sql As String)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.ExecuteNonQuery()
            Finally
                con.Close()
            End Try
        End Sub

        ''' <summary>The first value that a query returns.</summary>
        Public Shared Function Scalar(ByVal sql As String) As Object
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                Return cmd.ExecuteScalar()
            Finally
                con.Close()
            End Try
        End Function
    End Class

End Namespace
