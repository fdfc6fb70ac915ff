' Looks up the T0SEL01 entries for one code kind, grouping code kind and grouping code that are in
' force on a given base date, and returns them as ServiceCodeSearchType objects ordered by
' DB_SORT_SEQ. FindByType builds SQL with five positional markers, binds them through
' SetFindByTypeParameters, and turns each row into an object through
' AssembleServiceCodeSearchType. On an OleDbException, the SQL and all four argument values are
' logged before the error is rethrown as a DAOException. GetInstance returns one shared instance.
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
''' サービスコード検索区分マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class ServiceCodeSearchTypeMasterDAO
    Implements IServiceCodeSearchTypeMasterDAO

    ''' <summary>
    ''' 　サービスコード検索区分マスタから対象区分のコード基本情報を抽出するSQL文取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateFindByTypeSql() As String

        Dim paramSql As New StringBuilder
        paramSql.Append("SELECT *  ")
        paramSql.Append("FROM ")
        paramSql.Append("    T0SEL01 ")
        paramSql.Append("WHERE ")
        ' With OleDbParameter the markers are matched by position, not by the names given later.
        ' The order of the Add calls must therefore match the order of the ? marks here.
        paramSql.Append("    DB_CODSYB_SEQ = ? ")
        paramSql.Append("    AND DB_BRICODSYB_SEQ = ? ")
        paramSql.Append("    AND DB_BRI_COD = ? ")
        ' Both ends of the range are inclusive, so a row whose end date equals the base date still
        ' matches. The same base date fills both markers.
        paramSql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
        paramSql.Append("ORDER BY ")
        paramSql.Append("    DB_SORT_SEQ ")

        Return paramSql.ToString()

    End Function

    ''' <summary>
    ''' サービスコード検索区分マスタから対象区分のコード基本情報を抽出するSQL文に対するパラメータ設定
    ''' </summary>
    ''' <param name="command"></param>
    ''' <param name="codeKindNo"></param>
    ''' <param name="groupingCodeKindNo"></param>
    ''' <param name="groupingCode"></param>
    ''' <param name="startDate"></param>
    ''' <remarks></remarks>
    Private Sub SetFindByTypeParameters(ByRef command As IDbCommand, ByVal codeKindNo As String, ByVal groupingCodeKindNo As String, ByVal groupingCode As String, ByVal startDate As String)
        command.Parameters.Add(New OleDbParameter("DB_CODSYB_SEQ", codeKindNo))
        command.Parameters.Add(New OleDbParameter("DB_BRICODSYB_SEQ", groupingCodeKindNo))
        command.Parameters.Add(New OleDbParameter("DB_BRI_COD", groupingCode))
        ' startDate is added twice because it fills both range markers. Dropping either Add would
        ' shift each later value onto the wrong marker.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", startDate))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", startDate))
    End Sub

    ''' <summary>
    ''' コードマスタから対象区分のコード基本情報を抽出するSQL文による実行結果から
    ''' サービスコード検索区分の内容を生成
    ''' </summary>
    ''' <param name="dataReader"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AssembleServiceCodeSearchType(ByVal dataReader As IDataReader) As ControlMaster.TO.ServiceCodeSearchType
        ' DB_COD_COD is converted with CStr and Trim rather than DBUtil.ToStr, so a database null
        ' there raises an exception instead of being converted. Trim removes leading and trailing
        ' spaces from the code.
        Dim serviceCodeSearchType As New ControlMaster.TO.ServiceCodeSearchType( _
                                                        CStr(dataReader("DB_COD_COD")).Trim(), DBUtil.ToStr(dataReader("DB_CODRYK_KNJ")))
        Return serviceCodeSearchType
    End Function

    ''' <summary>
    ''' 指定された区分に該当するサービスコード検索情報を取得
    ''' </summary>
    ''' <param name="con"></param>
    ''' <param name="codeKindNo"></param>
    ''' <param name="groupingCodeKindNo"></param>
    ''' <param name="groupingCode"></param>
    ''' <param name="startDate">基準日</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function FindByType(ByRef con As System.Data.IDbConnection, ByVal codeKindNo As String, ByVal groupingCodeKindNo As String, ByVal groupingCode As String, ByVal startDate As String) As System.Collections.IList Implements ControlMaster.DAO.IServiceCodeSearchTypeMasterDAO.FindByType

        Dim serviceCodeSearchType As ControlMaster.TO.ServiceCodeSearchType = Nothing

        Dim selectSql As String = CreateFindByTypeSql()

        Try
            Dim cmd As IDbCommand = con.CreateCommand()
            cmd.CommandText = selectSql
            cmd.Connection = con
            SetFindByTypeParameters(cmd, codeKindNo, groupingCodeKindNo, groupingCode, startDate)
            ' The Using block closes the reader if building a row fails. When nothing matches, the
            ' list is empty rather than Nothing.
            Using reader As IDataReader = cmd.ExecuteReader()

            Dim serviceCodeSearchTypeList As IList = New ArrayList()
            While reader.Read()
                serviceCodeSearchType = AssembleServiceCodeSearchType(reader)
                serviceCodeSearchTypeList.Add(serviceCodeSearchType)
            End While

            reader.Close()

            Return serviceCodeSearchTypeList
            End Using

        Catch ex As OleDbException
            ' The four arguments are logged in the same order in which they are bound to the
            ' markers.
            LogUtil.WriteLog(ex, selectSql, New String() {codeKindNo, groupingCodeKindNo, groupingCode, startDate})
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    Private Shared singleton As ServiceCodeSearchTypeMasterDAO = New ServiceCodeSearchTypeMasterDAO
    Public Shared Function GetInstance() As ServiceCodeSearchTypeMasterDAO
        Return singleton
    End Function

    Private Sub New()
        Return
    End Sub

End Class
