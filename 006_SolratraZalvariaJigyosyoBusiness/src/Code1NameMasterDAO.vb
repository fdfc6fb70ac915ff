' Reads the code/name master table T0COD01 and returns, for one category value, every code with
' its display name as CodeName objects. Both public finders bind the category to a single
' positional placeholder and build their results through AssembleCodeName. They differ only in the
' SQL they use: one sorts by the code column, the other by DB_IDX_SEQ. An OleDbException is logged
' together with the SQL and the category, then rethrown as a DAOException. The class is exposed
' through ICodeNameMasterDAO, which Code2NameMasterDAO also implements over T0COD02.
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' コード₁名称マスタのDAO
''' </summary>
''' <remarks></remarks>
Public Class Code1NameMasterDAO
    Implements ICodeNameMasterDAO

#Region "シングルトン実装"
    ''' <summary>
    ''' Eagerly created single instance returned by GetInstance. The class has no instance fields.
    ''' </summary>
    Private Shared singleton As Code1NameMasterDAO = New Code1NameMasterDAO()

    Public Shared Function GetInstance() As Code1NameMasterDAO
        Return singleton
    End Function
    Private Sub New()
    End Sub
#End Region

    ''' <summary>
    ''' 区分を抽出条件として、コード名称マスタを取得します
    ''' </summary>
    ''' <param name="type">コード区分</param>
    ''' <returns>コード名称(IList)</returns>
    ''' <remarks></remarks>
    Public Function FindByType(ByRef con As IDbConnection, ByVal type As String) As IList Implements ICodeNameMasterDAO.FindByType

        Dim codeNameTO As CodeName = Nothing

        ' SQL文
        Dim sql As String
        sql = CreateFindByTypeSql()

        Try
            ' 検索実行
            Using command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' The placeholder is positional, so only the order of Add matters and the parameter
            ' name is a label.
            command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", type))
            ' The two Using blocks dispose the reader and the command even when Return exits from
            ' inside them or Read throws.
            Using dataReader As IDataReader = command.ExecuteReader()

            ' アセンブル
            Dim codeNames As IList = New ArrayList()
            ' A category with no rows gives an empty list, not Nothing. Rows are added in
            ' DB_COD1XX_COD order.
            While dataReader.Read
                codeNameTO = AssembleCodeName(dataReader)
                codeNames.Add(codeNameTO)
            End While
            dataReader.Close()

            Return codeNames
            End Using
            End Using

        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql, type)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Function

    ''' <summary>
    ''' 区分を抽出条件として、コード名称マスタを取得します
    ''' </summary>
    ''' <param name="type">コード区分</param>
    ''' <returns>コード名称(IList)</returns>
    ''' <remarks></remarks>
    Public Function FindByTypeId(ByRef con As IDbConnection, ByVal type As String) As IList Implements ICodeNameMasterDAO.FindByTypeId

        Dim codeNameTO As CodeName = Nothing

        ' SQL文
        Dim sql As String
        sql = CreateFindByTypeSqlId()

        Try
            ' 検索実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' Same binding as FindByType. Only the ORDER BY differs, so the list follows
            ' DB_IDX_SEQ instead of the code.
            command.Parameters.Add(New OleDbParameter("DB_COD1XX_KBN", type))
            ' The Using block disposes the reader on Return or on an exception thrown while
            ' reading.
            Using dataReader As IDataReader = command.ExecuteReader()

            ' アセンブル
            Dim codeNames As IList = New ArrayList()
            While dataReader.Read
                codeNameTO = AssembleCodeName(dataReader)
                codeNames.Add(codeNameTO)
            End While
            dataReader.Close()

            Return codeNames
            End Using

        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql, type)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Function

    '**
    ' * 区分を抽出条件としたコード名称マスタSQL文を取得します.<br/>
    ' * <br/>
    ' * @return コード名称マスタSQL
    ' *
    Private Function CreateFindByTypeSql() As String

        ' 検索用SQL文
        Dim sql As New StringBuilder
        sql.Append("SELECT DB_COD1XX_COD, DB_COD1NAMXX_KNJ ")
        sql.Append("FROM T0COD01 ")
        ' One ? placeholder receives the category. Sorting on the code column gives code order.
        sql.Append("WHERE DB_COD1XX_KBN = ? ORDER BY DB_COD1XX_COD")

        Return sql.ToString
    End Function

    '**
    ' * 区分を抽出条件としたコード名称マスタSQL文を取得します.<br/>
    ' * <br/>
    ' * @return コード名称マスタSQL
    ' *
    Private Function CreateFindByTypeSqlId() As String

        ' 検索用SQL文
        Dim sql As New StringBuilder
        sql.Append("SELECT DB_COD1XX_COD, DB_COD1NAMXX_KNJ ")
        sql.Append("FROM T0COD01 ")
        ' Same columns and filter as CreateFindByTypeSql. Sorting on DB_IDX_SEQ lets the list
        ' order differ from code order.
        sql.Append("WHERE DB_COD1XX_KBN = ? ORDER BY DB_IDX_SEQ")

        Return sql.ToString
    End Function

    '**
    ' *コード名称TOの組み立てを行います
    ' * @return コード名称TO
    ' *
    Private Function AssembleCodeName(ByVal dataReader As IDataReader) As CodeName
        ' The code is passed first and the name second. These column names must match the SELECT
        ' lists above, because the reader's lookup by name throws when a column is missing.
        Dim codeNameTO As New CodeName(DBUtil.ToStr(dataReader("DB_COD1XX_COD")), DBUtil.ToStr(dataReader("DB_COD1NAMXX_KNJ")))
        Return codeNameTO
    End Function

End Class
