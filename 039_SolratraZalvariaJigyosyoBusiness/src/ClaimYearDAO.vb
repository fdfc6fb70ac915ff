Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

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
        Return singleton
    End Function

    Private Sub New()
    End Sub

#Region "登録・更新・削除"

    ''' <summary>
    ''' 請求年度を新規登録します。
    ''' </summary>
    Public Sub InsertClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As ClaimYear) Implements IClaimYearDAO.InsertClaimYear
        Dim sql As New StringBuilder
        sql.Append("INSERT INTO T3INF01 (DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, ")
        sql.Append("DB_SKY_YMM, DB_SKY_YMD, DB_SKYFIL_NAM, DB_SKYVER_BAN) VALUES (?, ?, ?, ?, ?, ?, ?, ?)")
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
        Dim sql As New StringBuilder
        sql.Append("UPDATE T3INF01 SET DB_SKY_YMM = ?, DB_SKY_YMD = ?, DB_SKYFIL_NAM = ?, DB_SKYVER_BAN = ? ")
        sql.Append("WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ? AND DB_SKYYMMJUN_BAN = ? AND DB_KKNJHOSKB_BAN = ?")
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
        For Each claimYear As ClaimYear In claimYears
            UpdateClaimYear(tx, claimYear)
        Next
    End Sub

    ''' <summary>
    ''' 請求年度を削除します。
    ''' </summary>
    Public Sub DeleteClaimYear(ByRef tx As IDbTransaction, ByVal claimYear As ClaimYear) Implements IClaimYearDAO.DeleteClaimYear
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
        Dim list As IList = FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ? ORDER BY DB_SKYYMMJUN_BAN", _
            New Object() {office.GetOfficeNo(), serviceYmm, code, UNTRANSMITTED_MONTH})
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
        Dim sql As New StringBuilder
        If invoice Then
            sql.Append("SELECT DISTINCT INF.DB_JGS_BAN, INF.DB_KKNJHOSKB_BAN, INF.DB_TSY_YMM, INF.DB_SKY_YMM, KHN.DB_YSK_BAN ")
            sql.Append("FROM T3INF01 AS INF INNER JOIN T3KHN01 AS KHN ON (KHN.DB_JGS_BAN = INF.DB_JGS_BAN ")
            sql.Append("AND KHN.DB_SVSTKY_YMM = INF.DB_TSY_YMM AND KHN.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN) ")
            sql.Append("WHERE INF.DB_JGS_BAN = ? AND INF.DB_KKNJHOSKB_BAN = ? AND INF.DB_SKY_YMM = ? ")
            sql.Append("ORDER BY INF.DB_TSY_YMM, KHN.DB_YSK_BAN")
        Else
            sql.Append("SELECT DB_JGS_BAN, DB_KKNJHOSKB_BAN, DB_TSY_YMM, DB_SKY_YMM FROM T3INF01 ")
            sql.Append("WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ? ORDER BY DB_TSY_YMM")
        End If
        Dim values As Object() = New Object() {office.GetOfficeNo(), code, UNTRANSMITTED_MONTH}
        Try
            Dim command As IDbCommand = CreateCommand(con, sql.ToString(), values)
            Dim resultList As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                Dim untransmission As New HasUntransmission()
                untransmission.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
                untransmission.SetExchangeInfoIdentificationNo(DBUtil.ToStr(dataReader("DB_KKNJHOSKB_BAN")))
                untransmission.SetServiceMonth(DBUtil.ToStr(dataReader("DB_TSY_YMM")))
                untransmission.SetClaimMonth(DBUtil.ToStr(dataReader("DB_SKY_YMM")))
                If invoice Then
                    untransmission.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
                Else
                    untransmission.SetStyleNo(BENEFIT_STYLE_NO)
                End If
                resultList.Add(untransmission)
            End While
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
        Return FindClaimYears(con, CreateSelectSql() & _
            "WHERE DB_SKY_YMM = ? ORDER BY DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN", New Object() {UNTRANSMITTED_MONTH})
    End Function

    ''' <summary>
    ''' 事業所の送信済みの請求年度を請求年月の新しい順に取得します。
    ''' </summary>
    Public Function FindByTransmissionClaimYears(ByRef con As IDbConnection, ByVal office As Office) As IList Implements IClaimYearDAO.FindByTransmissionClaimYears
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
        Dim sql As String = "SELECT MAX(DB_SKYYMMJUN_BAN) AS MAX_SEQNO FROM T3INF01 WHERE DB_JGS_BAN = ? AND DB_TSY_YMM = ?"
        Dim values As Object() = New Object() {office.GetOfficeNo(), serviceYmm}
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values)
            Dim maxSeqNo As Integer = 0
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
    ''' False: 請求年度は不要（ClaimYearInfoが削除する）。
    ''' </summary>
    Public Function IsUnnecessaryInvoice(ByRef con As IDbConnection, ByVal claim As ClaimYear, ByVal styleNo As String) As Boolean Implements IClaimYearDAO.IsUnnecessaryInvoice
        Dim sql As String = "SELECT COUNT(*) AS CNT FROM T3KHN01 WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ?"
        Dim values As New ArrayList(New Object() {claim.GetOfficeNo(), claim.GetServiceMonth(), claim.GetInvoiceYmmSeqNo()})
        If Not String.IsNullOrEmpty(styleNo) Then
            sql &= " AND DB_YSK_BAN = ?"
            values.Add(styleNo)
        End If
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values.ToArray())
            Dim count As Integer = 0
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

#End Region

#Region "他の業務のデータ（このDAOでは扱えないもの）"

    ' The members below read the data of other jobs through their own TOs and tables: the invoice
    ' basic info (Business.Invoice.TO.BasicInfo, 009), the care-support invoices
    ' (Business.Benefit.TO.InvoiceSevenBasicInfo/2, their DAO is missing), the benefit-management
    ' forms (Business.Benefit.TO.BenefitBasicInfo and its tables, missing) and the reexamination
    ' requests (table unknown). Until those are in the build they say so instead of answering.

    Public Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceBasicInfoList
        Throw NotInBuild("FindByClaimYearInvoiceBasicInfoList")
    End Function

    Public Function FindByClaimYearInvoiceBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceBasicInfoList
        Throw NotInBuild("FindByClaimYearInvoiceBasicInfoList")
    End Function

    Public Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList
        Throw NotInBuild("FindByClaimYearInvoiceSevenInfoList")
    End Function

    Public Function FindByClaimYearInvoiceSevenInfoList2(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList2
        Throw NotInBuild("FindByClaimYearInvoiceSevenInfoList2")
    End Function

    Public Function FindByClaimYearInvoiceSevenInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByClaimYearInvoiceSevenInfoList
        Throw NotInBuild("FindByClaimYearInvoiceSevenInfoList")
    End Function

    Public Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear) As IList _
        Implements IClaimYearDAO.FindByUntransmissionBenefitBasicInfoList
        Throw NotInBuild("FindByUntransmissionBenefitBasicInfoList")
    End Function

    Public Function FindByUntransmissionBenefitBasicInfoList(ByRef con As IDbConnection, ByVal claimYear As ClaimYear, ByVal user As User) As IList _
        Implements IClaimYearDAO.FindByUntransmissionBenefitBasicInfoList
        Throw NotInBuild("FindByUntransmissionBenefitBasicInfoList")
    End Function

    Public Function IsUnnecessaryBenefit(ByRef con As IDbConnection, ByVal claim As ClaimYear) As Boolean Implements IClaimYearDAO.IsUnnecessaryBenefit
        Throw NotInBuild("IsUnnecessaryBenefit")
    End Function

    Public Function IsUnnecessaryReexamination(ByRef con As IDbConnection, ByVal claim As ClaimYear) As Boolean Implements IClaimYearDAO.IsUnnecessaryReexamination
        Throw NotInBuild("IsUnnecessaryReexamination")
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
        Return "SELECT DB_JGS_BAN, DB_TSY_YMM, DB_SKYYMMJUN_BAN, DB_KKNJHOSKB_BAN, DB_SKY_YMM, " & _
            "DB_SKY_YMD, DB_SKYFIL_NAM, DB_SKYVER_BAN FROM T3INF01 "
    End Function

    ''' <summary>
    ''' 請求年度を検索する（値は?の順）
    ''' </summary>
    Private Function FindClaimYears(ByRef con As IDbConnection, ByVal sql As String, ByVal values As Object()) As IList
        Try
            Dim command As IDbCommand = CreateCommand(con, sql, values)
            Dim resultList As IList = New ArrayList()
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                resultList.Add(AssembleClaimYear(dataReader))
            End While
            dataReader.Close()
            command.Dispose()
            Return resultList
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, values)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Function

    ''' <summary>
    ''' 請求年度にデータを詰める
    ''' </summary>
    Private Function AssembleClaimYear(ByVal dataReader As IDataReader) As ClaimYear
        Dim claimYear As New ClaimYear()
        claimYear.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
        claimYear.SetServiceMonth(DBUtil.ToStr(dataReader("DB_TSY_YMM")))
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
        Dim command As IDbCommand = con.CreateCommand()
        command.CommandText = sql
        command.Connection = con
        For Each value As Object In values
            command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
        Next
        Return command
    End Function

    ''' <summary>
    ''' 更新系SQLをトランザクション上で実行する（値は?の順）
    ''' </summary>
    Private Sub ExecuteNonQuery(ByRef tx As IDbTransaction, ByVal sql As String, ByVal values As Object(), ByVal target As Object)
        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            For Each value As Object In values
                command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
            Next
            command.ExecuteNonQuery()
            command.Dispose()
        Catch ex As OleDbException
            LogUtil.WriteLog(ex, sql, target)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
        End Try
    End Sub

#End Region

End Class
