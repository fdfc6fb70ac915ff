' Builds the SQL text and OLE DB parameters used to read service master rows, mostly from T1MST05
' and, in one lookup, from T1MST06. Every query uses positional ? placeholders, so the values
' added to a command must follow the placeholder order of the string being run; the parameter
' names do not affect binding. Each Create…Sql function only assembles and returns a string and
' opens no connection. Most of the queries keep rows whose validity period contains one date by
' comparing DB_TKYSTA_YMD and DB_TKYEND_YMD against that same bound value. The two
' SetFindEnterpriseServiceParameters overloads add values to a command's Parameters collection in
' a fixed order.
Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO

Namespace Business.Master.DAO

    ''' <summary>
    ''' 事業所サービスマスタDAOクラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO

        ''' <summary>
        ''' サンプルサービスマスタから処遇改善加算区分に該当するサービスを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindSampleServiceBySyoguksnKbnSql() As String
            ' Produces a query with five placeholders, bound in this order: service kind code,
            ' service item code, the target date, the same date again, then the DB_SYOGUKSN_KBN
            ' value to match.
            Dim sql As New StringBuilder

            ' Only this builder reads T1MST06. The query has no ORDER BY, so when several rows
            ' match, their order is left to the database.
            sql.Append("SELECT * FROM T1MST06 ")
            sql.Append("WHERE ")
            sql.Append("     DB_SVSSYU_COD = ? ")
            sql.Append(" AND DB_SVSKMK_COD = ? ")
            ' When both this placeholder and the next one get the same date, only rows whose
            ' period includes that day are kept. Both ends are inclusive, so a row that starts or
            ' ends on that exact day still matches.
            sql.Append(" AND DB_TKYSTA_YMD <= ? ")
            sql.Append(" AND DB_TKYEND_YMD >= ? ")
            sql.Append(" AND DB_SYOGUKSN_KBN = ? ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービスマスタから処遇改善加算区分が設定されたサービスを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServicesByServiceKindSqlForSyoguksn() As String
            ' Produces four placeholders in this order: date, date, service kind code, insurer
            ' number (DB_PWI_BAN). Here the dates come first, unlike the T1MST06 query above,
            ' where they come third and fourth.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            ' Binding the same date to the first two markers keeps rows in force on that day. If
            ' dates are fixed-width yyyymmdd text, character comparison orders them the same way
            ' as the calendar.
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_PWI_BAN = ? ")
            ' A row qualifies only if it has a DB_SYOGUKSN_KBN value. The two builders that follow
            ' are identical apart from which column must be non-null.
            sql.Append("AND DB_SYOGUKSN_KBN IS NOT NULL ")
            sql.Append("ORDER BY ")
            ' Within each kind and item, the row with the latest start date comes first, so a
            ' caller that takes the first row per item gets the newest period. DB_SYOGUKSN_KBN
            ' decides among rows that share kind, item and start date.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービスマスタから特定処遇改善加算区分が設定されたサービスを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServicesByServiceKindSqlForTokuSyoguksn() As String
            ' Same placeholder order as the previous builder: date, date, kind code, insurer
            ' number.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_PWI_BAN = ? ")
            ' The only change from the previous query is that DB_TKTSYOGUKSN_KBN must be non-null.
            sql.Append("AND DB_TKTSYOGUKSN_KBN IS NOT NULL ")
            sql.Append("ORDER BY ")
            ' The final sort key is still DB_SYOGUKSN_KBN, not the DB_TKTSYOGUKSN_KBN column
            ' filtered on above.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービスマスタからベースアップ加算区分が設定されたサービスを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServicesByServiceKindSqlForBaseupksn() As String
            ' Same four placeholders in the same order as the two builders above.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_PWI_BAN = ? ")
            ' Here the required non-null column is DB_BASEUPKSN_KBN. Everything else, including
            ' the ORDER BY, matches the two builders above.
            sql.Append("AND DB_BASEUPKSN_KBN IS NOT NULL ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 事業所サービスマスタを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServicesSql(ByVal searchCondition As ServiceMasterOptionSearchCondition) As String
            ' The WHERE clause is two branches joined by a top-level OR. The first runs up to its
            ' date range; the second is wrapped in parentheses. Because AND binds tighter than OR,
            ' a row is returned if it meets every condition of either branch. Both branches add
            ' the same optional filters in the same order, so the caller binds the same sequence
            ' of values twice. Example: care state "06", a non-empty name, unitage 0, empty calc
            ' unit. Each branch then takes kind, insurer, the status value, kind, name, date and
            ' date, which is 7 values and 14 in total.
            Dim sql As New StringBuilder

            'メインSQL
            sql.Append("SELECT DISTINCT * FROM T1MST05 ")
            ' DISTINCT removes only rows that are identical in every selected column.
            sql.Append("WHERE ")
            ' First branch: service kind and insurer number are always its first two placeholders,
            ' whatever else is added.
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_PWI_BAN = ? ")

            '状態像(特別養護限定)
            Select Case searchCondition.GetCareStateCode
                '口腔機能
                Case "12"
                    ' Care state "12" tests DB_YSN1JKY_KBN; "13" tests YSN2, "06" tests JGYJKY,
                    ' and "21" through "25" test YKG1 through YKG5. In each case a row matches if
                    ' that column equals the first bound value, or if its kind equals a second
                    ' bound value and all eight status columns are unset. Each case adds two
                    ' placeholders. Any other code adds nothing, so no care-state filter is
                    ' applied.
                    sql.Append("    AND (DB_YSN1JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    ' A status column counts as unset when it is NULL or the text '0'. This lets
                    ' rows with no status flag set pass under every listed care state.
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '栄養(経口あり)
                Case "13"
                    ' Same two-placeholder shape as case "12"; only the leading column differs.
                    sql.Append("    AND (DB_YSN2JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '褥瘡
                Case "06"
                    ' Only here does the leading test use DB_JGYJKY_KBN. The fallback group is the
                    ' same as in every other case.
                    sql.Append("    AND (DB_JGYJKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    'じょく瘡＋皮膚
                Case "21"
                    sql.Append("    AND (DB_YKG1JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '皮膚
                Case "22"
                    sql.Append("    AND (DB_YKG2JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '血液疾患
                Case "23"
                    sql.Append("    AND (DB_YKG3JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '呼吸器疾患
                Case "24"
                    sql.Append("    AND (DB_YKG4JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    'その他精神疾患有り
                Case "25"
                    sql.Append("    AND (DB_YKG5JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
            End Select

            'サービス名
            If Not searchCondition.GetServiceName.Equals(String.Empty) Then
                ' Adds one placeholder. The SQL adds no wildcards, so a partial match depends on
                ' the bound value containing them. Equals is called on GetServiceName's result, so
                ' that value must not be Nothing.
                sql.Append("    AND DB_SVSRYK_KNJ LIKE ? ")
            End If

            '合成単位数
            If searchCondition.GetUnitage <> 0 Then
                ' A non-zero unitage adds one placeholder and limits DB_TNISKB_COD to a fixed list
                ' or NULL. Zero means the filter is skipped, so this query cannot search for
                ' exactly zero units.
                sql.Append("    AND DB_GSI_TNI = ? ")
                sql.Append("    AND (DB_TNISKB_COD IN ('01', '04', '05', '06') OR DB_TNISKB_COD IS NULL) ")
            End If

            '算定単位
            If Not searchCondition.GetCalcUnit.Equals(String.Empty) Then
                ' Adds one placeholder when a calc unit is given. An empty string skips the
                ' filter.
                sql.Append("    AND DB_STETNI_COD = ? ")
            End If

            '減算のみのサービス
            If searchCondition.IsOnlyKagensan Then
                ' This is a literal, not a placeholder, so switching it on does not change how
                ' many values the caller binds.
                sql.Append("    AND DB_GSISKB_KBN = '3' ")
            End If

            '日付範囲、通常
            sql.Append("    AND DB_SYOGUKSN_KBN IS NULL ")
            ' The first branch ends with its two date placeholders. Apart from DB_SYOGUKSN_KBN, it
            ' does not check the category or flag columns that the second branch tests below.
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            'OR条件
            sql.Append(" OR ( DB_SVSSYU_COD = ?  ")
            ' Second branch, opened by the parenthesis appended just above. Its kind and insurer
            ' placeholders come after every value of the first branch, so the caller binds them
            ' again at this point in the sequence.
            sql.Append("    AND DB_PWI_BAN = ? ")
            '状態像(特別養護限定)
            Select Case searchCondition.GetCareStateCode
                '口腔機能
                Case "12"
                    ' Same care-state blocks as the first branch. The selected case adds the same
                    ' two placeholders here a second time.
                    sql.Append("    AND (DB_YSN1JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '栄養(経口あり)
                Case "13"
                    ' Same shape again; only the leading column changes.
                    sql.Append("    AND (DB_YSN2JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '褥瘡
                Case "06"
                    sql.Append("    AND (DB_JGYJKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    'じょく瘡＋皮膚
                Case "21"
                    sql.Append("    AND (DB_YKG1JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '皮膚
                Case "22"
                    sql.Append("    AND (DB_YKG2JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '血液疾患
                Case "23"
                    sql.Append("    AND (DB_YKG3JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    '呼吸器疾患
                Case "24"
                    sql.Append("    AND (DB_YKG4JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
                    'その他精神疾患有り
                Case "25"
                    sql.Append("    AND (DB_YKG5JKY_KBN = ? ")
                    sql.Append(" OR ( DB_SVSSYU_COD = ? ")
                    sql.Append(" AND  (DB_JGYJKY_KBN IS NULL OR DB_JGYJKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN1JKY_KBN IS NULL OR DB_YSN1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YSN2JKY_KBN IS NULL OR DB_YSN2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG1JKY_KBN IS NULL OR DB_YKG1JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG2JKY_KBN IS NULL OR DB_YKG2JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG3JKY_KBN IS NULL OR DB_YKG3JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG4JKY_KBN IS NULL OR DB_YKG4JKY_KBN = '0') ")
                    sql.Append(" AND (DB_YKG5JKY_KBN IS NULL OR DB_YKG5JKY_KBN = '0') ))")
            End Select

            'サービス名
            If Not searchCondition.GetServiceName.Equals(String.Empty) Then
                ' Same optional name filter as the first branch. Its placeholder falls at the
                ' matching position in this branch.
                sql.Append("    AND DB_SVSRYK_KNJ LIKE ? ")
            End If

            '合成単位数
            If searchCondition.GetUnitage <> 0 Then
                sql.Append("    AND DB_GSI_TNI = ? ")
                ' This branch's DB_TNISKB_COD list also accepts an empty string, which the first
                ' branch's list does not.
                sql.Append("    AND (DB_TNISKB_COD IN ('01', '04', '05', '06', '') OR DB_TNISKB_COD IS NULL) ")
            End If

            '算定単位
            If Not searchCondition.GetCalcUnit.Equals(String.Empty) Then
                ' Same calc-unit placeholder as the first branch, bound again here.
                sql.Append("    AND DB_STETNI_COD = ? ")
            End If

            '減算のみのサービス
            If searchCondition.IsOnlyKagensan Then
                ' Literal condition, so no value is bound for it.
                sql.Append("    AND DB_GSISKB_KBN = '3' ")
            End If

            '日付範囲
            sql.Append("    AND DB_SYOGUKSN_KBN IS NULL ")
            ' Besides DB_SYOGUKSN_KBN, this branch requires this column and DB_BASEUPKSN_KBN to be
            ' NULL. Rows that carry any of the three category values are therefore left out.
            sql.Append("    AND DB_TKTSYOGUKSN_KBN IS NULL ")
            sql.Append("    AND DB_BASEUPKSN_KBN IS NULL ")
            ' Last two placeholders of the whole statement. These are the same pair of dates as
            ' the first branch's range.
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            ' A second-branch row must also have at least one of these four flag columns equal to
            ' '2'. This inner group closes two lines below.
            sql.Append(" AND (DB_SJGSARAKSN_KBN = '2'   ")
            sql.Append(" OR DB_SJGSSCLKSN_KBN = '2'    ")
            sql.Append(" OR DB_MAMGSVSKSN_KBN = '2'    ")
            sql.Append(" OR DB_TBTIKKSNX_KBN = '2'  ")
            sql.Append(" ) ")
            ' Closes the group opened by OR before the second branch's kind code. Without it, the
            ' ORDER BY would sit inside an open parenthesis and the statement would not parse.
            sql.Append(" ) ")

            sql.Append("ORDER BY ")
            ' Sorts by kind and item, with the newest start date first within each item. There is
            ' no later tie-breaker.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 事業所サービス種類コードItemより1件を取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServiceForKindCodeSql() As String
            ' Two placeholders, kind code then item code. There is no insurer or date filter, so
            ' every period and insurer for that item can match.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            ' The query has no ORDER BY, so nothing in the SQL decides which matching row comes
            ' first.
            sql.Append("    AND DB_SVSKMK_COD = ? ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 事業所サービス種類コードItem、保険者番号をキーに既存の事業所サービスを取得するSQLを作成します。
        ''' </summary>
        ''' <returns>検索SQL</returns>
        ''' <remarks></remarks>
        Private Function CreateFindExistingEnterpriseServiceSql() As String
            ' Three placeholders in this order: kind code, item code, insurer number.
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_PWI_BAN = ? ")
            sql.Append("ORDER BY ")
            ' The latest start date comes first, so reading only the first row returns the most
            ' recently starting entry for that key.
            sql.Append("    DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' SQL文にパラメータを設定します。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="enterpriseCondition">検索条件</param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServiceParameters(ByRef command As IDbCommand, ByVal enterpriseCondition As EnterpriseService)

            ' Adds one value, taken from GetSogoServiceCategoryType. OleDb binds by position, so
            ' the name string does not affect where the value lands; it fills whichever ? is next
            ' in order.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", enterpriseCondition.GetSogoServiceCategoryType))
        End Sub

        ''' <summary>
        ''' SQL文にパラメータを設定します。
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="yyyymmdd">適用日。</param>
        ''' <param name="serviceKindCode">サービス種類コード。</param>
        ''' <param name="serviceItemCode">サービス項目コード。</param>
        ''' <param name="insuranceNo">保険者番号。</param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServiceParameters(ByRef command As IDbCommand, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String)
            ' Adds five values in this order: insurer number, kind code, item code, then the same
            ' date twice. The names are labels only; each value lands on a ? purely by its
            ' position, so this sequence must match the placeholder order of the SQL the command
            ' holds.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            ' The same yyyymmdd string goes to both ends, so with "start <= ? AND end >= ?" a row
            ' matches when its period includes that day.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub

    End Class

End Namespace
