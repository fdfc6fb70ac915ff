' Builds a parameterized OleDb query against the T1MST01 service master table and binds its
' values, as one search command derived from AbstractSearchConditionCommand. GetSql and
' SetSQLParameter walk the same decision tree over the stored date, service kind, input flag and
' the two condition objects, so every '?' placeholder emitted by one is matched by a parameter
' added by the other. OleDb binds parameters by position, not by name, so both methods must keep
' their branches and the order of their appends identical. ToString renders the stored state as
' debug text.
Option Strict On
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

''' <summary>
''' Turns the search inputs given to the constructor into SQL text plus a matching positional
''' parameter list; an instance holds no state beyond these fields.
''' </summary>
Public Class DefaultServiceSearchConditionCommand
    Inherits AbstractSearchConditionCommand

    ''' <summary>
    ''' Date string bound twice into each SELECT, once against the start column and once against the
    ''' end column, so a row matches only when its validity period contains this date.
    ''' </summary>
    Private yyyymmdd As String = String.Empty

    ''' <summary>サービス区分</summary>
    Private serviceKind As ServiceKind = Nothing
    ''' <summary>サービス検索条件</summary>
    Private searchCondition As ServiceMasterSearchCondition = Nothing
    ''' <summary>サービスオプション検索条件</summary>
    Private optionSearchCondition As ServiceMasterOptionSearchCondition = Nothing
    ''' <summary>手動入力された項目の需要の有無</summary>
    Private input As Boolean = False


    ''' <summary>
    ''' デフォルトコンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New(ByVal yyyymmdd As String, _
                   ByVal serviceKind As ServiceKind, _
                   ByVal searchCondition As ServiceMasterSearchCondition, _
                   ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, _
                   ByVal input As Boolean)

        ' Arguments are stored as given, with no checks or copies; GetSql and SetSQLParameter read
        ' them later, so they must not change between building the text and binding the values.
        Me.yyyymmdd = yyyymmdd
        Me.serviceKind = serviceKind
        Me.searchCondition = searchCondition
        Me.optionSearchCondition = optionSearchCondition
        Me.input = input
    End Sub
    ''' <summary>
    ''' SQL文を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function GetSql() As String

        ' Every value that varies is left as a '?' placeholder for SetSQLParameter; only fixed
        ' codes are written into the text.
        Dim sqlbuf As New StringBuilder

        sqlbuf.Append("SELECT * FROM T1MST01 ")
        sqlbuf.Append("WHERE ")
        sqlbuf.Append("    DB_SVSSYU_COD = ? ")
        sqlbuf.Append("    AND DB_MSTTNU_KBN = ? ") '手・自 コード
        ' The one date is compared with both ends of the validity range, inclusive on each side,
        ' and uses two placeholders.
        sqlbuf.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

        ' When only the reduction option is set, the result is the single fixed SELECT below, with
        ' four placeholders and none of the optional filters.
        If optionSearchCondition.IsOnlyKagensan() Then

            ' These codes are written into the text rather than bound, so they add no parameters.
            sqlbuf.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
            'サービス検索時は減算情報は絞らない
            sqlbuf.Append("    AND DB_OTSVSSYU_COD IS NULL ")
            ' ORDER BY closes the single query of this branch.
            sqlbuf.Append("ORDER BY DB_SVSKMK_COD")

        Else

            '所要時間・実施割合等の検索オプションについての処理を追加
            If Not searchCondition Is Nothing Then
                ' Each optional filter is added only when its getter returns a non-empty string,
                ' and it also accepts rows where the column is NULL, so master rows without that
                ' attribute still match.
                If Not searchCondition.GetOfficeType().Equals("") Then
                    sqlbuf.Append("    AND (DB_JGSSST_KBN = ? OR DB_JGSSST_KBN IS NULL) ")
                End If

                If Not searchCondition.GetAllocationType().Equals("") Then
                    sqlbuf.Append("    AND (DB_JGSJINHIT_KBN = ? OR DB_JGSJINHIT_KBN IS NULL) ")
                End If

                If Not searchCondition.GetNightWorkBase().Equals("") Then
                    sqlbuf.Append("    AND (DB_YKNKNMKJN_KBN = ? OR DB_YKNKNMKJN_KBN IS NULL) ")
                End If
            End If

            If Not optionSearchCondition Is Nothing Then

                ' The service kind's search condition code picks which option filter applies; any
                ' code other than "1" or "2" adds nothing here.
                Select Case serviceKind.GetSearchConditionCode()
                    Case "1"    '身体
                        If Not optionSearchCondition.GetLackStandardCode().Equals("") Then '欠落数
                            ' Code "20" switches to a greater-or-equal comparison, so rows whose
                            ' value is 20 or above match, while any other non-empty code requires
                            ' equality.
                            If (optionSearchCondition.GetLackStandardCode().Equals("20")) Then
                                sqlbuf.Append("    AND DB_TEIJIN_KBN >= ? ")
                            Else
                                sqlbuf.Append("    AND DB_TEIJIN_KBN = ? ")
                            End If
                        End If
                    Case "2"    '家事
                        If Not optionSearchCondition.GetRequiredTimeCode().Equals("") Then '所要時間
                            ' SetSQLParameter binds the same required time code to both
                            ' placeholders, so a row matches when its start is at most that code
                            ' and its end at least that code, meaning its range contains it.
                            sqlbuf.Append("    AND (DB_SYOYOU_STA <= ? ")
                            sqlbuf.Append("    AND DB_SYOYOU_END >= ?) ")
                        End If
                End Select

                ' Like the office filters, this transitional-measure filter also accepts NULL in
                ' the column.
                If Not optionSearchCondition.GetOldMeasure().Equals("") Then '経過措置(老年特)
                    sqlbuf.Append("    AND (DB_HHSOLDSOT_KBN = ? OR DB_HHSOLDSOT_KBN IS NULL) ")
                End If

                ' The care state code chooses exactly one flag column, and SetSQLParameter binds
                ' the constant "1" to it; an unlisted code adds neither a filter nor a parameter.
                Select Case optionSearchCondition.GetCareStateCode()
                    Case "01"
                        sqlbuf.Append("    AND DB_HHSHGT_KBN = ? ")                'サービスグループ
                    Case "11"
                        sqlbuf.Append("    AND DB_HHKEIYKG_KBN = ? ")              '経営その他(遠隔あり)
                    Case "12"
                        sqlbuf.Append("    AND DB_HHSYSN1_KBN = ? ")               '総合的支援1
                    Case "13"
                        sqlbuf.Append("    AND DB_HHSYSN2_KBN = ? ")               '総合的支援2
                    Case "21"
                        sqlbuf.Append("    AND DB_HHSYKG1XX_KBN = ? ")             '総合減価1
                    Case "22"
                        sqlbuf.Append("    AND DB_HHSYKG2XX_KBN = ? ")             '総合減価2
                    Case "23"
                        sqlbuf.Append("    AND DB_HHSYKG3XX_KBN = ? ")             '総合減価3
                    Case "24"
                        sqlbuf.Append("    AND DB_HHSYKG4XX_KBN = ? ")             '総合減価4
                    Case "25"
                        sqlbuf.Append("    AND DB_HHSYKG5XX_KBN = ? ")             '総合減価5
                End Select

                ' The external service kind must match exactly; unlike the filters above, NULL
                ' rows are not accepted.
                If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                    sqlbuf.Append("   AND DB_OTSVSSYU_COD = ? ")
                End If

            End If

            ' UNION appends the reduction rows, the same rows the first branch returns, to the
            ' filtered rows and drops any row that satisfies both parts.
            sqlbuf.Append("UNION ")

            sqlbuf.Append("SELECT * FROM T1MST01 ")
            sqlbuf.Append("WHERE ")
            ' The second part repeats the four base conditions, so it needs its own four
            ' parameters, which SetSQLParameter adds again at its end.
            sqlbuf.Append("    DB_SVSSYU_COD = ? ")
            sqlbuf.Append("    AND DB_MSTTNU_KBN = ? ") '手・自 コード
            sqlbuf.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            sqlbuf.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
            'サービス検索時は減算情報は絞らない
            sqlbuf.Append("    AND DB_OTSVSSYU_COD IS NULL ")
            ' Placed after the last SELECT, this ORDER BY sorts the combined result of both parts.
            sqlbuf.Append("ORDER BY DB_SVSKMK_COD")

        End If

        Return sqlbuf.ToString()
    End Function
    ''' <summary>
    ''' SQLパラメータ設定
    ''' </summary>
    ''' <param name="command"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub SetSQLParameter(ByVal command As IDbCommand)

        ' The names here are labels only; each parameter fills the next placeholder in order, so
        ' this sequence must mirror GetSql.
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKind.GetServiceKindCode()))   'サービス種類コード
        ' The input flag becomes "1" when True and "0" when False for the manual/automatic column.
        If Me.input = True Then
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1")) '手動入力ならば需要の有無は１に設定
        Else
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0")) '手動入力でなければ需要の有無は０に設定
        End If
        ' The same date is added twice to fill the start and end comparisons.
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd)) '提供年月日
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd)) '提供年月日

        ' Same test as in GetSql; in this branch the four base parameters already added are all
        ' the query needs.
        If optionSearchCondition.IsOnlyKagensan() Then
            'サービス検索ではパラメータは不要
        Else
            '所要時間・実施割合等の検索オプションについての処理を追加
            If Not searchCondition Is Nothing Then
                ' These tests repeat GetSql's exactly, so a filter skipped there adds no parameter
                ' here and the count stays aligned.
                If Not searchCondition.GetOfficeType().Equals("") Then  '事業所種類コード
                    command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", searchCondition.GetOfficeType()))
                End If
                If Not searchCondition.GetAllocationType().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType()))
                End If
                If Not searchCondition.GetNightWorkBase().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", searchCondition.GetNightWorkBase())) '夜間区分
                End If
            End If

            If Not optionSearchCondition Is Nothing Then
                Select Case serviceKind.GetSearchConditionCode()
                    Case "1"    '身体
                        If Not optionSearchCondition.GetLackStandardCode().Equals("") Then '欠落数
                            ' The lack code is bound once whether GetSql chose equality or
                            ' greater-or-equal.
                            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", optionSearchCondition.GetLackStandardCode())) '欠落数
                        End If
                    Case "2"   '家事
                        If Not optionSearchCondition.GetRequiredTimeCode().Equals("") Then '所要時間
                            ' One code fills both placeholders of the range test, FROM first and
                            ' TO second, in the order GetSql wrote them.
                            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", optionSearchCondition.GetRequiredTimeCode())) '所要時間(FROM)
                            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", optionSearchCondition.GetRequiredTimeCode())) '所要時間(TO)
                        End If
                End Select

                If Not optionSearchCondition.GetOldMeasure().Equals("") Then '経過措置(老年特)
                    command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", optionSearchCondition.GetOldMeasure())) '老年特
                End If

                Select Case optionSearchCondition.GetCareStateCode()
                    Case "01"
                        ' Each care state case binds the constant "1" to the single column GetSql
                        ' chose for the same code.
                        command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", "1"))        'サービスグループ
                    Case "11"
                        command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", "1"))      '経営その他(遠隔あり)
                    Case "12"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", "1"))       '総合的支援1
                    Case "13"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", "1"))       '総合的支援2
                    Case "21"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", "1"))     '総合減価1
                    Case "22"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", "1"))     '総合減価2
                    Case "23"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", "1"))     '総合減価3
                    Case "24"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", "1"))     '総合減価4
                    Case "25"
                        command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", "1"))     '総合減価5
                End Select

                If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", optionSearchCondition.GetExternalServiceKindCode()))
                End If
            End If

            ' The second set of four base parameters feeds the SELECT after UNION; without it the
            ' query would have more placeholders than values.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKind.GetServiceKindCode()))   'サービス種類コード
            If Me.input = True Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1")) '手動入力ならば需要の有無は１に設定
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0")) '手動入力でなければ需要の有無は０に設定
            End If
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd)) '提供年月日
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd)) '提供年月日
        End If
    End Sub

    ''' <summary>
    ''' この検索条件のデバッグ文字列を返す
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Overrides Function ToString() As String
        ' Builds multi-line debug text; the Boolean input flag is concatenated as True or False.
        Dim s As New StringBuilder()

        s.Append("年月日            ：" & Me.yyyymmdd & vbNewLine)
        s.Append("サービス種類コード：" & Me.serviceKind.GetServiceKindCode() & vbNewLine)
        s.Append("手入力区分        ：" & Me.input & vbNewLine)
        s.Append("---------- 検索条件 ----------" & vbNewLine)
        ' The two condition objects supply their own text between the separator lines.
        s.Append(Me.searchCondition.ToString())
        s.Append("---------- オプション検索条件 ----------" & vbNewLine)
        s.Append(Me.optionSearchCondition.ToString())
        s.Append("----------------------------------------" & vbNewLine)
        Return s.ToString()
    End Function
End Class
End Namespace
