Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七・七の二 作成対象者一覧用DAOクラス
    ''' </summary>
    ''' <remarks>
    ''' 作成対象者は給付管理票と同じく、利用者台帳の給付管理票対象で提供年月に要介護認定期間がある利用者。
    ''' 事業所の提供年月・様式の請求書が保存済みなら、その担当介護支援専門員番号と摘要を設定する。
    ''' </remarks>
    Public Class InvoiceSevenCreationInfoDAO
        Implements IInvoiceSevenCreationInfoDAO

        ''' <summary>事業所情報</summary>
        Private officeinfo As Office

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        Public Sub New(ByVal office As Office)
            ' The office is fixed when the object is built, and `FindUsers` filters saved invoices
            ' by its number. A DAO built for one office never reads another office's rows.
            officeinfo = office
        End Sub

        ''' <summary>
        ''' 様式第七の作成対象者を取得する（保存済みの値は T3SV701 から）。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>InvoiceSevenCreationUser のリスト（ふりがな順）</returns>
        Public Function FindCreationUser(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal code As String) As IList _
            Implements IInvoiceSevenCreationInfoDAO.FindCreationUser
            ' This delegates to `FindUsers` with the style 7 table. `FindCreationUser2` differs
            ' only in the table name, which is a constant string joined into the SQL.
            Return FindUsers(con, serviceMonth, code, "T3SV701")
        End Function

        ''' <summary>
        ''' 様式第七の二の作成対象者を取得する（保存済みの値は T3SV702 から）。
        ''' </summary>
        ''' <param name="con">DB接続</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>InvoiceSevenCreationUser のリスト（ふりがな順）</returns>
        Public Function FindCreationUser2(ByRef con As IDbConnection, ByVal serviceMonth As String, ByVal code As String) As IList _
            Implements IInvoiceSevenCreationInfoDAO.FindCreationUser2
            Return FindUsers(con, serviceMonth, code, "T3SV702")
        End Function

        ''' <summary>
        ''' 作成対象者を取得し、保存済みの請求書（請求年月順番号の大きいもの）の担当介護支援専門員番号と摘要を設定する。
        ''' </summary>
        Private Function FindUsers(ByVal con As IDbConnection, ByVal serviceMonth As String, ByVal code As String, ByVal tableId As String) As IList
            ' 保存済の請求書（利用者ごと）
            Dim saved As New Hashtable()
            Dim sql As String = "SELECT DB_HHS_BAN, DB_PWI_BAN, DB_CAREMANE_BAN, DB_SUM_MEM FROM " & tableId _
                                & " WHERE DB_JGS_BAN = ? AND DB_SVSTKY_YMM = ? AND DB_YSK_BAN = ? ORDER BY DB_SKYYMMJUN_BAN"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", officeinfo.GetOfficeNo()))
                command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", serviceMonth))
                command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", code))
                Dim reader As IDataReader = command.ExecuteReader()
                While reader.Read()
                    ' The key joins the insured number and the insurance number with a tab, so
                    ' "12"+"3" and "1"+"23" stay distinct. The array holds the care manager number
                    ' at index 0 and the summary at index 1, in that order.
                    saved(DBUtil.ToStr(reader("DB_HHS_BAN")) & vbTab & DBUtil.ToStr(reader("DB_PWI_BAN"))) = _
                        New String() {DBUtil.ToStr(reader("DB_CAREMANE_BAN")), DBUtil.ToStr(reader("DB_SUM_MEM"))}
                End While
                ' The reader is closed before `FindTargetUsers` issues its own query on the same
                ' connection.
                reader.Close()
            Catch e As OleDbException
                ' Only `OleDbException` is logged with the SQL and wrapped as a `DAOException`
                ' with message `DAO002`. Any other exception propagates unchanged.
                LogUtil.WriteLog(e, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
            End Try

            Dim result As IList = New ArrayList()
            ' `lastKey` starts as `Nothing`, and `key.Equals(Nothing)` is `False`, so the first
            ' target row is always taken.
            Dim lastKey As String = Nothing
            ' The returned list follows the row order of `FindTargetUsers`. An empty target set
            ' yields an empty list, never `Nothing`.
            For Each row As Hashtable In BenefitCreationInfoDAO.FindTargetUsers(con, serviceMonth, True)
                Dim key As String = CStr(row("DB_HHS_BAN")) & vbTab & CStr(row("DB_PWI_BAN"))
                ' Only a row whose key equals the one directly before it is skipped. Example: keys
                ' A, A, B give users A and B. The same user appears once only if their rows are
                ' adjacent.
                If key.Equals(lastKey) Then
                    Continue For
                End If
                lastKey = key
                Dim creationUser As New InvoiceSevenCreationUser( _
                    UserLedger.GetInstance().GetUser(CStr(row("DB_HHS_BAN")), CStr(row("DB_PWI_BAN"))))
                ' A user with no saved invoice for this office, month and style gets no care
                ' manager number or summary from this method.
                If saved.ContainsKey(key) Then
                    Dim values As String() = CType(saved(key), String())
                    creationUser.SetChargeCareManagerNumber(values(0))
                    creationUser.SetRecapitulation(values(1))
                End If
                result.Add(creationUser)
            Next
            Return result
        End Function

    End Class

End Namespace
