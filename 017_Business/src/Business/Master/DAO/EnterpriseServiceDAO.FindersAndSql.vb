' Holds the queries and SQL text for the enterprise-service master table T1MST05. Each public
' finder follows the same order: build the SQL, create a command on the caller's connection, bind
' values, read rows into EnterpriseService objects, and on an OleDbException log the SQL and throw
' a DAOException. The private builders return SQL with positional '?' placeholders, and the
' parameter setters the finders call fill them. Each builder and its setter form a pair, so the
' number and order of '?' in one must match the parameters added by the other. The last two
' builders delete rows of one insurer number by copying the rows to keep into T1MST05TEMP and then
' swapping that copy back in as T1MST05.
Option Strict Off
Option Explicit On 

Imports System.Text
Imports System.Data.OleDb

Imports Business.Master.TO

Imports Util.Logger

Imports DAO

Namespace Business.Master.DAO
    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO

        ''' <summary>
        ''' 指定年月日、サービス種類コードの事業所サービスを検索する
        ''' </summary>
        ''' <param name="con">Connectionオブジェクト</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">証記載保険者番号</param>
        ''' <returns>事業所サービス情報一覧</returns>
        ''' <exception cref="DAOException">DAOExceptionが発生した場合</exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServicesForTokuteiSyoguksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As System.Collections.IList _
            Implements IEnterpriseServiceMasterDAO.FindEnterpriseServicesForTokuteiSyoguksn

            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので再修正
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = CreateFindEnterpriseServicesByServiceKindSqlForTokuSyoguksn()

            ' The SQL is built before the Try, so the Catch can log the exact text that failed.
            ' Only OleDbException is caught. Any other exception reaches the caller unwrapped and
            ' is not logged here.
            Try
                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sqlCmd
                cmd.Connection = con
                ' The insurer number passes through getSixdigitInsureNo before it is bound.
                ' Because the parameter is ByVal, only this local copy changes and the caller's
                ' string stays as it was.
                sSHokensyaCD = getSixdigitInsureNo(sSHokensyaCD)
                ' Binds the date, service kind code and converted insurer number to the
                ' placeholders of the SQL built above. OleDb matches '?' by position, not by name,
                ' so the setter's order must follow the builder's placeholder order.
                Call SetFindEnterpriseServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, sSHokensyaCD)
                ' An ArrayList is returned even when no row matches, so callers get an empty list
                ' rather than Nothing.
                Dim enterprises As System.Collections.IList = New System.Collections.ArrayList
                Dim reader As IDataReader = Nothing
                Try
                    reader = cmd.ExecuteReader()
                    Dim eService As EnterpriseService
                    While reader.Read
                        ' Rows are mapped with AssembleCompleteEnterpriseService, whereas
                        ' FindEnterpriseServiceInfos and the other finders in this document use
                        ' AssembleEnterpriseService.
                        eService = AssembleCompleteEnterpriseService(reader)
                        enterprises.Add(eService)
                    End While
                    ' Returning inside the inner Try still runs the Finally, so the reader is
                    ' closed and the command disposed before the list reaches the caller.
                    Return enterprises
                Finally
                    ' The reader stays Nothing if ExecuteReader throws, hence the check before
                    ' Close.
                    If reader IsNot Nothing Then reader.Close()
                    cmd.Dispose()
                End Try
            Catch e As OleDb.OleDbException
                ' Only the date is logged next to the SQL. The kind code and insurer number do not
                ' appear in the log entry.
                LogUtil.WriteLog(e, sqlCmd, "年月日:" + yyyymmdd)
                ' Each database error becomes a DAOException carrying the EKD002 UI message, with
                ' the original OleDbException kept as the inner exception.
                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 指定年月日、サービス種類コードの事業所サービスを検索する
        ''' </summary>
        ''' <param name="con">Connectionオブジェクト</param>
        ''' <param name="yyyymmdd">年月日</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="sSHokensyaCD">証記載保険者番号</param>
        ''' <returns>事業所サービス情報一覧</returns>
        ''' <exception cref="DAOException">DAOExceptionが発生した場合</exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServicesForBaseupksn(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As System.Collections.IList _
            Implements IEnterpriseServiceMasterDAO.FindEnterpriseServicesForBaseupksn

            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので再修正
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = CreateFindEnterpriseServicesByServiceKindSqlForBaseupksn()

            ' Same flow as FindEnterpriseServicesForTokuteiSyoguksn step for step; only the SQL
            ' builder differs. The shared setter SetFindEnterpriseServicesByServiceKindParameters
            ' therefore has to fit the placeholders of both builders.
            Try
                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sqlCmd
                cmd.Connection = con
                ' As in the sibling finder, the converted insurer number is local to this call.
                sSHokensyaCD = getSixdigitInsureNo(sSHokensyaCD)
                Call SetFindEnterpriseServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, sSHokensyaCD)
                Dim enterprises As System.Collections.IList = New System.Collections.ArrayList
                Dim reader As IDataReader = Nothing
                Try
                    reader = cmd.ExecuteReader()
                    Dim eService As EnterpriseService
                    While reader.Read
                        eService = AssembleCompleteEnterpriseService(reader)
                        enterprises.Add(eService)
                    End While
                    Return enterprises
                Finally
                    If reader IsNot Nothing Then reader.Close()
                    cmd.Dispose()
                End Try
            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sqlCmd, "年月日:" + yyyymmdd)
                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 事業所サービスの件数を返す。
        ''' </summary>
        ''' <param name="con">Connectionオブジェクト</param>
        ''' <returns>事業所サービスの件数を返す。</returns>
        ''' <exception cref="DAOException">DAOExceptionが発生した場合</exception>
        ''' <remarks></remarks>
        Public Function GetEnterpriseCount(ByRef con As System.Data.IDbConnection) As Integer _
            Implements IEnterpriseServiceMasterDAO.GetEnterpriseCount

            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = "SELECT COUNT(*) FROM T1MST05"

            ' Counts every row of T1MST05, whatever its insurer number or validity dates. No
            ' parameters are bound.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sqlCmd
                command.Connection = con

                Dim cnt As Integer = 0

                Dim reader As IDataReader = Nothing
                ' SingleResult tells the provider that only one result set is expected. COUNT(*)
                ' yields exactly one row, so the Read below normally succeeds.
                reader = command.ExecuteReader(CommandBehavior.SingleResult)
                ' If no row comes back, the count stays 0.
                If reader.Read Then
                    ' GetInt32 needs the provider to report the COUNT column as a 32-bit integer.
                    ' Another numeric type raises an InvalidCastException, which the
                    ' OleDbException Catch does not handle.
                    cnt = CType(reader.GetInt32(0), Integer)

                End If
                reader.Close()
                Return cnt

            Catch e As OleDb.OleDbException
                LogUtil.WriteLog(e, sqlCmd)

                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try

        End Function

        ''' <summary>
        ''' 事業所サービス情報を返す。
        ''' </summary>
        ''' <param name="con">Connectionオブジェクト</param>
        ''' <param name="searchCondition">検索条件</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>事業所サービス情報一覧</returns>
        ''' <exception cref="DAOException">DAOExceptionが発生した場合</exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceInfos(ByRef con As System.Data.IDbConnection, ByVal searchCondition As Business.Master.TO.ServiceMasterOptionSearchCondition, ByVal serviceYmm As String) As System.Collections.IList _
            Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceInfos

            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = CreateFindEnterpriseServicesSql(searchCondition)

            ' The SQL text depends on searchCondition. The same object must reach both the builder
            ' and SetFindEnterpriseServicesParameters, so that placeholders and bound values stay
            ' aligned.
            Try
                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sqlCmd
                cmd.Connection = con

                ' serviceYmm goes only to the setter, never to the builder, so it can appear only
                ' as a bound value, not in the SQL text.
                Call SetFindEnterpriseServicesParameters(cmd, searchCondition, serviceYmm)

                Dim enterprises As System.Collections.IList = New System.Collections.ArrayList

                Dim reader As IDataReader = Nothing
                Try
                    reader = cmd.ExecuteReader()

                    Dim eService As EnterpriseService
                    While reader.Read
                        eService = AssembleEnterpriseService(reader)
                        enterprises.Add(eService)
                    End While
                    Return enterprises
                Finally
                    If reader IsNot Nothing Then reader.Close()
                    cmd.Dispose()
                End Try
            Catch e As OleDb.OleDbException
                ' The logged context is the service month, not the search condition that shaped
                ' the SQL.
                LogUtil.WriteLog(e, sqlCmd, "提供年月:" + serviceYmm)
                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 事業所サービス情報を返す。
        ''' </summary>
        ''' <param name="con">Connectionオブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <returns>事業所サービス情報</returns>
        ''' <exception cref="DAOException">DAOExceptionが発生した場合</exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceForKindCode(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String) As EnterpriseService _
            Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceForKindCode

            Dim sqlCmd As String = CreateFindEnterpriseServiceForKindCodeSql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sqlCmd
                cmd.Connection = con

                ' Only the kind code and item code are supplied. The setter fills every
                ' placeholder of CreateFindEnterpriseServiceForKindCodeSql from these two values.
                Call SetFindEnterpriseServiceForKindCodeParameters(cmd, serviceKindCode, serviceItemCode)

                Dim ServiceResult As EnterpriseService = Nothing
                Dim reader As IDataReader
                reader = cmd.ExecuteReader()

                ' The loop exits after the first row, so at most one EnterpriseService is built.
                ' If several rows match, whichever the query returns first wins. If none match,
                ' the method returns Nothing.
                While reader.Read
                    ServiceResult = AssembleEnterpriseService(reader)
                    Exit While
                End While
                reader.Close()
                cmd.Dispose()
                Return ServiceResult
            Catch e As OleDb.OleDbException
                ' Only the kind code is logged, although the item code also filters the query.
                LogUtil.WriteLog(e, sqlCmd, "サービス種類コード:" + serviceKindCode)
                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 指定されたサービス種類に該当する事業所サービスの既存データを取得します。<br/>
        ''' </summary>
        ''' <param name="con">接続オブジェクト</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>該当する事業所サービスの一覧</returns>
        ''' <remarks></remarks>
        ''' <exception cref="DAOException">データベースに関するエラーが発生した場合</exception>
        Public Function FindExistingEnterpriseService(ByRef con As System.Data.IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String) As System.Collections.IList _
            Implements IEnterpriseServiceMasterDAO.FindExistingEnterpriseService

            Dim sqlCmd As String = CreateFindExistingEnterpriseServiceSql()

            Try
                Dim cmd As IDbCommand = con.CreateCommand
                cmd.CommandText = sqlCmd
                cmd.Connection = con

                ' All three keys are bound as given. Unlike the kind-code finders above, this
                ' method does not pass the insurer number through getSixdigitInsureNo.
                Call SetFindExistingEnterpriseServiceParameters(cmd, serviceKindCode, serviceItemCode, insuranceNo)

                Dim enterprises As System.Collections.IList = New System.Collections.ArrayList

                Dim eService As EnterpriseService = Nothing
                Dim reader As IDataReader
                reader = cmd.ExecuteReader()
                ' Each matching row is added. An empty list, not Nothing, means there is no
                ' existing data.
                While reader.Read
                    eService = AssembleEnterpriseService(reader)
                    enterprises.Add(eService)
                End While
                reader.Close()
                cmd.Dispose()
                Return enterprises
            Catch e As OleDb.OleDbException
                ' Only the kind code is logged, even though the item code and insurer number also
                ' shape the query.
                LogUtil.WriteLog(e, sqlCmd, "サービス種類コード:" + serviceKindCode)
                Throw New DAOException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ''' <summary>
        ''' 事業所サービスIDを条件にした検索用SQLを作成します。<br/>
        ''' </summary>
        ''' <returns>検索用SQL</returns>
        ''' <remarks>事業所サービス情報１つを取得するためのSQLとなります。</remarks>
        Private Function CreateFindEnterpriseServiceSql() As String

            ' There are five placeholders, in this order: insurer number, kind code, item code,
            ' then the same date twice. The caller binds one date for both range bounds.
            Dim sql As StringBuilder = New StringBuilder

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            ' A row is chosen when the date falls inside its validity period, start and end
            ' inclusive. With fixed-width yyyymmdd text, string comparison orders chronologically.
            ' For example, a date in mid-month matches a row running from the first to the last
            ' day of that month, but not the row for the next month.
            sql.Append("    AND ( DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ) ")

            Return sql.ToString()
        End Function

        ''' <summary>ケアプラン作成支援の対象となる事業所サービスを検索するSQLを作成する。</summary>
        Private Function CreateFindCareServicesSql() As String

            ' There are two placeholders, DB_MSTTNU_KBN then DB_MSTSBT_KBN. There is no date
            ' filter, so every validity period of each code is returned.
            Dim sql As StringBuilder = New StringBuilder

            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正

            'サービス検索
            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_MSTTNU_KBN = ? ")
            sql.Append("    AND DB_MSTSBT_KBN = ? ")
            sql.Append("ORDER BY ")
            ' Within each kind and item code the newest start date comes first, so a reader that
            ' keeps the first row per code gets the latest version.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' The condition object is read only for its category type. Its other fields do not affect
        ''' the SQL.
        ''' </summary>
        Private Function CreateFindAllEnterpriseServiceSql(ByVal enterpriseCondition As EnterpriseService) As String

            Dim sql As StringBuilder = New StringBuilder

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            ' DB_MSTSBT_KBN is fixed to '5' in the SQL text rather than bound, so this builder
            ' never selects other master kinds.
            sql.Append("    DB_MSTSBT_KBN = '5' ")
            ' 2009/2/12 サービスコードの総合／個別区分を追加
            If enterpriseCondition.GetSogoServiceCategoryType.Equals(String.Empty) Then
                sql.Append("    AND DB_SOSVSCLS_KBN IS NULL ")
            Else
                sql.Append("    AND DB_SOSVSCLS_KBN = ? ")
            End If
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString()

        End Function

        Private Function CreateInsertEnterpriseServiceSql() As String

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            Dim sql As StringBuilder = New StringBuilder
            ' Lists 42 columns, and the VALUES clause below has 42 placeholders. Parameters must
            ' be added in exactly this column order. A new column needs a name here, a '?' below,
            ' and a parameter at the same position in the setter.
            sql.Append("INSERT INTO T1MST05 (")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KYF_PER, ")
            sql.Append("    DB_RIYFTN_GAK, ")
            sql.Append("    DB_JGYJKY_KBN, ")
            sql.Append("    DB_YSN1JKY_KBN, ")
            sql.Append("    DB_YSN2JKY_KBN, ")
            sql.Append("    DB_YKG1JKY_KBN, ")
            sql.Append("    DB_YKG2JKY_KBN, ")
            sql.Append("    DB_YKG3JKY_KBN, ")
            sql.Append("    DB_YKG4JKY_KBN, ")
            sql.Append("    DB_YKG5JKY_KBN, ")
            sql.Append("    DB_KKHITK_KBN, ")
            sql.Append("    DB_CRE_YMD, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_MSTSBT_KBN, ")
            sql.Append("    DB_SJGSARAKSN_KBN, ")
            sql.Append("    DB_SJGSSCLKSN_KBN, ")
            sql.Append("    DB_MAMGSVSKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_TNI, ")
            ' 2009/2/12 サービスコードの総合／個別区分を追加
            sql.Append("    DB_SOSVSCLS_KBN, ")
            sql.Append("    DB_SOSVSCHG_KBN, ")
            sql.Append("    DB_SOHTN_KBN, ")
            ' DB_CRE_YMD, DB_TRKM_YMD and DB_GSISKB_KBN are written only by this insert.
            ' CreateUpdateEnterpriseServiceSql does not touch them, so they keep their inserted
            ' values through later updates.
            sql.Append("    DB_TRKM_YMD ,")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN, ")
            '2014.04 医療保険に対応
            sql.Append("    DB_KANSENTOK_KBN, ")
            sql.Append("    DB_SMBLDGSN_KBN ,")
            '2014.04 基準単位の適用に対応
            sql.Append("    DB_BASEUPKSN_KBN,")
            '2015.09 利用定員（加算）に対応
            sql.Append("    DB_RIYOUTEIIN_KBN)")
            ' The placeholders are split 10, 15 and 17 across three Append calls. When adding a
            ' column, check the total against the column list above.
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,")
            sql.Append("?, ?, ?, ?, ?, ?, ?, ?, ?, ?,?,?,?,?,?,")
            sql.Append("?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? , ? , ? )")

            Return sql.ToString()
        End Function

        Private Function CreateUpdateEnterpriseServiceSql() As String

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            Dim sql As StringBuilder = New StringBuilder

            ' The 35 SET placeholders come first and the four key placeholders of the WHERE clause
            ' last, so key values are bound after all data values. The key columns themselves are
            ' never changed by this statement.
            sql.Append("UPDATE T1MST05 SET ")
            sql.Append("    DB_TKYEND_YMD = ?, ")
            sql.Append("    DB_SVSRYK_KNJ = ?, ")
            sql.Append("    DB_GSI_TNI = ?, ")
            sql.Append("    DB_STETNI_COD = ?, ")
            sql.Append("    DB_SGN_SUU = ?, ")
            sql.Append("    DB_SNT_SUU = ?, ")
            sql.Append("    DB_SKULMT_KBN = ?, ")
            sql.Append("    DB_KYF_PER = ?, ")
            sql.Append("    DB_RIYFTN_GAK = ?, ")
            sql.Append("    DB_JGYJKY_KBN = ?, ")
            sql.Append("    DB_YSN1JKY_KBN = ?, ")
            sql.Append("    DB_YSN2JKY_KBN = ?, ")
            sql.Append("    DB_YKG1JKY_KBN = ?, ")
            sql.Append("    DB_YKG2JKY_KBN = ?, ")
            sql.Append("    DB_YKG3JKY_KBN = ?, ")
            sql.Append("    DB_YKG4JKY_KBN = ?, ")
            sql.Append("    DB_YKG5JKY_KBN = ?, ")
            sql.Append("    DB_KKHITK_KBN = ?, ")
            sql.Append("    DB_TNISKB_COD = ?, ")
            sql.Append("    DB_TBTIKKSNX_KBN = ?, ")
            sql.Append("    DB_SUMKSIJKN_KBN = ?, ")
            sql.Append("    DB_MSTSBT_KBN = ?, ")
            sql.Append("    DB_SJGSARAKSN_KBN = ?, ")
            sql.Append("    DB_SJGSSCLKSN_KBN = ?, ")
            sql.Append("    DB_MAMGSVSKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_TNI = ?, ")
            ' 2009/2/12 サービスコードの総合／個別区分を追加
            sql.Append("    DB_SOSVSCLS_KBN = ?, ")
            sql.Append("    DB_SOSVSCHG_KBN = ?, ")
            sql.Append("    DB_SOHTN_KBN = ?, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN = ?, ")
            '2014.04 医療保険に対応
            sql.Append("    DB_KANSENTOK_KBN = ?, ")
            sql.Append("    DB_SMBLDGSN_KBN = ?, ")
            '2014.04 基準単位の適用に対応
            sql.Append("    DB_BASEUPKSN_KBN = ?, ")
            '2015.09 利用定員（加算）に対応
            sql.Append("    DB_RIYOUTEIIN_KBN = ? ")
            ' Uses the same four columns as the primary key that
            ' CreateDeleteHokenNoEnterpriseServiceSql2 recreates, so with that key in place the
            ' statement matches at most one row.
            sql.Append("WHERE DB_PWI_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ? ")

            Return sql.ToString()
        End Function

        Private Function CreateDeleteEnterpriseServiceSql() As String

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            Dim sql As StringBuilder = New StringBuilder
            ' Removes one version of a service code, identified by the same four key columns as
            ' the update. The start date must match exactly, so other validity periods of the same
            ' code remain.
            sql.Append("DELETE FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD = ? ")
            Return sql.ToString()
        End Function

        '2019 12 23 要介護、要支援の選択状態を追加する文字列sqlを作成
        Private Function CreateSelectServiceSql(ByVal flg As Boolean) As String
            ' The returned SQL lists recipients, their service month, care-state number and name,
            ' and the insured person's name. It covers detail rows of one service kind and item
            ' within a service-month range, filtered by N01.DB_SKY_YMM and N01.DB_KKNJHOSKB_BAN.
            Dim sql As New StringBuilder

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            sql.Append("SELECT  DISTINCT ")

            ' DISTINCT collapses repeated detail rows, so each combination of these six columns
            ' appears once.
            sql.Append(" M01.DB_JGS_BAN, ")                                             '---- 受給者番号
            sql.Append(" J01.DB_JGSNAM_KNJ, ")                                          '---- 受給者名
            sql.Append(" M01.DB_SVSTKY_YMM, ")                                          '---- サービス提供年月
            sql.Append(" M01.DB_YSK_BAN,")
            sql.Append(" S01.DB_YSKNAM1XX_KNJ, ")                                       '---- 要介護状態区分コード
            sql.Append(" R01.DB_NAM_KNJ ")

            ' The three opening parentheses pair with the closings after the first three joins.
            ' Each extra INNER JOIN needs one more '(' here, the nesting form Access SQL expects
            ' when more than two tables are joined.
            sql.Append("FROM ((( ")
            sql.Append("	T3MEI01 M01 ")

            ' 明細ｸﾞﾙｰﾌﾟ外部接続 ---------------------------------------------------
            sql.Append("INNER JOIN T3INF01 N01 ON  (")
            sql.Append("          M01.DB_JGS_BAN = N01.DB_JGS_BAN ")
            ' Detail rows link to N01 on recipient, on service month against DB_TSY_YMM, and on
            ' DB_SKYYMMJUN_BAN together, so the N01 filters in the WHERE apply to each detail
            ' group.
            sql.Append("  AND        M01.DB_SVSTKY_YMM = N01.DB_TSY_YMM")
            sql.Append("   AND       M01.DB_SKYYMMJUN_BAN = N01.DB_SKYYMMJUN_BAN)) ")
            '-------------------------------------------------------------------------

            ' 受給者外部接続 -------------------------------------------------------
            sql.Append("INNER JOIN T2JGY01 J01 ON ")
            sql.Append("          M01.DB_JGS_BAN = J01.DB_JGS_BAN) ")
            '-------------------------------------------------------------------------

            ' 要介護状態区分グループ外部接続 ---------------------------------------
            sql.Append("INNER JOIN T0SKB01 S01 ON (")
            sql.Append("          M01.DB_YSK_BAN = S01.DB_YSK_BAN ")
            ' Only S01 rows whose DB_TKYEND_YMM is '999999' join. Because the join is inner,
            ' detail rows whose state number has no such row drop out of the result.
            sql.Append("  AND     S01.DB_TKYEND_YMM = '999999' )) ")
            '-------------------------------------------------------------------------

            ' 被保険者外部接続グループ
            sql.Append("INNER JOIN T2RYS01 R01 ON ( ")
            sql.Append("          M01.DB_HHS_BAN =  R01.DB_HHS_BAN ")
            ' As with the other inner joins, a detail row with no matching T2RYS01 row is left out
            ' of the result.
            sql.Append("  AND     M01.DB_PWI_BAN =  R01.DB_PWI_BAN ) ")

            sql.Append("WHERE ")
            ' There are six placeholders, in order: billing month, DB_KKNJHOSKB_BAN, kind code,
            ' item code, then the first and last service month of an inclusive range.
            sql.Append("    N01.DB_SKY_YMM = ? ")
            sql.Append("  AND  N01.DB_KKNJHOSKB_BAN = ? ")
            sql.Append("   AND  M01.DB_SVSSYU_COD = ? ")
            sql.Append("    AND M01.DB_SVSKMK_COD = ? ")
            sql.Append("    AND M01.DB_SVSTKY_YMM >= ? ")
            sql.Append("    AND M01.DB_SVSTKY_YMM <= ? ")
            ' flg keeps either the rows whose state number is '27' or '28', or all other rows.
            ' Neither branch adds a placeholder, so the parameter count stays at six.
            If flg = True Then
                'change start 20130725 初回加算対応
                sql.Append("    AND M01.DB_YSK_BAN  IN  ('27','28') ")
                'change end 20130725 初回加算対応
            Else
                'change start 20130725 初回加算対応
                sql.Append("    AND M01.DB_YSK_BAN NOT IN  ('27','28') ")
                'change end 20130725 初回加算対応
            End If

            Return sql.ToString
        End Function

        ''' <summary>
        '''指定された事業所サービスを取得するSQLを生成します。
        ''' </summary>
        ''' <returns>取得するSQL</returns>
        ''' <remarks></remarks>
        Private Function CreateSelectOneEnterpriseServiceSql() As String
            Dim sql As New StringBuilder

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            ' There are four placeholders, in key order: insurer number, kind, item and start
            ' date. The exact start date makes this a lookup of one version.
            ' CreateFindEnterpriseServiceSql instead matches a date inside the period.
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD = ? ")

            Return sql.ToString
        End Function

        Private Function CreateFindEnterpriseServiceForChangeTypeSql() As String
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            ' The insurer number is fixed in the text. That leaves four placeholders: kind, item,
            ' and one date bound twice for the start and end bounds.
            sql.Append("    DB_PWI_BAN = '000000' ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD <= ? ")
            sql.Append("    AND DB_TKYEND_YMD >= ? ")

            Return sql.ToString
        End Function

        Private Function CreateFindEnterpriseServiceByTypeSql() As String
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = '000000' ")
            ' The only placeholder is the kind code. Every item and validity period for this fixed
            ' insurer number is returned, with no ORDER BY.
            sql.Append(" AND DB_SVSSYU_COD = ? ")

            Return sql.ToString
        End Function

        Private Function CreateFindEnterpriseServiceByTypeAndItemSql() As String
            Dim sql As New StringBuilder

            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = '000000' ")
            sql.Append(" AND DB_SVSSYU_COD = ? ")
            ' There are two placeholders, kind then item. All validity periods of that code come
            ' back, with no ORDER BY.
            sql.Append(" AND DB_SVSKMK_COD = ? ")

            Return sql.ToString
        End Function

        Private Function GetEnterpriseServices() As String
            Dim sql As New StringBuilder

            ' Reads only the kind code, item code and DB_SVSRYK_KNJ, so the reader must not expect
            ' other columns.
            sql.Append("SELECT ")
            sql.Append("DB_SVSSYU_COD, ")
            sql.Append("DB_SVSKMK_COD, ")
            sql.Append("DB_SVSRYK_KNJ ")
            sql.Append("FROM T1MST05 T01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = '000000' ")
            sql.Append("ORDER BY ")
            ' Sorting by start date descending puts each code's newest row first. With no DISTINCT
            ' or grouping, a code appears once per validity period.
            sql.Append("    T01.DB_SVSSYU_COD, T01.DB_SVSKMK_COD, T01.DB_TKYSTA_YMD DESC")

            Return sql.ToString
        End Function

        Private Function CreateFindSampleServiceByTypeAndItemSql() As String
            Dim sql As New StringBuilder

            ' Reads T1MST06 instead of T1MST05 and has no insurer-number filter. There are four
            ' placeholders: kind, item, then one date bound twice.
            sql.Append("SELECT * FROM T1MST06 ")
            sql.Append("WHERE ")
            sql.Append("     DB_SVSSYU_COD = ? ")
            sql.Append(" AND DB_SVSKMK_COD = ? ")
            sql.Append(" AND DB_TKYSTA_YMD <= ? ")
            sql.Append(" AND DB_TKYEND_YMD >= ? ")

            Return sql.ToString
        End Function

        Private Function CreateGetCountOfServiceSql() As String
            Dim sql As New StringBuilder

            sql.Append("SELECT COUNT(*) FROM T1MST05 ")
            sql.Append("WHERE ")
            ' The placeholder order here is date, date, then kind code. This differs from the
            ' other date-range builders, where the code comes first, so the setter for this
            ' statement must bind in this order.
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
            sql.Append("    AND DB_SVSSYU_COD = ?")

            Return sql.ToString
        End Function

        Private Function CreateFindOfficeEnterpriseServicesSql(ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As String
            Dim sql As New StringBuilder

            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            sql.Append("SELECT  ")
            sql.Append(" * ")
            sql.Append(" FROM ")
            ' The comma join, with the condition on DB_SVSSYU_COD below, pairs each T1MST05 row
            ' with T2JGY02 rows of the same kind code for the DB_JGS_BAN bound third.
            sql.Append(" T1MST05 T05, T2JGY02 Y02 ")
            sql.Append("WHERE ")
            sql.Append("    T05.DB_PWI_BAN = ? ")
            sql.Append("    AND T05.DB_SVSSYU_COD = ? ")
            sql.Append("    AND Y02.DB_JGS_BAN = ? ")
            sql.Append("    AND T05.DB_SVSSYU_COD = Y02.DB_SVSSYU_COD ")

            ' Parentheses here and in the two Select Case blocks must stay balanced. A recognised
            ' care state code opens one extra '(' after its '= ?', and the second Select Case
            ' closes it.
            sql.Append("    AND ( ")
            'MOD 2019.10.02 要支援者が設定した判断基準を考慮 START
            If optionSearchCondition IsNot Nothing Then
                ' Each of the eight codes selects a different state column and adds one
                ' placeholder. Any other code, or a Nothing condition, adds neither, so the setter
                ' must add the state value only for these codes. With "21" the clause becomes AND
                ' ( T05.DB_YKG1JKY_KBN = ? OR ( flags OR all-zero ) ), six placeholders in total;
                ' otherwise it is AND ( flags OR all-zero ), five placeholders.
                Select Case optionSearchCondition.GetCareStateCode
                    Case "06"
                        sql.Append("    T05.DB_JGYJKY_KBN = ?  OR ( ")
                    Case "12"
                        sql.Append("    T05.DB_YSN1JKY_KBN = ?  OR ( ")
                    Case "13"
                        sql.Append("    T05.DB_YSN2JKY_KBN = ?  OR ( ")
                    Case "21"
                        sql.Append("    T05.DB_YKG1JKY_KBN = ?  OR ( ")
                    Case "22"
                        sql.Append("    T05.DB_YKG2JKY_KBN = ?  OR ( ")
                    Case "23"
                        sql.Append("    T05.DB_YKG3JKY_KBN = ?  OR ( ")
                    Case "24"
                        sql.Append("    T05.DB_YKG4JKY_KBN = ?  OR ( ")
                    Case "25"
                        sql.Append("    T05.DB_YKG5JKY_KBN = ?  OR ( ")
                End Select
            End If
            'MOD 2019.10.02 要支援者が設定した判断基準を考慮 END

            sql.Append(" (T05.DB_SJGSARAKSN_KBN = '2'   ")
            sql.Append(" OR T05.DB_SJGSSCLKSN_KBN = '2'    ")
            sql.Append(" OR T05.DB_MAMGSVSKSN_KBN = '2'    ")
            sql.Append(" OR T05.DB_TBTIKKSNX_KBN = '2'   ) ")
            sql.Append(" OR(  (T05.DB_JGYJKY_KBN IS NULL OR T05.DB_JGYJKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YSN1JKY_KBN IS NULL OR T05.DB_YSN1JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YSN2JKY_KBN IS NULL OR T05.DB_YSN2JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YKG1JKY_KBN IS NULL OR T05.DB_YKG1JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YKG2JKY_KBN IS NULL OR T05.DB_YKG2JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YKG3JKY_KBN IS NULL OR T05.DB_YKG3JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YKG4JKY_KBN IS NULL OR T05.DB_YKG4JKY_KBN = '0') ")
            sql.Append(" AND (T05.DB_YKG5JKY_KBN IS NULL OR T05.DB_YKG5JKY_KBN = '0') )")
            sql.Append(" ) ")

            'MOD 2019.10.02 要支援者が設定した判断基準を考慮 START
            If optionSearchCondition IsNot Nothing Then
                Select Case optionSearchCondition.GetCareStateCode
                    ' This list must repeat the eight Case labels above exactly. A code added
                    ' there but not here leaves a parenthesis unclosed.
                    Case "06", "12", "13", "21", "22", "23", "24", "25"
                        sql.Append(" ) ")
                    Case Else

                End Select
            End If
            'MOD 2019.10.02 要支援者が設定した判断基準を考慮 END


            sql.Append("    AND (T05.DB_TKYSTA_YMD <= ? AND T05.DB_TKYEND_YMD >= ?) ")
            ' The date pair just appended takes the last two placeholders, one date bound for both
            ' bounds. Ordering puts the newest start date first within each kind and item.
            sql.Append("ORDER BY ")
            sql.Append("    T05.DB_SVSSYU_COD, T05.DB_SVSKMK_COD, T05.DB_TKYSTA_YMD DESC ")

            Return sql.ToString
        End Function

        Private Function CreateFindEnterpriseServiceUnitageSql() As String
            '2010/07/09 未経過申請対応　ソース見直し
            '2008/06/05 特定診療についても都合で枝番から6桁に戻したので修正

            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            ' There are three placeholders and no date filter. Every validity period of the given
            ' insurer number, kind and item is returned, in no defined order.
            sql.Append("    AND DB_SVSKMK_COD = ? ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' Counts rows for kinds 'A1' and 'A5' under the fixed insurer number. The statement has no
        ''' parameters, so it can run without binding.
        ''' </summary>
        Private Function CreateGetA1CountSql() As String

            ' 2009/3/3 より正確なデータを保持するための処理変更
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = "SELECT COUNT(*) FROM T1MST05 " + _
                                    "WHERE " + _
                                    "    DB_SVSSYU_COD IN ('A1','A5')" + _
                                    " AND DB_PWI_BAN	= '000000' "

            Return sqlCmd
        End Function

        ''' <summary>
        ''' Same form as CreateGetA1CountSql, but counts kinds 'A2', 'A6' and 'AF'.
        ''' </summary>
        Private Function CreateGetAFCountSql() As String
            ' 2009/3/3 より正確なデータを保持するための処理変更
            '2010/7/9 未経過を追加した後、枝番から6桁に戻したので修正
            Dim sqlCmd As String = "SELECT COUNT(*) FROM T1MST05 " + _
                                    "WHERE " + _
                                    "    DB_SVSSYU_COD IN ('A2','A6','AF')" + _
                                    " AND DB_PWI_BAN = '000000' "

            Return sqlCmd
        End Function

        Private Function CreateGetCountSql() As String

            Dim sql As StringBuilder = New StringBuilder
            sql.Append("SELECT COUNT(*) FROM T1MST05 ")
            sql.Append("WHERE ")
            ' The only placeholder is the insurer number. The tab before '=' is ordinary
            ' whitespace to the SQL parser.
            sql.Append("    DB_PWI_BAN	= ? ")

            Return sql.ToString
        End Function

        Private Function FindUnitsMasterSql() As String
            '2010/07/09 未経過申請対応　ソース見直し

            Dim sql As StringBuilder = New StringBuilder
            ' Returns one row per DB_PWI_BAN other than '000000', with its latest DB_TRKM_YMD as
            ' TRKM_YMD and its row count as CNT, sorted by that number. Readers must use these
            ' aliases, since the aggregates have no column names of their own.
            sql.Append("SELECT DB_PWI_BAN,")
            sql.Append("       MAX(DB_TRKM_YMD) AS TRKM_YMD,")
            sql.Append("       COUNT(1) AS CNT ")
            sql.Append("FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN <> '000000' ")
            sql.Append("GROUP BY DB_PWI_BAN ")
            sql.Append("ORDER BY DB_PWI_BAN ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' T1MST05の保険者単位のデータのうち、選択された保険者単位のデータのみ削除する。
        ''' 指定された時、削除する時点（selectedYMD）より後のデータは残す。
        ''' </summary>
        ''' <returns>データ削除用SQL文字列</returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteHokenNoEnterpriseServiceSql1(ByVal selectedYMD As String, ByVal removeFlag As Boolean) As String

            ' Rows are removed indirectly. This statement copies the rows to keep into
            ' T1MST05TEMP, and the list from CreateDeleteHokenNoEnterpriseServiceSql2 then
            ' replaces T1MST05 with that copy. Any row not selected here is lost.
            Dim sql As StringBuilder = New StringBuilder

            ' 2010/05/18 市町村マスタ管理　市町村マスタと発行元マスタ統合対応　START 
            '2010/07/09 未経過申請対応　ソース見直し
            If removeFlag = True Then
                ' SELECT INTO creates T1MST05TEMP itself, so that table must not already exist
                ' when this statement runs.
                sql.Append(" SELECT * INTO T1MST05TEMP FROM T1MST05 ")
                ' An empty date or '99999999' is handled like removeFlag False. Otherwise the
                ' insurer number is bound twice and the date once, and that number's rows with
                ' DB_TKYEND_YMD on or after the date survive. For example, a row ending the day
                ' before the date is dropped, and one ending on the date is kept.
                If Not String.IsNullOrEmpty(selectedYMD) _
                    AndAlso Not selectedYMD.Equals("99999999") Then
                    sql.Append(" WHERE DB_PWI_BAN <> ? ")
                    sql.Append(" OR (DB_PWI_BAN = ? ")
                    sql.Append(" AND DB_TKYEND_YMD >= ?)")
                Else
                    ' One placeholder: every row of the chosen insurer number is left out of the
                    ' copy.
                    sql.Append(" WHERE DB_PWI_BAN <> ? ")
                End If
            Else
                sql.Append(" SELECT * INTO T1MST05TEMP FROM T1MST05 ")
                ' With removeFlag False the date is ignored and every row of the chosen insurer
                ' number is removed.
                sql.Append(" WHERE DB_PWI_BAN <> ? ")
            End If
            ' 2010/05/18 市町村マスタ管理　市町村マスタと発行元マスタ統合対応　START 

            Return sql.ToString
        End Function

        ''' <summary>
        ''' T1MST05TEMP をT1MST05に移し代えるSQL文字列作成
        ''' </summary>
        ''' <returns>データ削除用SQL文字列</returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteHokenNoEnterpriseServiceSql2() As System.Collections.IList


            ' The four statements must run in list order, after the SELECT INTO from
            ' CreateDeleteHokenNoEnterpriseServiceSql1. They drop the original, copy the kept rows
            ' back under the original name, restore the key, and drop the temporary table.
            Dim sqlList As System.Collections.ArrayList = New ArrayList
            ' After this DROP, T1MST05TEMP holds the only copy of the rows until the next
            ' statement has copied them back.
            Dim sqlCmd As String = "DROP TABLE T1MST05"
            sqlList.Add(sqlCmd)
            sqlCmd = "SELECT * INTO T1MST05 FROM T1MST05TEMP "
            sqlList.Add(sqlCmd)
            ' A table made by SELECT INTO has no primary key, so the four-column key used by the
            ' update, delete and single-row lookups is added again here. Duplicate key values in
            ' the copy would make this step fail.
            sqlCmd = "ALTER TABLE T1MST05 ADD PRIMARY KEY (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD)"
            sqlList.Add(sqlCmd)
            sqlCmd = "DROP TABLE T1MST05TEMP"
            sqlList.Add(sqlCmd)

            ' Returns a list of separate statement strings, not one batch, so the caller runs each
            ' entry as its own command.
            Return sqlList
        End Function

    End Class
End Namespace
