' Reads the code/name master table T0COD02 and returns, for one category value, each code with its
' display name as CodeName objects. It has the same shape as Code1NameMasterDAO but uses the COD2
' columns. Both finders bind the category to one positional placeholder and build their results
' through AssembleCodeName. One finder sorts by the code and the other by DB_IDX_SEQ. An
' OleDbException is logged together with the SQL and the category, then rethrown as a
' DAOException.
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' コード₂名称マスタのDAO
''' </summary>
''' <remarks></remarks>
Public Class Code2NameMasterDAO
    Implements ICodeNameMasterDAO

#Region "シングルトン実装"
    ''' <summary>
    ''' The only instance, built when the class is first used. No instance fields exist, so sharing
    ''' it carries no state between calls.
    ''' </summary>
    Private Shared singleton As Code2NameMasterDAO = New Code2NameMasterDAO()

    Public Shared Function GetInstance() As Code2NameMasterDAO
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
            ' OLE DB binds by position, so this value fills the single ? in the WHERE clause.
            ' DB_COD2XX_KBN is only a label.
            command.Parameters.Add(New OleDbParameter("DB_COD2XX_KBN", type))
            ' The nested Using blocks release the reader and command when Return leaves the block
            ' or an exception is thrown.
            Using dataReader As IDataReader = command.ExecuteReader()

            ' アセンブル
            Dim codeNames As IList = New ArrayList()
            ' Each row becomes one CodeName in DB_COD2XX_COD order. An unknown category leaves the
            ' list empty rather than returning Nothing.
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
            Using command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' Same single positional parameter as FindByType. Only the sort order of the result
            ' differs.
            command.Parameters.Add(New OleDbParameter("DB_COD2XX_KBN", type))
            Using dataReader As IDataReader = command.ExecuteReader()

            ' アセンブル
            Dim codeNames As IList = New ArrayList()
            ' Rows arrive in DB_IDX_SEQ order, which need not match code order.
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

    '**
    ' * 区分を抽出条件としたコード名称マスタSQL文を取得します.<br/>
    ' * <br/>
    ' * @return コード名称マスタSQL
    ' *
    Private Function CreateFindByTypeSql() As String

        ' 検索用SQL文
        Dim sql As New StringBuilder
        sql.Append("SELECT DB_COD2XX_COD, DB_COD2NAMXX_KNJ ")
        sql.Append("FROM T0COD02 ")
        ' One ? receives the category. The ORDER BY on the code column fixes the list order.
        sql.Append("WHERE DB_COD2XX_KBN = ? ORDER BY DB_COD2XX_COD")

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
        sql.Append("SELECT DB_COD2XX_COD, DB_COD2NAMXX_KNJ ")
        sql.Append("FROM T0COD02 ")
        ' Identical to CreateFindByTypeSql except for the sort on DB_IDX_SEQ.
        sql.Append("WHERE DB_COD2XX_KBN = ? ORDER BY DB_IDX_SEQ")

        Return sql.ToString
    End Function

    '**
    ' *コード名称TOの組み立てを行います
    ' * @return コード名称TO
    ' *
    Private Function AssembleCodeName(ByVal dataReader As IDataReader) As CodeName
        ' The constructor takes the code first and the name second. The names looked up here must
        ' appear in both SELECT lists, or the reader throws.
        Dim codeNameTO As New CodeName(DBUtil.ToStr(dataReader("DB_COD2XX_COD")), DBUtil.ToStr(dataReader("DB_COD2NAMXX_KNJ")))
        Return codeNameTO
    End Function

End Class
