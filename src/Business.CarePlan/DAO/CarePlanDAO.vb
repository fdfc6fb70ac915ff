Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace DAO

    ''' <summary>
    ''' 読み込まれたケアプラン（T3CPL01: 対象年月、保険者番号、被保険者番号、サービス種類、
    ''' 事業所番号、サービス開始/終了年月）を操作するDAOクラスです。
    ''' </summary>
    Public Class CarePlanDAO

        ''' <summary>唯一のインスタンス</summary>
        Private Shared singleton As New CarePlanDAO()

        Public Shared Function GetInstance() As CarePlanDAO
            Return singleton
        End Function

        Private Sub New()
        End Sub

        ''' <summary>
        ''' ケアプランが読み込まれている対象年月を新しい順に取得する。
        ''' </summary>
        Public Function FindTargetMonths(ByRef con As IDbConnection) As IList
            Dim sql As String = "SELECT DISTINCT DB_TSY_YMM FROM T3CPL01 ORDER BY DB_TSY_YMM DESC"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Dim months As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    months.Add(DBUtil.ToStr(dataReader("DB_TSY_YMM")))
                End While
                dataReader.Close()
                command.Dispose()
                Return months
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

    End Class

End Namespace
