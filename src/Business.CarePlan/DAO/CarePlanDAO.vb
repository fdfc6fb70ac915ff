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

        ''' <summary>
        ''' 対象年月のケアプラン登録明細を保険者番号、被保険者番号、サービス種類の順に取得する。
        ''' </summary>
        Public Function FindRegistDetails(ByRef con As IDbConnection, ByVal targetMonth As String) As IList
            Dim sql As String = "SELECT DB_PWI_BAN, DB_HHS_BAN, DB_SVSSYU_COD, DB_JGS_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM FROM T3CPL01 WHERE DB_TSY_YMM = ? ORDER BY DB_PWI_BAN, DB_HHS_BAN, DB_SVSSYU_COD"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_TSY_YMM", targetMonth))
                Dim details As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    Dim detail As New [TO].CarePlanRegistDetail()
                    detail.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
                    detail.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
                    detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
                    detail.SetServiceOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
                    detail.SetServiceStartYM(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
                    detail.SetServiceEndYM(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
                    details.Add(detail)
                End While
                dataReader.Close()
                command.Dispose()
                Return details
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

    End Class

End Namespace
