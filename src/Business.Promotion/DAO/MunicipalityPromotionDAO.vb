Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO

Namespace DAO

    ''' <summary>
    ''' MunicipalityPromotionDAO は、市町村助成費の負担額対象者（T3JSH01）を操作するためのDAOクラスです。
    ''' </summary>
    ''' <remarks>
    ''' T3JSH01 は事業所・サービス種類・請求月（DB_SKY_YMM）・被保険者・保険者・サービス提供年月ごとの１行。
    ''' 負担額・軽減額の列は請求情報の社会福祉法人軽減（T3RED01）と同じ名前・意味。
    ''' 請求情報の請求月は、請求年月（T3INF01.DB_SKY_YMM：送信した月）。
    ''' </remarks>
    Public Class MunicipalityPromotionDAO
        Implements IMunicipalityPromotionDAO

        ''' <summary>唯一のインスタンス</summary>
        Private Shared singleton As New MunicipalityPromotionDAO

        ''' <summary>
        ''' このクラスの唯一のインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As MunicipalityPromotionDAO
            ' The single instance is created when the class is first used; it keeps no state of
            ' its own, and every method works only through the connection or transaction passed
            ' in.
            Return singleton
        End Function

        ''' <summary>
        ''' The private constructor leaves GetInstance as the only way to obtain the object.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>T3JSH01 の検索列</summary>
        Private Const SELECT_COLUMNS As String = "SELECT DB_SVSSYU_COD, DB_SKY_YMM, DB_HHS_BAN, DB_PWI_BAN, DB_SVSTKY_YMM, " & _
            "DB_YSK_BAN, DB_NAM_KNJ, DB_SKYHKN_COD, DB_RED_PER, DB_ALLFTN_GAK, DB_EATFTN_GAK, DB_SIPFTN_GAK, " & _
            "DB_RED_GAK, DB_EATRED_GAK, DB_SIPRED_GAK, DB_BIK_KNJ FROM T3JSH01 "

#Region "検索"

        ''' <summary>
        ''' 事業所・サービス種類の請求月の範囲の負担額対象者を取得する
        ''' </summary>
        ''' <returns>UserPromotion のリスト（請求月、被保険者番号、保険者番号、提供年月順）</returns>
        Public Function FindUserPromotions(ByRef con As IDbConnection, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                           ByVal startClaimMonth As String, ByVal endClaimMonth As String) As IList _
                                           Implements IMunicipalityPromotionDAO.FindUserPromotions
            ' Both month bounds are inclusive and compared as text, so six-digit YYYYMM values
            ' compare in calendar order: start "202401" and end "202403" select 202401, 202402 and
            ' 202403, ordered by claim month, insured number, insurer number and service month.
            Dim sql As String = SELECT_COLUMNS & _
                "WHERE DB_JGS_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SKY_YMM >= ? AND DB_SKY_YMM <= ? " & _
                "ORDER BY DB_SKY_YMM, DB_HHS_BAN, DB_PWI_BAN, DB_SVSTKY_YMM"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' OLE DB placeholders are positional: the names given here are ignored, and the
                ' order of Add calls must match the order of the ? marks, which is why two
                ' parameters can share the name DB_SKY_YMM.
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", startClaimMonth))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", endClaimMonth))
                ' ReadUserPromotions runs the command, closes the reader and disposes the command
                ' before the list is returned.
                Return ReadUserPromotions(command)

            Catch ex As OleDbException
                ' Only OleDbException is caught: the SQL text with its ? marks is logged, and the
                ' error is rethrown as DAOException with message DAO002 and the original as inner
                ' exception; other exception types pass through unchanged.
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 事業所の請求月・様式の負担額対象者（全サービス種類）を取得する
        ''' </summary>
        ''' <returns>UserPromotion のリスト（提供年月、被保険者番号、保険者番号、サービス種類順）</returns>
        Public Function FindStyleUserPromotions(ByRef con As IDbConnection, ByVal officeNo As String, ByVal claimMonth As String, _
                                                ByVal styleNo As String) As IList _
                                                Implements IMunicipalityPromotionDAO.FindStyleUserPromotions
            ' Unlike FindUserPromotions this filters by style number rather than service kind, so
            ' rows of every service kind for the style are returned, ordered by service month
            ' first.
            Dim sql As String = SELECT_COLUMNS & _
                "WHERE DB_JGS_BAN = ? AND DB_SKY_YMM = ? AND DB_YSK_BAN = ? " & _
                "ORDER BY DB_SVSTKY_YMM, DB_HHS_BAN, DB_PWI_BAN, DB_SVSSYU_COD"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", claimMonth))
                command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", styleNo))
                Return ReadUserPromotions(command)

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 請求月に請求した請求情報の社会福祉法人軽減（T3RED01）から負担額対象者を組み立てる
        ''' </summary>
        ''' <remarks>
        ''' 請求情報（事業所・提供年月・請求年月内通番）の請求年月（T3INF01）が請求月のもの。
        ''' 同じ利用者・提供年月の軽減が複数の請求にあれば合計する。氏名は利用者台帳（T2RYS01）から。
        ''' </remarks>
        ''' <returns>UserPromotion のリスト（被保険者番号、保険者番号、提供年月順）</returns>
        Public Function FindReductionInvoiceUsers(ByRef con As IDbConnection, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                                  ByVal claimMonth As String) As IList _
                                                  Implements IMunicipalityPromotionDAO.FindReductionInvoiceUsers
            Dim sql As New StringBuilder
            ' Builds UserPromotion rows from social-welfare-corporation reductions instead of
            ' T3JSH01, aliasing every output column to the T3JSH01 column name so the shared
            ' AssembleUserPromotion mapping can read it.
            sql.Append("SELECT RED.DB_SVSSYU_COD AS DB_SVSSYU_COD, INF.DB_SKY_YMM AS DB_SKY_YMM, RED.DB_HHS_BAN AS DB_HHS_BAN, ")
            sql.Append("RED.DB_PWI_BAN AS DB_PWI_BAN, RED.DB_SVSTKY_YMM AS DB_SVSTKY_YMM, MAX(RED.DB_YSK_BAN) AS DB_YSK_BAN, ")
            sql.Append("MAX(RYS.DB_NAM_KNJ) AS DB_NAM_KNJ, MAX(RED.DB_SKYHKN_COD) AS DB_SKYHKN_COD, MAX(RED.DB_RED_PER) AS DB_RED_PER, ")
            ' Amounts are summed per group of service kind, claim month, insured, insurer and
            ' service month: two reduction rows for one user and month with DB_RED_GAK 1000 and
            ' 500 yield one entry with 1500, while the text and rate columns take MAX so one value
            ' per group is kept.
            sql.Append("SUM(RED.DB_ALLFTN_GAK) AS DB_ALLFTN_GAK, SUM(RED.DB_EATFTN_GAK) AS DB_EATFTN_GAK, ")
            sql.Append("SUM(RED.DB_SIPFTN_GAK) AS DB_SIPFTN_GAK, SUM(RED.DB_RED_GAK) AS DB_RED_GAK, ")
            sql.Append("SUM(RED.DB_EATRED_GAK) AS DB_EATRED_GAK, SUM(RED.DB_SIPRED_GAK) AS DB_SIPRED_GAK, MAX(RED.DB_BIK_KNJ) AS DB_BIK_KNJ ")
            ' The inner join matches each reduction to its invoice by office, service month and
            ' in-month sequence number; the claim month comes from the invoice, and reductions
            ' without a matching invoice are left out.
            sql.Append("FROM (T3RED01 AS RED INNER JOIN T3INF01 AS INF ON (INF.DB_JGS_BAN = RED.DB_JGS_BAN ")
            sql.Append("AND INF.DB_TSY_YMM = RED.DB_SVSTKY_YMM AND INF.DB_SKYYMMJUN_BAN = RED.DB_SKYYMMJUN_BAN)) ")
            ' A left join keeps users missing from the user ledger; their DB_NAM_KNJ is NULL.
            sql.Append("LEFT JOIN T2RYS01 AS RYS ON (RYS.DB_HHS_BAN = RED.DB_HHS_BAN AND RYS.DB_PWI_BAN = RED.DB_PWI_BAN) ")
            sql.Append("WHERE RED.DB_JGS_BAN = ? AND RED.DB_SVSSYU_COD = ? AND INF.DB_SKY_YMM = ? ")
            sql.Append("GROUP BY RED.DB_SVSSYU_COD, INF.DB_SKY_YMM, RED.DB_HHS_BAN, RED.DB_PWI_BAN, RED.DB_SVSTKY_YMM ")
            ' No claim month in ORDER BY since the WHERE clause fixes a single claim month.
            sql.Append("ORDER BY RED.DB_HHS_BAN, RED.DB_PWI_BAN, RED.DB_SVSTKY_YMM")
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' Added in the order of the three ? marks in the WHERE clause: office, service
                ' kind, claim month.
                command.Parameters.Add(New OleDbParameter("RED.DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("RED.DB_SVSSYU_COD", serviceKindCode))
                command.Parameters.Add(New OleDbParameter("INF.DB_SKY_YMM", claimMonth))
                Return ReadUserPromotions(command)

            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql.ToString(), Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

#End Region

#Region "登録・削除"

        ''' <summary>
        ''' 負担額対象者を登録する
        ''' </summary>
        Public Sub InsertUserPromotion(ByRef tx As IDbTransaction, ByVal officeNo As String, ByVal user As UserPromotion) _
                                       Implements IMunicipalityPromotionDAO.InsertUserPromotion
            Dim sql As String = "INSERT INTO T3JSH01 (DB_JGS_BAN, DB_SVSSYU_COD, DB_SKY_YMM, DB_HHS_BAN, DB_PWI_BAN, DB_SVSTKY_YMM, " & _
                "DB_YSK_BAN, DB_NAM_KNJ, DB_SKYHKN_COD, DB_RED_PER, DB_ALLFTN_GAK, DB_EATFTN_GAK, DB_SIPFTN_GAK, " & _
                "DB_RED_GAK, DB_EATRED_GAK, DB_SIPRED_GAK, DB_BIK_KNJ) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"
            Try
                ' The command is created on the transaction's connection and enlisted in the
                ' transaction; committing or rolling back is left to the caller.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' 値は列の並びの順に設定する
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", user.GetServiceKindCode()))
                ' The claim month column DB_SKY_YMM is filled from GetCalcMonth, mirroring
                ' AssembleUserPromotion, which reads it back into SetCalcMonth, so the field
                ' mapping matches in both directions.
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", user.GetCalcMonth()))
                command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", user.GetInsuredNo()))
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
                command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", user.GetServiceMonth()))
                ' The four text columns style number, name, claim insurer number and remarks pass
                ' through DBUtil.ToObj; key columns and numeric amounts are bound directly.
                command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", DBUtil.ToObj(user.GetStyleNo())))
                command.Parameters.Add(New OleDbParameter("DB_NAM_KNJ", DBUtil.ToObj(user.GetUserName())))
                command.Parameters.Add(New OleDbParameter("DB_SKYHKN_COD", DBUtil.ToObj(user.GetClaimInsuranceNo())))
                command.Parameters.Add(New OleDbParameter("DB_RED_PER", user.GetReductionRate()))
                command.Parameters.Add(New OleDbParameter("DB_ALLFTN_GAK", user.GetUserWeighted()))
                command.Parameters.Add(New OleDbParameter("DB_EATFTN_GAK", user.GetFoodCostUserWeighted()))
                command.Parameters.Add(New OleDbParameter("DB_SIPFTN_GAK", user.GetSpecificUserWeighted()))
                command.Parameters.Add(New OleDbParameter("DB_RED_GAK", user.GetAmountReduction()))
                command.Parameters.Add(New OleDbParameter("DB_EATRED_GAK", user.GetFoodCostAmountReduction()))
                command.Parameters.Add(New OleDbParameter("DB_SIPRED_GAK", user.GetSpecificAmountReduction()))
                command.Parameters.Add(New OleDbParameter("DB_BIK_KNJ", DBUtil.ToObj(user.GetRemarks())))
                ' The affected row count is not checked; a database error such as a constraint
                ' violation surfaces as OleDbException and is wrapped below.
                command.ExecuteNonQuery()
                command.Dispose()

            Catch ex As OleDbException
                ' The user object is logged alongside the SQL as context.
                LogUtil.WriteLog(ex, sql, user)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 事業所・サービス種類の請求月の負担額対象者を削除する
        ''' </summary>
        Public Sub DeleteUserPromotions(ByRef tx As IDbTransaction, ByVal officeNo As String, ByVal serviceKindCode As String, _
                                        ByVal claimMonth As String) Implements IMunicipalityPromotionDAO.DeleteUserPromotions
            ' Removes every row of the office, service kind and claim month, across all users and
            ' service months; taking the same kind of transaction as InsertUserPromotion lets a
            ' caller delete and re-insert a month's rows inside one transaction.
            Dim sql As String = "DELETE FROM T3JSH01 WHERE DB_JGS_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SKY_YMM = ?"
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", claimMonth))
                command.ExecuteNonQuery()
                command.Dispose()

            Catch ex As OleDbException
                ' Only the claim month is logged as context next to the SQL.
                LogUtil.WriteLog(ex, sql, claimMonth)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region "データリーダのマッピング"

        ''' <summary>
        ''' コマンドを実行し、各行を負担額対象者にする
        ''' </summary>
        Private Function ReadUserPromotions(ByVal command As IDbCommand) As IList
            ' Returns an empty list, never Nothing, when no row matches; the list keeps the
            ' reader's order, so each query's ORDER BY decides the result order.
            Dim list As IList = New ArrayList
            Dim dataReader As IDataReader = command.ExecuteReader()
            While dataReader.Read()
                list.Add(AssembleUserPromotion(dataReader))
            End While
            ' The reader is closed before returning, so the connection is free for the next
            ' command.
            dataReader.Close()
            command.Dispose()
            Return list
        End Function

        ''' <summary>
        ''' データリーダの行から負担額対象者TOへの設定
        ''' </summary>
        Private Function AssembleUserPromotion(ByVal dataReader As IDataReader) As UserPromotion
            Dim user As New UserPromotion
            ' Columns are read by name, so every query feeding this method must return all sixteen
            ' columns under these names; DB_SKY_YMM, the claim month, goes into CalcMonth.
            user.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            user.SetCalcMonth(DBUtil.ToStr(dataReader("DB_SKY_YMM")))
            user.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
            user.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            user.SetServiceMonth(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            user.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            user.SetUserName(DBUtil.ToStr(dataReader("DB_NAM_KNJ")))
            user.SetClaimInsuranceNo(DBUtil.ToStr(dataReader("DB_SKYHKN_COD")))
            ' The reduction rate is converted to Integer and the six amount columns to Long
            ' through DBUtil.
            user.SetReductionRate(DBUtil.ToInt(dataReader("DB_RED_PER")))
            user.SetUserWeighted(DBUtil.ToLng(dataReader("DB_ALLFTN_GAK")))
            user.SetFoodCostUserWeighted(DBUtil.ToLng(dataReader("DB_EATFTN_GAK")))
            user.SetSpecificUserWeighted(DBUtil.ToLng(dataReader("DB_SIPFTN_GAK")))
            user.SetAmountReduction(DBUtil.ToLng(dataReader("DB_RED_GAK")))
            user.SetFoodCostAmountReduction(DBUtil.ToLng(dataReader("DB_EATRED_GAK")))
            user.SetSpecificAmountReduction(DBUtil.ToLng(dataReader("DB_SIPRED_GAK")))
            user.SetRemarks(DBUtil.ToStr(dataReader("DB_BIK_KNJ")))
            Return user
        End Function

#End Region

    End Class

End Namespace
