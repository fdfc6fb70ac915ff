' Reads and writes rows of table T3KHN01 for BasicInfo objects through one shared instance
' obtained from GetInstance. Writes run on the caller's transaction. InsertBasicInvoice deletes
' any row with the same six-column key and then inserts, so it acts as a replace;
' InsertOnlyBasicInvoice and DeleteBasicInvoice each do a single step. Reads run on a plain
' connection: FindBasicInvoice builds a new BasicInfo from the first matching row, and
' FindCopyBasicInvoice overwrites a few fields of an existing BasicInfo from a row keyed partly by
' a CreationInfo. Each public method pairs a private SQL builder with a private parameter setter
' whose Add order must match the ? markers, and logs any OleDbException before wrapping it in a
' DAOException.
Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Business.Invoice.TO
Imports Business.Invoice.DAO

Imports Util
Imports Util.Resource
Imports DAO

Namespace Business.Invoice.DAO

    ''' <summary>
    ''' [レセプトヘッダー]アクセスクラス
    ''' </summary>
    Public Class BasicInfoInvoiceDAO
        Implements IBasicInfoInvoiceDAO

        ':''' <summary>
        ':'''  [レセプトヘッダー]アクセスのシングルトンインスタンス
        ':''' </summary>
        Private Shared singleton As BasicInfoInvoiceDAO = New BasicInfoInvoiceDAO()

        ':''' <summary>
        ':'''  [レセプトヘッダー]アクセスクラスの唯一のインスタンスを返します。
        ':''' </summary>
        Public Shared Function GetInstance() As BasicInfoInvoiceDAO
            ' The instance is created once when the type is initialised, and the constructor is
            ' private, so this is the only way to obtain one. The class keeps no instance fields,
            ' so every call works only on its arguments and locals.
            Return singleton
        End Function

        ':''' <summary>
        ':'''  [レセプトヘッダー]アクセスのコンストラクタ
        ':''' </summary>
        Private Sub New()
        End Sub

        ':''' <summary>
        ':'''  [レセプトヘッダー]を作成します。
        ':''' </summary>
        ':'''  <param name="tx">使用するトランザクション</param>
        ':'''  <param name="basic">新規作成するレセプトヘッダー</param>
        ':''' <exception cref="DAOException">DAOで発生した例外</exception>
        Public Sub InsertBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IBasicInfoInvoiceDAO.InsertBasicInvoice

            ' The delete and the insert share the caller's transaction, so committing or rolling
            ' back both is the caller's job. If the delete throws, the insert is never attempted.
            Try
                ' Removing the row with the same key first lets the insert succeed when a header
                ' already exists for that key. When no row exists, the delete affects zero rows
                ' and the insert proceeds as usual.
                Me.DeleteBasicInvoice(tx, basic)
                Me.InsertOnlyBasicInvoice(tx, basic)
            Catch e As DAOException
                ' Both called methods already log an OleDbException and wrap it, so only the
                ' DAOException they raise is caught here and passed on. Any other exception type
                ' goes past this handler unchanged.
                Throw e
            End Try

        End Sub

        ':''' <summary>
        ':'''  [レセプトヘッダー]を作成します。削除処理は行いません
        ':''' </summary>
        ':'''  <param name="tx">使用するトランザクション</param>
        ':'''  <param name="basic">新規作成するレセプトヘッダー</param>
        ':''' <exception cref="DAOException">DAOで発生した例外</exception>
        Public Sub InsertOnlyBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IBasicInfoInvoiceDAO.InsertOnlyBasicInvoice

            ' The SQL is built before the Try so that the Catch block can pass the same text to
            ' the log.
            Dim sqlStr As String = CreateInsertBasicSql()

            Try
                ' The command is created from the transaction's own connection, so the caller must
                ' pass a transaction whose connection is open.
                Dim command As IDbCommand = tx.Connection.CreateCommand
                Using command
                command.CommandText = sqlStr
                ' Setting Transaction ties the command to the caller's unit of work, so the new
                ' row becomes permanent only when the caller commits.
                command.Transaction = tx

                ' OleDb matches ? markers by position, not by parameter name, so the setter must
                ' add values in exactly the column order of the INSERT.
                SetInsertBasicParameters(command, basic)

                ' The affected-row count is ignored. A duplicate key or another constraint failure
                ' surfaces as an OleDbException and goes to the Catch block below.
                command.ExecuteNonQuery()
                End Using

            Catch e As OleDbException
                ' The failing SQL and the BasicInfo being written are logged before wrapping, so
                ' the log shows which header could not be stored.
                Util.Logger.LogUtil.WriteLog(e, sqlStr, basic)
                ' The provider error is kept as the inner exception, while the message shown to
                ' callers comes from resource key EKD002.
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try

        End Sub

        ':''' <summary>
        ':'''  [レセプトヘッダー]を削除します。
        ':''' </summary>
        ':'''  <param name="tx">使用するトランザクション</param>
        ':'''  <param name="basic">レセプトヘッダー</param>
        ':''' <exception cref="DAOException">DAOで発生した例外</exception>
        Public Sub DeleteBasicInvoice(ByRef tx As IDbTransaction, ByVal basic As BasicInfo) Implements IBasicInfoInvoiceDAO.DeleteBasicInvoice

            ' The delete uses the same six key columns as the find, and these are also the first
            ' six columns the insert writes. It therefore removes exactly the rows an insert of
            ' the same BasicInfo would collide with on that key.
            Dim sqlStr As String = CreateDeleteBasicSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand
                Using command
                command.CommandText = sqlStr
                command.Transaction = tx

                ' Only the six key values are read from basic; its other fields play no part in
                ' the delete.
                SetDeleteBasicParameters(command, basic)

                ' Deleting a key that has no row is not treated as an error. ExecuteNonQuery
                ' returns zero and the method returns normally.
                command.ExecuteNonQuery()
                End Using

            Catch e As OleDbException

                Util.Logger.LogUtil.WriteLog(e, sqlStr, basic)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Sub

        ':''' <summary>
        ':'''  [レセプトヘッダー]をキーで検索します。
        ':''' </summary>
        ':'''  <param name="con">使用するSQLコネクションオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]検索キーが設定されたオブジェクト</param>
        ':'''  <returns>[レセプトヘッダー]<see cref="Business.Invoice.TO.BasicInfo">Business.Invoice.TO.BasicInfo</see>。検索失敗時はNothingを返します。</returns>
        ':''' <exception cref="DAOException">DAO例外</exception>
        Public Function FindBasicInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo) As BasicInfo Implements IBasicInfoInvoiceDAO.FindBasicInvoice

            ' FindCopyBasicInvoice uses the same SELECT; only the parameter setter and the way the
            ' row is assembled differ between the two methods.
            Dim sqlStr As String = CreateFindBasicSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                Using command
                command.CommandText = sqlStr
                ' No transaction is set on this command; it runs directly on the connection the
                ' caller passes in.
                command.Connection = con

                ' The key comes entirely from basic, whose other fields are ignored. The result is
                ' a new BasicInfo, not basic itself.
                SetFindBasicParameters(command, basic)

                ' This stays Nothing when no row matches, which is the documented result for a
                ' failed search.
                Dim ret As BasicInfo = Nothing

                Dim dataReader As IDataReader = command.ExecuteReader
                Using dataReader

                ' The six-column key is expected to select one row. If several rows match, only
                ' the first one the provider returns is assembled, and Exit While skips the rest.
                While dataReader.Read

                    ret = AssembleBasicInfo(dataReader)
                    Exit While

                End While

                dataReader.Close()
                command.Dispose()
                Return ret
                End Using
                End Using

            Catch e As OleDbException
                ' Nothing is passed as the logged object, so unlike the write methods, the log
                ' holds only the exception and the SQL text.
                Util.Logger.LogUtil.WriteLog(e, sqlStr, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Function

        ':''' <summary>
        ':'''  [レセプトヘッダー]をキーで検索し一部の項目をコピーします。
        ':''' </summary>
        ':'''  <param name="con">使用するSQLコネクションオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]検索キーが設定された戻り値オブジェクト</param>
        ':'''  <param name="info">[レセプトヘッダー]検索キーが設定されたオブジェクト</param>
        ':''' <exception cref="DAOException">DAO例外</exception>
        Public Sub FindCopyBasicInvoice(ByRef con As IDbConnection, ByVal basic As BasicInfo, ByVal info As CreationInfo) Implements IBasicInfoInvoiceDAO.FindCopyBasicInvoice

            ' This reuses the find SQL, so the row is selected by the same six key columns, but
            ' here the key values come from two objects.
            Dim sqlStr As String = CreateFindBasicSql()

            Try
                Dim command As IDbCommand = con.CreateCommand
                Using command
                command.CommandText = sqlStr
                command.Connection = con

                ' Office, insured and insurance numbers come from basic, while the service
                ' year-month, sequence number and style number come from info. This reads the
                ' header of the copy source for the same person and office.
                SetFindCopyBasicParameters(command, basic, info)

                Dim dataReader As IDataReader = command.ExecuteReader
                Using dataReader

                ' When no source row exists, basic is left exactly as it was passed in. When one
                ' exists, only the fields chosen by AssembleCopyBasicInfo are overwritten.
                While dataReader.Read

                    AssembleCopyBasicInfo(dataReader, basic)
                    Exit While

                End While

                dataReader.Close()
                End Using
                End Using
            Catch e As OleDbException
                Util.Logger.LogUtil.WriteLog(e, sqlStr, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, e)
            End Try
        End Sub

#Region "SQL生成メソッド"

        ':''' <summary>
        ':'''  レセプトヘッダー作成用SQLを作成します。
        ':''' </summary>
        ':'''  <returns>[レセプトヘッダー]作成用SQL</returns>
        Private Function CreateInsertBasicSql() As String

            ' The column list has thirty-seven columns and the VALUES clause has thirty-seven
            ' markers. Adding or removing a column means changing the list, the marker count and
            ' SetInsertBasicParameters together.
            Dim sqlStb As StringBuilder = New StringBuilder()

            sqlStb.Append("INSERT INTO T3KHN01 (")
            sqlStb.Append("    DB_JGS_BAN, ")
            sqlStb.Append("    DB_SVSTKY_YMM, ")
            sqlStb.Append("    DB_SKYYMMJUN_BAN, ")
            sqlStb.Append("    DB_YSK_BAN, ")
            sqlStb.Append("    DB_HHS_BAN, ")
            sqlStb.Append("    DB_PWI_BAN, ")
            sqlStb.Append("    DB_RECSYB_COD, ")
            sqlStb.Append("    DB_BTH_YMD, ")
            sqlStb.Append("    DB_SEX_COD, ")
            sqlStb.Append("    DB_YKGJTIKBN_COD, ")
            sqlStb.Append("    DB_ATVSTA_YMD, ")
            sqlStb.Append("    DB_ATVEND_YMD, ")
            sqlStb.Append("    DB_KH1HBT_BAN, ")
            sqlStb.Append("    DB_KH1FTS_BAN, ")
            sqlStb.Append("    DB_KH1JKS_BAN, ")
            sqlStb.Append("    DB_KH2HBT_BAN, ")
            sqlStb.Append("    DB_KH2FTS_BAN, ")
            sqlStb.Append("    DB_KH2JKS_BAN, ")
            sqlStb.Append("    DB_KH3HBT_BAN, ")
            sqlStb.Append("    DB_KH3FTS_BAN, ")
            sqlStb.Append("    DB_KH3JKS_BAN, ")
            sqlStb.Append("    DB_HKNKYF_PER, ")
            sqlStb.Append("    DB_KH1KYF_PER, ")
            sqlStb.Append("    DB_KH2KYF_PER, ")
            sqlStb.Append("    DB_KH3KYF_PER, ")
            sqlStb.Append("    DB_OLDSOTNYS_COD, ")
            sqlStb.Append("    DB_KYTSVPMAK_KBN, ")
            sqlStb.Append("    DB_KYTCASJGS_BAN, ")
            sqlStb.Append("    DB_STR_YMD, ")
            sqlStb.Append("    DB_END_YMD, ")
            sqlStb.Append("    DB_STPWAK_COD, ")
            sqlStb.Append("    DB_SVSJITDAY_SUU, ")
            sqlStb.Append("    DB_NYS_YMD, ")
            sqlStb.Append("    DB_TIS_YMD, ")
            sqlStb.Append("    DB_NYSDAY_SUU, ")
            sqlStb.Append("    DB_GHKDAY_SUU, ")
            sqlStb.Append("    DB_TISLATJTI_COD )")
            sqlStb.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sqlStb.ToString()
        End Function

        ':''' <summary>
        ':'''  レセプトヘッダー更新用SQLを作成します。
        ':''' </summary>
        ':'''  <returns>レセプトヘッダー更新用SQL</returns>
        Private Function CreateUpdateBasicSql() As String

            Dim sqlStb As StringBuilder = New StringBuilder()

            sqlStb.Append("UPDATE T3KHN01 SET ")
            sqlStb.Append("    DB_STR_YMD = ?, ")
            sqlStb.Append("    DB_END_YMD = ?, ")
            sqlStb.Append("    DB_STPWAK_COD = ?, ")
            sqlStb.Append("    DB_SVSJITDAY_SUU = ?, ")
            sqlStb.Append("    DB_NYS_YMD = ?, ")
            sqlStb.Append("    DB_TIS_YMD = ?, ")
            sqlStb.Append("    DB_NYSDAY_SUU = ?, ")
            sqlStb.Append("    DB_GHKDAY_SUU = ?, ")
            sqlStb.Append("    DB_TISLATJTI_COD = ? ")
            sqlStb.Append("WHERE ")
            sqlStb.Append("    DB_JGS_BAN = ? ")
            sqlStb.Append("    AND DB_SVSTKY_YMM = ? ")
            sqlStb.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sqlStb.Append("    AND DB_YSK_BAN = ? ")
            sqlStb.Append("    AND DB_HHS_BAN = ? ")
            sqlStb.Append("    AND DB_PWI_BAN = ?")

            Return sqlStb.ToString()
        End Function

        ':''' <summary>
        ':'''  レセプトヘッダー削除用SQLを作成します。
        ':''' </summary>
        ':'''  <returns>レセプトヘッダー削除用SQL</returns>
        Private Function CreateDeleteBasicSql() As String

            ' A row is removed only when all six key columns match the bound values.
            Dim sqlStb As StringBuilder = New StringBuilder()

            sqlStb.Append("DELETE FROM T3KHN01 ")
            sqlStb.Append("WHERE ")
            sqlStb.Append("    DB_JGS_BAN = ? ")
            sqlStb.Append("    AND DB_SVSTKY_YMM = ? ")
            sqlStb.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sqlStb.Append("    AND DB_YSK_BAN = ? ")
            sqlStb.Append("    AND DB_HHS_BAN = ? ")
            sqlStb.Append("    AND DB_PWI_BAN = ?")

            Return sqlStb.ToString()
        End Function

        ':''' <summary>
        ':'''  レセプトヘッダー検索用SQLを作成します。
        ':''' </summary>
        ':'''  <returns>レセプトヘッダー検索用SQL</returns>
        Private Function CreateFindBasicSql() As String

            Dim sqlStb As StringBuilder = New StringBuilder()

            ' AssembleBasicInfo reads columns by name, so the order of this list does not matter
            ' to it. DB_HHS_BAN and DB_PWI_BAN are selected so the person can be looked up.
            ' DB_JGS_BAN and DB_RECSYB_COD are written by the insert but are not read back here.
            sqlStb.Append("SELECT ")
            sqlStb.Append("    DB_HHS_BAN, ")
            sqlStb.Append("    DB_PWI_BAN, ")
            sqlStb.Append("    DB_BTH_YMD, ")
            sqlStb.Append("    DB_SEX_COD, ")
            sqlStb.Append("    DB_YKGJTIKBN_COD, ")
            sqlStb.Append("    DB_ATVSTA_YMD, ")
            sqlStb.Append("    DB_ATVEND_YMD, ")
            sqlStb.Append("    DB_KH1HBT_BAN, ")
            sqlStb.Append("    DB_KH1FTS_BAN, ")
            sqlStb.Append("    DB_KH1JKS_BAN, ")
            sqlStb.Append("    DB_KH2HBT_BAN, ")
            sqlStb.Append("    DB_KH2FTS_BAN, ")
            sqlStb.Append("    DB_KH2JKS_BAN, ")
            sqlStb.Append("    DB_KH3HBT_BAN, ")
            sqlStb.Append("    DB_KH3FTS_BAN, ")
            sqlStb.Append("    DB_KH3JKS_BAN, ")
            sqlStb.Append("    DB_KH1KYF_PER, ")
            sqlStb.Append("    DB_KH2KYF_PER, ")
            sqlStb.Append("    DB_KH3KYF_PER, ")
            sqlStb.Append("    DB_SVSTKY_YMM, ")
            sqlStb.Append("    DB_SKYYMMJUN_BAN, ")
            sqlStb.Append("    DB_YSK_BAN, ")
            sqlStb.Append("    DB_HKNKYF_PER, ")
            sqlStb.Append("    DB_OLDSOTNYS_COD, ")
            sqlStb.Append("    DB_KYTSVPMAK_KBN, ")
            sqlStb.Append("    DB_KYTCASJGS_BAN, ")
            sqlStb.Append("    DB_STR_YMD, ")
            sqlStb.Append("    DB_END_YMD, ")
            sqlStb.Append("    DB_STPWAK_COD, ")
            sqlStb.Append("    DB_SVSJITDAY_SUU, ")
            sqlStb.Append("    DB_NYS_YMD, ")
            sqlStb.Append("    DB_TIS_YMD, ")
            sqlStb.Append("    DB_NYSDAY_SUU, ")
            sqlStb.Append("    DB_GHKDAY_SUU, ")
            sqlStb.Append("    DB_TISLATJTI_COD, ")
            ' DB_NG_FLG is selected here and passed to SetNGFlag, but the insert does not write
            ' this column.
            sqlStb.Append("    DB_NG_FLG ")
            sqlStb.Append("FROM T3KHN01 ")
            sqlStb.Append("WHERE ")
            sqlStb.Append("    DB_JGS_BAN = ? ")
            sqlStb.Append("    AND DB_SVSTKY_YMM = ? ")
            sqlStb.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sqlStb.Append("    AND DB_YSK_BAN = ? ")
            sqlStb.Append("    AND DB_HHS_BAN = ? ")
            sqlStb.Append("    AND DB_PWI_BAN = ?")

            Return sqlStb.ToString()
        End Function

#End Region


#Region "パラメータセットメソッド"

        ':''' <summary>
        ':'''  レセプトヘッダー作成用SQLのパラメータをセットします。
        ':''' </summary>
        ':'''  <param name="command">IDbCommandオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]オブジェクト</param>
        Private Sub SetInsertBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' Clearing first means a reused command never keeps parameters from an earlier bind.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", basic.GetRecordKindCode))
            command.Parameters.Add(New OleDbParameter("DB_BTH_YMD", basic.GetBirthDay))
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", basic.GetSexCode))
            command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", basic.GetCareStateCode))
            command.Parameters.Add(New OleDbParameter("DB_ATVSTA_YMD", basic.GetUserInsuranceStartYmd))
            command.Parameters.Add(New OleDbParameter("DB_ATVEND_YMD", basic.GetUserInsuranceEndYmd))
            ' Public expense slots 1, 2 and 3 each supply a law number, a payer number and a
            ' recipient number. The argument passed to GetLawNo, GetDefrayerNo and
            ' GetBeneficiaryNo selects the slot.
            command.Parameters.Add(New OleDbParameter("DB_KH1HBT_BAN", basic.GetLawNo(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH1FTS_BAN", basic.GetDefrayerNo(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH1JKS_BAN", basic.GetBeneficiaryNo(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2HBT_BAN", basic.GetLawNo(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2FTS_BAN", basic.GetDefrayerNo(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2JKS_BAN", basic.GetBeneficiaryNo(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2HBT_BAN", basic.GetLawNo(3)))
            command.Parameters.Add(New OleDbParameter("DB_KH2FTS_BAN", basic.GetDefrayerNo(3)))
            command.Parameters.Add(New OleDbParameter("DB_KH2JKS_BAN", basic.GetBeneficiaryNo(3)))
            command.Parameters.Add(New OleDbParameter("DB_HKNKYF_PER", basic.GetInsureBenefitRate))
            ' Each slot's benefit rate comes from GetBenefitRate with the same index as the slot's
            ' numbers above, and follows the overall insurance rate in the column list.
            command.Parameters.Add(New OleDbParameter("DB_KH1KYF_PER", basic.GetBenefitRate(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2KYF_PER", basic.GetBenefitRate(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3KYF_PER", basic.GetBenefitRate(3)))
            ' Add 2011/6/16 <-------
            If basic.GetStyleNo = "28" Then
                ' For style number 28, the old-measure column is written as database NULL whatever
                ' GetOldMeasure holds. Every other style stores GetOldMeasure.
                command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", System.DBNull.Value))
            Else
                command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", basic.GetOldMeasure))
            End If
            ' --------> Add 2011/6/16
            command.Parameters.Add(New OleDbParameter("DB_KYTSVPMAK_KBN", basic.GetCreationType))
            command.Parameters.Add(New OleDbParameter("DB_KYTCASJGS_BAN", basic.GetSupportOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_STR_YMD", basic.GetStartYmd))
            command.Parameters.Add(New OleDbParameter("DB_END_YMD", basic.GetEndYmd))
            If basic.GetStyleNo = "03" Or basic.GetStyleNo = "14" Or basic.GetStyleNo = "27" Then
                ' The single column DB_STPWAK_COD holds one of two values. For style numbers 03,
                ' 14 and 27 it stores GetDiscontinuaranceReason; for any other style, such as 07,
                ' it stores GetComingHospital. AssembleBasicInfo reads it back into both fields.
                command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetDiscontinuaranceReason))
            Else
                command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetComingHospital))
            End If
            ' The remaining six values fill the last six columns, so the count ends at
            ' thirty-seven, one per marker.
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_SUU", basic.GetServiceDays))
            command.Parameters.Add(New OleDbParameter("DB_NYS_YMD", basic.GetHospitalizationYmd))
            command.Parameters.Add(New OleDbParameter("DB_TIS_YMD", basic.GetLeavingHospitalYmd))
            command.Parameters.Add(New OleDbParameter("DB_NYSDAY_SUU", basic.GetHospitalizationDays))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_SUU", basic.GetStayingOutOvernightDays))
            command.Parameters.Add(New OleDbParameter("DB_TISLATJTI_COD", basic.GetLeavingHospital))

        End Sub

        ':''' <summary>
        ':'''  レセプトヘッダー削除用SQLのパラメータをセットします。
        ':''' </summary>
        ':'''  <param name="command">IDbCommandオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]オブジェクト</param>
        Private Sub SetDeleteBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' These six values are bound in the same order as the WHERE clause of the DELETE:
            ' office, year-month, sequence, style, insured, insurance.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        ':''' <summary>
        ':'''  レセプトヘッダー更新用SQLのパラメータをセットします。
        ':''' </summary>
        ':'''  <param name="command">IDbCommandオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]オブジェクト</param>
        Private Sub SetUpdateBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_STR_YMD", basic.GetStartYmd))
            command.Parameters.Add(New OleDbParameter("DB_END_YMD", basic.GetEndYmd))
            command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetDiscontinuaranceReason))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_SUU", basic.GetServiceDays))
            command.Parameters.Add(New OleDbParameter("DB_NYS_YMD", basic.GetHospitalizationYmd))
            command.Parameters.Add(New OleDbParameter("DB_TIS_YMD", basic.GetLeavingHospitalYmd))
            command.Parameters.Add(New OleDbParameter("DB_NYSDAY_SUU", basic.GetHospitalizationDays))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_SUU", basic.GetStayingOutOvernightDays))
            command.Parameters.Add(New OleDbParameter("DB_TISLATJTI_COD", basic.GetLeavingHospital))
            command.Parameters.Add(New OleDbParameter("DB_STPWAK_COD", basic.GetComingHospital))
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        ':''' <summary>
        ':'''  レセプトヘッダー検索用SQLのパラメータをセットします。
        ':''' </summary>
        ':'''  <param name="command">IDbCommandオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]オブジェクト</param>
        Private Sub SetFindBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo)

            ' The key is bound in the same six-column order used by the DELETE, so a BasicInfo
            ' that can be deleted can also be found.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        ':''' <summary>
        ':'''  レセプトヘッダー検索用SQLのパラメータをセットします。
        ':''' </summary>
        ':'''  <param name="command">IDbCommandオブジェクト</param>
        ':'''  <param name="basic">[レセプトヘッダー]オブジェクト</param>
        ':'''  <param name="info">[CreationInfo]オブジェクト(複写元)</param>
        Private Sub SetFindCopyBasicParameters(ByRef command As IDbCommand, ByVal basic As BasicInfo, ByVal info As CreationInfo)

            command.Parameters.Clear()
            ' Positions still follow the WHERE order of the find SQL. Only the source of the
            ' second, third and fourth values differs from SetFindBasicParameters.
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", info.GetStyleNo))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

#End Region

#Region "データアセンブル"

        ':''' <summary>
        ':'''  <paramref name="dataReader">DataReader</paramref>の内容をアセンブルして[レセプトヘッダー]オブジェクトを作成します。
        ':''' </summary>
        ':''' <param name="dataReader">DataReader</param>
        ':''' <returns>[レセプトヘッダー]オブジェクト</returns>
        Private Function AssembleBasicInfo(ByVal dataReader As IDataReader) As BasicInfo

            ' The person is fetched from the user ledger by insured number and insurance number.
            ' Gender and birth date from this row are then set on that User before it is wrapped
            ' in a new BasicInfo.
            Dim ledgerUser As Business.Ledger.MUser.TO.User = Business.Ledger.MUser.UserLedger.GetInstance().GetUser(DBUtil.ToStr(dataReader("DB_HHS_BAN")), DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            ' Only the code "1" maps to male. Any other value, including an empty string, maps to
            ' female.
            If DBUtil.ToStr(dataReader("DB_SEX_COD")) = "1" Then
                ledgerUser.SetGender(Business.Ledger.MUser.TO.User.Gender.gMale)
            Else
                ledgerUser.SetGender(Business.Ledger.MUser.TO.User.Gender.gFemale)
            End If
            ledgerUser.SetBirthDay(DBUtil.ToStr(dataReader("DB_BTH_YMD")))
            ' The key fields are set from the row as read, so the returned object carries the
            ' stored service year-month, sequence number and style number.
            Dim basic As BasicInfo = New BasicInfo(ledgerUser)
            basic.SetServiceYmm(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            basic.SetInvoiceYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
            basic.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            basic.SetInsureBenefitRate(DBUtil.ToShort(dataReader("DB_HKNKYF_PER")))
            ' Add 2011/6/16 <-------
            basic.SetOldMeasure(DBUtil.ToStr(dataReader("DB_OLDSOTNYS_COD")))
            ' --------> Add 2011/6/16
            basic.SetCreationType(DBUtil.ToStr(dataReader("DB_KYTSVPMAK_KBN")))
            basic.SetSupportOfficeNo(DBUtil.ToStr(dataReader("DB_KYTCASJGS_BAN")))
            ' Care state is set from the start date, the end date and the code in one call, so the
            ' three columns are always applied together.
            basic.SetCareStateCode(DBUtil.ToStr(dataReader("DB_ATVSTA_YMD")), DBUtil.ToStr(dataReader("DB_ATVEND_YMD")), DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))

            ' 改良版レセプト電算処理システム詳細設計書.doc P.83(3)公費負担者の処理
            If DBUtil.ToStr(dataReader("DB_KH1HBT_BAN")) <> "" Then
                ' A public expense is added only when its slot's law number is non-empty. Slots
                ' are checked in the order 1, 2, 3, so anywhere from zero to three are added. The
                ' last constructor argument is passed as 0 for every slot.
                Dim pe1 As BasicPublicExpense = New BasicPublicExpense(DBUtil.ToStr(dataReader("DB_KH1HBT_BAN")), _
                 DBUtil.ToStr(dataReader("DB_KH1FTS_BAN")), _
                 DBUtil.ToStr(dataReader("DB_KH1JKS_BAN")), _
                 DBUtil.ToShort(dataReader("DB_KH1KYF_PER")), _
                 0)
                basic.AddBasicPublicExpense(pe1)
            End If
            If DBUtil.ToStr(dataReader("DB_KH2HBT_BAN")) <> "" Then
                Dim pe2 As BasicPublicExpense = New BasicPublicExpense(DBUtil.ToStr(dataReader("DB_KH2HBT_BAN")), _
                  DBUtil.ToStr(dataReader("DB_KH2FTS_BAN")), _
                  DBUtil.ToStr(dataReader("DB_KH2JKS_BAN")), _
                  DBUtil.ToShort(dataReader("DB_KH2KYF_PER")), _
                  0)
                basic.AddBasicPublicExpense(pe2)
            End If
            If DBUtil.ToStr(dataReader("DB_KH3HBT_BAN")) <> "" Then
                Dim pe3 As BasicPublicExpense = New BasicPublicExpense(DBUtil.ToStr(dataReader("DB_KH3HBT_BAN")), _
                  DBUtil.ToStr(dataReader("DB_KH3FTS_BAN")), _
                  DBUtil.ToStr(dataReader("DB_KH3JKS_BAN")), _
                  DBUtil.ToShort(dataReader("DB_KH3KYF_PER")), _
                  0)
                basic.AddBasicPublicExpense(pe3)
            End If

            basic.SetStartYmd(DBUtil.ToStr(dataReader("DB_STR_YMD")))
            basic.SetEndYmd(DBUtil.ToStr(dataReader("DB_END_YMD")))
            ' The same DB_STPWAK_COD value fills both the discontinuance reason here and the
            ' coming-hospital field below, because the insert stores only one of the two, chosen
            ' by the style number.
            basic.SetDiscontinuaranceReason(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))
            basic.SetServiceDays(DBUtil.ToShort(dataReader("DB_SVSJITDAY_SUU")))
            basic.SetHospitalizationYmd(DBUtil.ToStr(dataReader("DB_NYS_YMD")))
            basic.SetLeavingHospitalYmd(DBUtil.ToStr(dataReader("DB_TIS_YMD")))
            basic.SetHospitalizationDays(DBUtil.ToShort(dataReader("DB_NYSDAY_SUU")))
            basic.SetStayingOutOvernightDays(DBUtil.ToShort(dataReader("DB_GHKDAY_SUU")))
            basic.SetLeavingHospital(DBUtil.ToStr(dataReader("DB_TISLATJTI_COD")))
            basic.SetComingHospital(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))
            ' The NG flag is read from a column that this class never writes.
            basic.SetNGFlag(DBUtil.ToStr(dataReader("DB_NG_FLG")))

            Return basic

        End Function

        ':''' <summary>
        ':'''  <paramref name="dataReader">DataReader</paramref>の内容をアセンブルし[レセプトヘッダー]オブジェクトを変更します。
        ':''' </summary>
        ':''' <param name="dataReader">DataReader</param>
        ':''' <param name="basic">[レセプトヘッダー]オブジェクト</param>
        Private Sub AssembleCopyBasicInfo(ByVal dataReader As IDataReader, ByVal basic As BasicInfo)

            ' レセ種別=計上済区分が07、18~21、08、09、31、10の場合
            If basic.GetStyleNo = "07" Or basic.GetStyleNo = "18" Or basic.GetStyleNo = "19" _
            Or basic.GetStyleNo = "20" Or basic.GetStyleNo = "21" Or basic.GetStyleNo = "08" _
            Or basic.GetStyleNo = "09" Or basic.GetStyleNo = "31" Or basic.GetStyleNo = "10" Then
                ' The style check uses the style number of the target basic, not of the source
                ' row. For style numbers 07, 08, 09, 10, 18 to 21 and 31, the hospitalization date
                ' and the DB_STPWAK_COD value are copied from the source row. For any other style,
                ' basic is left unchanged.
                basic.SetHospitalizationYmd(DBUtil.ToStr(dataReader("DB_NYS_YMD")))
                ' Hospitalization days are not copied from the row. They are set from
                ' DateUtil.GetDayOfEndOfMonth applied to basic's own service year-month, so they
                ' follow the target month rather than the source.
                basic.SetHospitalizationDays(DateUtil.GetDayOfEndOfMonth(basic.GetServiceYmm))
                ' The value stored in DB_STPWAK_COD is copied into the coming-hospital field
                ' whatever the source row's style was. The discontinuance-reason field of basic is
                ' not touched.
                basic.SetComingHospital(DBUtil.ToStr(dataReader("DB_STPWAK_COD")))
            End If

        End Sub

#End Region

    End Class

End Namespace
