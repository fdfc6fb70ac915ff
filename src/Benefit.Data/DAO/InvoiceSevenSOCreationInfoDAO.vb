Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七の三 作成情報用DAOクラス
    ''' </summary>
    ''' <remarks>
    ''' 様式第七の三（様式番号28）の請求書は請求書のテーブルに保存される：基本情報(T3KHN01)、
    ''' 明細情報(T3MEI01、摘要はDB_SUM_MEM)、集計情報(T3SYU01)。このDAOは作成対象者、
    ''' 介護予防ケアマネジメント（サービス種類AF）のサービス、保存済みの明細・給付率を読み、明細の摘要を更新する。
    ''' </remarks>
    Public Class InvoiceSevenSOCreationInfoDAO
        Implements IInvoiceSevenSOCreationInfoDAO

        ''' <summary>介護予防ケアマネジメントのサービス種類コード</summary>
        Private Const SERVICE_KIND_SO As String = "AF"

        ''' <summary>事業所情報</summary>
        Private officeinfo As Office

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub New(ByVal office As Office)
            ' FindCreationConsult and FindBenefitRates take the office number from this object.
            ' UpdateCreationConsult ignores it and uses the office number carried by the consult
            ' passed in.
            officeinfo = office
        End Sub

#Region "作成対象者"

        ''' <summary>
        ''' 作成対象者（利用者台帳の給付管理票対象で、提供年月に要介護認定期間がある利用者）を取得する。
        ''' 要介護状態は提供年月にかかる認定期間のうち最も遅く始まるもの。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <returns>InvoiceSevenSOCreationUser のリスト（ふりがな順）</returns>
        Public Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceMonth As String) As IList _
            Implements IInvoiceSevenSOCreationInfoDAO.FindCreationUser
            ' FindTargetUsers yielding no rows gives an empty list.
            Dim result As IList = New ArrayList()
            ' This holds the key of the previous row. It starts as Nothing, so the first row
            ' always begins a new user.
            Dim lastKey As String = Nothing
            Dim creationUser As InvoiceSevenSOCreationUser = Nothing
            ' The grouping below only merges adjacent rows, so all rows of one user must come from
            ' FindTargetUsers one after another. Otherwise the same user would be added twice.
            For Each row As Hashtable In BenefitCreationInfoDAO.FindTargetUsers(con, serviceMonth, True)
                ' The insured number and insurer number are joined with a tab, so pairs such as
                ' "12"+"3" and "1"+"23" give different keys.
                Dim key As String = CStr(row("DB_HHS_BAN")) & vbTab & CStr(row("DB_PWI_BAN"))
                ' 認定期間が複数ある利用者の行は開始順に続くので、後の行の要介護状態で置き換える
                If Not key.Equals(lastKey) Then
                    lastKey = key
                    ' A user object is created only on the first row of each key. The ledger
                    ' lookup uses the same two numbers that make up the key.
                    creationUser = New InvoiceSevenSOCreationUser( _
                        UserLedger.GetInstance().GetUser(CStr(row("DB_HHS_BAN")), CStr(row("DB_PWI_BAN"))))
                    ' The sequence number is taken from the first row of the group. Later rows of
                    ' the same user do not change it.
                    creationUser.SetSeqNo(CStr(row("DB_SEQ_BAN")))
                    result.Add(creationUser)
                End If
                ' This runs for every row, so the last row of a group wins. A user with a period
                ' starting on the 1st (state A) and another starting on the 16th (state B) ends up
                ' with B.
                creationUser.SetCareStateCode(CStr(row("DB_TKYSTA_YMD")), CStr(row("DB_TKYEND_YMD")), CStr(row("DB_YKGJTIKBN_COD")))
            Next
            ' Users come back in the order their first rows arrived.
            Return result
        End Function

        ''' <summary>
        ''' 作成対象者の提供年月の住所地特例の保険者（利用者台帳 T2RYS08）を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="user">作成対象者（シーケンス番号）</param>
        ''' <returns>保険者番号を設定した InvoiceSevenSOCreationUser のリスト</returns>
        Public Function FindHokensyaNo(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal user As InvoiceSevenSOCreationUser) As IList _
            Implements IInvoiceSevenSOCreationInfoDAO.FindHokensyaNo
            ' The month-level columns are compared with the YYYYMM value. Any T2RYS08 period
            ' starting at or before the month and ending at or after it matches; for example,
            ' 202403 to 202405 matches 202404.
            Dim sql As String = "SELECT DB_SSPWI_BAN FROM T2RYS08 WHERE DB_SEQ_BAN = ? AND DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ORDER BY DB_TKYSTA_YMM"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' OleDb placeholders are positional. The names given here are not used for
                ' binding, so the parameters must stay in the order of the ? marks.
                command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", user.GetSeqNo()))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", serviceMonth))
                command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", serviceMonth))
                Dim result As IList = New ArrayList()
                ' There is one result per matching row, ordered by start month. No matching row
                ' gives an empty list.
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Each entry is a new InvoiceSevenSOCreationUser for the same ledger user and
                    ' sequence number. Entries differ only in insurer number.
                    Dim hokensya As New InvoiceSevenSOCreationUser(user.GetUser())
                    hokensya.SetSeqNo(user.GetSeqNo())
                    hokensya.SetHokensyaNo(DBUtil.ToStr(reader("DB_SSPWI_BAN")))
                    result.Add(hokensya)
                End While
                reader.Close()
                Return result
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, user)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

#End Region

#Region "サービス"

        ''' <summary>
        ''' 提供年月に有効な介護予防ケアマネジメント（サービス種類AF）のサービスを
        ''' 総合事業サービスマスタ(T1MST05)から取得する（サービス項目コード順）。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <returns>InvoiceSevenSOConditions のリスト</returns>
        Public Function FindConditionSO(ByRef con As IDbConnection, ByVal serviceMonth As String) As IList _
            Implements IInvoiceSevenSOCreationInfoDAO.FindConditionSO
            Dim sql As New StringBuilder()
            ' DISTINCT only removes rows that repeat kind, item code and name together. Rows with
            ' the same item code but different names still arrive and are thinned out in the loop.
            sql.Append("SELECT DISTINCT DB_SVSSYU_COD, DB_SVSKMK_COD, DB_SVSRYK_KNJ ")
            sql.Append("FROM T1MST05 ")
            sql.Append("WHERE DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD <= ? ")
            sql.Append("    AND DB_TKYEND_YMD >= ? ")
            sql.Append("ORDER BY DB_SVSKMK_COD, DB_SVSRYK_KNJ")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' The parameters follow the three ? marks in order: the fixed kind code AF, then
                ' the two month bounds.
                command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", SERVICE_KIND_SO))
                ' For 202404 the bounds are "20240431" and "20240401". A master row is taken if it
                ' starts by the month's end and ends on or after its first day, i.e. if it
                ' overlaps the month.
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", serviceMonth & "31"))
                command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", serviceMonth & "01"))
                Dim result As IList = New ArrayList()
                Dim lastCode As String = Nothing
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim service As New CareService()
                    service.SetServiceKindCode(DBUtil.ToStr(reader("DB_SVSSYU_COD")))
                    service.SetServiceItemCode(DBUtil.ToStr(reader("DB_SVSKMK_COD")))
                    service.SetServiceName(DBUtil.ToStr(reader("DB_SVSRYK_KNJ")))
                    ' 保険者ごとに同じサービスコードの行があるので、コードごとに１件とする
                    If service.GetServiceItemCode().Equals(lastCode) Then
                        Continue While
                    End If
                    ' Because the rows are sorted by item code and then name, duplicate codes sit
                    ' next to each other, and the kept row is the one whose name sorts first. For
                    ' example, codes 1111, 1111, 1112 give two conditions.
                    lastCode = service.GetServiceItemCode()
                    ' No valid master row for the month gives an empty list.
                    result.Add(New InvoiceSevenSOConditions(service))
                End While
                reader.Close()
                Return result
            Catch e As OleDbException
                ' There is no user context here, so Nothing is logged alongside the SQL.
                LogUtil.WriteLog(e, sql.ToString(), Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

#End Region

#Region "保存済みの請求書"

        ''' <summary>
        ''' 請求書（ログイン事業所、result の提供年月・請求年月順番号・様式番号・被保険者番号・保険者番号）の
        ''' 明細(T3MEI01)を明細情報順番号順に取得する。サービス名は総合事業サービスマスタ(T1MST05)のもの。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="result">請求書</param>
        ''' <returns>InvoiceSevenSOConsult のリスト</returns>
        Public Function FindCreationConsult(ByRef con As IDbConnection, ByVal result As InvoiceSevenSOResult) As IList _
            Implements IInvoiceSevenSOCreationInfoDAO.FindCreationConsult
            Dim sql As New StringBuilder()
            ' There is one row per detail line of the invoice. The subquery takes MAX of the
            ' names, so a detail gets at most one name even when several T1MST05 rows match its
            ' kind and item code for the month.
            sql.Append("SELECT MEI.DB_MSIJHOJUN_BAN, MEI.DB_SVSSYU_COD, MEI.DB_SVSKMK_COD, MEI.DB_TNI_TNI, MEI.DB_TNI_TNK, ")
            sql.Append("    MEI.DB_DAYKAI_SUU, MEI.DB_SVS_TNI, MEI.DB_KH1DAYKAI_SUU, MEI.DB_KH1SVS_TNI, MEI.DB_SUM_MEM, MEI.DB_SSPWI_BAN, ")
            sql.Append("    (SELECT MAX(M05.DB_SVSRYK_KNJ) FROM T1MST05 M05 ")
            sql.Append("        WHERE M05.DB_SVSSYU_COD = MEI.DB_SVSSYU_COD AND M05.DB_SVSKMK_COD = MEI.DB_SVSKMK_COD ")
            sql.Append("        AND M05.DB_TKYSTA_YMD <= ? AND M05.DB_TKYEND_YMD >= ?) AS DB_SVSRYK_KNJ ")
            sql.Append("FROM T3MEI01 MEI ")
            sql.Append("WHERE MEI.DB_JGS_BAN = ? ")
            sql.Append("    AND MEI.DB_SVSTKY_YMM = ? ")
            sql.Append("    AND MEI.DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND MEI.DB_YSK_BAN = ? ")
            sql.Append("    AND MEI.DB_HHS_BAN = ? ")
            sql.Append("    AND MEI.DB_PWI_BAN = ? ")
            sql.Append("ORDER BY MEI.DB_MSIJHOJUN_BAN")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' These two parameters go first because the subquery's ? marks come before those
                ' of the WHERE clause. The month bounds are built the same way as in
                ' FindConditionSO.
                command.Parameters.Add(New OleDbParameter("M05.DB_TKYSTA_YMD", result.GetServiceMonth() & "31"))
                command.Parameters.Add(New OleDbParameter("M05.DB_TKYEND_YMD", result.GetServiceMonth() & "01"))
                ' The six key values are passed in the order of the WHERE conditions: office,
                ' service month, invoice sequence, style, insured, insurer.
                BenefitBasicInfoDAO.SetKeyParameters(command, officeinfo.GetOfficeNo(), result.GetServiceMonth(), result.GetInvoiceYmmSeqNo(), _
                                                     result.GetStyleNo(), result.GetInsuredNo(), result.GetInsuranceNo())
                Dim consults As IList = New ArrayList()
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim consult As New InvoiceSevenSOConsult()
                    ' Each detail carries the full invoice key plus its line number.
                    ' UpdateCreationConsult later needs exactly these values to reach the same
                    ' T3MEI01 row.
                    consult.SetOfficeNo(officeinfo.GetOfficeNo())
                    consult.SetServiceMonth(result.GetServiceMonth())
                    consult.SetInvoiceYmmSeqNo(result.GetInvoiceYmmSeqNo())
                    consult.SetStyleNo(result.GetStyleNo())
                    consult.SetInsuredNo(result.GetInsuredNo())
                    consult.SetInsuranceNo(result.GetInsuranceNo())
                    ' The line number becomes the consult's sequence number and is the last
                    ' condition of the update.
                    consult.SetSeqNo(DBUtil.ToInt(reader("DB_MSIJHOJUN_BAN")))
                    consult.SetServiceKindCode(DBUtil.ToStr(reader("DB_SVSSYU_COD")))
                    consult.SetServiceItemCode(DBUtil.ToStr(reader("DB_SVSKMK_COD")))
                    consult.SetServiceName(DBUtil.ToStr(reader("DB_SVSRYK_KNJ")))
                    consult.SetUnitage(DBUtil.ToInt(reader("DB_TNI_TNI")))
                    consult.SetUnitagePrice(DBUtil.ToInt(reader("DB_TNI_TNK")))
                    consult.SetTimes(DBUtil.ToInt(reader("DB_DAYKAI_SUU")))
                    consult.SetServiceUnitage(DBUtil.ToInt(reader("DB_SVS_TNI")))
                    consult.SetPubTimes(DBUtil.ToInt(reader("DB_KH1DAYKAI_SUU")))
                    consult.SetPubUnitage(DBUtil.ToInt(reader("DB_KH1SVS_TNI")))
                    consult.SetMemo(DBUtil.ToStr(reader("DB_SUM_MEM")))
                    ' This insurer number is the detail row's own DB_SSPWI_BAN. It is kept apart
                    ' from the invoice's insurance number set above.
                    consult.SetHokensyaNo(DBUtil.ToStr(reader("DB_SSPWI_BAN")))
                    consults.Add(consult)
                End While
                reader.Close()
                Return consults
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql.ToString(), result)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 請求書の給付率・公費（公費１）と、サービス種類ごとの集計(T3SYU01)の単位数・単価・請求額を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="result">請求書</param>
        ''' <returns>result の複写に値を設定した InvoiceSevenSOResult のリスト（サービス種類コード順）</returns>
        Public Function FindBenefitRates(ByRef con As IDbConnection, ByVal result As InvoiceSevenSOResult) As IList _
            Implements IInvoiceSevenSOCreationInfoDAO.FindBenefitRates
            Dim sql As New StringBuilder()
            sql.Append("SELECT KHN.DB_HKNKYF_PER, KHN.DB_KH1HBT_BAN, KHN.DB_KH1FTS_BAN, KHN.DB_KH1JKS_BAN, ")
            sql.Append("    SYU.DB_SVSSYU_COD, SYU.DB_HKNTNIGKI_SUU, SYU.DB_TNI_TNK, SYU.DB_HKNSKY_GAK, ")
            sql.Append("    SYU.DB_KH1TNIGKI_GAK, SYU.DB_KH1SKY_GAK ")
            ' This is an inner join of the header with its summary rows on all six key columns,
            ' giving one result per T3SYU01 row with the header's rate and public-expense numbers
            ' repeated on each. A header without summary rows gives an empty list.
            sql.Append("FROM T3KHN01 KHN, T3SYU01 SYU ")
            sql.Append("WHERE KHN.DB_JGS_BAN = SYU.DB_JGS_BAN ")
            sql.Append("    AND KHN.DB_SVSTKY_YMM = SYU.DB_SVSTKY_YMM ")
            sql.Append("    AND KHN.DB_SKYYMMJUN_BAN = SYU.DB_SKYYMMJUN_BAN ")
            sql.Append("    AND KHN.DB_YSK_BAN = SYU.DB_YSK_BAN ")
            sql.Append("    AND KHN.DB_HHS_BAN = SYU.DB_HHS_BAN ")
            sql.Append("    AND KHN.DB_PWI_BAN = SYU.DB_PWI_BAN ")
            sql.Append("    AND KHN.DB_JGS_BAN = ? ")
            sql.Append("    AND KHN.DB_SVSTKY_YMM = ? ")
            sql.Append("    AND KHN.DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND KHN.DB_YSK_BAN = ? ")
            sql.Append("    AND KHN.DB_HHS_BAN = ? ")
            sql.Append("    AND KHN.DB_PWI_BAN = ? ")
            sql.Append("ORDER BY SYU.DB_SVSSYU_COD")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' Only the header's key columns take parameters; the join ties the summary rows to
                ' them.
                BenefitBasicInfoDAO.SetKeyParameters(command, officeinfo.GetOfficeNo(), result.GetServiceMonth(), result.GetInvoiceYmmSeqNo(), _
                                                     result.GetStyleNo(), result.GetInsuredNo(), result.GetInsuranceNo())
                Dim rates As IList = New ArrayList()
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Each row's values are set on the object from result.Clone(). The header
                    ' fields below repeat on every entry, while the summary fields differ by
                    ' service kind.
                    Dim rate As InvoiceSevenSOResult = CType(result.Clone(), InvoiceSevenSOResult)
                    rate.SetBenefitRate(DBUtil.ToInt(reader("DB_HKNKYF_PER")))
                    rate.SetLawNo(DBUtil.ToStr(reader("DB_KH1HBT_BAN")))
                    rate.SetDefrayerNo1(DBUtil.ToStr(reader("DB_KH1FTS_BAN")))
                    rate.SetBeneficiaryNo1(DBUtil.ToStr(reader("DB_KH1JKS_BAN")))
                    rate.SetServiceKindCode(DBUtil.ToStr(reader("DB_SVSSYU_COD")))
                    rate.SetJigyoServiceUnitCount(DBUtil.ToInt(reader("DB_HKNTNIGKI_SUU")))
                    rate.SetJigyoUnitPrice(DBUtil.ToInt(reader("DB_TNI_TNK")))
                    rate.SetJigyoRequest(DBUtil.ToInt(reader("DB_HKNSKY_GAK")))
                    rate.SetPublicServiceUnitCount(DBUtil.ToInt(reader("DB_KH1TNIGKI_GAK")))
                    rate.SetPublicRequest(DBUtil.ToInt(reader("DB_KH1SKY_GAK")))
                    rates.Add(rate)
                End While
                reader.Close()
                ' Entries are ordered by service kind code.
                Return rates
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql.ToString(), result)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 明細(T3MEI01)の摘要(DB_SUM_MEM)を info のメモに更新する。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="info">明細（事業所番号・請求書のキー・明細情報順番号）</param>
        Public Sub UpdateCreationConsult(ByRef tx As IDbTransaction, ByVal info As InvoiceSevenSOConsult) _
            Implements IInvoiceSevenSOCreationInfoDAO.UpdateCreationConsult
            ' The SET placeholder comes first, then those in KEY_CONDITION, then the line number.
            ' The parameters below are added in that same order.
            Dim sql As String = "UPDATE T3MEI01 SET DB_SUM_MEM = ? WHERE " & BenefitBasicInfoDAO.KEY_CONDITION & " AND DB_MSIJHOJUN_BAN = ?"
            Try
                ' The command is built on the transaction's connection and enlisted in tx, so the
                ' update commits or rolls back with the caller's other work. ADO.NET rejects a
                ' command without this assignment while a local transaction is pending.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Clear()
                command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", info.GetMemo()))
                BenefitBasicInfoDAO.SetKeyParameters(command, info.GetOfficeNo(), info.GetServiceMonth(), info.GetInvoiceYmmSeqNo(), _
                                                     info.GetStyleNo(), info.GetInsuredNo(), info.GetInsuranceNo())
                command.Parameters.Add(New OleDbParameter("DB_MSIJHOJUN_BAN", info.GetSeqNo()))
                ' The affected row count is not checked. A consult whose key matches no row
                ' updates nothing and raises no error.
                command.ExecuteNonQuery()
            Catch e As OleDbException
                ' The consult is logged with the SQL before the error is wrapped. Committing or
                ' rolling back tx is left to the caller.
                LogUtil.WriteLog(e, sql, info)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Sub

#End Region

    End Class

End Namespace
