' Reads and writes two usage-state values stored as key/value rows in T0SET01, one under the key
' 'Limit_OfficeLedgerUse' and one under 'Limit_MasterUse'. Each public method gets a fixed SQL
' string from a private builder and runs it on the caller's connection or transaction. On failure
' the SQL is logged and the error is rethrown wrapped in a DAOException with the DAO002 message.
' The combined update writes both keys through one caller-owned transaction. Nothing here opens,
' commits or rolls back, so the caller must supply an open connection and decide when the writes
' become final.
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Public Class AllSetDAO
    Implements IAllSetDAO

#Region "シングルトン実装"
    ''' <summary>
    ''' Created once, eagerly. The class has no other fields, so every caller shares this instance
    ''' without any state being carried between calls.
    ''' </summary>
    Private Shared singleton As AllSetDAO = New AllSetDAO()

    Public Shared Function GetInstance() As AllSetDAO
        Return singleton
    End Function
    ''' <summary>
    ''' Private, so GetInstance is the only way to obtain an instance.
    ''' </summary>
    Private Sub New()
    End Sub
#End Region

    '**
    ' *T0Set01テーブルより事業所台帳状態を取得
    ' * con：コネクション
    ' * @return 事業所台帳利用状態
    '*
    Public Function FindLimitOfficeLedgerUse(ByRef con As IDbConnection) As String Implements IAllSetDAO.FindLimitOfficeLedgerUse
        ' SQL文
        Dim sql As String
        sql = CreateFindLimitOfficeLedgerUseSql()
        ' Only OleDbException is wrapped. Any other exception, such as one raised while reading,
        ' reaches the caller unchanged.
        Try
            ' 検索実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim db_Value As String = String.Empty

            ' If several rows carry the key, the loop keeps the value of the last row read. If
            ' none do, the String.Empty set above is returned.
            While dataReader.Read
                db_Value = DBUtil.ToStr(dataReader("DB_VALUE"))
            End While
            dataReader.Close()
            Return db_Value

        Catch e As OleDbException

            ' ログ出力
            LogUtil.WriteLog(e, sql)

            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        Finally
        End Try
    End Function

    '**
    ' *T0Set01テーブルよりマスタ利用状態を取得
    ' * con：コネクション
    ' * @return マスタ利用状態
    '*
    Public Function FindLimitMasterUse(ByRef con As IDbConnection) As String Implements IAllSetDAO.FindLimitMasterUse
        ' SQL文
        Dim sql As String
        sql = CreateFindLimitMasterUseSql()
        Try
            ' 検索実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim db_Value As String = String.Empty

            ' Same rules as FindLimitOfficeLedgerUse: the last matching row wins, and String.Empty
            ' is returned when no row has the key.
            While dataReader.Read
                db_Value = DBUtil.ToStr(dataReader("DB_VALUE"))
            End While
            dataReader.Close()
            Return db_Value

        Catch e As OleDbException

            ' ログ出力
            LogUtil.WriteLog(e, sql)

            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Function

    '**
    ' *マスタ使用状態を解放します
    ' * con：コネクション
    ' * limitFlg：使用状態
    '*
    Public Sub UpdateMasterUse(ByRef con As IDbConnection, ByVal limitFlg As String) Implements IAllSetDAO.UpdateMasterUse
        ' SQL文
        Dim sql As String
        sql = CreateUpdateMasterUseSql()
        Try
            ' 登録実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' The SQL uses a positional ? placeholder, so OLE DB binds this value by position and
            ' the name DB_VALUE is only a label. Because the parameter is an OleDbParameter, the
            ' connection must come from the OLE DB provider.
            command.Parameters.Add(New OleDbParameter("DB_VALUE", limitFlg))
            ' The affected-row count is ignored. If no Limit_MasterUse row exists, nothing is
            ' written and no error is raised.
            command.ExecuteNonQuery()
        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Sub

    '**
    ' *事業所台帳使用状態を解放します
    ' * con：コネクション
    ' * limitFlg：使用状態
    '*
    Public Sub UpdateOfficeLedgerUse(ByRef con As IDbConnection, ByVal limitFlg As String) Implements IAllSetDAO.UpdateOfficeLedgerUse
        ' SQL文
        Dim sql As String
        sql = CreateUpdateOfficeLedgerUseSql()
        Try
            ' 登録実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_VALUE", limitFlg))
            ' As in UpdateMasterUse, a missing Limit_OfficeLedgerUse row means zero rows are
            ' updated, and this goes unreported.
            command.ExecuteNonQuery()
        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Sub

    '**
    ' *事業所台帳使用状態とマスタ使用状態を解放します
    ' * tx：トランザクション
    ' * limitFlg：使用状態
    '*
    Public Sub UpdateOfficeLedgerUseAndMasterUse(ByVal tx As IDbTransaction, ByVal limitFlg As String) Implements IAllSetDAO.UpdateOfficeLedgerUseAndMasterUse
        ' Reassigned before each statement, so the catch block logs whichever of the two updates
        ' failed.
        Dim sql As String = String.Empty
        ' Unlike the single-key methods, this catches every exception type, so any failure reaches
        ' the caller as a DAOException.
        Try
            ' 事業所台帳使用中を解除
            sql = CreateUpdateOfficeLedgerUseSql()
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            ' Required because the connection has a pending transaction. OLE DB refuses to execute
            ' a command on it unless the command is given that transaction.
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_VALUE", limitFlg))
            command.ExecuteNonQuery()
            command.Dispose()

            ' マスタ使用中を解除
            sql = CreateUpdateMasterUseSql()
            command = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_VALUE", limitFlg))
            command.ExecuteNonQuery()
            command.Dispose()

        Catch e As Exception
            ' ログ出力
            LogUtil.WriteLog(e, sql)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Sub

    'SQL文字列作成
    Private Function CreateFindLimitOfficeLedgerUseSql() As String
        ' 検索用ＳＱＬ文
        Dim sql As New StringBuilder

        ' 取得項目
        sql.Append(" SELECT DB_VALUE FROM T0SET01 ")

        ' 検索条件
        sql.Append(" WHERE DB_KEY_NAME = 'Limit_OfficeLedgerUse' ")

        ' The leading and trailing spaces keep the appended fragments apart. The key is a literal,
        ' so this query takes no parameters.
        Return sql.ToString()
    End Function

    'SQL文字列作成
    Private Function CreateFindLimitMasterUseSql() As String
        ' 検索用ＳＱＬ文
        Dim sql As New StringBuilder

        ' 取得項目
        sql.Append(" SELECT DB_VALUE FROM T0SET01 ")

        ' 検索条件
        sql.Append(" WHERE DB_KEY_NAME = 'Limit_MasterUse' ")

        Return sql.ToString()
    End Function

    'SQL文字列作成
    Private Function CreateUpdateOfficeLedgerUseSql() As String
        ' 更新用ＳＱＬ文
        Dim sql As New StringBuilder

        ' 更新項目
        sql.Append(" UPDATE T0SET01 SET DB_VALUE = ? ")

        ' 更新条件
        sql.Append(" WHERE DB_KEY_NAME = 'Limit_OfficeLedgerUse' ")

        ' Targets the same key as the SELECT in CreateFindLimitOfficeLedgerUseSql, so
        ' FindLimitOfficeLedgerUse reads back what this writes.
        Return sql.ToString()
    End Function

    'SQL文字列作成
    Private Function CreateUpdateMasterUseSql() As String
        ' 更新用ＳＱＬ文
        Dim sql As New StringBuilder

        ' 更新項目
        sql.Append(" UPDATE T0SET01 SET DB_VALUE = ? ")

        ' 更新条件
        sql.Append(" WHERE DB_KEY_NAME = 'Limit_MasterUse' ")

        ' Targets the same key as CreateFindLimitMasterUseSql, pairing this write with
        ' FindLimitMasterUse.
        Return sql.ToString()
    End Function

End Class
