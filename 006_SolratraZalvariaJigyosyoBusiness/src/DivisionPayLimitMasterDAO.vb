' Reads the pay-limit master T0LMT01 and turns each row into a DivisionPayLimit object carrying a
' division code, start and end month, and unit limit. The three finders choose different row sets:
' rows whose period covers a given month, each division's latest-starting rows, and the rows
' sharing the table-wide latest start month. All of them build results through
' AssembleDivisionPayLimitTO, so every query must return the four columns it reads by name. Each
' finder returns a new list, empty when nothing matches. An OleDbException is logged with the SQL
' and rethrown as a DAOException.
Imports System.Data.OleDb
Imports System.Data
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

''' <summary>
''' 給付制限マスタDAO
''' </summary>
''' <remarks></remarks>
Public Class DivisionPayLimitMasterDAO
    Implements IDivisionPayLimitMasterDAO

#Region "シングルトン実装"
    Private Shared singleton As DivisionPayLimitMasterDAO = New DivisionPayLimitMasterDAO()

    Public Shared Function GetInstance() As DivisionPayLimitMasterDAO
        Return singleton
    End Function
    Private Sub New()
    End Sub
#End Region

    ''' <summary>
    ''' 指定した月に有効な給付制限マスタを取得します。
    ''' </summary>
    ''' <param name="startMonth">取得する月</param>
    ''' <returns>給付制限TOのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindByStartMonth(ByRef con As IDbConnection, ByVal startMonth As String) As IList Implements IDivisionPayLimitMasterDAO.FindByStartMonth
        ' SQL文
        Dim sql As String
        sql = CreateFindByStartMonthSql()

        Try
            ' 検索パラメータを設定
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            ' Binds the same month to both placeholders, the start bound first and the end bound
            ' second, matching their order in the SQL.
            SetFindByStartMonthParameters(command, startMonth)

            ' 検索の実行
            Dim dataReader As IDataReader = command.ExecuteReader()
            ' The inner Try/Finally closes the reader whether the loop finishes, returns or
            ' throws.
            Try
                ' 検索結果のアセンブル
                Dim divisionPayLimits As IList = New ArrayList()

                While dataReader.Read
                    divisionPayLimits.Add(AssembleDivisionPayLimitTO(dataReader))
                End While

                Return divisionPayLimits
            Finally
                dataReader.Close()
            End Try

        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql, startMonth)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' 最も新しい開始月の給付制限一覧を取得します。
    ''' </summary>
    ''' <returns>給付制限TOのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindRecentDivisionPayLimit(ByRef con As IDbConnection) As IList Implements IDivisionPayLimitMasterDAO.FindRecentDivisionPayLimit
        ' SQL文
        Dim sql As String
        sql = CreateFindRecentKindPayLimitSql()

        Try
            ' 検索の実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            Dim dataReader As IDataReader = command.ExecuteReader()
            Try
                ' 検索結果のアセンブル
                Dim divisionPayLimits As IList = New ArrayList()

                ' Example: division 1 with start months 200804 and 200904, and division 2 with
                ' only 200804, give two rows, 1/200904 and 2/200804. An empty table gives an empty
                ' list.
                While dataReader.Read()
                    divisionPayLimits.Add(AssembleDivisionPayLimitTO(dataReader))
                End While

                Return divisionPayLimits
            Finally
                dataReader.Close()
            End Try

        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql, Nothing)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' 最も新しい開始月を取得します。
    ''' </summary>
    ''' <returns>給付制限TOのリスト</returns>
    ''' <remarks></remarks>
    Public Function FindRecentStartMonth(ByRef con As IDbConnection) As IList Implements IDivisionPayLimitMasterDAO.FindRecentStartMonth
        ' SQL文
        Dim sql As String
        ' Despite the name, this returns full rows rather than months: every row whose start month
        ' equals the newest start in the whole table. With division 1 starting at 200904 and
        ' division 2 at 200804, only division 1's row is returned, which is where this differs
        ' from FindRecentDivisionPayLimit.
        sql = CreateFindRecentStartMonthSql()

        Try
            ' 検索の実行
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con
            Dim dataReader As IDataReader = command.ExecuteReader()

            ' 検索結果のアセンブル
            Dim divisionPayLimits As IList = New ArrayList()

            While dataReader.Read()
                divisionPayLimits.Add(AssembleDivisionPayLimitTO(dataReader))
            End While
            dataReader.Close()

            Return divisionPayLimits

        Catch e As OleDbException
            ' ログ出力
            LogUtil.WriteLog(e, sql, Nothing)
            ' DAOExceptionをthrow
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    Private Function CreateFindByStartMonthSql() As String
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM T0LMT01 ")
        sql.Append("WHERE ")
        ' Both bounds are inclusive, so a row qualifies when its period covers the month. For
        ' 200904, a row running 200804–200903 is skipped because its end is earlier, while a row
        ' running 200904–201003 is kept.
        sql.Append("    DB_TKYSTA_YMM <= ? ")
        sql.Append("    AND DB_TKYEND_YMM >= ? ")
        sql.Append("ORDER BY DB_YKGJTI_KBN")
        Return sql.ToString
    End Function

    Private Function CreateFindRecentKindPayLimitSql() As String
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM ")
        sql.Append("    T0LMT01 AS A, ")
        sql.Append("    (SELECT ")
        ' The derived table's columns are renamed, so SELECT * still exposes A's DB_ columns under
        ' their own names for the reader's lookups.
        sql.Append("         DB_YKGJTI_KBN AS TMP_YKGJTI_KBN, ")
        ' MAX per division yields each division's latest start month. The join then returns every
        ' A row with that start, so two rows sharing a division and start month would both be
        ' listed.
        sql.Append("         MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
        sql.Append("     FROM T0LMT01 ")
        sql.Append("     GROUP BY ")
        sql.Append("         DB_YKGJTI_KBN) AS X ")
        sql.Append("WHERE ")
        sql.Append("    A.DB_YKGJTI_KBN = X.TMP_YKGJTI_KBN ")
        sql.Append("    AND A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")
        sql.Append("ORDER BY A.DB_YKGJTI_KBN")
        Return sql.ToString
    End Function

    Private Function CreateFindRecentStartMonthSql() As String
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM ")
        sql.Append("    T0LMT01 AS A, ")
        sql.Append("    (SELECT ")
        sql.Append("         MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
        ' There is no GROUP BY, so this is one maximum over the whole table. No ORDER BY follows
        ' either, so the row order is left to the database.
        sql.Append("     FROM T0LMT01) AS X ")
        sql.Append("WHERE ")
        sql.Append("    A.DB_TKYSTA_YMM = X.TKYSTA_YMM ")

        Return sql.ToString
    End Function

    Private Sub SetFindByStartMonthParameters(ByRef command As IDbCommand, ByVal startMonth As String)
        ' These names are labels only. OLE DB binds by the order added, the first to DB_TKYSTA_YMM
        ' <= ? and the second to DB_TKYEND_YMM >= ?.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", startMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", startMonth))
    End Sub

    Private Function AssembleDivisionPayLimitTO(ByRef dataReader As IDataReader) As DivisionPayLimit
        ' The division and start month go to the constructor, and the end month and limit are set
        ' through setters. Each column read here must exist in every query's result.
        Dim divisionPayLimitTO As New DivisionPayLimit(DBUtil.ToStr(dataReader("DB_YKGJTI_KBN")), DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        divisionPayLimitTO.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        ' A NULL limit makes CType throw InvalidCastException. That is not an OleDbException, so
        ' it reaches the caller unwrapped.
        divisionPayLimitTO.SetLimitUnitage(CType(dataReader("DB_KBNSKUGND_TNI"), Integer))
        Return divisionPayLimitTO
    End Function

End Class
