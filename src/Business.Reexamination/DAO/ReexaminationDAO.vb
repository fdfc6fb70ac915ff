Option Explicit On
Option Strict On

Imports System.Data
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace DAO

    ''' <summary>
    ''' ReexaminationDAO は、再審査申立情報（T3SAI01）を操作するためのDAOクラスです。
    ''' </summary>
    ''' <remarks>
    ''' One row per request: office (DB_JGS_BAN), service month (DB_SVSTKY_YMM), claim number within
    ''' the month (DB_SKYYMMJUN_BAN), insurer (DB_PWI_BAN, "00" + 6 digits), insured (DB_HHS_BAN),
    ''' service kind and item (DB_SVSSYU_COD, DB_SVSKMK_COD), style number (DB_YSK_BAN), requested
    ''' unitage (DB_MSTTNI_TNI), request target item (DB_MSTKMK_COD) and reason (DB_MSTRYU_COD).
    ''' A request belongs to the 71B1 claim year (T3INF01) of its office, service month and claim
    ''' number, which ReexaminationController.GetPossibleRegisterClaimNo gives; once that claim year
    ''' is transmitted (claim month set), the request is no longer listed.
    ''' </remarks>
    Public Class ReexaminationDAO
        Implements IReexaminationDAO

        ''' <summary>再審査申立の業務コード（交換情報識別番号）</summary>
        Private Const REEXAMINATION_CODE As String = "71B1"

        ''' <summary>未送信の請求年月</summary>
        Private Const UNTRANSMITTED_MONTH As String = "999999"

        ''' <summary>唯一のインスタンス</summary>
        Private Shared singleton As ReexaminationDAO = New ReexaminationDAO()

        ''' <summary>
        ''' このクラスの唯一のインスタンスを返します。
        ''' </summary>
        ''' <returns>当クラスのインスタンス</returns>
        Public Shared Function GetInstance() As ReexaminationDAO
            ' The instance is created once by the Shared field initializer. It has no instance
            ' fields, so every caller shares it without any per-call state.
            Return singleton
        End Function

        ''' <summary>
        ''' デフォルトコンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region "登録・削除"

        ''' <summary>
        ''' 再審査申立を登録する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="reexamination">再審査申立</param>
        Public Sub InsertReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest) Implements IReexaminationDAO.InsertReexamination
            ' OleDb binds the "?" placeholders by position, not by the parameter names. The column
            ' order here must therefore match the order in which parameters are added: seven key
            ' parameters first, then the four request values.
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO T3SAI01 (DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_PWI_BAN, DB_HHS_BAN, ")
            sql.Append("DB_SVSSYU_COD, DB_SVSKMK_COD, DB_YSK_BAN, DB_MSTTNI_TNI, DB_MSTKMK_COD, DB_MSTRYU_COD) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            ' Only OleDbException is caught here; any other exception reaches the caller
            ' unchanged.
            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql.ToString()
                command.Transaction = tx

                ' パラメータを設定
                SetKeyParameters(command, reexamination)
                ' These are parameters 8–11, matching the last four columns. The requested unitage
                ' goes in as its raw value, while the three strings pass through DBUtil.ToObj.
                command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", DBUtil.ToObj(reexamination.GetStyleNo())))
                command.Parameters.Add(New OleDbParameter("DB_MSTTNI_TNI", reexamination.GetRequestUnitage()))
                command.Parameters.Add(New OleDbParameter("DB_MSTKMK_COD", DBUtil.ToObj(reexamination.GetRequestTargetItem())))
                command.Parameters.Add(New OleDbParameter("DB_MSTRYU_COD", DBUtil.ToObj(reexamination.GetRequestReason())))

                ' SQLを実行
                command.ExecuteNonQuery()
                command.Dispose()

            Catch ex As OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql.ToString(), reexamination)
                ' The original OleDbException is kept as the inner exception, and the message
                ' comes from resource DAO002. The same pattern is used by every method in this
                ' class.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 再審査申立を削除する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="reexamination">再審査申立</param>
        Public Sub DeleteReexamination(ByRef tx As IDbTransaction, ByVal reexamination As ReexaminationRequest) Implements IReexaminationDAO.DeleteReexamination
            ' The WHERE clause matches only the seven key columns; the style number and the
            ' request fields play no part.
            Dim sql As String = "DELETE FROM T3SAI01 WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_SKYYMMJUN_BAN = ? " & _
                "AND DB_PWI_BAN = ? AND DB_HHS_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ?"

            Try
                ' コマンドを生成
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                ' パラメータを設定
                SetKeyParameters(command, reexamination)

                ' SQLを実行
                command.ExecuteNonQuery()
                command.Dispose()

            Catch ex As OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql, reexamination)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region "検索"

        ''' <summary>
        ''' 事業所の未送信の再審査申立を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="officeNo">事業所番号</param>
        ''' <returns>取得結果(List(Of ReexaminationRequest))</returns>
        Public Function FindUntransmissionReexaminations(ByRef con As IDbConnection, ByVal officeNo As String) As IList Implements IReexaminationDAO.FindUntransmissionReexaminations
            ' The INNER JOIN ties each request to the T3INF01 row with the same office, the same
            ' claim number, and DB_TSY_YMM equal to the service month. A request with no such row
            ' is never returned.
            Dim sql As New StringBuilder
            sql.Append("SELECT SAI.DB_JGS_BAN, SAI.DB_SVSTKY_YMM, SAI.DB_SKYYMMJUN_BAN, SAI.DB_PWI_BAN, SAI.DB_HHS_BAN, ")
            sql.Append("SAI.DB_SVSSYU_COD, SAI.DB_SVSKMK_COD, SAI.DB_YSK_BAN, SAI.DB_MSTTNI_TNI, SAI.DB_MSTKMK_COD, SAI.DB_MSTRYU_COD ")
            sql.Append("FROM T3SAI01 AS SAI INNER JOIN T3INF01 AS INF ON (INF.DB_JGS_BAN = SAI.DB_JGS_BAN ")
            sql.Append("AND INF.DB_TSY_YMM = SAI.DB_SVSTKY_YMM AND INF.DB_SKYYMMJUN_BAN = SAI.DB_SKYYMMJUN_BAN) ")
            sql.Append("WHERE SAI.DB_JGS_BAN = ? AND INF.DB_KKNJHOSKB_BAN = ? AND INF.DB_SKY_YMM = ? ")
            ' Sorting by service month and then by the rest of the key gives a fixed order even
            ' when several requests share a month.
            sql.Append("ORDER BY SAI.DB_SVSTKY_YMM, SAI.DB_SKYYMMJUN_BAN, SAI.DB_PWI_BAN, SAI.DB_HHS_BAN, SAI.DB_SVSSYU_COD, SAI.DB_SVSKMK_COD")

            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' The three parameters must follow the order of the "?" marks: office, business
                ' code, claim month.
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeNo))
                command.Parameters.Add(New OleDbParameter("DB_KKNJHOSKB_BAN", REEXAMINATION_CODE))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", UNTRANSMITTED_MONTH))

                ' When no rows match, an empty list is returned, never Nothing.
                Dim resultList As IList = New ArrayList()

                ' 結果取得
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    resultList.Add(AssembleReexamination(dataReader))
                End While
                ' The reader is closed before the command is disposed and the list is returned.
                dataReader.Close()
                command.Dispose()
                Return resultList

            Catch ex As OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql.ToString(), officeNo)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 増減単位数通知の明細の請求単位数を取得する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="detail">増減単位数通知の明細</param>
        ''' <returns>請求単位数（請求明細のサービス単位数の合計）</returns>
        Public Function FindClaimUnitage(ByRef con As IDbConnection, ByVal detail As UnitageNotificationDetail) As Long Implements IReexaminationDAO.FindClaimUnitage
            ' The claim examined in a month is the one sent (claim month) in that month.
            Dim sql As New StringBuilder
            ' SUM adds the units of every matching invoice detail row, so several rows for the
            ' same service and user count as one total.
            sql.Append("SELECT SUM(MEI.DB_SVS_TNI) AS DB_SVS_TNI ")
            sql.Append("FROM T3MEI01 AS MEI INNER JOIN T3INF01 AS INF ON (INF.DB_JGS_BAN = MEI.DB_JGS_BAN ")
            sql.Append("AND INF.DB_TSY_YMM = MEI.DB_SVSTKY_YMM AND INF.DB_SKYYMMJUN_BAN = MEI.DB_SKYYMMJUN_BAN) ")
            ' The claim number is not a condition here. The claim month of the joined T3INF01 row
            ' must equal the examination month, so details are counted from every claim number
            ' sent in that month. Unlike the untransmitted search, no business code is checked.
            sql.Append("WHERE MEI.DB_JGS_BAN = ? AND MEI.DB_SVSTKY_YMM = ? AND MEI.DB_PWI_BAN = ? AND MEI.DB_HHS_BAN = ? ")
            sql.Append("AND MEI.DB_SVSSYU_COD = ? AND MEI.DB_SVSKMK_COD = ? AND INF.DB_SKY_YMM = ?")

            Try
                ' コマンドを生成
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql.ToString()
                command.Connection = con
                ' There are seven positional parameters in "?" order. The last one, the
                ' examination month, is compared with T3INF01's claim month.
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", detail.GetOfficeNo()))
                command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", detail.GetServiceYM()))
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", detail.GetInsuranceNo()))
                command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", detail.GetInsuredNo()))
                command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", detail.GetServiceKindCode()))
                command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", detail.GetServiceItemCode()))
                command.Parameters.Add(New OleDbParameter("DB_SKY_YMM", detail.GetExaminationYM()))

                ' 結果取得（該当なしのSUMはNULL：0とする）
                Dim claimUnitage As Long = DBUtil.ToLng(command.ExecuteScalar())
                command.Dispose()
                Return claimUnitage

            Catch ex As OleDbException
                ' DBエラーログ出力
                LogUtil.WriteLog(ex, sql.ToString(), detail)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

#End Region

#Region "共通処理"

        ''' <summary>
        ''' 再審査申立のキー（INSERTの先頭7項目、DELETEの条件）のパラメータを設定する
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="reexamination">再審査申立</param>
        Private Sub SetKeyParameters(ByVal command As IDbCommand, ByVal reexamination As ReexaminationRequest)
            ' Six key values come from the notification detail; only the claim number within the
            ' month comes from the request itself. Both InsertReexamination and
            ' DeleteReexamination depend on the order they are added.
            Dim detail As UnitageNotificationDetail = reexamination.GetUnitageNotificationDetail()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", detail.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", detail.GetServiceYM()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", reexamination.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", detail.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", detail.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", detail.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", detail.GetServiceItemCode()))
        End Sub

        ''' <summary>
        ''' 検索結果の1行から再審査申立を組み立てる
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>再審査申立</returns>
        Private Function AssembleReexamination(ByVal dataReader As IDataReader) As ReexaminationRequest
            ' Only the six key fields are rebuilt into the detail. Its other fields, such as user
            ' name and change in units, keep their defaults because T3SAI01 has no columns for
            ' them.
            Dim detail As New UnitageNotificationDetail
            detail.SetOfficeNo(DBUtil.ToStr(dataReader("DB_JGS_BAN")))
            detail.SetServiceYM(DBUtil.ToStr(dataReader("DB_SVSTKY_YMM")))
            detail.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            detail.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
            detail.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            detail.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))

            Dim reexamination As New ReexaminationRequest
            ' The claim number and the requested unitage are read through DBUtil.ToInt. The other
            ' columns are read as strings.
            reexamination.SetInvoiceYmmSeqNo(DBUtil.ToInt(dataReader("DB_SKYYMMJUN_BAN")))
            reexamination.SetUnitageNotificationDetail(detail)
            reexamination.SetStyleNo(DBUtil.ToStr(dataReader("DB_YSK_BAN")))
            reexamination.SetRequestUnitage(DBUtil.ToInt(dataReader("DB_MSTTNI_TNI")))
            reexamination.SetRequestTargetItem(DBUtil.ToStr(dataReader("DB_MSTKMK_COD")))
            reexamination.SetRequestReason(DBUtil.ToStr(dataReader("DB_MSTRYU_COD")))
            Return reexamination
        End Function

#End Region

    End Class

End Namespace
