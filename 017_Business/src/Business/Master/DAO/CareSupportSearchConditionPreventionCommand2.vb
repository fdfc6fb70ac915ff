' Builds and binds an OleDb query that reads service master rows for one service kind and one
' provision month. It selects T1MST01 joined to T1MST04 on kind, item and DB_MSTTNU_KBN. The
' constructor stores a kind code, a YYYYMM month and a condition object. GetSql delegates to
' CreateGetCareSupportServiceSql, and SetSQLParameter must then add values in the same order as
' the "?" markers that method emitted, because OleDb binds them by position, not by name. Which
' markers exist depends on the month and on which condition values differ from "0", so both
' methods branch on matching tests. ToString gives a readable dump of the inputs for logging.
Option Explicit On

Imports System.Text
Imports System.Data.OleDb

Imports Business.Master.TO

Namespace Business.Master.DAO
Public Class CareSupportSearchConditionPreventionCommand2
    Inherits AbstractSearchConditionCommand


    ' サービス種類コード
    Private serviceKindCode As String = String.Empty

    ' サービス提供年月
    Private serviceMonth As String = String.Empty

    ' 検索条件
    Private searchCondition As CareSupportSearchConditionPrevention2 = Nothing


    ''' <summary>
    ''' Only stores the values; nothing is checked here. searchCondition is read unconditionally
    ''' when the SQL and the text dump are built, so it must not be Nothing.
    ''' </summary>
    Public Sub New(ByVal serviceKindCode As String, _
                   ByVal serviceMonth As String, _
                   ByVal searchCondition As CareSupportSearchConditionPrevention2)
        Me.serviceKindCode = serviceKindCode
        Me.serviceMonth = serviceMonth
        Me.searchCondition = searchCondition
    End Sub

    ' --<メソッド>-----------------------------------------------------
    ' メソッド名： CreateGetCareSupportServiceSql
    ' 機能　　　： 介護予防支援サービスのサービスマスター情報を取得するsql文字列を生成します。 
    ' 戻り値　　：　
    '
    ' --<履歴>-------------------------------------------------------
    ' 改定履歴　　：　
    ' ----------------------------------------------------------------
    Private Function CreateGetCareSupportServiceSql() As String

        ' 戻り値
        Dim sqlBuf As New StringBuilder

        ' The five leading markers are the kind code followed by the month's first day four times;
        ' SetSQLParameter always binds these five first, whatever the month.
        sqlBuf.Append("SELECT ")
        sqlBuf.Append("	M01.* ")
        sqlBuf.Append("FROM ")
        sqlBuf.Append("	T1MST01 M01 ")
        sqlBuf.Append("	INNER JOIN T1MST04 M04 ON ( ")
        sqlBuf.Append("          M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD ")
        sqlBuf.Append("	AND   M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD ")
        sqlBuf.Append("	AND   M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) ")
        ' サービス種類コード
        sqlBuf.Append("WHERE M01.DB_SVSSYU_COD     = ? ")
        ' 年月日
        sqlBuf.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ")
        ' Both the M01 and the M04 row must be valid on the first day of the month. For example,
        ' month 202410 binds 20241001 to all four markers, so a row valid from 20240401 to
        ' 20250331 matches in both tables.
        sqlBuf.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ")

        ' Months are compared as text, which orders correctly only for six-digit YYYYMM values. Up
        ' to 202403 only item 2111 is selected and no condition marker is added. Each branch opens
        ' a parenthesis that the closing ")" at the end closes, so the OR clauses below widen this
        ' whole group.
        If serviceMonth.CompareTo("202403") <= 0 Then
            '介護予防支援・介護費区分
            sqlBuf.Append("AND (M04.DB_SVSKMK_COD = '2111' ")
        Else
            ' From 202404, a condition value other than "0" adds a "?" for its column. A "0"
            ' instead adds a clause dropping rows whose DB_JGSSST_KBN is '1' or '2', while Null is
            ' kept. The flags below follow the same pattern, but exclude only '2'.
            If Not searchCondition.GetNursingPreventionSupportExpense.Equals("0") And serviceMonth >= "202404" Then                                                    '2024.06.13 追加 
                '【介護予防支援・介護費区分】                                                                                                                '追加 2024.4.16
                sqlBuf.Append("AND (M04.DB_JGSSST_KBN = ?  ")
            Else
                '【事業所形態】
                sqlBuf.Append("AND ( ( (M04.DB_JGSSST_KBN <> '1' AND M04.DB_JGSSST_KBN <> '2') Or M04.DB_JGSSST_KBN is Null )")
            End If

            '介護保険・助成請求区分
            sqlBuf.Append("AND (M04.DB_GSISKB_KBN = '1' OR M04.DB_GSISKB_KBN = '2') ")

            If Not searchCondition.GetSpecialArea.Equals("0") And serviceMonth >= "202404" Then                                                                 '2024.06.13 追加 
                '特別地区区分
                sqlBuf.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ")
            Else
                '特別地区区分
                sqlBuf.Append("AND  ( M04.DB_TBTIKKSNX_KBN <> '2' Or M04.DB_TBTIKKSNX_KBN is Null )")
            End If

            If Not searchCondition.GetEldabuNotadmini.Equals("0") And serviceMonth >= "202404" Then                                                                '2024.06.14 追加 
                '高齢者虐待防止措置未実施減算区分
                sqlBuf.Append("AND   M04.DB_KOUREIGSN_KBN = ? ")
            Else
                '高齢者虐待防止措置未実施減算区分
                sqlBuf.Append("AND  ( M04.DB_KOUREIGSN_KBN <> '2' Or M04.DB_KOUREIGSN_KBN is Null )")
            End If

            ' This flag gets a marker only from 202504. For 202404 to 202503 the exclusion clause
            ' is always used, and SetSQLParameter's block for that range binds no value for it, so
            ' the positions stay aligned.
            If Not searchCondition.GetWorkNotPlan.Equals("0") And serviceMonth >= "202504" Then                                                                    '2024.06.14 追加 
                '業務継続計画未策定減算区分の場合 2025.06.18 追加
                sqlBuf.Append("AND   M04.DB_GMKZKKMSTGSN_KBN = ? ")
            Else
                '業務継続計画未策定減算区分
                sqlBuf.Append("AND  ( M04.DB_GMKZKKMSTGSN_KBN <> '2' Or M04.DB_GMKZKKMSTGSN_KBN is Null )")
            End If

            ' GetLittleOfficeType drives both this column and DB_SJGSSCLKSN_KBN below. A non-"0"
            ' value therefore adds two markers, and SetSQLParameter binds the same value twice in
            ' that order.
            If Not searchCondition.GetLittleOfficeType.Equals("0") And serviceMonth >= "202404" Then                                                                '2024.06.14 追加 
                '小規模事業所加算決定区分の場合   2023.06.14 追加
                sqlBuf.Append("AND   M04.DB_SJGSARAKSN_KBN = ? ")
            Else
                '小規模事業所加算決定区分
                sqlBuf.Append("AND  ( M04.DB_SJGSARAKSN_KBN <> '2' Or M04.DB_SJGSARAKSN_KBN is Null )")
            End If

            If Not searchCondition.GetLittleOfficeType.Equals("0") And serviceMonth >= "202404" Then                                                                '2024.06.14 追加 
                '生活機能向上グループ活動加算区分の場合   2024.06.14 追加
                sqlBuf.Append("AND   M04.DB_SJGSSCLKSN_KBN = ? ")
            Else
                '生活機能向上グループ活動加算区分
                sqlBuf.Append("AND  ( M04.DB_SJGSSCLKSN_KBN <> '2' Or M04.DB_SJGSSCLKSN_KBN is Null )")
            End If

            If Not searchCondition.GetNakayama.Equals("0") And serviceMonth >= "202404" Then                                                                       '2024.06.14 追加 
                '中山間地域等小規模事業所訪問ｻｰﾋﾞｽ費 所定単位数加算の場合   2023.06.14 追加
                sqlBuf.Append("AND   M04.DB_MAMGSVSKSN_KBN = ?  ")
            Else
                sqlBuf.Append("AND   ( M04.DB_MAMGSVSKSN_KBN <> '2' Or M04.DB_MAMGSVSKSN_KBN is Null )")
            End If

        End If

        '(算定回数月2回・(算定回数月15回 )) MOD2021.4.26
        '算定回数月15回
        If Not searchCondition.GetCalcPriod.Equals(String.Empty) Then
            ' Any non-empty GetCalcPriod admits rows whose DB_SNT_SUU is '15' as an alternative to
            ' the group's filters. They still have to pass the kind and date conditions outside
            ' the group. No marker is added.
            sqlBuf.Append("OR M04.DB_SNT_SUU      = '15' ")
        End If
        '業務受託加算
        If searchCondition.GetEntrustCooperate.Equals("1") Then
            ' GetEntrustCooperate must be exactly "1" to admit item 6132 as an alternative; any
            ' other value, including empty, adds nothing.
            sqlBuf.Append("OR M04.DB_SVSKMK_COD = '6132' ")
        End If


        '（初回加算（サービス開始日が算定期間開始日の場合のみ(M8300)））MOD2021.4.26
        '初回加算(M8300)算定対象期間の場合
        If serviceMonth.CompareTo("202104") >= 0 AndAlso serviceMonth.CompareTo("202109") <= 0 Then
            sqlBuf.Append("OR M04.DB_SVSKMK_COD = '8300' ")
        End If
        '（初回加算（サービス開始日が算定期間開始日の場合のみ(M8300)））MOD2021.4.26

        '（種類支給限度額対象外と区分支給限度額対象／対象外の切り替えについて）
        'サービス内容を検索条件に追加する
        If serviceMonth.CompareTo("202103") <= 0 Then
            If Not searchCondition.GetServiceOfferContent.Equals(String.Empty) Then
                sqlBuf.Append("OR M04.DB_SVSSPL_CONT      = '3' ")
            End If
        End If

        ' Closes the group opened in the month branch. No marker follows, so the bound parameter
        ' list ends with the condition values.
        sqlBuf.Append(")")
        Return sqlBuf.ToString

    End Function

    ''' <summary>
    ''' The string is rebuilt on each call from the current field values, so it always matches what
    ''' SetSQLParameter binds for the same fields.
    ''' </summary>
    Public Overrides Function GetSql() As String
        Return CreateGetCareSupportServiceSql()
    End Function


    Protected Overrides Sub SetSQLParameter(ByVal command As System.Data.IDbCommand)
        ' Clearing first lets the same command be rebound without leftover values. Only the order
        ' of the Add calls below matches the markers; the parameter names serve as labels.
        command.Parameters.Clear()
        ' サービス種類コード
        command.Parameters.Add(New OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))

        ' 年月日
        command.Parameters.Add(New OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01"))
        ' Each date value is the month plus "01". For example, 202503 becomes 20250301, comparable
        ' as text with the yyyyMMdd validity columns.
        command.Parameters.Add(New OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01"))
        command.Parameters.Add(New OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01"))
        command.Parameters.Add(New OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01"))

        ' From 202504 the values follow the query's marker order, including GetWorkNotPlan, which
        ' only this range emits. This range and the one below do not overlap, so at most one block
        ' runs.
        If serviceMonth >= "202504" Then
            '修正 2025.04.10 追加，引数の追加
            If Not searchCondition.GetNursingPreventionSupportExpense.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_JGSSST_KBN", searchCondition.GetNursingPreventionSupportExpense()))
            End If

            If Not searchCondition.GetSpecialArea.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea()))
            End If

            If Not searchCondition.GetEldabuNotadmini.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_KOUREIGSN_KBN", searchCondition.GetEldabuNotadmini()))
            End If

            If Not searchCondition.GetWorkNotPlan.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_GMKZKKMSTGSN_KBN", searchCondition.GetWorkNotPlan()))
            End If

            If Not searchCondition.GetLittleOfficeType.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_SJGSARAKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            If Not searchCondition.GetLittleOfficeType.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_SJGSSCLKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            If Not searchCondition.GetNakayama.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_MAMGSVSKSN_KBN", searchCondition.GetNakayama()))

            End If

        End If

        ' For 202404 to 202503 the same order is used without GetWorkNotPlan, whose marker the
        ' query does not emit in this range. For months up to 202403 neither block runs, leaving
        ' only the five leading values.
        If serviceMonth >= "202404" AndAlso serviceMonth < "202504" Then
            '20240409 追加
            If Not searchCondition.GetNursingPreventionSupportExpense.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_JGSSST_KBN", searchCondition.GetNursingPreventionSupportExpense()))
            End If

            If Not searchCondition.GetSpecialArea.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea()))
            End If

            If Not searchCondition.GetEldabuNotadmini.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_KOUREIGSN_KBN", searchCondition.GetEldabuNotadmini()))
            End If

            If Not searchCondition.GetLittleOfficeType.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_SJGSARAKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            If Not searchCondition.GetLittleOfficeType.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_SJGSSCLKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            If Not searchCondition.GetNakayama.Equals("0") Then
                command.Parameters.Add(New OleDbParameter("M04.DB_MAMGSVSKSN_KBN", searchCondition.GetNakayama()))

            End If
        End If

    End Sub

    ''' <summary>
    ''' Diagnostic text listing the kind, the month and the calc-period and offer-content values;
    ''' the other condition flags are not included.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buf As New StringBuilder
        buf.Append("　　　サービス種類　　：" & serviceKindCode & vbCrLf)
        buf.Append("　　　サービス提供年月：" & serviceMonth & vbCrLf)
        buf.Append("　　　--<検索条件>-----" & vbCrLf)
        buf.Append("　　　　初回加算　　　：" & searchCondition.GetCalcPriod & vbCrLf) '210420
        '210420
        buf.Append("        サービス提供内容:" & searchCondition.GetServiceOfferContent() & vbCrLf)

        buf.Append("　　　-----------------" & vbCrLf)
        Return buf.ToString
    End Function

End Class
End Namespace
