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
    End Class

End Namespace
