Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票作成対象利用者一覧用DAOクラス
    ''' </summary>
    ''' <remarks>
    ''' 給付管理票(T3KYU01)は請求年度(T3INF01)に事業所番号・サービス提供年月・請求年月順番号で属する。
    ''' 請求年月"999999"は未送信。
    ''' </remarks>
    Public Class BenefitCreationInfoDAO
        Implements IBenefitCreationInfoDAO

        ''' <summary>未送信の請求年月</summary>
        Friend Const UNTRANSMITTED_MONTH As String = "999999"

        ''' <summary>事業所情報</summary>
        Private officeinfo As Office

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub New(ByVal office As Office)
            ' Every query in this class filters by this office's number, so one instance only sees
            ' one office's slips. The factory passes in the office that is logged in when the DAO
            ' is built.
            officeinfo = office
        End Sub

#Region "給付管理票作成対象利用者一覧画面検索"

        ''' <summary>
        ''' 給付管理票作成対象の利用者（給付管理票対象で、提供年月に要介護認定期間がある利用者）を取得する。
        ''' 事業所の提供年月の給付管理票の未送信分・送信済分の有無を設定する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="sortType">ソート順（0:ふりがな順 それ以外:被保険者番号順）</param>
        ''' <returns>CreationUser のリスト</returns>
        Public Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceYmm As String, ByVal sortType As Integer) As IList _
            Implements IBenefitCreationInfoDAO.FindCreationUser

            ' 作成済の給付管理票（利用者ごとの未送信・送信済）
            Dim untransmitted As New Hashtable()
            ' A user can land in both tables when they have both unsent and sent slips for the
            ' same month, so the two flags are kept separately rather than as one status.
            Dim transmitted As New Hashtable()
            ' The made-slips query has no user filter. It reads every slip of the office and month
            ' in one pass instead of querying once per listed user.
            Dim sql As String = CreateFindMadeSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' OleDb binds ? placeholders by position, not by the parameter names. The office
                ' number must therefore be added before the service month to match the order of
                ' the ? marks in the SQL.
                command.Parameters.Add(New OleDbParameter("KYU.DB_JGS_BAN", officeinfo.GetOfficeNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_SVSTKY_YMM", serviceYmm))
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' The tab between insured number and insurer number keeps different pairs from
                    ' colliding when joined: "12"+"345" and "123"+"45" give different keys. The
                    ' same separator is used for the lookup below so the keys match.
                    Dim key As String = DBUtil.ToStr(reader("DB_HHS_BAN")) & vbTab & DBUtil.ToStr(reader("DB_PWI_BAN"))
                    ' Claim month "999999" marks a slip not yet sent, and any other claim month
                    ' counts as sent.
                    If DBUtil.ToStr(reader("DB_SKY_YMM")).Equals(UNTRANSMITTED_MONTH) Then
                        untransmitted(key) = True
                    Else
                        transmitted(key) = True
                    End If
                End While
                reader.Close()
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try

            Dim result As IList = New ArrayList()
            Dim lastKey As String = Nothing
            ' sortType 0 asks FindTargetUsers for furigana order, and every other value gives
            ' insured-number order.
            For Each row As Hashtable In FindTargetUsers(con, serviceYmm, sortType = 0)
                ' The row values are already strings, because FindTargetUsers stores each column
                ' through DBUtil.ToStr.
                Dim key As String = CStr(row("DB_HHS_BAN")) & vbTab & CStr(row("DB_PWI_BAN"))
                ' 認定期間が複数ある利用者の行は続くので、１件にまとめる
                If key.Equals(lastKey) Then
                    ' Only the previous row is compared, so this merge relies on FindTargetUsers
                    ' returning a user's rows next to each other. On the first row lastKey is
                    ' Nothing and Equals returns False, so that row is always kept.
                    Continue For
                End If
                lastKey = key
                Dim creationUser As New CreationUser()
                creationUser.SetInsuredNo(CStr(row("DB_HHS_BAN")))
                creationUser.SetInsuranceNo(CStr(row("DB_PWI_BAN")))
                creationUser.SetName(CStr(row("DB_NAM_KNJ")))
                creationUser.SetHurigana(CStr(row("DB_FGN_KNA")))
                ' Both flags come from the earlier scan of made slips. A user with no slip for the
                ' month gets False for both.
                creationUser.SetUntransmissionData(untransmitted.ContainsKey(key))
                creationUser.SetTransmittedData(transmitted.ContainsKey(key))
                result.Add(creationUser)
            Next
            ' An office with no target users yields an empty list, not Nothing.
            Return result
        End Function

        ''' <summary>
        ''' 利用者の提供年月の給付管理票の作成情報一覧を取得する（請求年月の新しい順）。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>BenefitCreationInfo のリスト</returns>
        Public Function FindCreationInfo(ByRef con As IDbConnection, ByVal user As User, ByVal serviceYmm As String) As IList _
            Implements IBenefitCreationInfoDAO.FindCreationInfo

            ' The three-column join ties each slip to its claim header by office number, service
            ' month (INF.DB_TSY_YMM) and claim-month sequence number.
            Dim sql As New StringBuilder()
            sql.Append("SELECT KYU.DB_SVSTKY_YMM, KYU.DB_SKYYMMJUN_BAN, KYU.DB_YSK_BAN, INF.DB_SKY_YMM ")
            sql.Append("FROM T3KYU01 KYU, T3INF01 INF ")
            sql.Append("WHERE KYU.DB_JGS_BAN = INF.DB_JGS_BAN ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM = INF.DB_TSY_YMM ")
            sql.Append("    AND KYU.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN ")
            sql.Append("    AND KYU.DB_JGS_BAN = ? ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM = ? ")
            sql.Append("    AND KYU.DB_HHS_BAN = ? ")
            sql.Append("    AND KYU.DB_PWI_BAN = ? ")
            ' Sorting by claim month descending puts unsent slips first, because "999999" is
            ' greater than any other six-digit month string. Ties are broken by the higher
            ' sequence number.
            sql.Append("ORDER BY INF.DB_SKY_YMM DESC, KYU.DB_SKYYMMJUN_BAN DESC")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' Four parameters are added in the order of the four ? marks: office, service
                ' month, insured number, insurer number.
                command.Parameters.Add(New OleDbParameter("KYU.DB_JGS_BAN", officeinfo.GetOfficeNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_SVSTKY_YMM", serviceYmm))
                command.Parameters.Add(New OleDbParameter("KYU.DB_HHS_BAN", user.GetInsuredNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_PWI_BAN", user.GetInsuranceNo()))
                Dim result As IList = New ArrayList()
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' Each row becomes a BenefitCreationInfo, so the SELECT list must keep the
                    ' four columns AssembleCreationInfo reads.
                    result.Add(AssembleCreationInfo(reader))
                End While
                reader.Close()
                ' When the user has no slip for the month, an empty list is returned.
                Return result
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql.ToString(), Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 複写元の給付管理票（提供年月以前の、識別番号が一致する送信済の給付管理票のうち最新のもの）を取得する。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="user">利用者情報</param>
        ''' <param name="identificationNo">識別番号</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <returns>複写元の作成情報（ない場合はNothing）</returns>
        Public Function FindCopySource(ByRef con As IDbConnection, ByVal user As User, _
                                       ByVal identificationNo As String, ByVal serviceYmm As String) As BenefitCreationInfo _
            Implements IBenefitCreationInfoDAO.FindCopySource

            ' The join with T0SKB01 keeps only slips whose style number has an entry for the given
            ' identification number, with a validity range that covers the slip's service month.
            Dim sql As New StringBuilder()
            sql.Append("SELECT KYU.DB_SVSTKY_YMM, KYU.DB_SKYYMMJUN_BAN, KYU.DB_YSK_BAN, INF.DB_SKY_YMM ")
            sql.Append("FROM T3KYU01 KYU, T3INF01 INF, T0SKB01 KKS ")
            sql.Append("WHERE KYU.DB_JGS_BAN = INF.DB_JGS_BAN ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM = INF.DB_TSY_YMM ")
            sql.Append("    AND KYU.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN ")
            sql.Append("    AND KYU.DB_YSK_BAN = KKS.DB_YSK_BAN ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM >= KKS.DB_TKYSTA_YMM ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM <= KKS.DB_TKYEND_YMM ")
            sql.Append("    AND KYU.DB_JGS_BAN = ? ")
            sql.Append("    AND KYU.DB_HHS_BAN = ? ")
            sql.Append("    AND KYU.DB_PWI_BAN = ? ")
            ' The <= test keeps the requested service month itself as a possible source, not only
            ' earlier months.
            sql.Append("    AND KYU.DB_SVSTKY_YMM <= ? ")
            sql.Append("    AND KKS.DB_SKB_BAN = ? ")
            ' Excluding claim month "999999" leaves only sent slips as candidates.
            sql.Append("    AND INF.DB_SKY_YMM <> ? ")
            ' Newest service month first, then highest sequence number, so the first row read is
            ' the latest sent slip.
            sql.Append("ORDER BY KYU.DB_SVSTKY_YMM DESC, KYU.DB_SKYYMMJUN_BAN DESC")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' Six parameters are added in the same order as the six ? marks. The last one
                ' binds the unsent marker used by the <> test.
                command.Parameters.Add(New OleDbParameter("KYU.DB_JGS_BAN", officeinfo.GetOfficeNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_HHS_BAN", user.GetInsuredNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_PWI_BAN", user.GetInsuranceNo()))
                command.Parameters.Add(New OleDbParameter("KYU.DB_SVSTKY_YMM", serviceYmm))
                command.Parameters.Add(New OleDbParameter("KKS.DB_SKB_BAN", identificationNo))
                command.Parameters.Add(New OleDbParameter("INF.DB_SKY_YMM", UNTRANSMITTED_MONTH))
                Dim info As BenefitCreationInfo = Nothing
                Dim reader As IDataReader = command.ExecuteReader()
                ' Only the first row is used. With no row, info stays Nothing and is returned as
                ' such.
                If reader.Read() Then
                    info = AssembleCreationInfo(reader)
                End If
                reader.Close()
                Return info
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql.ToString(), Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

#End Region

#Region "共通"

        ''' <summary>
        ''' 給付管理票・居宅介護支援の対象利用者（利用者台帳の給付管理票対象）で、提供年月に要介護認定期間が
        ''' かかる利用者の行を取得する。認定期間が複数ある利用者は、認定期間の開始順に続けて複数行になる。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="huriganaOrder">True:ふりがな順 False:被保険者番号順</param>
        ''' <returns>列名(DB_HHS_BAN, DB_PWI_BAN, DB_SEQ_BAN, DB_FGN_KNA, DB_NAM_KNJ, DB_TKYSTA_YMD,
        ''' DB_TKYEND_YMD, DB_YKGJTIKBN_COD)をキーとする行(Hashtable)のリスト</returns>
        Friend Shared Function FindTargetUsers(ByVal con As IDbConnection, ByVal serviceYmm As String, ByVal huriganaOrder As Boolean) As IList
            ' Being Shared, this method reads no office field. Rows are filtered only by the flag
            ' in T2RYS05 and the certification period in T2RYS03, both joined to T2RYS01 by
            ' sequence number.
            Dim sql As New StringBuilder()
            sql.Append("SELECT R01.DB_HHS_BAN, R01.DB_PWI_BAN, R01.DB_SEQ_BAN, R01.DB_FGN_KNA, R01.DB_NAM_KNJ, ")
            sql.Append("    R03.DB_TKYSTA_YMD, R03.DB_TKYEND_YMD, R03.DB_YKGJTIKBN_COD ")
            sql.Append("FROM T2RYS01 R01, T2RYS05 R05, T2RYS03 R03 ")
            sql.Append("WHERE R01.DB_SEQ_BAN = R05.DB_SEQ_BAN ")
            sql.Append("    AND R01.DB_SEQ_BAN = R03.DB_SEQ_BAN ")
            sql.Append("    AND R05.DB_Y07TSY_FLG = '1' ")
            sql.Append("    AND R03.DB_TKYSTA_YMD <= ? ")
            sql.Append("    AND R03.DB_TKYEND_YMD >= ? ")
            ' NULL furigana is kept explicitly, because a <> comparison with NULL is not true in
            ' SQL and would drop those rows.
            sql.Append("    AND (R01.DB_FGN_KNA <> '○×△' OR R01.DB_FGN_KNA IS NULL) ")
            sql.Append("ORDER BY ")
            ' Furigana, when requested, goes ahead of the user keys. Rows with the same furigana
            ' and user keys then sit next to each other, ordered by period start.
            If huriganaOrder Then
                sql.Append("R01.DB_FGN_KNA, ")
            End If
            sql.Append("R01.DB_HHS_BAN, R01.DB_PWI_BAN, R03.DB_TKYSTA_YMD")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' 認定期間が提供年月の末日以前に始まり、初日以降に終わる
                command.Parameters.Add(New OleDbParameter("R03.DB_TKYSTA_YMD", serviceYmm & "31"))
                command.Parameters.Add(New OleDbParameter("R03.DB_TKYEND_YMD", serviceYmm & "01"))
                Dim rows As IList = New ArrayList()
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    Dim row As New Hashtable()
                    ' Each listed column is copied through DBUtil.ToStr, so callers read plain
                    ' strings keyed by column name. A column added to the SELECT is not copied
                    ' unless it is also added here.
                    For Each column As String In New String() {"DB_HHS_BAN", "DB_PWI_BAN", "DB_SEQ_BAN", "DB_FGN_KNA", "DB_NAM_KNJ", _
                                                               "DB_TKYSTA_YMD", "DB_TKYEND_YMD", "DB_YKGJTIKBN_COD"}
                        row(column) = DBUtil.ToStr(reader(column))
                    Next
                    rows.Add(row)
                End While
                reader.Close()
                ' When no user matches, an empty list is returned.
                Return rows
            Catch e As OleDbException
                LogUtil.WriteLog(e, sql.ToString(), Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try
        End Function

        ''' <summary>
        ''' 事業所・提供年月の作成済の給付管理票と請求年月を取得するSQLを作成する。
        ''' </summary>
        Private Function CreateFindMadeSql() As String
            ' The query returns one row per slip with no ORDER BY. FindCreationUser only checks
            ' whether a key is present, so row order does not matter.
            Dim sql As New StringBuilder()
            sql.Append("SELECT KYU.DB_HHS_BAN, KYU.DB_PWI_BAN, INF.DB_SKY_YMM ")
            sql.Append("FROM T3KYU01 KYU, T3INF01 INF ")
            sql.Append("WHERE KYU.DB_JGS_BAN = INF.DB_JGS_BAN ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM = INF.DB_TSY_YMM ")
            sql.Append("    AND KYU.DB_SKYYMMJUN_BAN = INF.DB_SKYYMMJUN_BAN ")
            ' The two ? marks are bound by FindCreationUser as office number, then service month.
            sql.Append("    AND KYU.DB_JGS_BAN = ? ")
            sql.Append("    AND KYU.DB_SVSTKY_YMM = ? ")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' データリーダーより作成情報を生成し返す。
        ''' </summary>
        Private Function AssembleCreationInfo(ByVal reader As IDataReader) As BenefitCreationInfo
            ' The reader must hold DB_SVSTKY_YMM, DB_SKY_YMM, DB_YSK_BAN and DB_SKYYMMJUN_BAN, the
            ' four columns selected by both FindCreationInfo and FindCopySource. The sequence
            ' number is read with DBUtil.ToInt and the other three with DBUtil.ToStr.
            Dim info As New BenefitCreationInfo()
            ' サービス提供年月
            info.SetServiceYmd(DBUtil.ToStr(reader("DB_SVSTKY_YMM")))
            ' 請求年月
            info.SetClaimYmm(DBUtil.ToStr(reader("DB_SKY_YMM")))
            ' 様式
            info.SetStyleNo(DBUtil.ToStr(reader("DB_YSK_BAN")))
            ' 請求年月順番号
            info.SetClaimYmmSeqNo(DBUtil.ToInt(reader("DB_SKYYMMJUN_BAN")))
            Return info
        End Function

#End Region

    End Class

End Namespace
