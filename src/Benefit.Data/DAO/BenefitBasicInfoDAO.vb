Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' <pre>給付管理票基本情報(T3KYU01)へのアクセスを行うDAOクラス。
    ''' このクラスはシングルトンであり、唯一の実体はGetInstance()で参照できる。
    ''' </pre>
    ''' </summary>
    ''' <remarks>
    ''' キーは請求書の基本情報(T3KHN01)と同じ６項目（事業所番号、サービス提供年月、請求年月順番号、
    ''' 様式番号、被保険者番号、保険者番号）。請求年月順番号は請求年度(T3INF01、業務コード8121)の番号。
    ''' </remarks>
    Public Class BenefitBasicInfoDAO
        Implements IBenefitBasicInfoDAO

        '実体
        Private Shared singleton As New BenefitBasicInfoDAO

        ''' <summary>
        ''' <pre>唯一の実体を返す。</pre>
        ''' </summary>
        Public Shared Function GetInstance() As BenefitBasicInfoDAO
            ' The instance is created once when the type initialises and holds no fields, so every
            ' call works only from its arguments; the private constructor blocks other instances.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region " Transaction Methods "

        ''' <summary>
        ''' <pre>基本情報(T3KYU01)を登録する。同じキーの行は先に削除する。</pre>
        ''' </summary>
        Public Sub InsertBasicBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitBasicInfoDAO.InsertBasicBenefit
            ' Deleting the row with the same six key values first makes the insert act as a
            ' replace; when no such row exists the delete simply affects nothing. Both statements
            ' run on the caller's transaction, so the caller's commit or rollback covers the pair.
            DeleteBasicBenefit(tx, basic)

            Dim sql As String = CreateInsertBasicSql()
            ' Only OleDbException is logged and rewrapped as a DAOException carrying the DAO002
            ' message with the original as inner exception; any other exception passes through
            ' unchanged and unlogged.
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                SetInsertBasicParameters(command, basic)
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                ' The SQL text and basic are logged as well, so the log shows the statement and
                ' the object's type name and ToString; parameter values are not written.
                LogUtil.WriteLog(ex, sql, basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>基本情報(T3KYU01)を削除する。</pre>
        ''' </summary>
        Public Sub DeleteBasicBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitBasicInfoDAO.DeleteBasicBenefit
            ' The condition is only the six-column key, with six positional placeholders that
            ' SetKeyParameters fills below.
            Dim sql As String = "DELETE FROM T3KYU01 WHERE " & KEY_CONDITION
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' The list is cleared so the command carries exactly the six key parameters that
                ' match the six placeholders.
                command.Parameters.Clear()
                SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                 basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region " Read Methods "

        ''' <summary>
        ''' <pre>基本情報(T3KYU01)を検索する。</pre>
        ''' </summary>
        ''' <returns>検索キーの複写に保存値を設定した基本情報（ない場合はNothing）</returns>
        Public Function FindBasicBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As BenefitBasicInfo _
            Implements IBenefitBasicInfoDAO.FindBasicBenefit
            ' All six key values come from basic itself, so this looks up exactly basic's key; the
            ' result is a new clone, and basic itself is left unchanged.
            Return FindBasic(con, basic, basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), basic.GetStyleNo())
        End Function

        ''' <summary>
        ''' <pre>複写元の基本情報(T3KYU01)を検索する。
        ''' 事業所・利用者は basic、提供年月・請求年月順番号・様式番号は copySource のもの。</pre>
        ''' </summary>
        Public Function FindCopyBasicBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo, _
                                             ByVal copySource As BenefitCreationInfo) As BenefitBasicInfo _
            Implements IBenefitBasicInfoDAO.FindCopyBasicBenefit
            ' The key mixes sources: office, insured and insurer numbers from basic, and month,
            ' sequence and style from copySource. Because AssembleBasicInfo overwrites those three
            ' from the found row, the returned object carries copySource's month, sequence and
            ' style, not basic's.
            Return FindBasic(con, basic, copySource.GetServiceYmm(), copySource.GetClaimYmmSeqNo(), copySource.GetStyleNo())
        End Function

#End Region

#Region " Private Methods "

        ''' <summary>キー６項目の条件（SetKeyParametersの順）</summary>
        Friend Const KEY_CONDITION As String = _
            "DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ? AND DB_YSK_BAN = ? AND DB_HHS_BAN = ? AND DB_PWI_BAN = ?"

        ''' <summary>
        ''' キー６項目のパラメータを設定する（KEY_CONDITIONの順）。
        ''' </summary>
        Friend Shared Sub SetKeyParameters(ByVal command As IDbCommand, ByVal officeNo As String, ByVal serviceMonth As String, _
                                           ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, _
                                           ByVal insuredNo As String, ByVal insuranceNo As String)
            ' OleDb binds ? placeholders by position, not by name, so the Add order must match the
            ' column order in KEY_CONDITION; the names here only label the parameters. The insert
            ' reuses this as its first six values, which matches its first six columns.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))                  ''事業所番号
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", serviceMonth))           ''サービス提供年月
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", invoiceYmmSeqNo))     ''請求年月順番号
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", styleNo))                   ''様式番号
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", insuredNo))                 ''被保険者番号
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))               ''保険者番号
        End Sub

        ''' <summary>
        ''' 基本情報を検索し、basic の複写に保存値を設定して返す。
        ''' </summary>
        Private Function FindBasic(ByVal con As IDbConnection, ByVal basic As BenefitBasicInfo, ByVal serviceMonth As String, _
                                   ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String) As BenefitBasicInfo
            Dim sql As String = CreateFindBasicSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' The office, insured and insurer numbers always come from basic; only the other
                ' three key values vary by caller.
                SetKeyParameters(command, basic.GetOfficeNo(), serviceMonth, invoiceYmmSeqNo, styleNo, _
                                 basic.GetInsuredNo(), basic.GetInsuranceNo())

                ' Only the first matching row is read and any further rows are ignored; when
                ' nothing matches, Nothing is returned.
                Dim retValue As BenefitBasicInfo = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                If dataReader.Read() Then
                    retValue = AssembleBasicInfo(dataReader, basic)
                End If
                dataReader.Close()
                command.Dispose()
                Return retValue
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 基本情報(T3KYU01)に登録するSQL文を生成する。
        ''' </summary>
        Private Function CreateInsertBasicSql() As String
            ' Sixteen columns and sixteen placeholders; SetInsertBasicParameters must add its
            ' values in exactly this column order.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3KYU01 (")
            sql.Append("    DB_JGS_BAN, ")              ''事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")           ''サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")        ''請求年月順番号
            sql.Append("    DB_YSK_BAN, ")              ''様式番号
            sql.Append("    DB_HHS_BAN, ")              ''被保険者番号
            sql.Append("    DB_PWI_BAN, ")              ''保険者番号
            sql.Append("    DB_MAKKBN_COD, ")           ''給付管理票作成区分コード
            sql.Append("    DB_MAK_YMD, ")              ''給付管理票作成年月日
            sql.Append("    DB_SBTKBN_COD, ")           ''給付管理票種別区分コード
            sql.Append("    DB_KYTSVPMAK_KBN, ")        ''居宅サービス計画作成区分
            sql.Append("    DB_YKGJTIKBN_COD, ")        ''要介護状態区分コード
            sql.Append("    DB_ATVSTA_YMD, ")           ''認定有効期間(開始)
            sql.Append("    DB_ATVEND_YMD, ")           ''認定有効期間(終了)
            sql.Append("    DB_CAREMANE_BAN, ")         ''担当介護支援専門員番号
            sql.Append("    DB_ITKJGS_BAN, ")           ''委託先事業所番号
            sql.Append("    DB_ITKCAREMANE_BAN )")      ''委託先担当介護支援専門員番号
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 基本情報(T3KYU01)を検索するSQL文を生成する。
        ''' </summary>
        Private Function CreateFindBasicSql() As String
            Dim sql As New StringBuilder()
            ' Only thirteen columns are read: the office, insured and insurer numbers are left out
            ' because the result gets them from the clone of basic.
            sql.Append("SELECT ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_MAKKBN_COD, ")
            sql.Append("    DB_MAK_YMD, ")
            sql.Append("    DB_SBTKBN_COD, ")
            sql.Append("    DB_KYTSVPMAK_KBN, ")
            sql.Append("    DB_YKGJTIKBN_COD, ")
            sql.Append("    DB_ATVSTA_YMD, ")
            sql.Append("    DB_ATVEND_YMD, ")
            sql.Append("    DB_CAREMANE_BAN, ")
            sql.Append("    DB_ITKJGS_BAN, ")
            sql.Append("    DB_ITKCAREMANE_BAN ")
            sql.Append("FROM T3KYU01 ")
            sql.Append("WHERE ")
            ' Sharing KEY_CONDITION with the delete keeps the placeholder order the same as the
            ' order in SetKeyParameters.
            sql.Append(KEY_CONDITION)
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' インサート文にバインド変数を設定する（CreateInsertBasicSqlの列順）。
        ''' </summary>
        Private Sub SetInsertBasicParameters(ByVal command As IDbCommand, ByVal basic As BenefitBasicInfo)
            ' Six key values followed by ten data values gives sixteen, the same count and order
            ' as the placeholders in CreateInsertBasicSql.
            command.Parameters.Clear()
            SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                             basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
            command.Parameters.Add(New OleDbParameter("DB_MAKKBN_COD", basic.GetMakingDivisionCode()))
            command.Parameters.Add(New OleDbParameter("DB_MAK_YMD", basic.GetMakingDate()))
            command.Parameters.Add(New OleDbParameter("DB_SBTKBN_COD", basic.GetTypeDivisionCode()))
            command.Parameters.Add(New OleDbParameter("DB_KYTSVPMAK_KBN", basic.GetCreationType()))
            ' The care state code is bound before the start and end dates because its column comes
            ' first in the insert.
            command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", basic.GetCareStateCode()))
            command.Parameters.Add(New OleDbParameter("DB_ATVSTA_YMD", basic.GetUserInsuranceStartYmd()))
            command.Parameters.Add(New OleDbParameter("DB_ATVEND_YMD", basic.GetUserInsuranceEndYmd()))
            command.Parameters.Add(New OleDbParameter("DB_CAREMANE_BAN", basic.GetChargeCareManagerNumber()))
            command.Parameters.Add(New OleDbParameter("DB_ITKJGS_BAN", basic.GetConsignmentOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_ITKCAREMANE_BAN", basic.GetConsignmentChargeCareManagerNumber()))
        End Sub

        ''' <summary>
        ''' データリーダーの行から基本情報を作成する（事業所・利用者は basic のもの）。
        ''' </summary>
        Private Function AssembleBasicInfo(ByVal dataReader As IDataReader, ByVal basic As BenefitBasicInfo) As BenefitBasicInfo
            ' Cloning keeps every field of basic that is not read from the row, including the
            ' office, insured and insurer numbers used in the key.
            Dim info As BenefitBasicInfo = CType(basic.Clone(), BenefitBasicInfo)
            info.SetServiceMonth(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            info.SetInvoiceYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
            info.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            info.SetMakingDivisionCode(DBUtil.ToStr(dataReader("DB_MAKKBN_COD")))
            info.SetMakingDate(DBUtil.ToStr(dataReader("DB_MAK_YMD")))
            info.SetTypeDivisionCode(DBUtil.ToStr(dataReader("DB_SBTKBN_COD")))
            info.SetCreationType(DBUtil.ToStr(dataReader("DB_KYTSVPMAK_KBN")))
            ' SetCareStateCode takes the start date, the end date and then the code in one call,
            ' which differs from the column order used when inserting.
            info.SetCareStateCode(DBUtil.ToStr(dataReader("DB_ATVSTA_YMD")), DBUtil.ToStr(dataReader("DB_ATVEND_YMD")), _
                                  DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))
            info.SetChargeCareManagerNumber(DBUtil.ToStr(dataReader("DB_CAREMANE_BAN")))
            info.SetConsignmentOfficeNo(DBUtil.ToStr(dataReader("DB_ITKJGS_BAN")))
            info.SetConsignmentChargeCareManagerNumber(DBUtil.ToStr(dataReader("DB_ITKCAREMANE_BAN")))
            Return info
        End Function

#End Region

    End Class

End Namespace
