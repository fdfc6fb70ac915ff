Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.CarePlan.DAO

''' <summary>
''' ケアプラン（介護予防サービス計画）担当クラス
''' </summary>
Public Class CarePlanManager

    ' シングルトンパターン（インスタンスは１つ）を採用し、予めインスタンス生成。
    Private Shared singleton As New CarePlanManager()

    ''' <summary>
    ''' （自ら）のインスタンスを返す。
    ''' </summary>
    Public Shared Function GetInstance() As CarePlanManager
        Return singleton
    End Function

    Private Sub New()
    End Sub

    ''' <summary>
    ''' ケアプランが読み込まれている対象年月の一覧を新しい順に返す。
    ''' </summary>
    ''' <returns>対象年月（YYYYMM）のリスト。読み込まれていない場合は空</returns>
    Public Function GetTargetMonths() As IList
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return CarePlanDAO.GetInstance().FindTargetMonths(con)
        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 対象年月に読み込まれているケアプラン登録明細を保険者番号順に返す。
    ''' </summary>
    ''' <param name="targetMonth">対象年月（YYYYMM）</param>
    ''' <returns>CarePlanRegistDetail のリスト。ない場合は空</returns>
    Public Function GetRegistDetails(ByVal targetMonth As String) As IList
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return CarePlanDAO.GetInstance().FindRegistDetails(con, targetMonth)
        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

End Class
