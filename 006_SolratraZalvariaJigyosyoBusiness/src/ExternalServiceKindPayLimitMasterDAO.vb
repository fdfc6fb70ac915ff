' Reads every row of table T0LMT02 into a list of ExternalServiceKindPayLimit transfer objects,
' ordered by DB_SVSSYU_COD and then DB_TKYSTA_YMM. FindAllExternalServiceKindPayLimit gets its SQL
' from CreateFindAllExternalServiceKindPayLimitSql, runs it on the caller's open connection, and
' passes each row to AssembleExternalServiceKindPayLimitTO. The class holds no state apart from
' the shared instance returned by GetInstance, so that one instance serves every caller.
Imports System
Imports System.Collections
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' 支給限度額マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ExternalServiceKindPayLimitMasterDAO
    Implements IExternalServiceKindPayLimitMasterDAO

    ''' <summary>
    ''' 支給限度額マスタ　すべて取得（サービス種類、有効期間開始月の順）
    ''' </summary>
    ''' <param name="con"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindAllExternalServiceKindPayLimit(ByRef con As IDbConnection) As IList Implements ControlMaster.DAO.IExternalServiceKindPayLimitMasterDAO.FindAllExternalServiceKindPayLimit

        Dim selectSql As String = CreateFindAllExternalServiceKindPayLimitSql()

        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con
            ' The Using block closes the reader even if building a row throws. A table with no
            ' rows gives an empty list, not Nothing.
            Using reader As IDataReader = cmd.ExecuteReader()

            Dim serviceKindPayLimitList As IList = New ArrayList()
            While reader.Read()
                serviceKindPayLimitList.Add(AssembleExternalServiceKindPayLimitTO(reader))
            End While

            reader.Close()

            Return serviceKindPayLimitList
            End Using

        Catch ex As OleDbException
            ' Only OleDbException is caught here: the failing SQL is logged, then the error is
            ' rethrown as a DAOException with message DAO002 and the original as its inner
            ' exception. Other exception types pass through unlogged and unwrapped.
            LogUtil.WriteLog(ex, selectSql)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 支給限度額マスタ　すべて取得（サービス種類、有効期間開始月の順）のSQL作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindAllExternalServiceKindPayLimitSql() As String

        Dim paramSql As New StringBuilder
        paramSql.Append("SELECT * FROM T0LMT02 ")
        ' Rows come back grouped by service kind, and within each kind by start month; callers
        ' receive the list in this order.
        paramSql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM")

        Return paramSql.ToString()
    End Function

    ''' <summary>
    ''' 支給限度額マスタ　すべて取得（サービス種類、有効期間開始月の順）の結果セットから
    ''' 支給限度額TOを生成
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleExternalServiceKindPayLimitTO(ByRef dataReader As IDataReader) As ControlMaster.TO.ExternalServiceKindPayLimit

        ' Service kind, DB_YKGJTI_KBN and start month go to the constructor. End month and limit
        ' units are set afterwards through the setters.
        Dim serviceKindPayLimit As New ControlMaster.TO.ExternalServiceKindPayLimit( _
            DBUtil.ToStr(dataReader("DB_SVSSYU_COD")), _
            DBUtil.ToStr(dataReader("DB_YKGJTI_KBN")), _
            DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        serviceKindPayLimit.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        serviceKindPayLimit.SetLimitUnitage(DBUtil.ToInt(dataReader("DB_SRISKUGND_TNI")))

        Return serviceKindPayLimit
    End Function

    ''' <summary>
    ''' The instance is created when the class is first used, and the private constructor below
    ''' prevents any other instance.
    ''' </summary>
    Private Shared singleton As ExternalServiceKindPayLimitMasterDAO = New ExternalServiceKindPayLimitMasterDAO
    Public Shared Function GetInstance() As ExternalServiceKindPayLimitMasterDAO
        Return singleton
    End Function

    Private Sub New()
        Return
    End Sub

End Class
