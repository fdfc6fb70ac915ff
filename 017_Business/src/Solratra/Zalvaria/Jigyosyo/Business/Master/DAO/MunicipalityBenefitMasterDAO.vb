' Reads and writes rows of table T1MST03 through OLE DB commands, mapping each row to and from a
' CareService whose control and search configuration objects carry some of the columns. Each
' public method builds its SQL text with a private Create...Sql function and binds values with a
' matching Set...Parameters routine. It then runs the command, and for queries it turns each row
' read into a CareService with AssembleCareService. Writes run on the connection of a transaction
' the caller supplies, and reads run on a connection the caller supplies; this class opens,
' commits and closes neither. Provider errors are logged and rethrown as DAOException, and a
' missing row on update or primary-key lookup becomes EntityNotFoundException.
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

''' <summary>
''' Has no instance fields, so each call works only with its own command, reader and arguments; the
''' single shared instance carries no state from one call to the next.
''' </summary>
Public Class MunicipalityBenefitMasterDAO
    Implements IMunicipalityBenefitMasterDAO


    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' インスタンスを取得（シングルトン）
    ''' </summary>
    ''' <returns>自クラスのインスタンス</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Shared Function GetInstance() As MunicipalityBenefitMasterDAO
        ' Returns the object created by the shared field initializer; with the constructor private
        ' there is no other way to get an instance, so every call returns the same object.
        Return singleton
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' Singletonパターンのインスタンス生成
    ''' </summary>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Shared singleton As MunicipalityBenefitMasterDAO = New MunicipalityBenefitMasterDAO()

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub New()
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 市町村地域保険者独自給付費マスタ登録
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Sub InsertMunicipalityBenefit(ByRef tx As IDbTransaction, _
                             ByVal municipalityBenefit As CareService) _
        Implements IMunicipalityBenefitMasterDAO.InsertMunicipalityBenefit

        ' SQL生成
        Dim sql As String = CreateInsertMunicipalityBenefitSql()

        ' Only OleDbException is caught here; exceptions of any other type reach the caller
        ' without being logged or wrapped.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            ' The INSERT uses positional placeholders, so SetInsertParameters must add its values
            ' in exactly the column order written in CreateInsertMunicipalityBenefitSql.
            command.CommandText = sql
            ' OLE DB refuses to run a command on a connection that has a pending local transaction
            ' unless the command carries that transaction; enlisting also makes the insert commit
            ' or roll back together with the caller's other work on tx.
            command.Transaction = tx

            ' パラメータ設定
            SetInsertParameters(command, municipalityBenefit)

            ' SQL発行
            command.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, municipalityBenefit)
            ' Logs the SQL together with the entity, then wraps the provider error in DAOException
            ' with message DAO002 and keeps the original as the inner exception; rolling back is
            ' left to whoever owns tx.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 市町村地域保険者独自給付費マスタ更新
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Sub UpdateMunicipalityBenefit(ByRef tx As IDbTransaction, _
                             ByVal municipalityBenefit As CareService) _
        Implements IMunicipalityBenefitMasterDAO.UpdateMunicipalityBenefit

        ' SQL生成
        Dim sql As String = CreateUpdateMunicipalityBenefitSql()

        ' Two handlers: the EntityNotFoundException raised inside this Try for a zero-row update
        ' is logged without SQL and rethrown, while provider failures become DAOException.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            ' The UPDATE sets 35 non-key columns and picks the row by the three key columns, so
            ' SetUpdateParameters adds the 35 values first and then kind code, item code and start
            ' date.
            command.CommandText = sql
            ' Required for the same reason as in InsertMunicipalityBenefit: the connection belongs
            ' to a pending transaction.
            command.Transaction = tx

            ' パラメータ設定
            SetUpdateParameters(command, municipalityBenefit)

            ' SQL発行
            Dim count As Integer = command.ExecuteNonQuery()
            ' Zero affected rows means no row has this kind code, item code and start date; the
            ' caller gets EntityNotFoundException with message DAO003 instead of a silent no-op.
            ' DeleteMunicipalityBenefit does not check its count this way.
            If count = 0 Then
                '更新行が無かった場合例外を発生
                Throw New EntityNotFoundException( _
                    ErrorMessageResource.GetInstance().GetMessage("DAO003"))
            End If
        Catch ex As EntityNotFoundException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, municipalityBenefit)
            ' The same exception object is rethrown after logging, so callers can still catch
            ' EntityNotFoundException apart from DAOException.
            Throw ex
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, municipalityBenefit)
            ' Provider failures during the update are wrapped with message DAO002, like the other
            ' methods.
            Throw New DAOException( _
                 ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 市町村地域保険者独自給付費マスタ削除
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Sub DeleteMunicipalityBenefit(ByRef tx As IDbTransaction, _
                             ByVal municipalityBenefit As CareService) _
        Implements IMunicipalityBenefitMasterDAO.DeleteMunicipalityBenefit

        ' SQL生成
        Dim sql As String = CreateDeleteMunicipalityBenefitsSql()

        ' The affected-row count is not checked, so deleting a key that has no row finishes
        ' without error.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            ' The WHERE clause has three positional placeholders, filled by
            ' SetPrimaryKeyParameters in the order kind code, item code, start date.
            command.CommandText = sql
            ' Enlisted in the caller's transaction, as in the insert and update.
            command.Transaction = tx

            ' パラメータ設定
            SetPrimaryKeyParameters(command, municipalityBenefit)

            ' SQL発行
            command.ExecuteNonQuery()
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, municipalityBenefit)
            ' Wrapped with message DAO002, like every provider failure in this class.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 市町村地域保険者独自給付費マスタ一覧取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報の配列</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function FindMunicipalityBenefits(ByRef con As IDbConnection) As IList _
        Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

        ' SQL生成
        Dim sql As String = CreateFindAllMunicipalityBenefitsSql()

        ' Returns every row of T1MST03; an empty table yields an empty list, never Nothing.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' The SQL has no placeholders, so nothing is bound before executing.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定については特に無し

            Dim companyMasterList As IList = New ArrayList()
            ' The reader must be read to the end and closed before this connection can run another
            ' command; the loop reads every row and the Close follows.
            Dim dr As IDataReader = command.ExecuteReader()
            While dr.Read()
                ' Each row becomes a new CareService; rows arrive ordered by kind code and item
                ' code, with the latest start date first within each pair.
                Dim company As CareService = AssembleCareService(dr)
                companyMasterList.Add(company)
            End While
            dr.Close()

            ' The list holds CareService objects in query order.
            Return companyMasterList
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 指定された年月日に有効な市町村地域保険者独自給付費マスタ一覧取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報の配列</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function FindMunicipalityBenefits(ByRef con As IDbConnection, ByVal yyyymmdd As String) As IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

        ' SQL生成
        Dim sql As String = CreateFindMunicipalityBenefitsYyyymmddSql()

        ' Keeps only rows whose validity period contains the given date, with both ends inclusive.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' The date-filtered SQL has two placeholders, both filled by
            ' SetFindMunicipalityBenefitsYyyymmddParameters.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定
            SetFindMunicipalityBenefitsYyyymmddParameters(command, yyyymmdd)

            ' Returned through IList; it is empty, not Nothing, when no row is valid on that date.
            Dim companyList As IList = New ArrayList()
            Dim dr As IDataReader = command.ExecuteReader()
            While dr.Read()
                ' Rows are assembled in the order kind code, item code, then latest start date
                ' first.
                Dim company As CareService = AssembleCareService(dr)
                companyList.Add(company)
            End While
            dr.Close()

            Return companyList
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, "年月日：" & yyyymmdd)
            ' The logged context is the date behind a Japanese label; no entity is available in
            ' this method.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 指定された年月及び検索条件に有効な市町村地域保険者独自給付費マスタ一覧取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymm">年月</param>
    ''' <param name="searchCondition">検索条件</param>
    ''' <param name="optionSearchCondition">オプション検索条件</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報の配列</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function FindMunicipalityBenefits(ByRef con As IDbConnection, _
                                ByVal yyyymm As String, _
                                ByVal searchCondition As ServiceMasterSearchCondition, _
                                ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefits

        ' SQL生成
        Dim sql As String = CreateFindMunicipalityBenefitsSql(searchCondition, optionSearchCondition)

        ' The SQL text depends on which conditions are set, so it is built for each call. The same
        ' tests run again in SetFindMunicipalityBenefitsParameters, and the two must add clauses
        ' and parameters in the same order and number or the positional binding shifts.
        Try
            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' The placeholder count of this text equals two plus one for each optional filter
            ' appended.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定
            SetFindMunicipalityBenefitsParameters(command, yyyymm, searchCondition, optionSearchCondition)

            ' Results are sorted by item code only, unlike the other list queries.
            Dim companyList As IList = New ArrayList()
            Dim dr As IDataReader = command.ExecuteReader()
            While dr.Read()
                Dim company As CareService = AssembleCareService(dr)
                ' Each matching row is assembled into its own CareService.
                companyList.Add(company)
            End While
            dr.Close()

            Return companyList
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, "提供年月:" & yyyymm)
            ' Only the year-month is logged; the condition objects are left out of the log.
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 市町村地域保険者独自給付費マスタ情報取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymm">年月</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function FindMunicipalityBenefit(ByRef con As IDbConnection, _
                                 ByVal yyyymm As String, _
                                 ByVal serviceKindCode As String, _
                                 ByVal serviceItemCode As String) As CareService Implements IMunicipalityBenefitMasterDAO.FindMunicipalityBenefit

        ' SQL生成
        Dim sql As String = CreateFindMunicipalityBenefitSql()

        ' yyyymm must not be Nothing, because its Length is read before any check, and the
        ' resulting NullReferenceException is not caught here.
        Try
            ' A six-character year-month becomes the first day of that month so it can be compared
            ' with eight-character dates. Any other length passes through unchanged, so a full
            ' eight-character date works as given.
            If yyyymm.Length.Equals(6) Then
                '年月が６桁で渡された場合は月の初日とする
                yyyymm = yyyymm & "01"
            End If

            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' The query selects by kind code and item code and requires the date to lie between
            ' the start and end dates, inclusive.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定
            SetFindMunicipalityBenefitParameters(command, yyyymm, serviceKindCode, serviceItemCode)

            ' Stays Nothing when no row matches, and the caller then receives Nothing; no
            ' EntityNotFoundException is raised here, unlike in FindByPrimaryKey.
            Dim companyMaster As CareService = Nothing
            Dim dr As IDataReader = command.ExecuteReader()
            ' Each matching row overwrites the previous one, so when several periods overlap the
            ' last row read is returned; the query has no ORDER BY, so the database decides which
            ' row that is.
            While dr.Read()
                companyMaster = AssembleCareService(dr)
            End While
            dr.Close()

            ' Either the single or last assembled row, or Nothing.
            Return companyMaster
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, "提供年月:" & yyyymm)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 主キーによる検索
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <param name="startDate">適用開始年月日</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As CareService _
        Implements IMunicipalityBenefitMasterDAO.FindByPrimaryKey

        ' A CareService holding only the key is built first, so the same object can feed
        ' SetPrimaryKeyParameters and, when no row is found, be logged to show which key was
        ' searched.
        Dim carePriceMaster As New CareService
        ' Matches the ServiceType.Care that AssembleCareService sets on rows read back.
        carePriceMaster.SetServiceType(ServiceType.Care)
        carePriceMaster.SetServiceKindCode(serviceKindCode)
        carePriceMaster.SetServiceItemCode(serviceItemCode)
        ' startDate is bound as given, so it must use the stored start-date format for the
        ' equality test to match.
        carePriceMaster.SetStartDate(startDate)
        ' SQL生成
        Dim sql As String = CreateFindByPrimaryKeySql()

        Try
            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定
            SetPrimaryKeyParameters(command, carePriceMaster)

            ' SingleResult asks for one result set; only the first row is read, and a full key
            ' identifies at most one row.
            Dim dr As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dr.Read() Then
                ' The key-only object is replaced by the fully assembled row.
                carePriceMaster = AssembleCareService(dr)
                dr.Close()
                Return carePriceMaster
            Else
                ' Closes the reader before raising, so it is not left open on the connection.
                dr.Close()
                '該当データ無しの場合は例外を発生
                Throw New EntityNotFoundException( _
                    ErrorMessageResource.GetInstance().GetMessage("DAO006"))
            End If
        Catch ex As EntityNotFoundException
            'ログを出力し例外を再スロー
            LogUtil.WriteLog(ex, carePriceMaster)
            ' Rethrown unchanged after logging the searched key.
            Throw ex
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, carePriceMaster)
            ' Provider failures become DAOException with message DAO002.
            Throw New DAOException( _
                 ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 件数取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <returns>件数</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function GetCount(ByRef con As IDbConnection) As Integer _
        Implements IMunicipalityBenefitMasterDAO.GetCount

        ' Stays Nothing; it only fills the logger's entity argument.
        Dim companyMaster As CareService = Nothing

        ' SQL生成
        Dim sql As String = CreateGetAllCountSql()

        Try

            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' Counts every row of the table regardless of validity period.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定については特に無し

            Dim count As Integer = 0
            ' COUNT(*) yields one row with one column, and GetInt32 expects the provider to return
            ' that column as a 32-bit integer.
            Dim dr As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            ' If no row comes back, the method returns 0.
            If dr.Read() Then
                count = dr.GetInt32(0)
            End If
            dr.Close()

            Return count
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, companyMaster)
            ' Provider failures become DAOException with message DAO002.
            Throw New DAOException( _
                 ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 指定された年月日に有効な市町村地域保険者独自給付費マスタの件数を取得
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <returns>件数</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Public Function GetCount(ByRef con As IDbConnection, ByVal yyyymmdd As String) As Integer Implements IMunicipalityBenefitMasterDAO.GetCount

        ' Present only for the logger, as in the other GetCount.
        Dim companyMaster As CareService = Nothing

        ' SQL生成
        Dim sql As String = CreateGetCountSql()

        ' Uses the same inclusive date test as the date-filtered FindMunicipalityBenefits, so for
        ' unchanged data this count equals that list's length for the same date.
        Try

            ' コマンドの生成
            Dim command As IDbCommand = con.CreateCommand()
            ' SQL with two placeholders, filled by SetGetCountParamters.
            command.CommandText = sql
            command.Connection = con

            ' パラメータ設定
            SetGetCountParamters(command, yyyymmdd)

            Dim count As Integer = 0
            ' One aggregate row is expected; 0 is returned if none arrives.
            Dim dr As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dr.Read() Then
                count = dr.GetInt32(0)
            End If
            dr.Close()
            Return count
        Catch ex As OleDb.OleDbException
            '例外発生時はログを出力し例外を再スロー
            LogUtil.WriteLog(ex, sql, companyMaster)
            Throw New DAOException( _
                 ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】insert文生成
    ''' </summary>
    ''' <returns>insert文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateInsertMunicipalityBenefitSql() As String
        ' Lists 38 columns in the order SetInsertParameters adds values; adding, removing or
        ' moving a column here needs the same change there and a matching placeholder change in
        ' VALUES.
        Dim sb As New StringBuilder()
        sb.Append("INSERT INTO T1MST03 (")
        sb.Append("    DB_SVSSYU_COD, ")
        sb.Append("    DB_SVSKMK_COD, ")
        sb.Append("    DB_TKYSTA_YMD, ")
        sb.Append("    DB_TKYEND_YMD, ")
        sb.Append("    DB_SVSRYK_KNJ, ")
        sb.Append("    DB_GSI_TNI, ")
        sb.Append("    DB_TNISKB_COD, ")
        sb.Append("    DB_STETNI_COD, ")
        sb.Append("    DB_SNT_SUU, ")
        sb.Append("    DB_GSISKB_KBN, ")
        sb.Append("    DB_SGN_SUU, ")
        sb.Append("    DB_HHSHGT_KBN, ")
        sb.Append("    DB_HHKEIYKG_KBN, ")
        sb.Append("    DB_HHSYSN1_KBN, ")
        sb.Append("    DB_HHSYSN2_KBN, ")
        sb.Append("    DB_HHSYKG1XX_KBN, ")
        sb.Append("    DB_HHSYKG2XX_KBN, ")
        sb.Append("    DB_HHSYKG3XX_KBN, ")
        sb.Append("    DB_HHSYKG4XX_KBN, ")
        sb.Append("    DB_HHSYKG5XX_KBN, ")
        sb.Append("    DB_HHSOLDSOT_KBN, ")
        sb.Append("    DB_TBTIKKSNX_KBN, ")
        sb.Append("    DB_SVSJITDAY_KBN, ")
        sb.Append("    DB_SKULMT_KBN, ")
        sb.Append("    DB_KINMETKNR_KBN, ")
        sb.Append("    DB_GHKDAY_KBN, ")
        sb.Append("    DB_TAKJSN_KBN, ")
        sb.Append("    DB_SUMKSIJKN_KBN, ")
        sb.Append("    DB_TEIJIN_KBN, ")
        sb.Append("    DB_JGSSST_KBN, ")
        sb.Append("    DB_SSTRUI_KBN, ")
        sb.Append("    DB_SYOYOU_STA, ")
        sb.Append("    DB_SYOYOU_END, ")
        sb.Append("    DB_JGSJINHIT_KBN, ")
        sb.Append("    DB_KNUKRNSDO_KBN, ")
        sb.Append("    DB_RIHKSN_KBN, ")
        sb.Append("    DB_YKNKNMKJN_KBN, ")
        sb.Append("    DB_THUSPB_KBN) ")
        ' One positional placeholder for each listed column.
        sb.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】update文生成
    ''' </summary>
    ''' <returns>update文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateUpdateMunicipalityBenefitSql() As String
        Dim sb As New StringBuilder()
        ' Sets every column except the three key columns, which appear only in the WHERE clause,
        ' so an update can never change a row's key.
        sb.Append("UPDATE T1MST03 SET ")
        sb.Append("    DB_TKYEND_YMD = ?, ")
        sb.Append("    DB_SVSRYK_KNJ = ?, ")
        sb.Append("    DB_GSI_TNI = ?, ")
        sb.Append("    DB_TNISKB_COD = ?, ")
        sb.Append("    DB_STETNI_COD = ?, ")
        sb.Append("    DB_SNT_SUU = ?, ")
        sb.Append("    DB_GSISKB_KBN = ?, ")
        sb.Append("    DB_SGN_SUU = ?, ")
        sb.Append("    DB_HHSHGT_KBN = ?, ")
        sb.Append("    DB_HHKEIYKG_KBN = ?, ")
        sb.Append("    DB_HHSYSN1_KBN = ?, ")
        sb.Append("    DB_HHSYSN2_KBN = ?, ")
        sb.Append("    DB_HHSYKG1XX_KBN = ?, ")
        sb.Append("    DB_HHSYKG2XX_KBN = ?, ")
        sb.Append("    DB_HHSYKG3XX_KBN = ?, ")
        sb.Append("    DB_HHSYKG4XX_KBN = ?, ")
        sb.Append("    DB_HHSYKG5XX_KBN = ?, ")
        sb.Append("    DB_HHSOLDSOT_KBN = ?, ")
        sb.Append("    DB_TBTIKKSNX_KBN = ?, ")
        sb.Append("    DB_SVSJITDAY_KBN = ?, ")
        sb.Append("    DB_SKULMT_KBN = ?, ")
        sb.Append("    DB_KINMETKNR_KBN = ?, ")
        sb.Append("    DB_GHKDAY_KBN = ?, ")
        sb.Append("    DB_TAKJSN_KBN = ?, ")
        sb.Append("    DB_SUMKSIJKN_KBN = ?, ")
        sb.Append("    DB_TEIJIN_KBN = ?, ")
        sb.Append("    DB_JGSSST_KBN = ?, ")
        sb.Append("    DB_SSTRUI_KBN = ?, ")
        sb.Append("    DB_SYOYOU_STA = ?, ")
        sb.Append("    DB_SYOYOU_END = ?, ")
        sb.Append("    DB_JGSJINHIT_KBN = ?, ")
        sb.Append("    DB_KNUKRNSDO_KBN = ?, ")
        sb.Append("    DB_RIHKSN_KBN = ?, ")
        sb.Append("    DB_YKNKNMKJN_KBN = ?, ")
        ' The last SET item has no trailing comma before WHERE.
        sb.Append("    DB_THUSPB_KBN = ?  ")
        ' Identifies the row by kind code, item code and start date, the same three columns used
        ' by delete and primary-key lookup.
        sb.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ?")

        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】delete文生成
    ''' </summary>
    ''' <returns>delete文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateDeleteMunicipalityBenefitsSql() As String
        Dim sb As New StringBuilder()
        ' Removes only the row with this exact key, not every period of the code pair.
        sb.Append("DELETE FROM T1MST03 ")
        sb.Append("WHERE ")
        sb.Append("DB_SVSSYU_COD = ? ")
        sb.Append("AND DB_SVSKMK_COD = ? ")
        sb.Append("AND DB_TKYSTA_YMD = ?")

        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】select文生成（全取得）
    ''' </summary>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateFindAllMunicipalityBenefitsSql() As String
        Dim sb As New StringBuilder()
        ' SELECT * fits AssembleCareService, which reads columns by name, so the table's column
        ' order does not matter.
        sb.Append("SELECT * FROM T1MST03 ")
        sb.Append("ORDER BY ")
        ' DESC applies only to DB_TKYSTA_YMD; within one kind and item code the latest start date
        ' comes first.
        sb.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】select文生成（年月日指定）
    ''' </summary>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateFindMunicipalityBenefitsYyyymmddSql() As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT * FROM T1MST03 ")
        sb.Append("WHERE ")
        ' Both placeholders get the same date, giving start <= date <= end.
        sb.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
        sb.Append("ORDER BY ")
        sb.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】select文生成（年月検索条件指定）
    ''' </summary>
    ''' <param name="searchCondition">検索条件</param>
    ''' <param name="optionSearchCondition">オプション検索条件</param>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateFindMunicipalityBenefitsSql(ByVal searchCondition As ServiceMasterSearchCondition, _
                                    ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT * FROM T1MST03 ")
        sb.Append("WHERE ")
        ' This range pair always comes first and is bound first; the optional filters follow in
        ' the order tested below.
        sb.Append("    (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

        ' A Nothing searchCondition adds no filters. A condition that is set adds a clause for
        ' each getter returning a non-empty string, and each getter must return a string rather
        ' than Nothing, since Equals is called on it.
        If Not searchCondition Is Nothing Then


            '事業所種別


            If Not searchCondition.GetOfficeType().Equals("") Then
                ' Clause on DB_JGSSST_KBN, bound to GetOfficeType.
                sb.Append("    AND DB_JGSSST_KBN = ? ")
            End If
            '配分タイプ
            If Not searchCondition.GetAllocationType().Equals("") Then
                ' Clause on DB_JGSJINHIT_KBN, bound to GetAllocationType.
                sb.Append("    AND DB_JGSJINHIT_KBN = ? ")
            End If
            '夜勤交番体制
            If Not searchCondition.GetNightWorkBase().Equals("") Then
                ' Clause on DB_YKNKNMKJN_KBN, bound to GetNightWorkBase.
                sb.Append("    AND DB_YKNKNMKJN_KBN = ? ")
            End If
        End If


        ' The same rule applies to the option condition: an empty string leaves its filter out.
        If Not optionSearchCondition Is Nothing Then
            '員数不足の際の措置
            If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                ' Clause on DB_TEIJIN_KBN, bound to GetLackStandardCode.
                sb.Append("    AND DB_TEIJIN_KBN = ? ")
            End If

            '旧措置
            If Not optionSearchCondition.GetOldMeasure().Equals("") Then
                ' Clause on DB_HHSOLDSOT_KBN, bound to GetOldMeasure.
                sb.Append("    AND DB_HHSOLDSOT_KBN = ? ")
            End If
            '要介護度
            Select Case optionSearchCondition.GetCareStateCode()
                ' At most one care-state clause is added; a code not listed adds none, and the
                ' parameter routine then binds none, so the counts stay aligned.
                Case "01"
                    ' For example, code 01 adds a test on DB_HHSHGT_KBN, whose parameter is bound
                    ' to "1".
                    sb.Append("    AND DB_HHSHGT_KBN = ? ")
                Case "11"
                    sb.Append("    AND DB_HHKEIYKG_KBN = ? ")
                Case "12"
                    sb.Append("    AND DB_HHSYSN1_KBN = ? ")
                Case "13"
                    sb.Append("    AND DB_HHSYSN2_KBN = ? ")
                Case "21"
                    sb.Append("    AND DB_HHSYKG1XX_KBN = ? ")
                Case "22"
                    sb.Append("    AND DB_HHSYKG2XX_KBN = ? ")
                Case "23"
                    sb.Append("    AND DB_HHSYKG3XX_KBN = ? ")
                Case "24"
                    sb.Append("    AND DB_HHSYKG4XX_KBN = ? ")
                Case "25"
                    sb.Append("    AND DB_HHSYKG5XX_KBN = ? ")
            End Select
        End If

        ' ORDER BY comes after all optional AND clauses, and each appended clause ends in a space
        ' so the pieces stay separated.
        sb.Append("ORDER BY DB_SVSKMK_COD")

        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】select文生成（単一）
    ''' </summary>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateFindMunicipalityBenefitSql() As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT * FROM T1MST03 ")
        ' There is no ORDER BY and nothing keeps date ranges apart, so several rows can match when
        ' periods overlap.
        sb.Append("WHERE DB_SVSSYU_COD = ? ")
        sb.Append("    AND DB_SVSKMK_COD = ? ")
        sb.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】selectByPrimaryKey文生成（単一）
    ''' </summary>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateFindByPrimaryKeySql() As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT * FROM T1MST03 ")
        sb.Append("WHERE DB_SVSSYU_COD = ? ")
        sb.Append("AND DB_SVSKMK_COD = ? ")
        ' Exact equality on the start date, unlike the range tests in the date-based queries.
        sb.Append("AND DB_TKYSTA_YMD = ?")
        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】全件数取得SQL生成
    ''' </summary>
    ''' <returns>select文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateGetAllCountSql() As String
        ' No WHERE clause: the count covers all rows.
        Return "SELECT COUNT(*) FROM T1MST03"
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】件数取得SQL生成
    ''' </summary>
    ''' <returns>件数取得SQL文</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function CreateGetCountSql() As String
        Dim sb As New StringBuilder()
        sb.Append("SELECT COUNT(*) FROM T1MST03 ")
        sb.Append("WHERE ")
        ' Same inclusive range test as CreateFindMunicipalityBenefitsYyyymmddSql, without ORDER
        ' BY.
        sb.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")

        Return sb.ToString()
    End Function

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】insert時のパラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetInsertParameters(ByRef command As IDbCommand, _
                               ByVal municipalityBenefit As CareService)


        ' OLE DB binds by position: the names given to OleDbParameter are labels only, and values
        ' fill placeholders in the order they are added.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate()))
        ' Most values pass through DBUtil.ToObj before binding, while the three key values and the
        ' values for DB_GSI_TNI and DB_SGN_SUU are bound directly.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(municipalityBenefit.GetEndDate())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(municipalityBenefit.GetServiceName())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", municipalityBenefit.GetUnitage()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(municipalityBenefit.GetUnitageType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(municipalityBenefit.GetCalcUnit())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(municipalityBenefit.GetCalcPriod())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(municipalityBenefit.GetCombType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", municipalityBenefit.GetLimitCount()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(municipalityBenefit.GetNonSupport())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(municipalityBenefit.GetProgressSupport())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport1())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport2())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare1())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare2())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare3())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare4())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare5())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(municipalityBenefit.GetOldMeasure())))
        ' The values that follow come from the entity's control and search configuration objects,
        ' so both getters must return objects, not Nothing, for binding to go on.
        Dim controlConfiguration As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration()
        Dim searchConfiguration As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration()
        ' DB_TBTIKKSNX_KBN follows DB_HHSOLDSOT_KBN in the column list even though its value comes
        ' from the search configuration; the order follows the SQL, not the source object.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfiguration.GetSpecialAreaAdder())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(controlConfiguration.GetServiceDayType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(controlConfiguration.GetSupplyLimitType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(controlConfiguration.GetEmergencyCalcType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(controlConfiguration.GetOvernightType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(controlConfiguration.GetConsultationType())))
        ' DB_SUMKSIJKN_KBN comes from the entity itself, placed between values from the two
        ' configuration objects to keep the SQL column order.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(municipalityBenefit.GetRemarksCondition())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(searchConfiguration.GetOverLossType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(searchConfiguration.GetOfficeType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(searchConfiguration.GetFacilityType())))
        ' The required start and end times go through ToObj like the codes; AssembleCareService
        ' reads them back with DBUtil.ToShort.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(searchConfiguration.GetRequiredStartTime())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(searchConfiguration.GetRequiredEndTime())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(searchConfiguration.GetAllocationType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(searchConfiguration.GetExerciseSystem())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(searchConfiguration.GetRehabilitation())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(searchConfiguration.GetNightWorkBase())))
        ' Last value, matching the final column DB_THUSPB_KBN.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(searchConfiguration.GetAcknowledgmentWing())))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】update時のパラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetUpdateParameters(ByRef command As IDbCommand, _
                                           ByVal municipalityBenefit As CareService)

        ' Binding starts with the first SET column; no key value comes first, because the key
        ' columns come last in the SQL.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(municipalityBenefit.GetEndDate())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(municipalityBenefit.GetServiceName())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", municipalityBenefit.GetUnitage()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(municipalityBenefit.GetUnitageType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(municipalityBenefit.GetCalcUnit())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(municipalityBenefit.GetCalcPriod())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(municipalityBenefit.GetCombType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", municipalityBenefit.GetLimitCount()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(municipalityBenefit.GetNonSupport())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(municipalityBenefit.GetProgressSupport())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport1())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfSupport2())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare1())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare2())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare3())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare4())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(municipalityBenefit.GetNeedOfCare5())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(municipalityBenefit.GetOldMeasure())))
        ' Same sources and order as in SetInsertParameters, minus the leading key columns.
        Dim controlConfiguration As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration()
        Dim searchConfiguration As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration()
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfiguration.GetSpecialAreaAdder())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(controlConfiguration.GetServiceDayType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(controlConfiguration.GetSupplyLimitType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(controlConfiguration.GetEmergencyCalcType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(controlConfiguration.GetOvernightType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(controlConfiguration.GetConsultationType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(municipalityBenefit.GetRemarksCondition())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(searchConfiguration.GetOverLossType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(searchConfiguration.GetOfficeType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(searchConfiguration.GetFacilityType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(searchConfiguration.GetRequiredStartTime())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(searchConfiguration.GetRequiredEndTime())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(searchConfiguration.GetAllocationType())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(searchConfiguration.GetExerciseSystem())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(searchConfiguration.GetRehabilitation())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(searchConfiguration.GetNightWorkBase())))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(searchConfiguration.GetAcknowledgmentWing())))


        ' The three key values are added last because the WHERE clause follows all 35 SET
        ' placeholders.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate()))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】主キーパラメータ設定 (主キー検索時、delete時)
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="municipalityBenefit">市町村地域保険者独自給付費マスタ情報</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, _
                                            ByVal municipalityBenefit As CareService)

        ' Shared by DeleteMunicipalityBenefit and FindByPrimaryKey, whose WHERE clauses both list
        ' kind code, item code and start date in this order.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", municipalityBenefit.GetServiceKindCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", municipalityBenefit.GetServiceItemCode()))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", municipalityBenefit.GetStartDate()))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】年月日指定select文パラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetFindMunicipalityBenefitsYyyymmddParameters(ByRef command As IDbCommand, _
                                           ByVal yyyymmdd As String)

        ' The same date fills both range placeholders.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】市町村地域保険者独自給付費マスタ一覧検索SQLパラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="yyyymm">年月</param>
    ''' <param name="searchCondition">検索条件</param>
    ''' <param name="optionSearchCondition">オプション検索条件</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------

    Private Sub SetFindMunicipalityBenefitsParameters(ByRef command As IDbCommand, _
                                           ByVal yyyymm As String, _
                                           ByVal searchCondition As ServiceMasterSearchCondition, _
                                           ByVal optionSearchCondition As ServiceMasterOptionSearchCondition)
        ' Both range placeholders receive the same value, giving start <= value <= end. As in
        ' FindMunicipalityBenefit, a six-character year-month gets "01" appended, so it is
        ' compared as the first day of that month against the eight-character dates.
        If Not yyyymm Is Nothing AndAlso yyyymm.Length.Equals(6) Then
            yyyymm = yyyymm & "01"
        End If
        ' These two always come first, matching the range pair that opens the WHERE clause built
        ' by CreateFindMunicipalityBenefitsSql.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymm))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_TO", yyyymm))
        ' Each test below mirrors one in CreateFindMunicipalityBenefitsSql, and a parameter is
        ' added exactly when its clause was appended.
        If Not searchCondition Is Nothing Then


            '事業所種別


            If Not searchCondition.GetOfficeType().Equals("") Then
                ' The condition's own string is compared for equality with DB_JGSSST_KBN.
                command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSSST_KBN", searchCondition.GetOfficeType()))

            End If

            If Not searchCondition.GetAllocationType().Equals("") Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType()))
            End If

            If Not searchCondition.GetNightWorkBase().Equals("") Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_YKNKNMKJN_KBN", searchCondition.GetNightWorkBase()))
            End If
        End If
        If Not optionSearchCondition Is Nothing Then
            ' Bound only when the matching DB_TEIJIN_KBN clause was written.
            If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_TEIJIN_KBN", optionSearchCondition.GetLackStandardCode()))

            End If

            If Not optionSearchCondition.GetOldMeasure().Equals("") Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSOLDSOT_KBN", optionSearchCondition.GetOldMeasure()))
            End If

            ' Care-state filters bind the constant "1" rather than the code itself: the code
            ' chooses which column is tested, and a row matches only if that column holds "1".
            Select Case optionSearchCondition.GetCareStateCode()
                Case "01"
                    ' For example, code 01 binds "1" against DB_HHSHGT_KBN.
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", "1"))
                Case "11"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", "1"))
                Case "12"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", "1"))
                Case "13"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", "1"))
                Case "21"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                Case "22"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                Case "23"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                Case "24"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                Case "25"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
            End Select
        End If
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】select(単一)時のパラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="yyyymm">年月</param>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceItemCode">サービス項目コード</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetFindMunicipalityBenefitParameters(ByRef command As IDbCommand, _
                                           ByVal yyyymm As String, _
                                           ByVal serviceKindCode As String, _
                                           ByVal serviceItemCode As String)
        ' Follows CreateFindMunicipalityBenefitSql: the two codes, then the date twice for the
        ' start and end comparisons.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
        ' The caller has already padded a six-character year-month to eight characters.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymm))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymm))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】件数取得sql時のパラメータ設定
    ''' </summary>
    ''' <param name="command">コマンド</param>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Sub SetGetCountParamters(ByRef command As IDbCommand, _
                                ByVal yyyymmdd As String)
        ' The same date fills both placeholders of the counting query.
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
        command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
    End Sub

    ''' -------------------------------------------------------------------------
    ''' <summary>
    ''' 【内部メソッド】データリーダーから市町村地域保険者独自給付費マスタ情報生成
    ''' </summary>
    ''' <param name="dataReader">データリーダー</param>
    ''' <returns>市町村地域保険者独自給付費マスタ情報</returns>
    ''' <remarks></remarks>
    ''' -------------------------------------------------------------------------
    Private Function AssembleCareService( _
                                               ByVal dataReader As IDataReader) As CareService
        ' Column values are read by name, so column order does not matter, but every named column
        ' must be present in the result.
        Dim municipalityBenefit As New CareService

        ' Every assembled object is marked ServiceType.Care, whatever the row holds.
        municipalityBenefit.SetServiceType(ServiceType.Care)
        municipalityBenefit.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
        municipalityBenefit.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
        municipalityBenefit.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
        municipalityBenefit.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
        municipalityBenefit.SetServiceName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
        ' CType to Integer needs a non-null numeric value; a DBNull in DB_GSI_TNI raises
        ' InvalidCastException, which is not an OleDbException, so the callers' handlers do not
        ' wrap it.
        municipalityBenefit.SetUnitage(CType(dataReader("DB_GSI_TNI"), Integer))
        municipalityBenefit.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
        municipalityBenefit.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
        municipalityBenefit.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
        municipalityBenefit.SetCombType(DBUtil.ToStr(dataReader("DB_GSISKB_KBN")))
        ' DB_SGN_SUU has the same non-null numeric requirement.
        municipalityBenefit.SetLimitCount(CType(dataReader("DB_SGN_SUU"), Integer))
        municipalityBenefit.SetNonSupport(DBUtil.ToStr(dataReader("DB_HHSHGT_KBN")))
        municipalityBenefit.SetProgressSupport(DBUtil.ToStr(dataReader("DB_HHKEIYKG_KBN")))
        municipalityBenefit.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_HHSYSN1_KBN")))
        municipalityBenefit.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_HHSYSN2_KBN")))
        municipalityBenefit.SetNeedOfCare1(DBUtil.ToStr(dataReader("DB_HHSYKG1XX_KBN")))
        municipalityBenefit.SetNeedOfCare2(DBUtil.ToStr(dataReader("DB_HHSYKG2XX_KBN")))
        municipalityBenefit.SetNeedOfCare3(DBUtil.ToStr(dataReader("DB_HHSYKG3XX_KBN")))
        municipalityBenefit.SetNeedOfCare4(DBUtil.ToStr(dataReader("DB_HHSYKG4XX_KBN")))
        municipalityBenefit.SetNeedOfCare5(DBUtil.ToStr(dataReader("DB_HHSYKG5XX_KBN")))
        municipalityBenefit.SetOldMeasure(DBUtil.ToStr(dataReader("DB_HHSOLDSOT_KBN")))
        municipalityBenefit.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))
        ' Control configuration fields are set through the object returned by
        ' GetControlConfiguration, the same getter the parameter routines read them from.
        Dim serviceControlConfiguration As ServiceControlConfiguration = municipalityBenefit.GetControlConfiguration()
        serviceControlConfiguration.SetServiceDayType(DBUtil.ToStr(dataReader("DB_SVSJITDAY_KBN")))
        serviceControlConfiguration.SetSupplyLimitType(DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))
        serviceControlConfiguration.SetEmergencyCalcType(DBUtil.ToStr(dataReader("DB_KINMETKNR_KBN")))
        serviceControlConfiguration.SetOvernightType(DBUtil.ToStr(dataReader("DB_GHKDAY_KBN")))
        serviceControlConfiguration.SetConsultationType(DBUtil.ToStr(dataReader("DB_TAKJSN_KBN")))
        ' Search configuration fields are filled the same way, through GetSearchConfiguration.
        Dim serviceSearchConfiguration As ServiceSearchConfiguration = municipalityBenefit.GetSearchConfiguration()
        serviceSearchConfiguration.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))
        serviceSearchConfiguration.SetOverLossType(DBUtil.ToStr(dataReader("DB_TEIJIN_KBN")))
        serviceSearchConfiguration.SetOfficeType(DBUtil.ToStr(dataReader("DB_JGSSST_KBN")))
        serviceSearchConfiguration.SetFacilityType(DBUtil.ToStr(dataReader("DB_SSTRUI_KBN")))
        ' The required times use DBUtil.ToShort, while the other text fields use DBUtil.ToStr.
        serviceSearchConfiguration.SetRequiredStartTime(DBUtil.ToShort(dataReader("DB_SYOYOU_STA")))
        serviceSearchConfiguration.SetRequiredEndTime(DBUtil.ToShort(dataReader("DB_SYOYOU_END")))
        serviceSearchConfiguration.SetAllocationType(DBUtil.ToStr(dataReader("DB_JGSJINHIT_KBN")))
        serviceSearchConfiguration.SetExerciseSystem(DBUtil.ToStr(dataReader("DB_KNUKRNSDO_KBN")))
        serviceSearchConfiguration.SetRehabilitation(DBUtil.ToStr(dataReader("DB_RIHKSN_KBN")))
        serviceSearchConfiguration.SetNightWorkBase(DBUtil.ToStr(dataReader("DB_YKNKNMKJN_KBN")))
        serviceSearchConfiguration.SetAcknowledgmentWing(DBUtil.ToStr(dataReader("DB_THUSPB_KBN")))
        ' Returns the filled object; the reader stays on the current row for the caller's loop.
        Return municipalityBenefit
    End Function
End Class
End Namespace
