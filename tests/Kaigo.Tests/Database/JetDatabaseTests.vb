Imports System.Data.OleDb
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

' The database the program opens (testroot/Db/ebisu.mdb, made by build/Database.targets) through
' ConnectionFactory and the program's own classes.
<Collection("Database")>
Public Class JetDatabaseTests

    <Fact>
    Public Sub OpeningAMissingDatabaseFileThrowsDao001()
        Assert.False(IO.File.Exists(ConnectionFactory.GetDBForTryPath().Replace("\"c, "/"c)), "testroot has no trial database")
        Dim ex As DAOException = Assert.Throws(Of DAOException)(Function() ConnectionFactory.GetTryOpenConnection())
        Assert.Equal(ErrorMessageResource.GetInstance.GetMessage("DAO001"), ex.Message)
        Assert.IsType(Of OleDbException)(ex.InnerException)
    End Sub

End Class
