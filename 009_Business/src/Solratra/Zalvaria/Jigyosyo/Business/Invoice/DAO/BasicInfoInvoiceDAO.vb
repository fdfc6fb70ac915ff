' Reads and writes rows of the T3KHN01 table, mapping them to and from BasicInfo objects through
' OleDb commands with positional "?" placeholders. Writes run on the caller's transaction:
' InsertBasicInvoice deletes the row with the same six-part key and inserts it again, so a record
' is replaced rather than duplicated. Reads use a plain connection: FindBasicInvoice builds a new
' BasicInfo from the first matching row, while FindCopyBasicInvoice finds a row under a partly
' different key and copies its hospitalization fields into an existing BasicInfo. Each SQL builder
' pairs with a parameter setter whose Add order must follow its placeholders.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports System.Text

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO

    ''' <summary>
    ''' <pre>基本情報データへのアクセスを行うDAOクラス。
    ''' このクラスはシングルトンであり、唯一の実体はGetInstance()で参照できる。
    ''' </pre>
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BasicInfoInvoiceDAO
        Implements IBasicInfoInvoiceDAO

        '実体
        Private Shared singleton As New BasicInfoInvoiceDAO

        ''' <summary>
        ''' <pre>唯一の実体を返す。</pre>
        ''' </summary>
        ''' <returns>唯一の実体</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As BasicInfoInvoiceDAO
            ' The shared field is created once and the private constructor blocks other instances,
            ' so every caller receives the same object; the class declares no instance fields, so
            ' callers share no state through it.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()

        End Sub

#Region " Transaction Methods "

        ''' <summary>
        ''' <pre>
        ''' 基本情報(データ連携専用項目として使用)
        ''' </pre>
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub InsertBasicInvoice(ByRef tx As System.Data.IDbTransaction, _
           ByVal basic As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo) _
           Implements IBasicInfoInvoiceDAO.InsertBasicInvoice
            ' Both steps run on the same transaction, so committing or rolling back tx applies to
            ' the delete and the insert together.
            Try
                ' Removing the row with the same six key values first lets the insert succeed
                ' whether or not the record already exists; when nothing matches, the delete
                ' affects zero rows and the insert proceeds normally.
                DeleteBasicInvoice(tx, basic)
                ' The insert must come after the delete, because with the order reversed the new
                ' row would match the delete key and be removed again.
                InsertOnlyBasicInvoice(tx, basic)
            Catch ex As DAOException
                ' Both called methods already log an OleDbException and convert it to a
                ' DAOException, so this handler only passes that exception on; other exception
                ' types are not caught here.
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルに登録を行う。
        ''' </pre>
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub InsertOnlyBasicInvoice(ByRef tx As System.Data.IDbTransaction, _
           ByVal basic As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo) _
           Implements IBasicInfoInvoiceDAO.InsertOnlyBasicInvoice
            ' The statement text is built before the Try so that the handler below can log it
            ' together with the failing record.
            Dim sql As String = CreateInsertBasicSql()
            Try
                ' コマンドにバインド変数を設定する
                Using command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                ' Setting Transaction is required, because OleDb rejects a command on a connection
                ' with a pending transaction unless the command is enlisted in it.
                command.Transaction = tx
                ' Parameters are bound by position, so SetInsertBasicParameters must add its
                ' values in exactly the column order written by CreateInsertBasicSql.
                SetInsertBasicParameters(command, basic)
                ' The affected-row count is not checked; a constraint or type failure surfaces as
                ' an OleDbException, which is handled below.
                command.ExecuteNonQuery()
                End Using
            Catch ex As OleDbException
                ' Only OleDbException is translated. The log receives the SQL text and the record
                ' so the failing values can be seen, and the original exception stays attached as
                ' the inner exception of the new DAOException.
                LogUtil.WriteLog(ex, sql, basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルから削除を行う。
        ''' </pre>
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub DeleteBasicInvoice(ByRef tx As System.Data.IDbTransaction, _
            ByVal basic As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo) _
            Implements IBasicInfoInvoiceDAO.DeleteBasicInvoice
            ' Follows the same steps as the insert: build the text, bind the six key values and
            ' execute it inside tx.
            Dim sql As String = CreateDeleteBasicSql()
            Try
                ' コマンドにバインド変数を設定する
                Using command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' The binding order must match the WHERE clause of CreateDeleteBasicSql.
                SetDeleteBasicParameters(command, basic)
                ' Deleting when no row matches is not an error; zero rows are removed and no
                ' exception is raised.
                command.ExecuteNonQuery()
                End Using
            Catch ex As OleDbException
                ' The record is logged with the SQL so the key that failed can be identified.
                LogUtil.WriteLog(ex, sql, basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region " Read Methods "

        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルから検索を行う。
        ''' </pre>
        ''' </summary>
        ''' <remarks></remarks>
        Public Function FindBasicInvoice(ByRef con As System.Data.IDbConnection, _
            ByVal basic As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo) As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo _
            Implements IBasicInfoInvoiceDAO.FindBasicInvoice
            ' Runs on the given connection without a transaction. With no matching row the method
            ' returns Nothing, and with several matches only the first row read is used.
            Dim sql As String = CreateFindBasicSql()
            Try
                ' The command is disposed in the Finally below together with the reader, instead
                ' of through a Using block.
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The six WHERE placeholders are filled from basic's own key fields, so the lookup
                ' returns the stored copy of the same record.
                SetFindBasicParameters(command, basic)

                Dim dataReader As IDataReader = Nothing
                Dim retValue As BasicInfo = Nothing
                Try
                    dataReader = command.ExecuteReader()
                    ' Exit While stops the loop after the first row; if Read returns False at
                    ' once, retValue stays Nothing.
                    While dataReader.Read()
                        ' AssembleBasicInfo reads columns by name, so every column it asks for
                        ' must be in the SELECT list of CreateFindBasicSql.
                        retValue = AssembleBasicInfo(dataReader)
                        Exit While
                    End While
                Finally
                    ' The reader is closed before the command is disposed, on both the success
                    ' path and the failure path.
                    If dataReader IsNot Nothing Then dataReader.Close()
                    command.Dispose()
                End Try

                Return retValue

            Catch ex As OleDbException
                ' For reads only the SQL is logged; the search values are not passed to the log.
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルから検索を行う。
        ''' </pre>
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub FindCopyBasicInvoice(ByRef con As System.Data.IDbConnection, _
            ByVal basic As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.BasicInfo, _
            ByVal info As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.CreationInfo) _
            Implements IBasicInfoInvoiceDAO.FindCopyBasicInvoice
            ' Reuses the same SELECT as FindBasicInvoice; only the parameter values differ.
            Dim sql As String = CreateFindBasicSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The key mixes two sources: office, insured and insurer numbers come from basic,
                ' while service month, claim sequence number and style number come from info. The
                ' row found is therefore a record for the same office and insured person under the
                ' month, sequence and style that info gives.
                SetFindCopyBasicParameters(command, basic, info)

                Dim dataReader As IDataReader = Nothing
                Try
                    dataReader = command.ExecuteReader()
                    ' When no row is found basic is left unchanged; otherwise only the first row
                    ' is applied.
                    While dataReader.Read()
                        ' basic is modified in place and nothing is returned, so the caller sees
                        ' the copied values through its own reference.
                        AssembleCopyBasicInfo(dataReader, basic)
                        Exit While
                    End While
                Finally
                    If dataReader IsNot Nothing Then dataReader.Close()
                    command.Dispose()
                End Try

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルに登録するSQL文を生成する。</pre>
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateInsertBasicSql() As String
            ' The column order here sets the order in which SetInsertBasicParameters must add its
            ' values; adding or moving a column means changing this list, the VALUES list and that
            ' method together.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("INSERT INTO T3KHN01 (")
            sql.Append("    DB_JGS_BAN, ")                      ''事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")                   ''サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")                ''請求年月順番号
            sql.Append("    DB_YSK_BAN, ")                      ''様式番号
            sql.Append("    DB_HHS_BAN, ")                      ''被保険者番号
            sql.Append("    DB_PWI_BAN, ")                      ''保険者番号
            sql.Append("    DB_RECSYB_COD, ")                   ''レコード種別コード
            sql.Append("    DB_BTH_YMD, ")                      ''生年月日
            sql.Append("    DB_SEX_COD, ")                      ''性別コード
            sql.Append("    DB_YKGJTIKBN_COD, ")                ''要介護状態区分コード
            sql.Append("    DB_ATVSTA_YMD, ")                   ''有効開始年月日
            sql.Append("    DB_ATVEND_YMD, ")                   ''有効終了年月日
            sql.Append("    DB_KH1HBT_BAN, ")                   ''公費1法別番号
            sql.Append("    DB_KH1FTS_BAN, ")                   ''公費1負担者番号
            sql.Append("    DB_KH1JKS_BAN, ")                   ''公費1受給者番号
            sql.Append("    DB_KH2HBT_BAN, ")                   ''公費2法別番号
            sql.Append("    DB_KH2FTS_BAN, ")                   ''公費2負担者番号
            sql.Append("    DB_KH2JKS_BAN, ")                   ''公費2受給者番号
            sql.Append("    DB_KH3HBT_BAN, ")                   ''公費3法別番号
            sql.Append("    DB_KH3FTS_BAN, ")                   ''公費3負担者番号
            sql.Append("    DB_KH3JKS_BAN, ")                   ''公費3受給者番号
            sql.Append("    DB_HKNKYF_PER, ")                   ''保険給付率
            sql.Append("    DB_KH1KYF_PER, ")                   ''公費1給付率
            sql.Append("    DB_KH2KYF_PER, ")                   ''公費2給付率
            sql.Append("    DB_KH3KYF_PER, ")                   ''公費3給付率
            sql.Append("    DB_OLDSOTNYS_COD, ")                ''旧措置_入浴コード
            sql.Append("    DB_KYTSVPMAK_KBN, ")                ''居宅サービス作成区分
            sql.Append("    DB_KYTCASJGS_BAN, ")                ''居宅サービス計画に係る（作成）事業所番号
            sql.Append("    DB_STR_YMD, ")                      ''開始年月日
            sql.Append("    DB_END_YMD, ")                      ''終了年月日
            sql.Append("    DB_STPWAK_COD, ")                   ''中止／中断理由コード
            sql.Append("    DB_SVSJITDAY_SUU, ")                ''サービス実日数
            sql.Append("    DB_NYS_YMD, ")                      ''入院年月日
            sql.Append("    DB_TIS_YMD, ")                      ''退院年月日
            sql.Append("    DB_NYSDAY_SUU, ")                   ''入院日数
            sql.Append("    DB_GHKDAY_SUU, ")                   ''外泊日数
            sql.Append("    DB_TISLATJTI_COD )")                ''退院後住地コード
            ' Needs one "?" for each column above; OleDb matches placeholders to parameters by
            ' position only.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString()
        End Function
        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルを更新するSQL文を生成する。</pre>
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateUpdateBasicSql() As String
            '未使用
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("UPDATE T3KHN01 SET ")
            sql.Append("    DB_STR_YMD = ?, ")                  ''開始年月日
            sql.Append("    DB_END_YMD = ?, ")                  ''終了年月日
            sql.Append("    DB_STPWAK_COD = ?, ")               ''中止／中断理由コード
            sql.Append("    DB_SVSJITDAY_SUU = ?, ")            ''サービス実日数
            sql.Append("    DB_NYS_YMD = ?, ")                  ''入院年月日
            sql.Append("    DB_TIS_YMD = ?, ")                  ''退院年月日
            sql.Append("    DB_NYSDAY_SUU = ?, ")               ''入院日数
            sql.Append("    DB_GHKDAY_SUU = ?, ")               ''外泊日数
            sql.Append("    DB_TISLATJTI_COD = ? ")             ''退院後住地コード
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")                   ''事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ")            ''サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")         ''請求年月順番号
            sql.Append("    AND DB_YSK_BAN = ? ")               ''様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")               ''被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")                ''保険者番号
            Return sql.ToString()
        End Function
        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルを削除するSQL文を生成する。</pre>
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteBasicSql() As String
            ' The six key columns are the same key used by the SELECT, and
            ' SetDeleteBasicParameters binds them in this order.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("DELETE FROM T3KHN01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")                   ''事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ")            ''サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")         ''請求年月順番号
            sql.Append("    AND DB_YSK_BAN = ? ")               ''様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")               ''被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")                ''保険者番号
            Return sql.ToString()
        End Function
        ''' <summary>
        ''' <pre>
        ''' 基本情報(T3KHN01)テーブルを検索するSQL文を生成する。</pre>
        ''' </summary>
        ''' <returns>SQL文</returns>
        ''' <remarks></remarks>
        Private Function CreateFindBasicSql() As String
            Dim sql As StringBuilder = New StringBuilder()
            ' The select list leaves out DB_JGS_BAN and DB_RECSYB_COD, so the reader cannot supply
            ' them to AssembleBasicInfo.
            sql.Append("SELECT ")
            sql.Append("    DB_HHS_BAN, ")                      ''DB_被保険者番号
            sql.Append("    DB_PWI_BAN, ")                      ''DB_保険者番号
            sql.Append("    DB_BTH_YMD, ")                      ''DB_生年月日
            sql.Append("    DB_SEX_COD, ")                      ''DB_性別コード
            sql.Append("    DB_YKGJTIKBN_COD, ")                ''DB_要介護状態区分コード
            sql.Append("    DB_ATVSTA_YMD, ")                   ''DB_利用者負担額適用期間(開始)
            sql.Append("    DB_ATVEND_YMD, ")                   ''DB_利用者負担額適用期間(終了)
            sql.Append("    DB_KH1HBT_BAN, ")                   ''DB_公費1法別番号
            sql.Append("    DB_KH1FTS_BAN, ")                   ''DB_公費1負担者番号
            sql.Append("    DB_KH1JKS_BAN, ")                   ''DB_公費1受給者番号
            sql.Append("    DB_KH2HBT_BAN, ")                   ''DB_公費2法別番号
            sql.Append("    DB_KH2FTS_BAN, ")                   ''DB_公費2負担者番号
            sql.Append("    DB_KH2JKS_BAN, ")                   ''DB_公費2受給者番号
            sql.Append("    DB_KH3HBT_BAN, ")                   ''DB_公費3法別番号
            sql.Append("    DB_KH3FTS_BAN, ")                   ''DB_公費3負担者番号
            sql.Append("    DB_KH3JKS_BAN, ")                   ''DB_公費3受給者番号
            sql.Append("    DB_KH1KYF_PER, ")                   ''DB_公費1給付率
            sql.Append("    DB_KH2KYF_PER, ")                   ''DB_公費2給付率
            sql.Append("    DB_KH3KYF_PER, ")                   ''DB_公費3給付率
            sql.Append("    DB_SVSTKY_YMM, ")                   ''DB_サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")                ''DB_請求年月順番号
            sql.Append("    DB_YSK_BAN, ")                      ''DB_様式番号
            sql.Append("    DB_HKNKYF_PER, ")                   ''DB_保険給付率
            sql.Append("    DB_OLDSOTNYS_COD, ")                ''DB_旧措置_入浴コード
            sql.Append("    DB_KYTSVPMAK_KBN, ")                ''DB_居宅サービス作成区分
            sql.Append("    DB_KYTCASJGS_BAN, ")                ''DB_居宅サービス作成事業所番号
            ' DB_STPWAK_COD is selected once but read into two BasicInfo fields, because the
            ' insert stores either a discontinuation reason or a coming-hospital code in it,
            ' depending on style.
            sql.Append("    DB_STR_YMD, ")                      ''開始年月日
            sql.Append("    DB_END_YMD, ")                      ''終了年月日
            sql.Append("    DB_STPWAK_COD, ")                   ''中止／中断理由コード
            sql.Append("    DB_SVSJITDAY_SUU, ")                ''サービス実日数
            sql.Append("    DB_NYS_YMD, ")                      ''入院年月日
            sql.Append("    DB_TIS_YMD, ")                      ''退院年月日
            sql.Append("    DB_NYSDAY_SUU, ")                   ''入院日数
            sql.Append("    DB_GHKDAY_SUU, ")                   ''外泊日数
            sql.Append("    DB_TISLATJTI_COD ")                 ''退院後住地コード
            sql.Append("FROM T3KHN01 ")
            sql.Append("WHERE ")
            ' The WHERE order matches SetFindBasicParameters and SetFindCopyBasicParameters, which
            ' both bind six values in this sequence.
            sql.Append("    DB_JGS_BAN = ? ")                   ''DB_事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ")            ''DB_サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")         ''DB_請求年月順番号
            sql.Append("    AND DB_YSK_BAN = ? ")               ''DB_様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")               ''DB_被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")                ''DB_保険者番号
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' <pre>
        ''' インサート文にバインド変数を設定する。</pre>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub SetInsertBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Clearing first ensures that only the values added below are bound, even if the
            ' command already had parameters.
            command.Parameters.Clear()
            ' The names given here do not decide placement; the position of each Add call does, so
            ' the calls below must match the column list of CreateInsertBasicSql one for one.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))                   ''事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))              ''サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))      ''請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                    ''様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))                  ''被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))                ''保険者番号
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", basic.GetRecordKindCode()))          ''レコード種別コード
            command.Parameters.Add(New OleDbParameter("DB_BTH_YMD", basic.GetBirthDay()))                   ''生年月日
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", basic.GetSexCode()))                    ''性別コード
            command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", basic.GetCareStateCode()))        ''要介護状態区分コード
            command.Parameters.Add(New OleDbParameter("DB_ATVSTA_YMD", basic.GetUserInsuranceStartYmd()))   ''利用者負担額適用期間(開始)
            command.Parameters.Add(New OleDbParameter("DB_ATVEND_YMD", basic.GetUserInsuranceEndYmd()))     ''利用者負担額適用期間(終了)
            ' Each public-expense slot adds three consecutive values (law, defrayer and
            ' beneficiary numbers), and columns 13 to 21 take slots 1, 2 and 3 in turn according
            ' to this order.
            command.Parameters.Add(New OleDbParameter("DB_KH1HBT_BAN", basic.GetLawNo(1)))                  ''公費1法別番号
            command.Parameters.Add(New OleDbParameter("DB_KH1FTS_BAN", basic.GetDefrayerNo(1)))             ''公費1負担者番号
            command.Parameters.Add(New OleDbParameter("DB_KH1JKS_BAN", basic.GetBeneficiaryNo(1)))          ''公費1受給者番号
            command.Parameters.Add(New OleDbParameter("DB_KH2HBT_BAN", basic.GetLawNo(2)))                  ''公費2法別番号
            command.Parameters.Add(New OleDbParameter("DB_KH2FTS_BAN", basic.GetDefrayerNo(2)))             ''公費2負担者番号
            command.Parameters.Add(New OleDbParameter("DB_KH2JKS_BAN", basic.GetBeneficiaryNo(2)))          ''公費2受給者番号
            command.Parameters.Add(New OleDbParameter("DB_KH2HBT_BAN", basic.GetLawNo(3)))                  ''公費3法別番号
            command.Parameters.Add(New OleDbParameter("DB_KH2FTS_BAN", basic.GetDefrayerNo(3)))             ''公費3負担者番号
            command.Parameters.Add(New OleDbParameter("DB_KH2JKS_BAN", basic.GetBeneficiaryNo(3)))          ''公費3受給者番号
            ' The insurance benefit rate and the three public-expense rates follow in the same
            ' order as their columns.
            command.Parameters.Add(New OleDbParameter("DB_HKNKYF_PER", basic.GetInsureBenefitRate()))       ''保険給付率
            command.Parameters.Add(New OleDbParameter("DB_KH1KYF_PER", basic.GetBenefitRate(1)))            ''公費1給付率
            command.Parameters.Add(New OleDbParameter("DB_KH2KYF_PER", basic.GetBenefitRate(2)))            ''公費2給付率
            command.Parameters.Add(New OleDbParameter("DB_KH3KYF_PER", basic.GetBenefitRate(3)))            ''公費3給付率
            ' Style "28" stores NULL in the old-measure column whatever BasicInfo holds; every
            ' other style binds GetOldMeasure.
            If basic.GetStyleNo() = "28" Then
                ''様式番号が28の場合旧措置_入浴コードはNULL
                command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", DBNull.Value))                ''旧措置_入浴コード
            Else
                command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", basic.GetOldMeasure()))       ''旧措置_入浴コード
            End If
            command.Parameters.Add(New OleDbParameter("DB_KYTSVPMAK_KBN", basic.GetCreationType()))         ''居宅サービス作成区分
            command.Parameters.Add(New OleDbParameter("DB_KYTCASJGS_BAN", basic.GetSupportOfficeNo()))      ''居宅サービス計画に係る（作成）事業所番号
            command.Parameters.Add(New OleDbParameter("DB_STR_YMD", basic.GetStartYmd()))                   ''DB_開始年月日
            command.Parameters.Add(New OleDbParameter("DB_END_YMD", basic.GetEndYmd()))                     ''DB_終了年月日
            ' DB_STPWAK_COD has two uses. For styles "03", "14" and "27" it stores the
            ' discontinuation reason, and for every other style it stores GetComingHospital. A
            ' style "07" record, for example, saves its coming-hospital code here, and
            ' AssembleCopyBasicInfo later reads that code back from this column.
            If basic.GetStyleNo() = "03" Or basic.GetStyleNo() = "14" Or basic.GetStyleNo() = "27" Then
                command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetDiscontinuaranceReason()))      ''DB_中止／中断理由コード
            Else
                ''中止／中断理由コードにはDB_退院後住所コードを登録(属性値は同じ)
                command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetComingHospital()))
            End If
            ' The remaining six values complete the column list; DB_TISLATJTI_COD must stay last
            ' to match the final column.
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_SUU", basic.GetServiceDays()))          ''DB_サービス実日数
            command.Parameters.Add(New OleDbParameter("DB_NYS_YMD", basic.GetHospitalizationYmd()))         ''DB_入院年月日
            command.Parameters.Add(New OleDbParameter("DB_TIS_YMD", basic.GetLeavingHospitalYmd()))         ''DB_退院年月日
            command.Parameters.Add(New OleDbParameter("DB_NYSDAY_SUU", basic.GetHospitalizationDays()))     ''DB_入院日数
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_SUU", basic.GetStayingOutOvernightDays())) ''DB_外泊日数
            command.Parameters.Add(New OleDbParameter("DB_TISLATJTI_COD", basic.GetLeavingHospital()))      ''DB_退院後住地コード
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 削除文にバインド変数を設定する。</pre>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub SetDeleteBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' Binds the six key values in the order of the WHERE clause in CreateDeleteBasicSql.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))                   ''事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))              ''サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))      ''請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                    ''様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))                  ''被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))                ''保険者番号
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 更新文にバインド変数を設定する。</pre>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub SetUpdateBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            '未使用
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_STR_YMD", basic.GetStartYmd()))
            command.Parameters.Add(New OleDbParameter("DB_END_YMD", basic.GetEndYmd()))
            command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetDiscontinuaranceReason()))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_SUU", basic.GetServiceDays()))
            command.Parameters.Add(New OleDbParameter("DB_NYS_YMD", basic.GetHospitalizationYmd()))
            command.Parameters.Add(New OleDbParameter("DB_TIS_YMD", basic.GetLeavingHospitalYmd()))
            command.Parameters.Add(New OleDbParameter("DB_NYSDAY_SUU", basic.GetHospitalizationDays()))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_SUU", basic.GetStayingOutOvernightDays()))
            command.Parameters.Add(New OleDbParameter("DB_TISLATJTI_COD", basic.GetLeavingHospital()))
            command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetComingHospital()))
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 検索文にバインド変数を設定する。</pre>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub SetFindBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)
            ' All six key values come from basic, so the search finds the same row that the delete
            ' and insert would target.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))                   ''事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))              ''サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))      ''請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))                    ''様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))                  ''被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))                ''保険者番号
        End Sub

        ''' <summary>
        ''' <pre>
        ''' 検索文にバインド変数を設定する。</pre>
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub SetFindCopyBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo, ByVal info As CreationInfo)
            ' Uses the same order as SetFindBasicParameters, but positions 2 to 4 come from info
            ' instead of basic; changing the source of any value changes which row is found.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))                   ''事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm()))               ''サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo()))         ''請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", info.GetStyleNo()))                     ''様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))                  ''被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))                ''保険者番号

        End Sub

        ''' <summary>
        ''' <pre>
        ''' データリーダからBasicInfoオブジェクトを生成する。</pre>
        ''' </summary>
        ''' <param name="dataReader">データリーダ</param>
        ''' <returns>BasicInfoオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleBasicInfo(ByVal dataReader As IDataReader) As BasicInfo
            ' The user is fetched from the user ledger by insured and insurer numbers. This row's
            ' gender and birthday are then written onto the returned User before it is wrapped in
            ' a new BasicInfo.
            Dim ledger As UserLedger = UserLedger.GetInstance()
            Dim targetUser As User = ledger.GetUser(DBUtil.ToStr(dataReader("DB_HHS_BAN")), DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            ' Only code "1" maps to Man; any other value, including an empty one, maps to Women.
            If DBUtil.ToStr(dataReader("DB_SEX_COD")) = "1" Then
                targetUser.SetGender(User.Gender.Man)
            Else
                targetUser.SetGender(User.Gender.Women)
            End If
            ''生年月日は必ず登録
            targetUser.SetBirthDay(DBUtil.ToStr(dataReader("DB_BTH_YMD")))

            Dim basic As BasicInfo = New BasicInfo(targetUser)

            basic.SetServiceYmm(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            ' Numeric columns pass through DBUtil.ToInt or DBUtil.ToShort, and text columns
            ' through DBUtil.ToStr.
            basic.SetInvoiceYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
            basic.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            basic.SetInsureBenefitRate(DBUtil.ToShort(dataReader("DB_HKNKYF_PER")))
            basic.SetOldMeasure(DBUtil.ToStr(dataReader("DB_OLDSOTNYS_COD")))
            basic.SetCreationType(DBUtil.ToStr(dataReader("DB_KYTSVPMAK_KBN")))
            basic.SetSupportOfficeNo(DBUtil.ToStr(dataReader("DB_KYTCASJGS_BAN")))
            ''要介護度設定
            basic.SetCareStateCode(DBUtil.ToStr(dataReader("DB_ATVSTA_YMD")), DBUtil.ToStr(dataReader("DB_ATVEND_YMD")), DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))

            ' A public-expense slot is added only when its law number is not empty, so blank slots
            ' are skipped and later slots move up. For example, if slot 1 is blank and slot 2 is
            ' filled, the list ends up with one entry holding slot 2's numbers and rate.
            If DBUtil.ToStr(dataReader("DB_KH1HBT_BAN")) <> "" Then
                Dim publicExpense As BasicPublicExpense = New BasicPublicExpense( _
                     DBUtil.ToStr(dataReader("DB_KH1HBT_BAN")), DBUtil.ToStr(dataReader("DB_KH1FTS_BAN")), _
                      DBUtil.ToStr(dataReader("DB_KH1JKS_BAN")), DBUtil.ToShort(dataReader("DB_KH1KYF_PER")), 0)
                basic.AddBasicPublicExpense(publicExpense)
            End If
            If DBUtil.ToStr(dataReader("DB_KH2HBT_BAN")) <> "" Then
                Dim publicExpense As BasicPublicExpense = New BasicPublicExpense( _
                     DBUtil.ToStr(dataReader("DB_KH2HBT_BAN")), DBUtil.ToStr(dataReader("DB_KH2FTS_BAN")), _
                      DBUtil.ToStr(dataReader("DB_KH2JKS_BAN")), DBUtil.ToShort(dataReader("DB_KH2KYF_PER")), 0)
                basic.AddBasicPublicExpense(publicExpense)
            End If
            If DBUtil.ToStr(dataReader("DB_KH3HBT_BAN")) <> "" Then
                Dim publicExpense As BasicPublicExpense = New BasicPublicExpense( _
                     DBUtil.ToStr(dataReader("DB_KH3HBT_BAN")), DBUtil.ToStr(dataReader("DB_KH3FTS_BAN")), _
                      DBUtil.ToStr(dataReader("DB_KH3JKS_BAN")), DBUtil.ToShort(dataReader("DB_KH3KYF_PER")), 0)
                basic.AddBasicPublicExpense(publicExpense)
            End If
            basic.SetStartYmd(DBUtil.ToStr(dataReader("DB_STR_YMD")))
            basic.SetEndYmd(DBUtil.ToStr(dataReader("DB_END_YMD")))
            ' DB_STPWAK_COD fills both the discontinuation reason here and the coming-hospital
            ' code in the last assignment, because the insert stores only one of them in that
            ' column, depending on style.
            basic.SetDiscontinuaranceReason(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))
            basic.SetServiceDays(DBUtil.ToShort(dataReader("DB_SVSJITDAY_SUU")))
            basic.SetHospitalizationYmd(DBUtil.ToStr(dataReader("DB_NYS_YMD")))
            basic.SetLeavingHospitalYmd(DBUtil.ToStr(dataReader("DB_TIS_YMD")))
            basic.SetHospitalizationDays(DBUtil.ToShort(dataReader("DB_NYSDAY_SUU")))
            basic.SetStayingOutOvernightDays(DBUtil.ToShort(dataReader("DB_GHKDAY_SUU")))
            basic.SetLeavingHospital(DBUtil.ToStr(dataReader("DB_TISLATJTI_COD")))
            basic.SetComingHospital(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))

            ' DB_JGS_BAN and DB_RECSYB_COD are not in the select list, so this method does not set
            ' them from the row.
            Return basic
        End Function

        ''' <summary>
        ''' <pre>
        ''' データリーダの入院情報をBasicInfoオブジェクトに設定する。</pre>
        ''' </summary>
        ''' <param name="dataReader">データリーダ</param>
        ''' <param name="basic">対象とする項目情報</param>
        ''' <remarks></remarks>
        Private Sub AssembleCopyBasicInfo(ByVal dataReader As IDataReader, ByVal basic As BasicInfo)
            ' Copies values only for styles "07", "08", "09", "10", "18", "19", "20" and "21". The
            ' check uses basic's own style, not the style used for the lookup, and any other style
            ' leaves basic untouched.
            If basic.GetStyleNo() = "07" Or basic.GetStyleNo() = "18" Or basic.GetStyleNo() = "19" Or basic.GetStyleNo() = "20" _
            Or basic.GetStyleNo() = "21" Or basic.GetStyleNo() = "08" Or basic.GetStyleNo() = "09" Or basic.GetStyleNo() = "10" Then
                ' The hospitalization date is copied as stored. The day count is not taken from
                ' the source row's DB_NYSDAY_SUU; it is set to what DateUtil.GetDayOfEndOfMonth
                ' returns for basic's own service month.
                basic.SetHospitalizationYmd(DBUtil.ToStr(dataReader("DB_NYS_YMD")))
                basic.SetHospitalizationDays(DateUtil.GetDayOfEndOfMonth(basic.GetServiceYmm()))
                ' The coming-hospital code is read back from DB_STPWAK_COD, where the insert
                ' stores it for every style other than "03", "14" and "27".
                basic.SetComingHospital(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))
            End If

        End Sub

#End Region


    End Class
End Namespace
