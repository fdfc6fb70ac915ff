' Reads the data behind the invoice-creation screen from an OLE DB database: the users eligible
' for a service month and form number, each user's claim totals, the latest earlier claim to copy
' from, and a sequence's insurer rows. Each public Find method builds its SQL with a matching
' Create method, binds the values with a matching Set method, and reads each row through an
' Assemble method into a transfer object. The Set method must add its parameters in the same order
' as the question-mark placeholders, because OLE DB binds by position. The only shared state is
' the office given to the constructor, whose office number filters most queries.
Imports System.text
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' 請求書作成対象利用者一覧用Daoクラス
    ''' </summary>
    Public Class CreationInfoDAO
        Implements ICreationInfoDAO

        ''' <summary>事業所情報</summary>
        Private officeinfo As Business.Ledger.MOffice.TO.Office

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub New(ByVal office As Business.Ledger.MOffice.TO.Office)
            ' The office is kept for the whole life of the object. Its GetOfficeNo value is bound
            ' by SetFindUserParameters (twice), SetFindInfoParameters and SetFindCopySource, so
            ' those methods need a non-null office.
            officeinfo = office
        End Sub

#Region "請求書作成対象利用者一覧画面検索"

        ''' <summary>
        ''' 請求書作成対象の利用者情報を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="sortType">ソート順</param>
        ''' <return> ArrayList 利用者情報一覧</return>
        Public Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceYmm As String, _
                                         ByVal styleNo As String, ByVal sortType As Integer) As IList _
                                         Implements ICreationInfoDAO.FindCreationUser

            ' The SQL text depends on styleNo and sortType. It is built before the Try so the
            ' catch block can log the exact statement that failed.
            Dim sql As String = CreateFindUserSql(styleNo, sortType)
            ' Only OleDbException is caught here. It is logged with the SQL and rethrown as a
            ' DAOException with message DAO002. Any other exception passes through unchanged.
            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                ' Adds twelve positional values. Their order must match the twelve placeholders in
                ' CreateFindUserSql: two date bounds, then five for the MSS subquery, then five
                ' for SSZ.
                SetFindUserParameters(command, serviceYmm, styleNo)
                Dim reader As IDataReader
                Dim result As IList = New ArrayList
                ' The Using block disposes the reader even when AssembleCreationUser throws
                ' partway through the rows. An empty result gives an empty ArrayList, not Nothing.
                reader = command.ExecuteReader
                Using reader
                While reader.Read()
                    Dim creationUser As Invoice.TO.CreationUser = AssembleCreationUser(reader)
                    result.Add(creationUser)
                End While
                reader.Close()
                End Using
                Return result
            Catch e As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 利用者の請求情報一覧を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <return> ArrayList 請求情報一覧</return>
        Public Function FindCreationInfo(ByRef con As IDbConnection, ByVal user As Ledger.MUser.TO.User, _
                                         ByVal styleNo As String, ByVal serviceYmm As String) As IList _
                                         Implements ICreationInfoDAO.FindCreationInfo

            ' The SQL is fixed text; only the six bound values change between calls.
            Dim sql As String = CreateFindInfoSql()
            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                ' Adds six values in placeholder order: office, service month, insured number,
                ' insurer number, form number, and the office-type code chosen from styleNo.
                SetFindInfoParameters(command, user, styleNo, serviceYmm)
                Dim reader As IDataReader
                Dim result As IList = New ArrayList
                reader = command.ExecuteReader
                Using reader
                While reader.Read()
                    Dim creationInfo As Invoice.TO.CreationInfo = AssembleCreationInfo(reader)
                    result.Add(creationInfo)
                End While
                reader.Close()
                End Using
                Return result
            Catch e As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 複写元の請求情報を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="identificationNo">コードM証番号(要介護状態区分)</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <return>複写元の請求情報</return>
        Public Function FindCopySource(ByRef con As IDbConnection, ByVal user As Ledger.MUser.TO.User, _
                                       ByVal identificationNo As String, ByVal serviceYmm As String) As Invoice.TO.CreationInfo _
                                       Implements ICreationInfoDAO.FindCopySource

            ' CreateFindCopySourceSql sorts the rows newest first, so the first row read is the
            ' copy source.
            Dim sql As String = CreateFindCopySourceSql()
            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                SetFindCopySource(command, user, identificationNo, serviceYmm)
                ' The reader is opened in the Using header so it is disposed on every path,
                ' including the Return inside the block.
                Using reader As IDataReader = command.ExecuteReader
                Dim creationInfo As Invoice.TO.CreationInfo = Nothing
                ' Only one row is assembled, and Exit While stops after it. If there are no rows,
                ' the method returns Nothing, so callers must handle Nothing as "no copy source".
                While reader.Read()
                    creationInfo = AssembleCreationInfo(reader)
                    ' Because of the descending sort on service month and then branch number, the
                    ' row kept is the one with the latest service month at or before serviceYmm,
                    ' and the highest branch number within that month.
                    Exit While
                End While
                reader.Close()
                Return creationInfo
                End Using
            Catch e As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 利用者住所情報を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="seqNo">シーケンス番号</param>
        ''' <return> ArrayList 利用者住所情報一覧</return>
        Public Function FindUserAddress(ByRef con As IDbConnection, ByVal serviceYmm As String, _
                                        ByVal seqNo As String) As IList _
                                        Implements ICreationInfoDAO.FindUserAddress

            ' Returns zero or more UserJusyochi objects. Each one holds only an insurer code and
            ' an insurer name.
            Dim sql As String = CreateFindUserAddressSql()
            Try
                Dim command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con
                ' Binds serviceYmm four times and seqNo once, in the order the five placeholders
                ' appear.
                SetFindUserAddressParameters(command, serviceYmm, seqNo)
                Dim reader As IDataReader
                Dim result As IList = New ArrayList
                reader = command.ExecuteReader
                Using reader
                While reader.Read()
                    Dim userAddress As Ledger.MUser.TO.UserJusyochi = AssembleCreationUserAddress(reader)
                    result.Add(userAddress)
                End While
                reader.Close()
                End Using
                Return result
            Catch e As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 請求書作成対象利用者一覧取得用SQLを作成する。
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="sorttype">ソート順</param>
        ''' <return>検索用SQL文字列</return>
        Private Function CreateFindUserSql(ByVal styleNo As String, ByVal sorttype As Integer) As String

            ' Builds one query with three derived tables. RYS holds the eligible users, MSS holds
            ' claim rows whose request month equals the fixed value, and SSZ holds claim rows
            ' whose request month differs from it. RYS is left-joined to both, giving two presence
            ' flags per user.
            Dim sql As New StringBuilder
            sql.Append("SELECT ")
            sql.Append("	RYS.DB_HHS_BAN, ")
            sql.Append("	RYS.DB_PWI_BAN, ")
            sql.Append("    RYS.DB_FGN_KNA, ")
            sql.Append("    RYS.DB_NAM_KNJ, ")
            ' MSS.DB_HHS_BAN is NULL only when the left join found no MSS row for this insured and
            ' insurer pair. So DB_MAK_COD is '1' when at least one matching row exists.
            sql.Append("	IIF(IsNull(MSS.DB_HHS_BAN) = True, '0', '1') AS DB_MAK_COD, ")
            ' DB_SED_COD is '1' in the same way when an SSZ row exists. One user can have both
            ' flags set to '1'.
            sql.Append("	IIF(IsNull(SSZ.DB_HHS_BAN) = True, '0', '1') AS DB_SED_COD ")
            sql.Append("FROM ")
            sql.Append("    (SELECT ")
            sql.Append("        DISTINCT ")
            sql.Append("        RYS1.DB_HHS_BAN, ")
            sql.Append("        RYS1.DB_PWI_BAN, ")
            sql.Append("        RYS1.DB_SEQ_BAN, ")
            sql.Append("        RYS1.DB_FGN_KNA, ")
            sql.Append("        RYS1.DB_NAM_KNJ ")
            sql.Append("    FROM ")
            sql.Append("        T2RYS01 AS RYS1, ")
            sql.Append("        T2RYS03 AS RYS3, ")
            sql.Append("        T2RYS05 AS RYS5, ")
            ' The tables are joined on the sequence number, so the user, validity and flag tables
            ' all describe the same user record. DISTINCT removes the duplicates this join would
            ' otherwise create.
            sql.Append("        RYS1 INNER JOIN RYS3 ON ( RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ), ")
            sql.Append("        RYS1 INNER JOIN RYS5 ON ( RYS1.DB_SEQ_BAN = RYS5.DB_SEQ_BAN ) ")
            sql.Append("    WHERE ")
            ' Both placeholders receive the same date string, so a record qualifies only when its
            ' validity period contains that date, including the start and end days.
            sql.Append("        RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ? ")

            ' 様式番号による対象フラグの条件
            Select Case styleNo
                ' Picks one flag column from styleNo; several form numbers share a column. For
                ' example, "14" requires DB_Y02TSY_FLG = '1', and "20" requires DB_Y06TSY_FLG =
                ' '1'. A form number not listed adds no flag condition, so every user valid on the
                ' date is returned.
                Case "03", "14", "27"
                    sql.Append("            AND RYS5.DB_Y02TSY_FLG = '1' ")
                Case "04", "15"
                    sql.Append("            AND RYS5.DB_Y03TSY_FLG = '1' ")
                Case "05", "16"
                    sql.Append("            AND RYS5.DB_Y04TSY_FLG = '1' ")
                Case "06", "17"
                    sql.Append("            AND RYS5.DB_Y05TSY_FLG = '1' ")
                Case "07", "18", "19", "20", "21", "22", "23", "25"
                    sql.Append("            AND RYS5.DB_Y06TSY_FLG = '1' ")
                Case "08"
                    sql.Append("            AND RYS5.DB_Y08TSY_FLG = '1' ")
                Case "09"
                    sql.Append("            AND RYS5.DB_Y09TSY_FLG = '1' ")
                Case "10"
                    sql.Append("            AND RYS5.DB_Y10TSY_FLG = '1' ")
            End Select

            ' Excludes one fixed furigana marker value but keeps users with a NULL furigana. A
            ' plain <> test alone would drop the NULL rows as well.
            sql.Append("        AND (RYS1.DB_FGN_KNA <> '○×△' OR RYS1.DB_FGN_KNA IS NULL) ")
            sql.Append("    ) AS RYS, ")
            sql.Append("    ( SELECT ")
            sql.Append("        DISTINCT ")
            sql.Append("        KHN2.DB_JGS_BAN, ")
            sql.Append("        KHN2.DB_SVSTKY_YMM, ")
            sql.Append("        KHN2.DB_HHS_BAN, ")
            sql.Append("        KHN2.DB_PWI_BAN ")
            sql.Append("    FROM ")
            sql.Append("        T3KHN01 AS KHN2, ")
            sql.Append("        T3INF01 AS INF2, ")
            ' The claim rows in T3KHN01 and T3INF01 are paired on office, sequence number and
            ' service month, so each claim line meets its own request-month row.
            sql.Append("        KHN2 INNER JOIN INF2 ON (KHN2.DB_JGS_BAN = INF2.DB_JGS_BAN ")
            sql.Append("            AND KHN2.DB_SKYYMMJUN_BAN = INF2.DB_SKYYMMJUN_BAN ")
            sql.Append("            AND KHN2.DB_SVSTKY_YMM = INF2.DB_TSY_YMM) ")
            sql.Append("    WHERE ")
            ' The only difference between MSS and SSZ is = versus <> on DB_SKY_YMM. Both
            ' subqueries get the same fixed value from SetFindUserParameters, so they split the
            ' claims into two disjoint groups.
            sql.Append("        KHN2.DB_YSK_BAN = ? ")
            sql.Append("            AND KHN2.DB_SVSTKY_YMM = ? ")
            sql.Append("            AND KHN2.DB_JGS_BAN = ? ")
            sql.Append("            AND INF2.DB_SKY_YMM = ? ")
            sql.Append("            AND INF2.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("    ) AS MSS, ")
            sql.Append("    ( SELECT ")
            sql.Append("        DISTINCT ")
            sql.Append("        KHNSSZ3.DB_JGS_BAN, ")
            sql.Append("        KHNSSZ3.DB_SVSTKY_YMM, ")
            sql.Append("        KHNSSZ3.DB_HHS_BAN, ")
            sql.Append("        KHNSSZ3.DB_PWI_BAN ")
            sql.Append("    FROM ")
            sql.Append("        T3KHN01 AS KHNSSZ3, ")
            sql.Append("        T3INF01 AS INFSSZ3, ")
            sql.Append("        KHNSSZ3 INNER JOIN INFSSZ3 ON (KHNSSZ3.DB_JGS_BAN = INFSSZ3.DB_JGS_BAN ")
            sql.Append("            AND KHNSSZ3.DB_SKYYMMJUN_BAN = INFSSZ3.DB_SKYYMMJUN_BAN ")
            sql.Append("            AND KHNSSZ3.DB_SVSTKY_YMM = INFSSZ3.DB_TSY_YMM) ")
            sql.Append("    WHERE ")
            sql.Append("        KHNSSZ3.DB_YSK_BAN = ? ")
            sql.Append("            AND KHNSSZ3.DB_SVSTKY_YMM = ? ")
            sql.Append("            AND KHNSSZ3.DB_JGS_BAN = ? ")
            sql.Append("            AND INFSSZ3.DB_SKY_YMM <> ? ")
            sql.Append("            AND INFSSZ3.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("    ) AS SSZ, ")
            ' Office and service month are each fixed to one value in MSS and SSZ, and DISTINCT
            ' covers the remaining two key columns. So each subquery holds at most one row per
            ' insured and insurer pair, and the left joins cannot repeat a user row.
            sql.Append("    RYS LEFT JOIN MSS ON (RYS.DB_HHS_BAN = MSS.DB_HHS_BAN ")
            sql.Append("        AND RYS.DB_PWI_BAN = MSS.DB_PWI_BAN ), ")
            sql.Append("    RYS LEFT JOIN SSZ ON (RYS.DB_HHS_BAN = SSZ.DB_HHS_BAN ")
            sql.Append("        AND RYS.DB_PWI_BAN = SSZ.DB_PWI_BAN ) ")
            sql.Append("ORDER BY ")

            ' ソートによるSQL変更
            If sorttype = 0 Then
                ' Only sorttype 0 sorts by furigana first. For example, sorttype 1 gives ORDER BY
                ' RYS.DB_HHS_BAN, RYS.DB_PWI_BAN.
                sql.Append("    RYS.DB_FGN_KNA, ")
            End If
            sql.Append("    RYS.DB_HHS_BAN, ")
            sql.Append("    RYS.DB_PWI_BAN ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 請求情報一覧取得用SQL作成(画面検索)
        ''' </summary>
        ''' <return>検索用SQL文字列</return>
        Private Function CreateFindInfoSql() As String

            ' Returns one row per claim group: office, service month, branch number, form, insured
            ' number, insurer number and request month. Each row's amount is the sum over that
            ' group's T3SYU01 lines.
            Dim sql As New StringBuilder
            sql.Append("SELECT ")
            sql.Append("    SYU.DB_JGS_BAN, ")
            sql.Append("    SYU.DB_SVSTKY_YMM, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN, ")
            sql.Append("    SYU.DB_YSK_BAN, ")
            sql.Append("    SYU.DB_HHS_BAN, ")
            sql.Append("    SYU.DB_PWI_BAN, ")
            ' The alias DB_SUMHKNSKY_GAK is the column name that AssembleCreationInfo reads.
            ' CreateFindCopySourceSql supplies the same alias so both queries can share that
            ' assembler.
            sql.Append("    SUM(SYU.DB_HKNSKY_GAK) AS DB_SUMHKNSKY_GAK, ")
            sql.Append("    INF.DB_SKY_YMM ")
            sql.Append("FROM ")
            sql.Append("    T3SYU01 AS SYU, ")
            sql.Append("    T3INF01 AS INF, ")
            sql.Append("    SYU INNER JOIN INF ON (SYU.DB_JGS_BAN = INF.DB_JGS_BAN ")
            sql.Append("        AND SYU.DB_SVSTKY_YMM = INF.DB_TSY_YMM ")
            sql.Append("        AND SYU.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN) ")
            sql.Append("WHERE ")
            sql.Append("    SYU.DB_JGS_BAN = ? ")
            sql.Append("    AND SYU.DB_SVSTKY_YMM = ? ")
            sql.Append("    AND SYU.DB_HHS_BAN = ? ")
            sql.Append("    AND SYU.DB_PWI_BAN = ? ")
            sql.Append("    AND SYU.DB_YSK_BAN = ? ")
            sql.Append("    AND INF.DB_KKNJHOSKB_BAN = ? ")
            ' Every non-aggregated column in the select list appears here, as SUM requires. Adding
            ' a selected column means adding it here too.
            sql.Append("GROUP BY ")
            sql.Append("    SYU.DB_JGS_BAN, ")
            sql.Append("    SYU.DB_SVSTKY_YMM, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN, ")
            sql.Append("    SYU.DB_YSK_BAN, ")
            sql.Append("    SYU.DB_HHS_BAN, ")
            sql.Append("    SYU.DB_PWI_BAN, ")
            sql.Append("    INF.DB_SKY_YMM ")
            sql.Append("ORDER BY ")
            ' Sorted newest request month first, then highest branch number. Callers receive the
            ' most recent claim at index 0.
            sql.Append("    INF.DB_SKY_YMM       DESC, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN DESC ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 複写元の請求情報取得用SQL作成(引数：コードM証番号あり)
        ''' </summary>
        ''' <return> SQL文字列</return>
        Private Function CreateFindCopySourceSql() As String

            ' Finds earlier claims for the same office and user whose form number's validity range
            ' in T0SKB01 covers the claim's service month and whose code matches identificationNo.
            Dim sql As New StringBuilder
            sql.Append("SELECT ")
            sql.Append("	KHN.DB_JGS_BAN, ")
            sql.Append("	KHN.DB_SVSTKY_YMM, ")
            sql.Append("	KHN.DB_SKYYMMJUN_BAN, ")
            sql.Append("	KHN.DB_YSK_BAN,	 ")
            sql.Append("	KHN.DB_HHS_BAN,	 ")
            sql.Append("	KHN.DB_PWI_BAN,	 ")
            sql.Append("	SKY.DB_SKY_YMM,	 ")
            ' A constant 0 gives this result the same column set as CreateFindInfoSql, so
            ' AssembleCreationInfo can read it. The amount of a copy source is therefore always 0.
            sql.Append("    0 AS DB_SUMHKNSKY_GAK, ")
            sql.Append("	KKS.DB_SKB_BAN ")
            sql.Append("FROM ")
            sql.Append("	T3INF01 AS SKY, ")
            sql.Append("	T3KHN01 AS KHN, ")
            sql.Append("	T0SKB01 AS KKS, ")
            ' The form number must be valid for the claim's service month. A claim with a form
            ' whose validity range does not include that month is not returned.
            sql.Append("	KHN INNER JOIN KKS ON( KHN.DB_YSK_BAN = KKS.DB_YSK_BAN ")
            sql.Append("		AND KHN.DB_SVSTKY_YMM >= KKS.DB_TKYSTA_YMM ")
            sql.Append("		AND KHN.DB_SVSTKY_YMM <= KKS.DB_TKYEND_YMM ")
            sql.Append("	), ")
            sql.Append("	KHN INNER JOIN SKY ON( KHN.DB_JGS_BAN = SKY.DB_JGS_BAN ")
            sql.Append("	AND KHN.DB_SKYYMMJUN_BAN = SKY.DB_SKYYMMJUN_BAN ")
            sql.Append("	AND KHN.DB_SVSTKY_YMM = SKY.DB_TSY_YMM ")
            sql.Append("	) ")
            sql.Append("WHERE ")
            sql.Append("	KHN.DB_JGS_BAN = ?  ")
            sql.Append("	AND KHN.DB_HHS_BAN = ? ")
            sql.Append("	AND KHN.DB_PWI_BAN = ? ")
            ' The condition is <=, not <, so a claim in the requested month itself can be chosen
            ' as the copy source.
            sql.Append("	AND KHN.DB_SVSTKY_YMM <= ? ")
            sql.Append("	AND KKS.DB_SKB_BAN = ? ")
            ' Excludes rows whose request month equals the fixed value bound by SetFindCopySource.
            ' In the user list query, rows with that value are the ones counted in DB_MAK_COD.
            sql.Append("	AND SKY.DB_SKY_YMM <> ? ")
            sql.Append("    AND SKY.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("ORDER BY ")
            sql.Append("	KHN.DB_SVSTKY_YMM DESC,  ")
            sql.Append("	KHN.DB_SKYYMMJUN_BAN DESC ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 利用者住所情報取得SQL作成
        ''' </summary>
        ''' <return>検索用SQL文字列</return>
        Private Function CreateFindUserAddressSql() As String

            ' Uses comma joins with the join conditions in WHERE. R08 rows are tied to their user
            ' by sequence number and to the insurer table by insurer code.
            Dim sql As New StringBuilder
            sql.Append("SELECT ")
            sql.Append("	R08.DB_SSPWI_BAN, ")
            sql.Append("	N01.DB_HKSNAM_KNJ ")
            sql.Append("FROM ")
            sql.Append("	T2RYS01 AS R01, ")
            sql.Append("	T2RYS08 AS R08, ")
            sql.Append("	T2HKN01 AS N01 ")
            sql.Append("WHERE ")
            ' Both the R08 range and the N01 range must contain serviceYmm. An insurer whose
            ' validity has ended by that month is left out even when the R08 row is still valid.
            sql.Append("	R08.DB_TKYSTA_YMM <= ? ")
            sql.Append("	AND R08.DB_TKYEND_YMM >= ? ")
            sql.Append("	AND R08.DB_SEQ_BAN = ? ")
            ' Drops the row whose insurer code, with "00" added in front, equals the user's own
            ' insurer number. For example, code 123456 becomes 00123456, and that row is excluded
            ' when R01.DB_PWI_BAN is 00123456.
            sql.Append("	AND '00'+R08.DB_SSPWI_BAN <> R01.DB_PWI_BAN ")
            sql.Append("	AND R08.DB_SSPWI_BAN = N01.DB_PWI_BAN ")
            sql.Append("	AND R08.DB_SEQ_BAN = R01.DB_SEQ_BAN ")
            sql.Append("	AND N01.DB_TKYSTA_YMM <= ? ")
            sql.Append("	AND N01.DB_TKYEND_YMM >= ? ")
            sql.Append("ORDER BY ")
            ' Rows are returned in order of their start month, oldest first.
            sql.Append("	R08.DB_TKYSTA_YMM  ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 請求書作成対象利用者一覧用のパラメータ設定を行う。
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="styleNo">様式番号</param>
        Private Sub SetFindUserParameters(ByRef command As IDbCommand, ByVal serviceYmm As String, ByVal styleNo As String)

            ' The service month is converted to the Japanese-era form and back with DateUtil. The
            ' resulting string is what gets compared with RYS3's day-level validity columns.
            Dim usersvmm As String = serviceYmm
            Dim supplyymm As String
            Dim dateString As String
            ' サービス提供年月(YYYYMM)を和暦月に変換する。
            supplyymm = Util.DateUtil.ToJapaneseMonth(usersvmm)
            ' サービス提供年月を西暦(YYYYMM)に変換する。
            dateString = Util.DateUtil.ToDominicalDate(supplyymm, False)

            ' The parameter names are labels only; OLE DB binds by position. These two values go
            ' to the two placeholders in RYS3's WHERE clause.
            command.Parameters.Add(New OleDb.OleDbParameter("RYS3.DB_TKYSTA_YMD", dateString))
            command.Parameters.Add(New OleDb.OleDbParameter("RYS3.DB_TKYEND_YMD", dateString))

            ' '未送信・送信済分データを取得する処理で設定
            ' KHN2
            ' 様式番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHN2.DB_YSK_BAN", styleNo))
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("KHN2.DB_SVSTKY_YMM", serviceYmm))
            ' 事業所番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHN2.DB_JGS_BAN", officeinfo.GetOfficeNo()))

            ' INF2
            ' 請求年月(未送信分取得用)
            command.Parameters.Add(New OleDb.OleDbParameter("INF2.DB_SKY_YMM", "999999"))
            ' 介護事業所種別番号
            If styleNo = "27" Then
                ' Form "27" selects the office-type code 7113, and every other form selects 7111.
                ' The same rule is repeated for SSZ and in SetFindInfoParameters, so a change must
                ' be made in all three places.
                command.Parameters.Add(New OleDb.OleDbParameter("INF2.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("INF2.DB_KKNJHOSKB_BAN", "7111"))
            End If

            ' KHNSSZ3
            ' 様式番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHNSSZ3.DB_YSK_BAN", styleNo))
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("KHNSSZ3.DB_SVSTKY_YMM", serviceYmm))
            ' 事業所番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHNSSZ3.DB_JGS_BAN", officeinfo.GetOfficeNo()))

            ' INFSSZ3
            ' 請求年月(送信済分取得用)
            command.Parameters.Add(New OleDb.OleDbParameter("INFSSZ3.DB_SKY_YMM", "999999"))
            ' 介護事業所種別番号
            If styleNo = "27" Then
                ' These last five values feed SSZ. Since they equal the MSS values, the two flags
                ' differ only by the = versus <> test on the request month.
                command.Parameters.Add(New OleDb.OleDbParameter("INFSSZ3.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("INFSSZ3.DB_KKNJHOSKB_BAN", "7111"))
            End If
        End Sub

        ''' <summary>
        ''' 請求情報取得用検索条件設定(画面検索)
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        Private Sub SetFindInfoParameters(ByRef command As IDbCommand, ByVal user As Ledger.MUser.TO.User, _
                                          ByVal styleNo As String, ByVal serviceYmm As String)
            ' 事業所番号
            command.Parameters.Add(New OleDb.OleDbParameter("SYU.DB_JGS_BAN", officeinfo.GetOfficeNo()))
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("SYU.DB_SVSTKY_YMM", serviceYmm))
            ' 被保険者番号
            command.Parameters.Add(New OleDb.OleDbParameter("SYU.DB_HHS_BAN", user.GetInsuredNo()))
            ' 保険者番号
            command.Parameters.Add(New OleDb.OleDbParameter("SYU.DB_PWI_BAN", user.GetInsuranceNo()))
            ' 様式番号
            command.Parameters.Add(New OleDb.OleDbParameter("SYU.DB_YSK_BAN", styleNo))
            ' 介護事業所種別番号
            If styleNo = "27" Then
                ' This is the same form-to-office-type rule as in SetFindUserParameters, so the
                ' claim totals come from the same office type as the user list flags.
                command.Parameters.Add(New OleDb.OleDbParameter("INF.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("INF.DB_KKNJHOSKB_BAN", "7111"))
            End If
        End Sub

        ''' <summary>
        ''' 複写元の請求情報取得用検索条件設定(引数：コードM証番号あり)
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="identificationNo">コードM証番号(要介護状態区分)</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        Private Sub SetFindCopySource(ByRef command As IDbCommand, ByVal user As Ledger.MUser.TO.User, _
                                      ByVal identificationNo As String, ByVal serviceYmm As String)
            ' 事業所番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHN.DB_JGS_BAN", officeinfo.GetOfficeNo()))
            ' 被保険者番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHN.DB_HHS_BAN", user.GetInsuredNo()))
            ' 保険者番号
            command.Parameters.Add(New OleDb.OleDbParameter("KHN.DB_PWI_BAN", user.GetInsuranceNo()))
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("KHN.DB_SVSTKY_YMM", serviceYmm))
            ' コードM証番号
            command.Parameters.Add(New OleDb.OleDbParameter("KKS.DB_SKB_BAN", identificationNo))
            ' 請求情報
            command.Parameters.Add(New OleDb.OleDbParameter("SKY.DB_SKY_YMM", "999999"))
            ' 介護事業所種別番号
            'コードM証番号が7113系の事業所種別を含むなら7113系に置き換え
            If identificationNo = "7113" OrElse "71R1".Equals(identificationNo) Then
                ' Unlike the other builders, this choice depends on identificationNo rather than
                ' on the form number. For example, "71R1" and "7113" give 7113, and any other
                ' code, or Nothing, gives 7111.
                command.Parameters.Add(New OleDb.OleDbParameter("SKY.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("SKY.DB_KKNJHOSKB_BAN", "7111"))
            End If
        End Sub

        ''' <summary>
        ''' 利用者住所情報取得用検索条件設定
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="seqNo">シーケンス番号</param>
        Private Sub SetFindUserAddressParameters(ByRef command As IDbCommand, ByVal serviceYmm As String, _
                                                 ByVal seqNo As String)
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("R08.DB_TKYSTA_YMD", serviceYmm))
            ' serviceYmm is bound to both bounds of R08's month range, so the R08 row must cover
            ' that month.
            command.Parameters.Add(New OleDb.OleDbParameter("R08.DB_TKYEND_YMD", serviceYmm))
            ' シーケンス番号
            command.Parameters.Add(New OleDb.OleDbParameter("R08.DB_SEQ_BAN", seqNo))
            ' サービス提供年月
            command.Parameters.Add(New OleDb.OleDbParameter("N01.DB_TKYSTA_YMD", serviceYmm))
            ' These last two values bound N01's validity range with the same month.
            command.Parameters.Add(New OleDb.OleDbParameter("N01.DB_TKYEND_YMD", serviceYmm))
        End Sub

        ''' <summary>
        ''' データリーダーよりCreationUserを生成し返す
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <return>作成した利用者情報</return>
        Private Function AssembleCreationUser(ByVal dataReader As IDataReader) As Invoice.TO.CreationUser
            ' DBUtil.ToStr is applied to every column, including the NULL-able furigana, before it
            ' is stored on the transfer object.
            Dim creationUser As New Invoice.TO.CreationUser
            ' 被保険者番号
            creationUser.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
            ' 保険者番号
            creationUser.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            ' 利用者名
            creationUser.SetName(DBUtil.ToStr(dataReader("DB_NAM_KNJ")))
            ' 利用者名ふりがな
            creationUser.SetHurigana(DBUtil.ToStr(dataReader("DB_FGN_KNA")))
            ' 未送信データの有無
            If DBUtil.ToStr(dataReader("DB_MAK_COD")) = "1" Then
                ' DB_MAK_COD is '1' when an MSS row exists for this user, so any other value,
                ' including '0', sets the flag to False.
                creationUser.SetUntransmissionData(True)
            Else
                creationUser.SetUntransmissionData(False)
            End If
            ' 送信済データの有無
            If DBUtil.ToStr(dataReader("DB_SED_COD")) = "1" Then
                ' DB_SED_COD is '1' when an SSZ row exists, so the transmitted flag is independent
                ' of the untransmitted flag.
                creationUser.SetTransmittedData(True)
            Else
                creationUser.SetTransmittedData(False)
            End If
            Return creationUser
        End Function

        ''' <summary>
        ''' データリーダーよりCreationInfoを生成し返す
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <return>作成した請求情報</return>
        Private Function AssembleCreationInfo(ByVal dataReader As IDataReader) As Invoice.TO.CreationInfo
            ' Reads the five columns that CreateFindInfoSql and CreateFindCopySourceSql both
            ' return. The amount is read as a Long and the branch number as an Integer.
            Dim creationInfo As New Invoice.TO.CreationInfo
            ' サービス提供年月
            creationInfo.SetServiceYmd(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            ' 請求年月
            creationInfo.SetClaimYmm(DBUtil.ToStr(dataReader("DB_SKY_YMM")))
            ' 様式
            creationInfo.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            ' 請求額
            creationInfo.SetAmountBilled(DBUtil.ToLng(dataReader("DB_SUMHKNSKY_GAK")))
            ' 請求年月枝番号
            creationInfo.SetClaimYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
            Return creationInfo
        End Function

        ''' <summary>
        ''' データリーダーより作成初期表示用基本情報を生成し返す
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <return>作成初期表示用基本情報</return>
        Private Function AssembleCreationBasicInfo(ByVal dataReader As IDataReader) As Invoice.TO.BasicInfo

            ' 利用者情報を取得する
            Dim users As UserLedger = UserLedger.GetInstance()
            ' The user object comes from the UserLedger singleton, looked up by the insured and
            ' insurer numbers in the row, rather than being built from the row itself.
            Dim user As Ledger.MUser.TO.User = users.GetUser( _
                                DBUtil.ToStr(dataReader("DB_HHS_BAN")), _
                                DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            ' The service month from the row is passed to the constructor and also stored again
            ' through SetServiceYmm. The form number is set only afterwards.
            Dim basicInfo As New Invoice.TO.BasicInfo(user, DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            ' サービス提供年月
            basicInfo.SetServiceYmm(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            ' 様式番号
            basicInfo.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            Return basicInfo
        End Function

        ''' <summary>
        ''' データリーダーより利用者住所情報を生成し返す
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <return>作成した利用者住所情報</return>
        Private Function AssembleCreationUserAddress(ByVal dataReader As IDataReader) As Ledger.MUser.TO.UserJusyochi
            ' Only the insurer code and insurer name are filled from the row; the constructor's
            ' two arguments are left as given.
            Dim creationUserAddress As New Ledger.MUser.TO.UserJusyochi("", "")
            ' シーケンス内保険者番号
            creationUserAddress.SetSSHokensyaCD(DBUtil.ToStr(dataReader("DB_SSPWI_BAN")))
            ' 保険者名
            creationUserAddress.SetHokensyaName(DBUtil.ToStr(dataReader("DB_HKSNAM_KNJ")))
            Return creationUserAddress
        End Function

#End Region

    End Class

End Namespace
