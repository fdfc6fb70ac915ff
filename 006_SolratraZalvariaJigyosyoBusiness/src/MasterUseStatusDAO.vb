' Reads the status record in table T9KNR01 and the matching management record in table TTKNR01,
' and can reset the status in T9KNR01. Both reads map DB_RYO_JYOTAI_CD, DB_TTK_YMD and DB_TSD_YMD
' onto a MasterUseStatus object. The two find methods work the same way: they run a plain SELECT
' on the caller's connection, ask for a single result set, and copy only the first row into a new
' object. UpdateRyoJyotai runs inside the caller's transaction, so the change commits or rolls
' back together with the caller's other work.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' マスタ使用状況情報DAO
''' </summary>
''' <remarks></remarks>
Public Class MasterUseStatusDAO
    Implements IMasterUseStatusDAO

    ''' <summary>
    ''' マスタ使用状況情報テーブルからレコードを取得するSQL文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindMasterUseStatusSql() As String

        Dim paramSql As New StringBuilder
        ' There is no WHERE clause, so every row is selected, and the find method keeps only the
        ' first row it reads.
        paramSql.Append("SELECT * FROM T9KNR01 ")

        Return paramSql.ToString()
    End Function

    ''' <summary>
    ''' マスタ使用状況情報テーブルレコードの1件取得
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleMasterUseStatus(ByVal dataReader As IDataReader) As ControlMaster.TO.MasterUseStatus
        Dim masterUseStatus As ControlMaster.TO.MasterUseStatus = Nothing
        masterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(dataReader("DB_RYO_JYOTAI_CD")))
        masterUseStatus.SetTtkYmd(DBUtil.ToStr(dataReader("DB_TTK_YMD")))
        masterUseStatus.SetTsdYmd(DBUtil.ToStr(dataReader("DB_TSD_YMD")))
        Return masterUseStatus
    End Function


#Region " マスタ使用状況情報レコード取得 "
    ''' <summary>
    ''' マスタ使用状況情報レコードを取得
    ''' </summary>
    ''' <param name="con"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindMasterUseStatusTable(ByRef con As IDbConnection) As ControlMaster.TO.MasterUseStatus Implements IMasterUseStatusDAO.FindMasterUseStatusTable

        Dim selectSql As String = CreateFindMasterUseStatusSql()
        Try
            Using cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con

            ' The object is created before any reading, so an empty table returns an object whose
            ' fields were never set rather than Nothing.
            Dim MasterUseStatus As ControlMaster.TO.MasterUseStatus = New ControlMaster.TO.MasterUseStatus
            ' SingleResult tells the provider that only one result set is expected. The query has
            ' no ORDER BY, so if there are several rows, the database decides which one comes
            ' first.
            Using reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read Then
                ' The cast to IDataRecord only selects the indexer that takes a column name; the
                ' values read are the same as through the reader.
                MasterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_RYO_JYOTAI_CD")))
                MasterUseStatus.SetTtkYmd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_TTK_YMD")))
                MasterUseStatus.SetTsdYmd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_TSD_YMD")))
            End If

            reader.Close()
            cmd.Dispose()

            Return MasterUseStatus
            End Using
            End Using

        Catch ex As OleDbException
            ' This catch does not log the SQL before wrapping the exception in a DAOException,
            ' unlike UpdateRyoJyotai.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try

    End Function
#End Region

    ''' <summary>
    ''' マスタ使用状況情報管理テーブルからレコードを取得するSQL文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindMasterUseStatusManageSql() As String

        Dim paramSql As New StringBuilder
        paramSql.Append("SELECT * FROM TTKNR01 ")

        Return paramSql.ToString()
    End Function

#Region " マスタ使用状況情報管理レコード取得 "
    ''' <summary>
    ''' マスタ使用状況情報管理レコードを取得
    ''' </summary>
    ''' <param name="con"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindMasterUseStatusManageTable(ByRef con As IDbConnection) As ControlMaster.TO.MasterUseStatus Implements IMasterUseStatusDAO.FindMasterUseStatusManageTable

        Dim selectSql As String = CreateFindMasterUseStatusManageSql()
        Try
            Using cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con

            Dim MasterUseStatus As ControlMaster.TO.MasterUseStatus = New ControlMaster.TO.MasterUseStatus
            ' Same steps as FindMasterUseStatusTable but against TTKNR01. Only the first row is
            ' copied, and an empty table gives an object with unset fields.
            Using reader As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
            If reader.Read Then
                MasterUseStatus.SetRyoJyotaiCd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_RYO_JYOTAI_CD")))
                MasterUseStatus.SetTtkYmd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_TTK_YMD")))
                MasterUseStatus.SetTsdYmd(DBUtil.ToStr(CType(reader, IDataRecord)("DB_TSD_YMD")))
            End If

            reader.Close()
            cmd.Dispose()

            Return MasterUseStatus
            End Using
            End Using

        Catch ex As OleDbException
            ' As in FindMasterUseStatusTable, the error is wrapped in a DAOException without being
            ' logged.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try

    End Function
#End Region


#Region " マスタ使用状況情報テーブル更新"
    ''' <summary>
    ''' マスタ使用状況情報テーブルの利用状態を「0:マスタ保守中」で更新します
    ''' </summary>
    ''' <param name="tx"></param>
    ''' <remarks></remarks>
    Public Sub UpdateRyoJyotai(ByRef tx As System.Data.IDbTransaction) Implements IMasterUseStatusDAO.UpdateRyoJyotai
        Dim updateSql As String = CreateUpdateRyoJyotaiSql()
        Try
            ' The command is created on the transaction's own connection and enlisted through
            ' cmd.Transaction. ADO.NET providers reject a command run on a connection with an open
            ' transaction unless the command is enlisted in it.
            Using cmd As IDbCommand = tx.Connection.CreateCommand()
            cmd.CommandText = updateSql
            cmd.Transaction = tx
            ' The number of affected rows is ignored, so an empty table completes without error.
            cmd.ExecuteNonQuery()
            End Using
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, updateSql)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' 利用状態を「0:マスタ保守中」で更新するSQL文作成
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateUpdateRyoJyotaiSql() As String


        Dim updateParamSql As New StringBuilder
        ' There is no WHERE clause, so every row in T9KNR01 is set to '0'. The value is a literal,
        ' so the statement needs no parameters.
        updateParamSql.Append("UPDATE T9KNR01  ")
        updateParamSql.Append("SET DB_RYO_JYOTAI_CD = '0' ")

        Return updateParamSql.ToString()

    End Function

    ''' <summary>
    ''' A single shared instance is created when the class is first used; the private constructor
    ''' prevents any other.
    ''' </summary>
    Private Shared singleton As MasterUseStatusDAO = New MasterUseStatusDAO
    Public Shared Function GetInstance() As MasterUseStatusDAO
        Return singleton
    End Function

    Private Sub New()
        Return
    End Sub

End Class
