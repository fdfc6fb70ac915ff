Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO

''' <summary>
''' 請求年度（T3INF01）を操作するDAOクラスです。
''' One row per claim: office (DB_JGS_BAN), service month (DB_TSY_YMM), claim number within the
''' month (DB_SKYYMMJUN_BAN), exchange information code (DB_KKNJHOSKB_BAN: 7111, 7113, 8121,
''' 71B1), claim month (DB_SKY_YMM, "999999" while untransmitted), claim date, file and version.
''' Invoice rows (T3KHN01) belong to a claim by office, service month and claim number.
''' </summary>
Public Class ClaimYearDAO
    Implements IClaimYearDAO

    ''' <summary>未送信の請求年月</summary>
    Private Const UNTRANSMITTED_MONTH As String = "999999"

    ''' <summary>給付管理票の様式番号（事業所台帳の未送信一覧で「給付管理票」と表示される）</summary>
    Private Const BENEFIT_STYLE_NO As String = "13"

    ''' <summary>唯一のインスタンス</summary>
    Private Shared singleton As ClaimYearDAO = New ClaimYearDAO()

    ''' <summary>
    ''' このクラスの唯一のインスタンスを返します。
    ''' </summary>
    Public Shared Function GetInstance() As ClaimYearDAO
        ' The instance is created once, when the class is first used, and every caller shares it.
        ' Apart from the constants it holds no fields, and each method takes its connection or
        ' transaction as an argument.
        Return singleton
    End Function

    ''' <summary>
    ''' With the constructor private, GetInstance is the only way to reach the DAO.
    ''' </summary>
    Private Sub New()
    End Sub

#Region "登録・更新・削除"

    ''' <summary>
    ''' 請求年度を新規登録します。
    ''' </summary>
    Public Sub InsertClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As ClaimYear) Implements IClaimYearDAO.InsertClaimYear
        ' The values bind to the ? markers by position, not by name, so the array below must list
        ' the columns in the same order as this column list.
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, ")
        sql.Append("DB_SKY_YMM, DB_SKY_YMD, DB_SKYFIL_NAM, DB_SKYVER_BAN) VALUES (?, ?, ?, ?, ?, ?, ?, ?)")
        ' Claim date, file name and version pass through DBUtil.ToObj, while the four key columns
        ' and the claim month go in as they are. On failure ExecuteNonQuery logs the claimYear and
        ' rethrows.
        ExecuteNonQuery(tx, sql.ToString(), New Object() { _
            claimYear.GetOfficeNo(), claimYear.GetServiceMonth(), claimYear.GetInvoiceYmmSeqNo(), _
            claimYear.GetExchangeInfoIdentificationNo(), claimYear.GetClaimMonth(), _
            DBUtil.ToObj(claimYear.GetClaimDate()), DBUtil.ToObj(claimYear.GetClaimFileName()), _
            DBUtil.ToObj(claimYear.GetClaimVersion())}, claimYear)
    End Sub

    ''' <summary>
    ''' 請求年度の請求年月、請求日、請求ファイル名、請求バージョンを更新します。
    ''' </summary>
    Public Sub UpdateClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As ClaimYear) Implements IClaimYearDAO.UpdateClaimYear
        ' Only the send-side columns change. The four columns in the WHERE clause identify the
        ' row, and this method cannot change them.
        Dim sql As New StringBuilder
        sql.Append("UPDATE T3INF01 SET DB_SKY_YMM = ?, DB_SKY_YMD = ?, DB_SKYFIL_NAM = ?, DB_SKYVER_BAN = ? ")
        sql.Append("WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ? AND DB_SKYYMMJUN_BAN = ? AND DB_KKNJHOSKB_BAN = ?")
        ' The SET values come first and the key values last, matching the order of the ? markers.
        ' A key that matches no row updates nothing and raises no error, because the affected-row
        ' count is not checked.
        ExecuteNonQuery(tx, sql.ToString(), New Object() { _
            claimYear.GetClaimMonth(), DBUtil.ToObj(claimYear.GetClaimDate()), _
            DBUtil.ToObj(claimYear.GetClaimFileName()), DBUtil.ToObj(claimYear.GetClaimVersion()), _
            claimYear.GetOfficeNo(), claimYear.GetServiceMonth(), claimYear.GetInvoiceYmmSeqNo(), _
            claimYear.GetExchangeInfoIdentificationNo()}, claimYear)
    End Sub

    ''' <summary>
    ''' 請求年度のリストを更新します。
    ''' </summary>
    Public Sub UpdateClaimYears(ByRef tx As IDbTransaction, ByVal claimYears As IList) Implements IClaimYearDAO.UpdateClaimYears
        ' Each claim is updated in list order through the same transaction. An exception stops the
        ' loop and leaves the earlier updates to the caller's commit or rollback. An empty list
        ' does nothing, and an element that is not a ClaimYear throws InvalidCastException.
        For Each claimYear As ClaimYear In claimYears
            UpdateClaimYear(tx, claimYear)
        Next
    End Sub

    ''' <summary>
    ''' 請求年度を削除します。
    ''' </summary>
    Public Sub DeleteClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As ClaimYear) Implements IClaimYearDAO.DeleteClaimYear
        ' The row is found by the same four-part key as UpdateClaimYear. Only T3INF01 is touched;
        ' invoice and form rows sharing the office, month and number stay.
        ExecuteNonQuery(tx, "DELETE FROM T3INF01 WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ? AND DB_SKYYMMJUN_BAN = ? AND DB_KKNJHOSKB_BAN = ?", _
            New Object() {claimYear.GetOfficeNo(), claimYear.GetServiceMonth(), claimYear.GetInvoiceYmmSeqNo(), _
            claimYear.GetExchangeInfoIdentificationNo()}, claimYear)
    End Sub

#End Region

#Region "請求年度の検索"

    ''' <summary>
    ''' 事業所、サービス年月、業務コードの未送信の請求年度を取得します。ない場合はNothing。
    ''' </summary>
    Public Function FindByUntransmissionClaimYear(ByRef con As IDbConnection, ByVal code As String, ByVal serviceYmm As String, ByVal office As Office) As ClaimYear _
        Implements IClaimYearDAO.FindByUntransmissionClaimYear
        ' One office, month and code can hold several untransmitted rows. Ordering by claim number
        ' and taking the first gives the lowest number: for example, untransmitted numbers 3 and 1
        ' return the row with number 1.
        Dim list As IList = FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ? ORDER BY DB_SKYYMMJUN_BAN", _
            New Object() {office.GetOfficeNo(), serviceYmm, code, UNTRANSMITTED_MONTH})
        ' No match gives Nothing rather than an empty object, so callers must test for it before
        ' use.
        If list.Count = 0 Then
            Return Nothing
        End If
        Return CType(list(0), ClaimYear)
    End Function

    ''' <summary>
    ''' 事業所、業務コードの未送信の請求年度をサービス年月順に取得します。
    ''' </summary>
    Public Function FindByUntransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Office, ByVal code As String) As IList _
        Implements IClaimYearDAO.FindByUntransmissionClaimYears
        ' Unlike the single-row search, the service month is not fixed, so the result covers every
        ' month in ascending service month and then claim number.
        Return FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ? ORDER BY DB_TSY_YMM, DB_SKYYMMJUN_BAN", _
            New Object() {office.GetOfficeNo(), code, UNTRANSMITTED_MONTH})
    End Function

    ''' <summary>
    ''' 事業所、業務コードの未送信データ（HasUntransmission）を取得します。
    ''' invoice = True: 請求年度に含まれる基本情報（T3KHN01）の様式毎。
    ''' invoice = False: 請求年度毎（給付管理票の様式番号）。
    ''' </summary>
    Public Function FindByUntransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Office, ByVal invoice As Boolean, ByVal code As String) As IList _
        Implements IClaimYearDAO.FindByUntransmissionClaimYears
        ' With invoice True, each claim is joined to its invoice rows and one row is returned per
        ' style. With invoice False, only the claims themselves are read.
        Dim sql As New StringBuilder
        If invoice Then
            ' Several invoice rows of one style collapse into one row under DISTINCT. For example,
            ' five rows of style S and two of style T in one claim give two results. Because the
            ' claim number is not selected, two claims of the same month and code holding the same
            ' style also give one row.
            sql.Append("SELECT DISTINCT INF.DB_JGS_BAN, INF.DB_KKNJHOSKB_BAN, INF.DB_TSY_YMM, INF.DB_SKY_YMM, KHN.DB_YSK_BAN ")
            sql.Append("FROM T3INF01 AS INF INNER JOIN T3KHN01 AS KHN ON (KHN.DB_JGS_BAN = INF.DB_JGS_BAN ")
            ' The invoice side's DB_SVSTKY_YMM is matched to the claim's DB_TSY_YMM. Claims with
            ' no invoice rows drop out of the inner join and are not reported.
            sql.Append("AND KHN.DB_SVSTKY_YMM = INF.DB_TSY_YMM AND KHN.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN) ")
            sql.Append("WHERE INF.DB_JGS_BAN = ? AND INF.DB_KKNJHOSKB_BAN = ? AND INF.DB_SKY_YMM = ? ")
            sql.Append("ORDER BY INF.DB_TSY_YMM, KHN.DB_YSK_BAN")
        Else
            ' Without the join, each untransmitted claim of the code gives one row, even one that
            ' holds no forms.
            sql.Append("SELECT DB_JGS_BAN, DB_KKNJHOSKB_BAN, DB_TSY_YMM, DB_SKY_YMM FROM T3INF01 ")
            sql.Append("WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ? ORDER BY DB_TSY_YMM")
        End If
        ' Both SQL forms take the same three values in the same order: office, code, then the
        ' untransmitted month.
        Dim values As Object() = New Object() {office.GetOfficeNo(), code, UNTRANSMITTED_MONTH}
        Try
            Dim command As IDbCommand = CreateCommand(con, sql.ToString(), values)
            Dim resultList As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                ' The claim number, file name and version are not carried into HasUntransmission.
                Dim untransmission As New HasUntransmission()
                untransmission.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
                untransmission.SetExchangeInfoIdentificationNo(DBUtil.ToStr(dataReader("DB_KKNJHOSKB_BAN")))
                untransmission.SetServiceMonth(DBUtil.ToStr(dataReader("DB_TSY_YMM")))
                untransmission.SetClaimMonth(DBUtil.ToStr(dataReader("DB_SKY_YMM")))
                ' Only the joined query selects DB_YSK_BAN, so rows from the plain query get the
                ' fixed benefit style number instead.
                If invoice Then
                    untransmission.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
                Else
                    untransmission.SetStyleNo(BENEFIT_STYLE_NO)
                End If
                resultList.Add(untransmission)
            End While
            ' The reader is closed before the command is disposed. In the catch, OleDb errors are
            ' logged with the SQL and values and rethrown as DAOException with message DAO002.
            dataReader.Close()
            command.Dispose()
            Return resultList
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql.ToString(), values)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 全ての未送信の請求年度を取得します。
    ''' </summary>
    Public Function FindByUntransmissionClaimYears(ByRef con As IDbConnection) As IList Implements IClaimYearDAO.FindByUntransmissionClaimYears
        ' Every office is covered, grouped by office, then service month, then claim number.
        Return FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_SKY_YMM = ? ORDER BY DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN", New Object() {UNTRANSMITTED_MONTH})
    End Function

    ''' <summary>
    ''' 事業所の送信済みの請求年度を請求年月の新しい順に取得します。
    ''' </summary>
    Public Function FindByTransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Office) As IList Implements IClaimYearDAO.FindByTransmissionClaimYears
        ' The <> test excludes only the untransmitted marker, so every other claim month counts as
        ' sent. Within one claim month, rows follow service month and then claim number, both
        ' descending.
        Return FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_JGS_BAN = ? AND DB_SKY_YMM <> ? ORDER BY DB_SKY_YMM DESC, DB_TSY_YMM DESC, DB_SKYYMMJUN_BAN DESC", _
            New Object() {office.GetOfficeNo(), UNTRANSMITTED_MONTH})
    End Function

    ''' <summary>
    ''' 事業所、サービス年月の請求用年月内通番の最大値を取得します。ない場合は0。
    ''' </summary>
    ''' <remarks>
    ''' The number is counted over every code of the office and month: the invoice rows (T3KHN01)
    ''' that a claim holds carry no code, so a number must belong to one claim only.
    ''' </remarks>
    Public Function FindByMaxInvoiceYmmSeqNo(ByRef con As IDbConnection, ByVal code As String, ByVal serviceYmm As String, ByVal office As Office) As Integer _
        Implements IClaimYearDAO.FindByMaxInvoiceYmmSeqNo
        ' Claims numbered 1, 2 and 4 give 4.
        Dim sql As String = "SELECT MAX(DB_SKYYMMJUN_BAN) AS MAX_SEQNO FROM T3INF01 WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ?"
        Dim values As Object() = New Object() {office.GetOfficeNo(), serviceYmm}
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values)
            Dim maxSeqNo As Integer = 0
            ' An aggregate without GROUP BY returns one row even when nothing matches. Read then
            ' succeeds and the NULL maximum goes to DBUtil.ToInt; maxSeqNo keeps 0 only if no row
            ' is read.
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dataReader.Read() Then
                maxSeqNo = DBUtil.ToInt(dataReader("MAX_SEQNO"))
            End If
            dataReader.Close()
            command.Dispose()
            Return maxSeqNo
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, values)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 請求年度に基本情報（T3KHN01）があるか（styleNoの指定があればその様式の基本情報）を返します。
    ''' styleNoの指定がない時は、様式第七・七の二（T3SV701、T3SV702）の明細書も数えます。
    ''' False: 請求年度は不要（ClaimYearInfoが削除する）。
    ''' </summary>
    Public Function IsUnnecessaryInvoice(ByRef con As IDbConnection, ByVal claim As ClaimYear, ByVal styleNo As String) As Boolean Implements IClaimYearDAO.IsUnnecessaryInvoice
        ' The same WHERE text serves T3KHN01, T3SV701 and T3SV702, which all key by office,
        ' service-provision month and claim number.
        Const condition As String = " WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ?"
        Dim sql As String = "SELECT COUNT(*) AS CNT FROM T3KHN01" & condition
        ' key holds the three values once. Each use of condition needs its own copy, because OleDb
        ' binds ? markers by position.
        Dim key As Object() = New Object() {claim.GetOfficeNo(), claim.GetServiceMonth(), claim.GetInvoiceYmmSeqNo()}
        Dim values As New ArrayList(key)
        ' With a style number, only T3KHN01 rows of that style are counted, and the form tables
        ' are left out.
        If Not String.IsNullOrEmpty(styleNo) Then
            sql &= " AND DB_YSK_BAN = ?"
            values.Add(styleNo)
        Else
            ' Without a style, the SQL becomes one SELECT adding three scalar subqueries with nine
            ' ? markers, so key is appended twice more, in the same order. For example, 2 invoice
            ' rows, 0 T3SV701 rows and 1 T3SV702 row give CNT 3 and True.
            sql = "SELECT (" & sql & ") + (SELECT COUNT(*) FROM T3SV701" & condition & ") + (SELECT COUNT(*) FROM T3SV702" & condition & ") AS CNT"
            values.AddRange(key)
            values.AddRange(key)
        End If
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values.ToArray())
            Dim count As Integer = 0
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dataReader.Read() Then
                ' The count is read with CInt rather than DBUtil.ToInt; COUNT never yields NULL.
                count = CInt(dataReader("CNT"))
            End If
            dataReader.Close()
            command.Dispose()
            ' Any positive count gives True; only zero gives False.
            Return count > 0
        Catch ex As OleDbException
            ' The log receives the claim object rather than the value list.
            LogUtil.WriteLog(ex, sql, claim)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

#End Region

#Region "請求年度に含まれる明細書"

    ''' <summary>
    ''' 請求年度に含まれる基本情報（T3KHN01）を様式、保険者番号、被保険者番号の順に取得します。
    ''' </summary>
    ''' <remarks>
    ''' 基本情報は利用者台帳の利用者、サービス提供年月、請求年月順番号、様式番号を持ちます（明細書の
    ''' 内容は呼び出し側が StyleInvoiceFactory で読み込みます）。
    ''' </remarks>
    Public Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceBasicInfoList
        ' Passing Nothing as the user reads every user in the claim.
        Return FindInvoiceBasicInfos(con, claimYear, Nothing)
    End Function

    ''' <summary>
    ''' 請求年度に含まれる利用者の基本情報（T3KHN01）を様式順に取得します。
    ''' </summary>
    Public Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceBasicInfoList
        ' The given user narrows the rows and becomes the User of each result, so no ledger lookup
        ' happens.
        Return FindInvoiceBasicInfos(con, claimYear, user)
    End Function

    ''' <summary>
    ''' 請求年度（事業所、サービス提供年月、請求年月順番号）の基本情報を取得する（userがNothingなら全利用者）
    ''' </summary>
    Private Function FindInvoiceBasicInfos(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList
        Dim sql As New StringBuilder
        ' Only the user keys and the style are read here, not the invoice contents.
        sql.Append("SELECT DB_HHS_BAN, DB_PWI_BAN, DB_YSK_BAN FROM T3KHN01 ")
        sql.Append("WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ? ")
        Dim values As New ArrayList(New Object() {claimYear.GetOfficeNo(), claimYear.GetServiceMonth(), claimYear.GetInvoiceYmmSeqNo()})
        If user IsNot Nothing Then
            ' The two user values follow the three claim keys, insured number first, matching the
            ' marker order.
            sql.Append("AND DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
            values.Add(user.GetInsuredNo())
            values.Add(user.GetInsuranceNo())
        End If
        sql.Append("ORDER BY DB_YSK_BAN, DB_PWI_BAN, DB_HHS_BAN")
        ' Rows are copied into keys and the reader is closed before any UserLedger call, so the
        ' reader is not open during the lookups.
        Dim keys As New ArrayList()
        Try
            Dim command As IDbCommand = CreateCommand(con, sql.ToString(), values.ToArray())
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                keys.Add(New String() {DBUtil.ToStr(dataReader("DB_HHS_BAN")), DBUtil.ToStr(dataReader("DB_PWI_BAN")), DBUtil.ToStr(dataReader("DB_YSK_BAN"))})
            End While
            dataReader.Close()
            command.Dispose()
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql.ToString(), claimYear)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try

        ' 利用者は台帳から取得する（BasicInfoInvoiceDAOと同じ）
        Dim resultList As IList = New ArrayList()
        ' Each key is {DB_HHS_BAN, DB_PWI_BAN, DB_YSK_BAN}. With no user given, the User comes
        ' from the ledger by the first two, in that order.
        For Each key As String() In keys
            Dim target As User = user
            If target Is Nothing Then
                target = UserLedger.GetInstance().GetUser(key(0), key(1))
            End If
            ' The WHERE clause already fixed the service month and claim number, so they are taken
            ' from the claim rather than from the row.
            Dim basic As New BasicInfo(target, claimYear.GetServiceMonth())
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo())
            basic.SetStyleNo(key(2))
            resultList.Add(basic)
        Next
        Return resultList
    End Function

#End Region

#Region "請求年度に含まれる居宅介護支援の請求書・給付管理票"

    ''' <summary>
    ''' 請求年度に含まれる様式第七の請求書（T3SV701）を取得します（内容は呼び出し側が
    ''' StyleInvoiceSevenFactory で読み込みます）。
    ''' </summary>
    Public Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList
        ' FindFormKeys returns {User, style} pairs, and each pair becomes one
        ' InvoiceSevenBasicInfo with the claim's month and number. No rows give an empty list.
        Dim resultList As IList = New ArrayList()
        For Each key As Object() In FindFormKeys(con, "T3SV701", claimYear, Nothing)
            Dim basic As New InvoiceSevenBasicInfo(CType(key(0), User), claimYear.GetServiceMonth())
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo())
            basic.SetStyleNo(CStr(key(1)))
            resultList.Add(basic)
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' 請求年度に含まれる様式第七の二の請求書（T3SV702）の全行を保存値とともに取得します
    ''' （StyleInvoiceSeven2 は開いた行の値で CSV を作るため）。
    ''' </summary>
    Public Function FindByClaimYearInvoiceSevenInfoList2(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList2
        ' Unlike the T3SV701 read, each pair expands into whatever FindInvoiceSevenBasicInfo2
        ' returns, appended whole, so one user and style can yield several entries or none.
        Dim resultList As New ArrayList()
        For Each key As Object() In FindFormKeys(con, "T3SV702", claimYear, Nothing)
            Dim basic As New InvoiceSevenBasicInfo2(CType(key(0), User), claimYear.GetServiceMonth())
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo())
            basic.SetStyleNo(CStr(key(1)))
            resultList.AddRange(Benefit.BenefitDAOFactory.GetInvoiceSevenInfoDAO().FindInvoiceSevenBasicInfo2(con, basic))
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' 請求年度に含まれる利用者の様式第七の請求書（T3SV701）を取得します。未送信データのメッセージ
    ''' （ClaimYearInfo）が様式第七の二と同じ InvoiceSevenBasicInfo2 として読むので、その型で返します。
    ''' </summary>
    Public Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList
        ' key(0) is not read: each entry takes the user argument, and only the style comes from
        ' the row.
        Dim resultList As IList = New ArrayList()
        For Each key As Object() In FindFormKeys(con, "T3SV701", claimYear, user)
            Dim basic As New InvoiceSevenBasicInfo2(user, claimYear.GetServiceMonth())
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo())
            basic.SetStyleNo(CStr(key(1)))
            resultList.Add(basic)
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' 請求年度に含まれる給付管理票（T3KYU01）の基本情報を取得します（内容は呼び出し側が
    ''' StyleBenefitFactory で読み込みます）。
    ''' </summary>
    Public Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByUntransmissionBenefitBasicInfoList
        ' Nothing as the user covers every user of the claim in T3KYU01.
        Return FindBenefitBasicInfos(con, claimYear, Nothing)
    End Function

    ''' <summary>
    ''' 請求年度に含まれる利用者の給付管理票（T3KYU01）の基本情報を取得します。
    ''' </summary>
    Public Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByUntransmissionBenefitBasicInfoList
        ' The user narrows the T3KYU01 rows to that user's insured and insurance numbers.
        Return FindBenefitBasicInfos(con, claimYear, user)
    End Function

    ''' <summary>
    ''' 請求年度に給付管理票（T3KYU01）があるかを返します。
    ''' False: 請求年度は不要（ClaimYearInfoが削除する）。
    ''' </summary>
    Public Function IsUnnecessaryBenefit(ByRef con As IDbConnection, ByVal claim As ClaimYear) As Boolean Implements IClaimYearDAO.IsUnnecessaryBenefit
        ' Any benefit row under the claim's office, month and number gives True. FindFormKeys
        ' still resolves a User for each distinct key row, so this check makes one ledger call per
        ' row.
        Return FindFormKeys(con, "T3KYU01", claim, Nothing).Count > 0
    End Function

    ''' <summary>
    ''' 請求年度の給付管理票の基本情報（利用者、サービス提供年月、請求年月順番号、様式番号）を作る（userがNothingなら全利用者）
    ''' </summary>
    Private Function FindBenefitBasicInfos(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList
        Dim resultList As IList = New ArrayList()
        For Each key As Object() In FindFormKeys(con, "T3KYU01", claimYear, user)
            ' key(0) holds the User, taken from the ledger or the argument, and key(1) holds the
            ' style string.
            Dim basic As New BenefitBasicInfo(CType(key(0), User), claimYear.GetServiceMonth())
            basic.SetInvoiceYmmSeqNo(claimYear.GetInvoiceYmmSeqNo())
            basic.SetStyleNo(CStr(key(1)))
            resultList.Add(basic)
        Next
        Return resultList
    End Function

    ''' <summary>
    ''' 請求年度（事業所、サービス提供年月、請求年月順番号）に含まれる様式の利用者（台帳から）と様式番号を
    ''' 様式、保険者番号、被保険者番号の順に取得する（userがNothingなら全利用者）
    ''' </summary>
    ''' <param name="table">様式のテーブル（T3SV701、T3SV702、T3KYU01）</param>
    ''' <returns>{利用者, 様式番号} のリスト</returns>
    Private Function FindFormKeys(ByRef con As IDbConnection, ByVal table As String, ByVal claimYear As ClaimYear, ByVal user As User) As IList
        ' The table name is joined into the SQL text because a ? marker cannot stand for a table.
        ' The callers in this class pass only the literals T3SV701, T3SV702 and T3KYU01.
        Dim sql As New StringBuilder
        ' DISTINCT leaves one row per user and style even when the table holds several rows for
        ' them.
        sql.Append("SELECT DISTINCT DB_HHS_BAN, DB_PWI_BAN, DB_YSK_BAN FROM " & table & " ")
        sql.Append("WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ? ")
        Dim values As New ArrayList(New Object() {claimYear.GetOfficeNo(), claimYear.GetServiceMonth(), claimYear.GetInvoiceYmmSeqNo()})
        If user IsNot Nothing Then
            sql.Append("AND DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
            values.Add(user.GetInsuredNo())
            values.Add(user.GetInsuranceNo())
        End If
        ' The order matches FindInvoiceBasicInfos: style, then DB_PWI_BAN, then DB_HHS_BAN.
        sql.Append("ORDER BY DB_YSK_BAN, DB_PWI_BAN, DB_HHS_BAN")
        Dim keys As New ArrayList()
        Try
            Dim command As IDbCommand = CreateCommand(con, sql.ToString(), values.ToArray())
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                keys.Add(New String() {DBUtil.ToStr(dataReader("DB_HHS_BAN")), DBUtil.ToStr(dataReader("DB_PWI_BAN")), DBUtil.ToStr(dataReader("DB_YSK_BAN"))})
            End While
            dataReader.Close()
            command.Dispose()
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql.ToString(), claimYear)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try

        Dim resultList As IList = New ArrayList()
        ' Each result is a two-element Object array {User, style}; the callers cast element 0 to
        ' User and read element 1 with CStr.
        For Each key As String() In keys
            Dim target As User = user
            If target Is Nothing Then
                ' The ledger is asked by insured number and insurance number, in that order.
                ' Whatever it returns is passed on as it is.
                target = UserLedger.GetInstance().GetUser(key(0), key(1))
            End If
            resultList.Add(New Object() {target, key(2)})
        Next
        Return resultList
    End Function

#End Region

#Region "他の業務のデータ（このDAOでは扱えないもの）"

    ' The members below read the data of other jobs through their own TOs and tables (the
    ' reexamination requests: table unknown). Until those are in the build they say so instead of
    ' answering.

    ''' <summary>
    ''' 請求年度（事業所、サービス提供年月、請求年月順番号）に再審査申立（T3SAI01）がある時 True を返します。
    ''' </summary>
    Public Function IsUnnecessaryReexamination(ByRef con As IDbConnection, ByVal claim As ClaimYear) As Boolean Implements IClaimYearDAO.IsUnnecessaryReexamination
        ' The key matches the other form tables: any reexamination row gives True, and none gives
        ' False.
        Dim sql As String = "SELECT COUNT(*) AS CNT FROM T3SAI01 WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ?"
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, New Object() {claim.GetOfficeNo(), claim.GetServiceMonth(), claim.GetInvoiceYmmSeqNo()})
            Dim count As Integer = 0
            ' COUNT(*) always returns one row, so Read succeeds and count holds the total.
            Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            If dataReader.Read() Then
                count = CInt(dataReader("CNT"))
            End If
            dataReader.Close()
            command.Dispose()
            Return count > 0
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, claim)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    Public Function FindCreationResult(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList Implements IClaimYearDAO.FindCreationResult
        Throw NotInBuild("FindCreationResult")
    End Function

    Public Function FindDeletedUser(ByRef con As IDbConnection) As IList Implements IClaimYearDAO.FindDeletedUser
        Throw NotInBuild("FindDeletedUser")
    End Function

    Public Function DeleteBusinessDataByUserid(ByRef tx As IDbTransaction, ByVal user As User) As ArrayList Implements IClaimYearDAO.DeleteBusinessDataByUserid
        Throw NotInBuild("DeleteBusinessDataByUserid")
    End Function

    Public Sub DeleteBusinessDataByUserid(ByRef tx As IDbTransaction, ByVal deleteList As ArrayList) Implements IClaimYearDAO.DeleteBusinessDataByUserid
        Throw NotInBuild("DeleteBusinessDataByUserid")
    End Sub

    Private Function NotInBuild(ByVal member As String) As NotSupportedException
        Return New NotSupportedException("ClaimYearDAO." & member & ": the data of this job is not in the build yet.")
    End Function

#End Region

#Region "共通処理"

    ''' <summary>
    ''' 請求年度を取得するSQL（SELECT～FROM）
    ''' </summary>
    Private Function CreateSelectSql() As String
        ' Each search appends its own WHERE and ORDER BY to this text, which is why it ends with a
        ' space after T3INF01.
        Return "SELECT DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM, " & _
            "DB_SKY_YMD, DB_SKYFIL_NAM, DB_SKYVER_BAN FROM T3INF01 "
    End Function

    ''' <summary>
    ''' 請求年度を検索する（値は?の順）
    ''' </summary>
    Private Function FindClaimYears(ByRef con As IDbConnection, ByVal sql As String, ByVal values As Object()) As IList
        ' Every search that returns whole claims goes through here, and values must follow the
        ' order of the ? markers in sql.
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values)
            Dim resultList As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                ' Each row becomes a filled ClaimYear. An empty result gives an empty list, not
                ' Nothing.
                resultList.Add(AssembleClaimYear(dataReader))
            End While
            dataReader.Close()
            command.Dispose()
            Return resultList
        Catch ex As OleDbException
            ' Only OleDbException is logged and wrapped as DAOException DAO002; any other
            ' exception passes through unlogged.
            LogUtil.WriteLog(ex, sql, values)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 請求年度にデータを詰める
    ''' </summary>
    Private Function AssembleClaimYear(ByVal dataReader As IDataReader) As ClaimYear
        ' The ClaimYear is filled from the reader's current row by column name, so Read must
        ' already have positioned the reader.
        Dim claimYear As New ClaimYear()
        claimYear.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
        claimYear.SetServiceMonth(DBUtil.ToStr(dataReader("DB_TSY_YMM")))
        ' The claim number is the only column read as an integer. SenderPrepareControl later
        ' formats it with ToString into its ten-digit sort key.
        claimYear.SetInvoiceYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
        claimYear.SetExchangeInfoIdentificationNo(DBUtil.ToStr(dataReader("DB_KKNJHOSKB_BAN")))
        claimYear.SetClaimMonth(DBUtil.ToStr(dataReader("DB_SKY_YMM")))
        claimYear.SetClaimDate(DBUtil.ToStr(dataReader("DB_SKY_YMD")))
        claimYear.SetClaimFileName(DBUtil.ToStr(dataReader("DB_SKYFIL_NAM")))
        claimYear.SetClaimVersion(DBUtil.ToStr(dataReader("DB_SKYVER_BAN")))
        Return claimYear
    End Function

    ''' <summary>
    ''' 検索用のコマンドを生成する（値は?の順）
    ''' </summary>
    Private Function CreateCommand(ByRef con As IDbConnection, ByVal sql As String, ByVal values As Object()) As IDbCommand
        ' This path sets no Transaction on the command. Update SQL goes through ExecuteNonQuery
        ' instead, which binds the command to tx.
        Dim command As IDbCommand = con.CreateCommand()
        command.CommandText = sql
        command.Connection = con
        For Each value As Object In values
            ' The names P0, P1 and so on come from the running count, but only their order
            ' matters, because OleDb binds ? markers by position.
            command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
        Next
        Return command
    End Function

    ''' <summary>
    ''' 更新系SQLをトランザクション上で実行する（値は?の順）
    ''' </summary>
    Private Sub ExecuteNonQuery(ByRef tx As IDbTransaction, ByVal sql As String, ByVal values As Object(), ByVal target As Object)
        Try
            ' The command comes from the transaction's own connection and is bound to tx, so the
            ' change commits or rolls back with the caller's transaction. This method never
            ' commits.
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            For Each value As Object In values
                command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
            Next
            ' The affected-row count is discarded.
            command.ExecuteNonQuery()
            command.Dispose()
        Catch ex As OleDbException
            ' The log records the target, such as the ClaimYear, with the SQL. The error is then
            ' rethrown as DAOException DAO002 with the original exception as the inner one.
            LogUtil.WriteLog(ex, sql, target)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

#End Region

End Class
