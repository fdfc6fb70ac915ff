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

        ''' <summary>Runs one statement on the database, the values bound to its ? in order.</summary>
        Public Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Command(con, sql, values).ExecuteNonQuery()
            Finally
                con.Close()
            End Try
        End Sub

        ''' <summary>The first value that a query returns, the values bound to its ? in order.</summary>
        Public Shared Function Scalar(ByVal sql As String, ByVal ParamArray values() As Object) As Object
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Return Command(con, sql, values).ExecuteScalar()
            Finally
                con.Close()
            End Try
        End Function

        ''' <summary>A command of the connection with the values bound to its ? in order.</summary>
        Public Shared Function Command(ByVal con As IDbConnection, ByVal sql As String, ByVal ParamArray values() As Object) As IDbCommand
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = sql
            For Each value As Object In values
                Dim parameter As IDbDataParameter = cmd.CreateParameter()
                parameter.Value = value
                cmd.Parameters.Add(parameter)
            Next
            Return cmd
        End Function
    End Class

End Namespace
