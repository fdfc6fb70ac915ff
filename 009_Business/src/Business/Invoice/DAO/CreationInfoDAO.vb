' Searches an office's invoice-creation data through OleDb: the persons eligible in a service
' month, their earlier billing records, a copy source, alternative insurer codes and the insurers
' valid in a month. Each public Find method builds its SQL text with a Create…Sql function, binds
' values with a matching Set… routine, runs the command on the caller's open connection and maps
' every reader row through an Assemble… function into a transfer object. The SQL markers are
' positional, so each Set… routine must add its parameters in exactly the order the ? markers
' appear. The office passed to the constructor is the one shared state, and its office number
' narrows the searches that filter on DB_JGS_BAN. Any OleDbException is logged with the failing
' SQL and rethrown as a DAOException carrying the EKD002 message.
Imports Business.Invoice.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource
Imports System.Text
Imports System.Data.OleDb
Imports Util

Namespace Business.Invoice.DAO
    ''' <summary>
    ''' Data-access class behind ICreationInfoDAO; it holds no connection or transaction of its own,
    ''' so the caller opens, shares and closes the connection passed to each Find method.
    ''' </summary>
    Public Class CreationInfoDAO
        Implements ICreationInfoDAO

        ''' <summary>
        ''' Office given at construction; FindCreationUser, FindCreationInfo and FindCopySource read
        ''' its office number for their DB_JGS_BAN conditions, so it must be set before those calls,
        ''' while the address and insurer searches never touch it.
        ''' </summary>
        Private officeinfo As Office

        ''' <summary>
        ''' Stores the office reference as given; nothing is validated here, so a Nothing office
        ''' only fails later, when an office number is requested.
        ''' </summary>
        Public Sub New(ByVal office As Office)
            Me.officeinfo = office
        End Sub

        ''' <summary>
        ''' 該当ユーザーを検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceYmm">処理対象年月</param>
        ''' <param name="styleNo">依拠区分</param>
        ''' <returns>検索結果</returns>
        Public Function FindCreationUser(ByRef con As IDbConnection, _
                                         ByVal serviceYmm As String, _
                                         ByVal styleNo As String) As IList _
                                         Implements ICreationInfoDAO.FindCreationUser
            ' The SQL is built before Try so the Catch block can still log the exact statement
            ' text; styleNo shapes the text itself by choosing which RYS5 flag column must be '1'.
            Dim sql As String = CreateFindUserSql(styleNo)
            Try

                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータを設定する
                SetFindUserParameters(cmd, serviceYmm, styleNo)

                'SQLの実行
                Dim list As IList = New ArrayList()
                ' Each row becomes one CreationUser in the query's order (insured number,
                ' insurance number, newest care-state start first); rows are not merged, so a
                ' person matching several period rows appears once per row.
                Using result As IDataReader = cmd.ExecuteReader

                While result.Read()
                    'Dataの取得
                    Dim creationUser As CreationUser = AssembleCreationUser(result, serviceYmm)

                    'オブジェクトの格納
                    list.Add(creationUser)
                End While

                ' By this point the list is complete, and a query with no rows yields an empty
                ' list rather than Nothing.
                result.Close()
                End Using

                Return list

            Catch e As OleDb.OleDbException
                ' Only OleDbException is converted; any other exception from the reader or the
                ' Assemble functions propagates unchanged, and the log entry receives the SQL text
                ' but no parameter values.
                LogUtil.WriteLog(e, sql, Nothing)
                ' Callers see a DAOException whose message comes from the EKD002 resource entry,
                ' with the OleDb exception kept as the inner exception.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 該当対象者を検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="user">被保険者番号と被保険者証番号</param>
        ''' <param name="styleNo">依拠区分</param>
        ''' <returns>検索結果</returns>
        Public Function FindCreationInfo(ByRef con As IDbConnection, _
                                         ByVal user As User, _
                                         ByVal styleNo As String, _
                                         ByVal serviceYmm As String) As IList _
                                         Implements ICreationInfoDAO.FindCreationInfo
            ' Unlike the user search, this SQL text is fixed; styleNo only affects the bound
            ' values, where "27" selects a different DB_KKNJHOSKB_BAN value.
            Dim sql As String = CreateFindInfoSql()
            Try

                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータを設定する
                SetFindInfoParameters(cmd, user, styleNo, serviceYmm)

                'SQLの実行
                Dim list As IList = New ArrayList()
                ' Rows arrive with the newest billing month first and, within it, the highest
                ' billing-month sequence number first, so element 0 is the most recent record for
                ' this person, service month and style.
                Using result As IDataReader = cmd.ExecuteReader

                While result.Read()
                    'Dataの取得
                    Dim creationInfo As CreationInfo = AssembleCreationInfo(result)

                    'オブジェクトの格納
                    list.Add(creationInfo)
                End While

                result.Close()
                End Using

                Return list

            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 複写元を生成する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="user">被保険者番号と被保険者証番号</param>
        ''' <param name="identificationNo">都道府県コードと機構等証区分</param>
        ''' <param name="serviceYmm">処理対象年月</param>
        ''' <returns>検索結果</returns>
        Public Function FindCopySource(ByRef con As IDbConnection, _
                                         ByVal user As User, _
                                         ByVal identificationNo As String, _
                                         ByVal serviceYmm As String) As CreationInfo _
                                         Implements ICreationInfoDAO.FindCopySource
            ' Looks for an earlier record of the same person to copy from: any service month up to
            ' serviceYmm whose style number maps, through T0SKB01, to identificationNo.
            Dim sql As String = CreateFindCopySourceSql()
            Try

                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータを設定する
                SetFindCopySource(cmd, user, identificationNo, serviceYmm)

                'SQLの実行
                Using result As IDataReader = cmd.ExecuteReader

                ' Stays Nothing when no row matches, so callers must check for Nothing rather than
                ' an empty list.
                Dim copySource As CreationInfo = Nothing

                While result.Read()
                    'Dataの取得
                    copySource = AssembleCreationInfo(result)

                    ' Only the first row is kept; with the descending ORDER BY, that is the latest
                    ' service month and, within it, the highest billing-month sequence number.
                    Exit While  '一件だけ返す

                End While

                result.Close()

                ' Returning inside Using still disposes the reader on the way out.
                Return copySource
                End Using

            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 該当ユーザーの住所を検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="serviceYmm">処理対象年月</param>
        ''' <param name="seqNo">通し番号</param>
        ''' <returns>検索結果</returns>
        Public Function FindUserAddress(ByRef con As IDbConnection, _
                                        ByVal serviceYmm As String, _
                                        ByVal seqNo As String) As IList _
                                        Implements ICreationInfoDAO.FindUserAddress

            ' The address search does not use the office; it is keyed only by serviceYmm and the
            ' person's sequence number seqNo.
            Dim sql As String = CreateFindUserAddressSql()
            Try

                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sql
                cmd.Connection = con

                'パラメータを設定する
                SetFindUserAddressParameters(cmd, serviceYmm, seqNo)

                'SQLの実行
                Dim list As IList = New ArrayList()
                Using result As IDataReader = cmd.ExecuteReader

                While result.Read()
                    'Dataの取得
                    Dim creationUserAddress As UserJusyochi = AssembleCreationUserAddress(result)

                    'オブジェクトの格納
                    list.Add(creationUserAddress)
                End While

                result.Close()
                End Using

                ' Each element is a UserJusyochi holding an alternative insurer code and that
                ' insurer's name, ordered by the code.
                Return list

            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function


        ''' <summary>
        ''' Lists every insurer in T2HKN01 whose validity window contains serviceYmm, as Insurance
        ''' objects ordered by insurance number, using the same build, bind, read and wrap-errors
        ''' pattern as the other Find methods.
        ''' </summary>
        Public Function FindCreationHokensyano(ByRef con As IDbConnection, _
                                               ByVal serviceYmm As String) As IList _
                                               Implements ICreationInfoDAO.FindCreationHokensyano
            Dim sql As String = CreatHokensyanoSql()
            Try

                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sql
                cmd.Connection = con


                'パラメータを設定する
                SetFindHokensyanoParameters(cmd, serviceYmm)

                'SQLの実行
                Dim list As IList = New ArrayList()
                Using result As IDataReader = cmd.ExecuteReader

                While result.Read()
                    'Dataの取得
                    Dim creationUser As Ledger.MInsurance.TO.Insurance = AssembleCreationHokensyano(result)

                    'オブジェクトの格納
                    list.Add(creationUser)
                End While

                result.Close()
                End Using

                Return list

            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 被保険者を取得するためのSQLを作成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindUserSql(ByVal styleNo As String) As String
            ' Builds one Access-style statement (IIF, IsNull, joins inside the FROM list) from
            ' three derived tables: RYS for eligible persons, and MSS and SSZ for existing
            ' management records, with RYS driving the result through left joins.
            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            sql.Append("    RYS.DB_HHS_BAN, ")
            sql.Append("    RYS.DB_PWI_BAN, ")
            sql.Append("    RYS.DB_FGN_KNA, ")
            sql.Append("    RYS.DB_NAM_KNJ, ")
            sql.Append("    RYS.DB_YKGJTIKBN_COD, ")
            sql.Append("    RYS.DB_TKYSTA_YMD, ")
            sql.Append("    RYS.DB_TKYEND_YMD, ")
            sql.Append("    RYS.DB_TKYSTA_YMM, ")
            sql.Append("    RYS.DB_TKYEND_YMM, ")
            ' A missing benefit rate comes back as 0, so AssembleCreationUser always gets a number
            ' to convert; for example, a person with no T2RYS02 row covering the month still
            ' returns DB_KYF_PER 0.
            sql.Append("    IIF(IsNull(RYS.DB_KYF_PER) = True, 0, RYS.DB_KYF_PER) AS DB_KYF_PER, ")
            ' DB_MAK_COD is '1' when the MSS left join found a record for this person and '0' when
            ' it found none; AssembleCreationUser turns it into the untransmitted flag.
            sql.Append("    IIF(IsNull(MSS.DB_HHS_BAN) = True, '0', '1') AS DB_MAK_COD, ")
            ' DB_SED_COD works the same way against SSZ and becomes the transmitted flag.
            sql.Append("    IIF(IsNull(SSZ.DB_HHS_BAN) = True, '0', '1') AS DB_SED_COD ")
            sql.Append("FROM ")
            ' RYS joins persons (T2RYS01) to their care-state rows (T2RYS03) and flag rows
            ' (T2RYS05) by DB_SEQ_BAN, attaches a benefit-rate row (T2RYS02) where one exists, and
            ' uses DISTINCT to collapse identical combinations.
            sql.Append("    (SELECT ")
            sql.Append("        DISTINCT ")
            sql.Append("        RYS1.DB_HHS_BAN, ")
            sql.Append("        RYS1.DB_PWI_BAN, ")
            sql.Append("        RYS1.DB_SEQ_BAN, ")
            sql.Append("        RYS1.DB_FGN_KNA, ")
            sql.Append("        RYS1.DB_NAM_KNJ, ")
            sql.Append("        RYS2.DB_KYF_PER, ")
            sql.Append("        RYS2.DB_TKYSTA_YMM, ")
            sql.Append("        RYS2.DB_TKYEND_YMM, ")
            sql.Append("        RYS3.DB_YKGJTIKBN_COD, ")
            sql.Append("        RYS3.DB_TKYSTA_YMD, ")
            sql.Append("        RYS3.DB_TKYEND_YMD  ")
            sql.Append("    FROM ")
            sql.Append("        T2RYS01 AS RYS1, ")
            ' The first two ? markers, both bound to serviceYmm, pre-filter T2RYS02 to rows whose
            ' start month is at or before, and whose end month is at or after, that month.
            sql.Append("        (SELECT * FROM T2RYS02 WHERE DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ) AS RYS2, ")
            sql.Append("        T2RYS03 AS RYS3, ")
            sql.Append("        T2RYS05 AS RYS5, ")
            ' The LEFT JOIN keeps a person who has no benefit-rate row for the month, which
            ' produces the NULL handled by the IIF above; the INNER joins drop persons lacking
            ' care-state or flag rows.
            sql.Append("        RYS1 LEFT  JOIN RYS2 ON ( RYS1.DB_SEQ_BAN = RYS2.DB_SEQ_BAN ), ")
            sql.Append("        RYS1 INNER JOIN RYS3 ON ( RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ), ")
            sql.Append("        RYS1 INNER JOIN RYS5 ON ( RYS1.DB_SEQ_BAN = RYS5.DB_SEQ_BAN ) ")

            sql.Append("    WHERE ")
            ' Markers three and four are bound to the same converted date, so only care-state rows
            ' whose day range covers that date remain.
            sql.Append("        RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ? ")

            ' Adds one required flag column per group of style numbers; for example, "29" requires
            ' DB_Y04TSY_FLG = '1' and "08" requires DB_Y08TSY_FLG = '1'. A style number not listed
            ' adds no flag condition, so every person passing the other filters is returned. No
            ' markers are added here, so the parameter count is the same for every style.
            Select Case styleNo
                Case "03", "14", "27"
                    sql.Append("            AND RYS5.DB_Y02TSY_FLG = '1' ")

                Case "04", "15"
                    sql.Append("            AND RYS5.DB_Y03TSY_FLG = '1' ")

                Case "05", "16", "29", "30"
                    sql.Append("            AND RYS5.DB_Y04TSY_FLG = '1' ")

                Case "06", "17"
                    sql.Append("            AND RYS5.DB_Y05TSY_FLG = '1' ")

                Case "07", "18", "19", "20", "21", "22", "23", "25"
                    sql.Append("            AND RYS5.DB_Y06TSY_FLG = '1' ")

                Case "08"
                    sql.Append("            AND RYS5.DB_Y08TSY_FLG = '1' ")

                Case "09", "31"
                    sql.Append("            AND RYS5.DB_Y09TSY_FLG = '1' ")

                Case "10"
                    sql.Append("            AND RYS5.DB_Y10TSY_FLG = '1' ")
            End Select
            ' Persons whose kana name equals this literal are left out, while a NULL kana name is
            ' kept explicitly, because the <> test alone would drop NULLs.
            sql.Append("        AND (RYS1.DB_FGN_KNA <> '○×△' OR RYS1.DB_FGN_KNA IS NULL) ")
            sql.Append("    ) AS RYS, ")

            ' MSS holds distinct persons with a T3KHN01 record for this style, service month and
            ' office whose T3INF01 billing month equals the bound value; it uses markers five to
            ' nine.
            sql.Append("    ( SELECT ")
            sql.Append("        DISTINCT ")
            sql.Append("        KHN2.DB_JGS_BAN, ")
            sql.Append("        KHN2.DB_SVSTKY_YMM, ")
            sql.Append("        KHN2.DB_HHS_BAN, ")
            sql.Append("        KHN2.DB_PWI_BAN ")
            sql.Append("    FROM ")
            sql.Append("        T3KHN01 AS KHN2, ")
            sql.Append("        T3INF01 AS INF2, ")
            sql.Append("        KHN2 INNER JOIN INF2 ON (KHN2.DB_JGS_BAN = INF2.DB_JGS_BAN ")
            sql.Append("            AND KHN2.DB_SKYYMMJUN_BAN = INF2.DB_SKYYMMJUN_BAN ")
            sql.Append("            AND KHN2.DB_SVSTKY_YMM = INF2.DB_TSY_YMM) ")
            sql.Append("    WHERE ")
            sql.Append("        KHN2.DB_YSK_BAN = ? ")
            sql.Append("            AND KHN2.DB_SVSTKY_YMM = ? ")
            sql.Append("            AND KHN2.DB_JGS_BAN = ? ")
            sql.Append("            AND INF2.DB_SKY_YMM = ? ")
            sql.Append("            AND INF2.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("    ) AS MSS, ")

            ' SSZ repeats MSS with markers ten to fourteen, except that the billing month must
            ' differ from the bound value, so the two derived tables split a person's records on
            ' that one test.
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

            ' Office and month are fixed by the WHERE clauses, and both derived tables are
            ' DISTINCT, so each has at most one row per insured/insurance pair; these left joins
            ' therefore add flags without multiplying RYS rows.
            sql.Append("    RYS LEFT JOIN MSS ON (RYS.DB_HHS_BAN = MSS.DB_HHS_BAN ")
            sql.Append("        AND RYS.DB_PWI_BAN = MSS.DB_PWI_BAN ), ")

            sql.Append("    RYS LEFT JOIN SSZ ON (RYS.DB_HHS_BAN = SSZ.DB_HHS_BAN ")
            sql.Append("        AND RYS.DB_PWI_BAN = SSZ.DB_PWI_BAN ) ")

            ' Keeps all rows of one person together and puts the latest care-state start day first
            ' within each person.
            sql.Append("ORDER BY ")
            sql.Append("    RYS.DB_HHS_BAN, ")
            sql.Append("    RYS.DB_PWI_BAN, ")
            sql.Append("    RYS.DB_TKYSTA_YMD DESC ")

            Return sql.ToString

        End Function

        ''' <summary>
        ''' 提供年月,請求年月,通し番号を取得するためのSQLを作成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindInfoSql() As String
            ' Groups billing detail rows (T3SYU01) per billing record and sums DB_HKNSKY_GAK into
            ' one total; for example, two detail rows of 1200 and 800 in the same group give
            ' DB_SUMHKNSKY_GAK 2000.
            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            sql.Append("    SYU.DB_JGS_BAN, ")
            sql.Append("    SYU.DB_SVSTKY_YMM, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN, ")
            sql.Append("    SYU.DB_YSK_BAN, ")
            sql.Append("    SYU.DB_HHS_BAN, ")
            sql.Append("    SYU.DB_PWI_BAN, ")
            sql.Append("    SUM(SYU.DB_HKNSKY_GAK) AS DB_SUMHKNSKY_GAK, ")
            sql.Append("    INF.DB_SKY_YMM ")

            sql.Append("FROM ")
            sql.Append("    T3SYU01 AS SYU, ")
            sql.Append("    T3INF01 AS INF, ")
            ' The three-column join matches each detail group to its T3INF01 row by office,
            ' service month against DB_TSY_YMM, and billing-month sequence number.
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
            ' Lists every non-aggregated select column, as the SUM requires; INF.DB_SKY_YMM is
            ' included so each billing month gets its own total.
            sql.Append("GROUP BY ")
            sql.Append("    SYU.DB_JGS_BAN, ")
            sql.Append("    SYU.DB_SVSTKY_YMM, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN, ")
            sql.Append("    SYU.DB_YSK_BAN, ")
            sql.Append("    SYU.DB_HHS_BAN, ")
            sql.Append("    SYU.DB_PWI_BAN, ")
            sql.Append("    INF.DB_SKY_YMM ")

            sql.Append("ORDER BY ")
            sql.Append("    INF.DB_SKY_YMM       DESC, ")
            sql.Append("    SYU.DB_SKYYMMJUN_BAN DESC ")

            Return sql.ToString

        End Function

        ''' <summary>
        ''' 複写元を取得するためのSQLを作成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindCopySourceSql() As String
            ' Returns the same row shape as CreateFindInfoSql so that AssembleCreationInfo can
            ' read both; AssembleCreationInfo reads only the shared columns, not the extra
            ' DB_SKB_BAN.
            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            sql.Append("	KHN.DB_JGS_BAN, ")
            sql.Append("	KHN.DB_SVSTKY_YMM, ")
            sql.Append("	KHN.DB_SKYYMMJUN_BAN, ")
            sql.Append("	KHN.DB_YSK_BAN,	 ")
            sql.Append("	KHN.DB_HHS_BAN,	 ")
            sql.Append("	KHN.DB_PWI_BAN,	 ")
            sql.Append("	SKY.DB_SKY_YMM,	 ")
            ' Copy sources therefore always carry an amount billed of 0, whatever their detail
            ' rows hold.
            sql.Append("    0 AS DB_SUMHKNSKY_GAK, ")
            sql.Append("	KKS.DB_SKB_BAN ")
            sql.Append("FROM ")
            sql.Append("	T3INF01 AS SKY, ")
            sql.Append("	T3KHN01 AS KHN, ")
            sql.Append("	T0SKB01 AS KKS, ")
            ' T0SKB01 maps a style number to DB_SKB_BAN for a validity window; a record joins only
            ' when its service month lies inside that window, and the WHERE clause then requires
            ' the mapped value to equal identificationNo.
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
            ' The service month may be any month up to and including serviceYmm, so the current
            ' month itself can be the copy source.
            sql.Append("	AND KHN.DB_SVSTKY_YMM <= ? ")
            sql.Append("	AND KKS.DB_SKB_BAN = ? ")
            ' Records whose billing month equals the bound "999999" are excluded, and the last
            ' marker narrows to the single DB_KKNJHOSKB_BAN value chosen in SetFindCopySource.
            sql.Append("	AND SKY.DB_SKY_YMM <> ? ")
            sql.Append("    AND SKY.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("ORDER BY ")
            sql.Append("	KHN.DB_SVSTKY_YMM DESC,  ")
            sql.Append("	KHN.DB_SKYYMMJUN_BAN DESC ")

            Return sql.ToString

        End Function

        ''' <summary>
        ''' ユーザーの住所を取得するためのSQLを作成する
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreateFindUserAddressSql() As String
            ' Finds the alternative insurer codes recorded for a person (T2RYS08 by DB_SEQ_BAN)
            ' that are valid in the month, each paired with the insurer name from T2HKN01 that is
            ' also valid in that month.
            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            sql.Append("	R08.DB_SSPWI_BAN, ")
            sql.Append("	N01.DB_HKSNAM_KNJ ")
            sql.Append("FROM ")
            sql.Append("	T2RYS01 AS R01, ")
            sql.Append("	T2RYS08 AS R08, ")
            sql.Append("	T2HKN01 AS N01 ")
            sql.Append("WHERE ")
            sql.Append("	R08.DB_TKYSTA_YMM <= ? ")
            sql.Append("	AND R08.DB_TKYEND_YMM >= ? ")
            sql.Append("	AND R08.DB_SEQ_BAN = ? ")
            ' Leaves out a code that equals the person's own insurance number once prefixed with
            ' '00'; for example, a stored code 123456 is skipped when T2RYS01 holds 00123456 for
            ' the same sequence number.
            sql.Append("	AND '00'+R08.DB_SSPWI_BAN <> R01.DB_PWI_BAN ")
            sql.Append("	AND R08.DB_SSPWI_BAN = N01.DB_PWI_BAN ")
            sql.Append("	AND R08.DB_SEQ_BAN = R01.DB_SEQ_BAN ")
            sql.Append("	AND N01.DB_TKYSTA_YMM <= ? ")
            sql.Append("	AND N01.DB_TKYEND_YMM >= ? ")
            sql.Append("ORDER BY ")
            sql.Append("	R08.DB_SSPWI_BAN ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 保険者一覧を作成するためのSQL
        ''' </summary>
        ''' <returns>SQL</returns>
        Private Function CreatHokensyanoSql() As String
            ' Two markers, both bound to the same month, select insurers whose start month is at
            ' or before it and whose end month is at or after it.
            Dim sql As New StringBuilder

            sql.Append("SELECT ")
            sql.Append("	HKN.DB_HKSNAM_KNJ, ")
            sql.Append("	HKN.DB_PWI_BAN ")
            sql.Append("FROM ")
            sql.Append("    T2HKN01 AS HKN ")
            sql.Append("    WHERE ")
            sql.Append("    HKN.DB_TKYSTA_YMM <= ? AND HKN.DB_TKYEND_YMM >= ? ")
            sql.Append("    order by ")
            sql.Append("    HKN.DB_PWI_BAN ")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' パラメータを設定する
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="serviceYmm">処理対象年月</param>
        ''' <param name="styleNo">依拠区分</param>
        ''' <remarks></remarks>
        Private Sub SetFindUserParameters(ByRef command As IDbCommand, ByVal serviceYmm As String, ByVal styleNo As String)
            ' The care-state columns are compared at day level, so serviceYmm is converted through
            ' two DateUtil calls for markers three and four, while the first two markers keep the
            ' month as passed.
            Dim dominicalBeginDate As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(serviceYmm), False)

            '<<テーブル：RYS01,02,03から取得>>
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceYmm))      '提供年月
            ' OleDb binds these values by position, not by name, so the fourteen Add calls must
            ' stay in the marker order of CreateFindUserSql: 2 for RYS2, 2 for RYS3, 5 for MSS and
            ' 5 for SSZ.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceYmm))      '提供年月
            command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYSTA_YMD", dominicalBeginDate))        '譲受期間開始年月日
            command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYEND_YMD", dominicalBeginDate))        '譲受期間開始年月日


            '<<テーブル：KHN2.INF2から取得>>
            command.Parameters.Add(New OleDbParameter("KHN2.DB_YSK_BAN", styleNo))           '依拠番号
            command.Parameters.Add(New OleDbParameter("KHN2.DB_SVSTKY_YMM", serviceYmm))           '提供年月'管理情報台帳の提供年月 = "画面の提供年月"
            command.Parameters.Add(New OleDbParameter("KHN2.DB_JGS_BAN", officeinfo.GetOfficeNo()))  '事業所番号
            ' MSS tests this literal for equality, while the SSZ block below binds the same
            ' literal to a <> test.
            command.Parameters.Add(New OleDbParameter("INF2.DB_SKY_YMM", "999999"))    '請求年月 = "999999"
            '機構等証区分
            If styleNo = "27" Then
                ' Style "27" binds "7113" and every other style binds "7111"; the choice is
                ' repeated for SSZ so that both derived tables test the same value.
                command.Parameters.Add(New OleDbParameter("INF2.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDbParameter("INF2.DB_KKNJHOSKB_BAN", "7111"))
            End If


            '<<テーブル：KHNSSZ3.INFSSZ3から取得>>
            command.Parameters.Add(New OleDbParameter("KHNSSZ3.DB_YSK_BAN", styleNo))           '依拠番号
            command.Parameters.Add(New OleDbParameter("KHNSSZ3.DB_SVSTKY_YMM", serviceYmm))           '提供年月'管理情報台帳の提供年月 = "画面の提供年月"
            command.Parameters.Add(New OleDbParameter("KHNSSZ3.DB_JGS_BAN", officeinfo.GetOfficeNo()))  '事業所番号
            command.Parameters.Add(New OleDbParameter("INFSSZ3.DB_SKY_YMM", "999999"))    '請求年月 <> "999999"
            '機構等証区分
            If styleNo = "27" Then
                command.Parameters.Add(New OleDbParameter("INFSSZ3.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDbParameter("INFSSZ3.DB_KKNJHOSKB_BAN", "7111"))
            End If

        End Sub

        ''' <summary>
        ''' パラメータを設定する
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="user">被保険者番号と被保険者証番号</param>
        ''' <param name="styleNo">依拠区分（請求時）</param>
        ''' <param name="serviceYmm">提供年月（管理時)</param>
        ''' <remarks></remarks>
        Private Sub SetFindInfoParameters(ByRef command As IDbCommand, ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String)
            ' Six values in the marker order of CreateFindInfoSql: office, service month, insured
            ' number, insurance number, style, then the DB_KKNJHOSKB_BAN value.
            command.Parameters.Add(New OleDbParameter("SYU.DB_JGS_BAN", officeinfo.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("SYU.DB_SVSTKY_YMM", serviceYmm))
            command.Parameters.Add(New OleDbParameter("SYU.DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("SYU.DB_PWI_BAN", user.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("SYU.DB_YSK_BAN", styleNo))  '依拠区分(今回の請求先)
            '機構等証区分(項目：7113をサポート2013.4月から)
            If styleNo = "27" Then
                ' Follows the same rule as SetFindUserParameters: "7113" for style "27" and "7111"
                ' otherwise.
                command.Parameters.Add(New OleDbParameter("INF.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDbParameter("INF.DB_KKNJHOSKB_BAN", "7111"))    '機構等証区分 = 7111
            End If
        End Sub

        ''' <summary>
        ''' Binds the seven markers of CreateFindCopySourceSql in order; unlike the other searches,
        ''' the DB_KKNJHOSKB_BAN value here depends on identificationNo rather than on a style
        ''' number.
        ''' </summary>
        Private Sub SetFindCopySource(ByRef command As IDbCommand, ByVal user As User, ByVal identificationNo As String, ByVal serviceYmm As String)
            command.Parameters.Add(New OleDbParameter("KHN.DB_JGS_BAN", officeinfo.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("KHN.DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("KHN.DB_PWI_BAN", user.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("KHN.DB_SVSTKY_YMM", serviceYmm))
            command.Parameters.Add(New OleDbParameter("KKS.DB_SKB_BAN", identificationNo)) '機構等証区分
            command.Parameters.Add(New OleDbParameter("SKY.DB_SKY_YMM", "999999"))    '請求年月 <> "999999"
            '機構等証区分(項目：7113をサポート2013.4月から、71R1は意味なしで返されるデータを省くため)
            If identificationNo = "7113" OrElse "71R1".Equals(identificationNo) Then
                ' Both "7113" and "71R1" bind "7113"; any other identificationNo, including
                ' Nothing, binds "7111".
                command.Parameters.Add(New OleDbParameter("SKY.DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDbParameter("SKY.DB_KKNJHOSKB_BAN", "7111"))
            End If

        End Sub

        ''' <summary>
        ''' Five markers in order: serviceYmm for both T2RYS08 bounds, seqNo, then serviceYmm for
        ''' both T2HKN01 bounds; the parameter names play no part in binding.
        ''' </summary>
        Private Sub SetFindUserAddressParameters(ByRef command As IDbCommand, ByVal serviceYmm As String, ByVal seqNo As String)
            command.Parameters.Add(New OleDbParameter("R08.DB_TKYSTA_YMD", serviceYmm))
            command.Parameters.Add(New OleDbParameter("R08.DB_TKYEND_YMD", serviceYmm))
            command.Parameters.Add(New OleDbParameter("R08.DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New OleDbParameter("N01.DB_TKYSTA_YMD", serviceYmm))
            command.Parameters.Add(New OleDbParameter("N01.DB_TKYEND_YMD", serviceYmm))
        End Sub

        ''' <summary>
        ''' Both markers receive serviceYmm, selecting insurers valid in that month.
        ''' </summary>
        Private Sub SetFindHokensyanoParameters(ByRef command As IDbCommand, ByVal serviceYmm As String)
            command.Parameters.Add(New OleDbParameter("HKN.DB_TKYSTA_YMM", serviceYmm))
            command.Parameters.Add(New OleDbParameter("HKN.DB_TKYEND_YMM", serviceYmm))
        End Sub


        ''' <summary>
        ''' 被保険者を内部データに変換する
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>被保険者</returns>
        ''' <remarks></remarks>
        Private Function AssembleCreationUser(ByVal dataReader As IDataReader, ByVal serviceYmm As String) As CreationUser
            ' Builds two objects from one row: the CreationUser with the list flags, and a User
            ' holding the person data, care state and benefit rate, which is attached to the
            ' CreationUser at the end.
            Dim user As New CreationUser

            user.SetInsuredNo(DBUtil.ToStr(dataReader.Item("DB_HHS_BAN")))
            user.SetInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
            user.SetName(DBUtil.ToStr(dataReader.Item("DB_NAM_KNJ")))
            user.SetHurigana(DBUtil.ToStr(dataReader.Item("DB_FGN_KNA")))

            ' Any value other than "1" sets False; the SQL only ever produces '0' or '1' here.
            If DBUtil.ToStr(dataReader.Item("DB_MAK_COD")) = "1" Then
                '未送信有から
                user.SetUntransmissionData(True)
            Else
                '未送信無から
                user.SetUntransmissionData(False)
            End If

            ' Follows the same pattern as above, using the SSZ-derived flag.
            If DBUtil.ToStr(dataReader.Item("DB_SED_COD")) = "1" Then
                '送信済有から
                user.SetTransmittedData(True)
            Else
                '送信済無から
                user.SetTransmittedData(False)
            End If

            Dim user2 As New User
            user2.SetInsuredNo(DBUtil.ToStr(dataReader.Item("DB_HHS_BAN")))
            user2.SetInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
            user2.SetName(DBUtil.ToStr(dataReader.Item("DB_NAM_KNJ")))
            user2.SetHurigana(DBUtil.ToStr(dataReader.Item("DB_FGN_KNA")))

            ' The benefit rate is stored twice, as text on the User and as a Short inside the
            ' UserInsurance below; the IIF in the SQL guarantees a numeric value for both.
            user2.SetBenefitRate(DBUtil.ToStr(dataReader.Item("DB_KYF_PER")))

            '要介護状態区分情報
            Dim usercares As New UserCareState(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")), _
                                                    DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")), _
                                                    DBUtil.ToStr(dataReader.Item("DB_YKGJTIKBN_COD")))
            ' The care-state object takes its start day, end day and care code from the RYS3 row
            ' that matched the converted date.
            user2.SetUserCareState(usercares)

            '給付率情報
            Dim userins As New UserInsurance
            userins.SetBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KYF_PER")))
            userins.SetStartMonth(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            userins.SetEndMonth(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")))
            ' One UserInsurance is added per row, carrying the T2RYS02 month window; when the left
            ' join found no T2RYS02 row, those two month columns are NULL and are passed through
            ' DBUtil.ToStr.
            user2.AddUserInsurance(userins)

            user.setUser(user2)

            Return user
        End Function

        ''' <summary>
        ''' 対象者を内部データに変換する
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>対象者</returns>
        ''' <remarks></remarks>
        Private Function AssembleCreationInfo(ByVal dataReader As IDataReader) As CreationInfo
            ' Reads only the columns selected by both CreateFindInfoSql and
            ' CreateFindCopySourceSql, so both searches can share this mapper.
            Dim info As New CreationInfo
            info.SetServiceYmd(DBUtil.ToStr(dataReader.Item("DB_SVSTKY_YMM")))  '提供年月
            info.SetClaimYmm(DBUtil.ToStr(dataReader.Item("DB_SKY_YMM")))       '請求年月
            info.SetStyleNo(DBUtil.ToStr(dataReader.Item("DB_YSK_BAN")))        '依拠区分
            ' For FindCreationInfo this is the summed detail amount; for FindCopySource it is the
            ' constant 0.
            info.SetAmountBilled(DBUtil.ToLng(dataReader.Item("DB_SUMHKNSKY_GAK")))    '請求金額
            ' Both queries sort descending on this sequence number, so within a billing month the
            ' earliest list element has the highest value.
            info.SetClaimYmmSeqNo(DBUtil.ToInt(dataReader.Item("DB_SKYYMMJUN_BAN")))   '請求年月順番号

            Return info
        End Function


        ''' <summary>
        ''' 基本情報を内部データに変換する
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>基本情報</returns>
        ''' <remarks></remarks>
        Private Function AssembleCreationBasicInfo(ByVal dataReader As IDataReader) As BasicInfo
            ' Unlike the other mappers, this one looks up the person in the UserLedger singleton
            ' by insured and insurance number instead of building a User from the row, and it
            ' needs DB_HHS_BAN, DB_PWI_BAN, DB_SVSTKY_YMM and DB_YSK_BAN in the row.
            Dim user As User = Ledger.MUser.UserLedger.GetInstance.GetUser(DBUtil.ToStr(dataReader.Item("DB_HHS_BAN")), DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))

            ' The service month is passed to the constructor and is also set through
            ' SetServiceYmm.
            Dim basic As New BasicInfo(user, DBUtil.ToStr(dataReader.Item("DB_SVSTKY_YMM")))
            basic.SetServiceYmm(DBUtil.ToStr(dataReader.Item("DB_SVSTKY_YMM")))     '提供年月
            basic.SetStyleNo(DBUtil.ToStr(dataReader.Item("DB_YSK_BAN")))           '依拠区分

            Return basic
        End Function

        ''' <summary>
        ''' ユーザー住所を内部データに変換する
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>ユーザー住所歴情報</returns>
        ''' <remarks></remarks>
        Private Function AssembleCreationUserAddress(ByVal dataReader As IDataReader) As UserJusyochi
            ' The insurer code and name are filled from the row by the two setters after
            ' construction.
            Dim user As New UserJusyochi("", "")
            user.SetSSHokensyaCD(DBUtil.ToStr(dataReader.Item("DB_SSPWI_BAN")))
            user.SetHokensyaName(DBUtil.ToStr(dataReader.Item("DB_HKSNAM_KNJ")))

            Return user

        End Function

        ''' <summary>
        ''' Maps one T2HKN01 row to an Insurance holding only its number and name.
        ''' </summary>
        Private Function AssembleCreationHokensyano(ByVal dataReader As IDataReader) As Ledger.MInsurance.TO.Insurance
            Dim hokensya As New Ledger.MInsurance.TO.Insurance
            hokensya.SetInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
            hokensya.SetInsuranceName(DBUtil.ToStr(dataReader.Item("DB_HKSNAM_KNJ")))
            Return hokensya
        End Function


    End Class
End Namespace
