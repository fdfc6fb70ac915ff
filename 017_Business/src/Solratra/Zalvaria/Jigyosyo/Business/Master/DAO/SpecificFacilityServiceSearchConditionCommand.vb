' Builds a parameterised query on T1MST01 for service kind '33', restricted to one master kind
' (hand-entered or imported) and to rows valid on a given date, and binds the matching values.
' GetSql decides which filters and whether a UNION half appear, and SetSQLParameter must add
' values in exactly the same order and under the same conditions. OleDb binds '?' placeholders by
' position, not by parameter name. If a filter is added to one method but not the other, the
' values shift onto the wrong placeholders. All inputs are captured once in the constructor, so
' both methods see the same state.
Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    ''' 
    ''' <summary>
    ''' 個別指定サービスの検索条件クラス
    ''' </summary>
    ''' 
    Public Class SpecificFacilityServiceSearchConditionCommand
        Inherits AbstractSearchConditionCommand

        '基準年月日
        Private yyyymmdd As String = String.Empty

        '検索条件
        Private searchCondition As ServiceMasterSearchCondition = Nothing

        'オプション検索条件
        Private optionSearchCondition As ServiceMasterOptionSearchCondition = Nothing

        '手入力かどうか
        Private input As Boolean = False

        ''' 
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="searchCondition"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <param name="input"></param>
        ''' 
        Public Sub New( _
                       ByVal yyyymmdd As String _
                       , ByVal searchCondition As ServiceMasterSearchCondition _
                       , ByVal optionSearchCondition As ServiceMasterOptionSearchCondition _
                       , ByVal input As Boolean)
            ' These fields are set only here, so GetSql and SetSQLParameter always evaluate their
            ' conditions against the same values.
            Me.yyyymmdd = yyyymmdd
            Me.searchCondition = searchCondition
            Me.optionSearchCondition = optionSearchCondition
            Me.input = input
        End Sub


        ''' 
        ''' <summary>
        ''' SQLを取得する
        ''' </summary>
        ''' <returns>SQL</returns>
        ''' 
        Public Overrides Function GetSql() As String
            ' Always starts with three placeholders: master kind, validity start, validity end.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            'サービス種類
            sql.Append("    DB_SVSSYU_COD = '33' ")
            'キー(マスタ種別区分)
            sql.Append("    AND DB_MSTTNU_KBN = ? ")
            '有効期間
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            ' In this branch the query returns only adjustment rows: DB_GSISKB_KBN '3' or
            ' DB_SNT_SUU in the listed values, with no DB_OTSVSSYU_COD. Nothing beyond the first
            ' three placeholders is added, which SetSQLParameter mirrors by skipping everything
            ' else.
            If optionSearchCondition.IsOnlyKagensan Then
                '2015.05.01 ADD START 加算項目を検索してきた時
                '種類区分(減算のサービス区分),割合
                sql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
                'サービス項目コード
                sql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
                sql.Append("ORDER BY DB_SVSKMK_COD")
                '2015.05.01 ADD END 加算項目を検索してきた時
            Else

                ' The allocation type filter is added only when a search condition exists and its
                ' allocation type is not blank.
                If Not searchCondition Is Nothing AndAlso Not searchCondition.GetAllocationType().Equals("") Then
                    '単位数割付手法区分
                    sql.Append("    AND DB_JGSJINHIT_KBN = ? ")
                End If

                If Not optionSearchCondition Is Nothing Then
                    ' The care state code picks one column that must equal the bound value "1".
                    ' For example, "12" adds DB_HHSYSN1_KBN = ? and SetSQLParameter binds "1" to
                    ' it. Codes not listed add no filter and no parameter.
                    Select Case optionSearchCondition.GetCareStateCode()
                        Case "01"
                            sql.Append("    AND DB_HHSHGT_KBN = ? ")
                        Case "11"
                            sql.Append("    AND DB_HHKEIYKG_KBN = ? ")
                        Case "12"
                            sql.Append("    AND DB_HHSYSN1_KBN = ? ")
                        Case "13"
                            sql.Append("    AND DB_HHSYSN2_KBN = ? ")
                        Case "21"
                            sql.Append("    AND DB_HHSYKG1XX_KBN = ? ")
                        Case "22"
                            sql.Append("    AND DB_HHSYKG2XX_KBN = ? ")
                        Case "23"
                            sql.Append("    AND DB_HHSYKG3XX_KBN = ? ")
                        Case "24"
                            sql.Append("    AND DB_HHSYKG4XX_KBN = ? ")
                        Case "25"
                            sql.Append("    AND DB_HHSYKG5XX_KBN = ? ")
                    End Select

                    ' The parentheses keep the OR inside this one condition, so a row matches if
                    ' it has the given external kind code or a DB_SYOGUKSN_KBN of 2, 3 or 4, while
                    ' all earlier AND filters still apply.
                    If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                        '種別,報酬開始年月,サービス項目コード,ｼｮｳｸｶｲｾﾞﾝｿｳｺｳ種類 IN(2,3,4)
                        sql.Append("   AND ( DB_OTSVSSYU_COD = ? OR DB_SYOGUKSN_KBN IN ('2', '3', '4'))")
                    End If
                End If

                ' The second half is added only when a search condition exists, no external kind
                ' code is given, and the allocation type is not "2". For example, allocation type
                ' "1" with a blank external code adds it, while allocation type "2" does not. It
                ' brings back the adjustment rows that the filters above may have excluded.
                If Not searchCondition Is Nothing AndAlso Not IsExternalServiceSearch() Then
                    ' UNION drops rows that appear in both halves, so an adjustment row that also
                    ' passes the main filters is returned once.
                    sql.Append("UNION ")
                    sql.Append("SELECT * FROM T1MST01 ")
                    sql.Append("WHERE ")
                    'サービス種類
                    sql.Append("    DB_SVSSYU_COD = '33' ")
                    'キー(マスタ種別区分)
                    sql.Append("    AND DB_MSTTNU_KBN = ? ")
                    '有効期間
                    sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

                    '種類区分(減算のサービス区分),割合
                    'サービス項目コード
                    '2015.05.01 UPDATE START 加算項目を検索してきた時
                    sql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
                    '2015.05.01 UPDATE END 加算項目を検索してきた時
                    sql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
                End If

                ' This ORDER BY comes after the UNION, so it sorts the combined result, not just
                ' the second half.
                sql.Append("ORDER BY DB_SVSKMK_COD")
            End If
            Return sql.ToString()
        End Function

        ''' 
        ''' <summary>
        ''' パラメータセットを行う
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' 
        Protected Overrides Sub SetSQLParameter(ByVal command As IDbCommand)
            ' Hand-entered searches bind "1" to the master kind and others bind "0". The same
            ' mapping is repeated for the UNION half below.
            If input Then
                'マスタ種別区分
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                'マスタ種別区分
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If

            '有効期間
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
            ' The date is bound twice because the validity test uses two placeholders. A row with
            ' start 20210401 and end 20240331 matches a date of 20230115, because both bounds are
            ' inclusive.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))

            ' Mirrors the branch in GetSql: when only adjustment rows are searched, the three
            ' values above are all the query needs.
            If Not optionSearchCondition.IsOnlyKagensan Then

                ' Same condition as in GetSql, so the allocation type value lands on its
                ' placeholder only when that placeholder exists.
                If Not searchCondition Is Nothing AndAlso Not searchCondition.GetAllocationType().Equals("") Then
                    '単位数割付手法区分
                    command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType))
                End If
                ' Case values and order match GetSql exactly. Each one binds "1", so a matching
                ' row must have that column set to "1".
                If Not optionSearchCondition Is Nothing Then
                    Select Case optionSearchCondition.GetCareStateCode()
                        Case "01"
                            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", "1"))
                        Case "11"
                            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", "1"))
                        Case "12"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", "1"))
                        Case "13"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", "1"))
                        Case "21"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                        Case "22"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                        Case "23"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                        Case "24"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                        Case "25"
                            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
                    End Select

                    ' One value fills the placeholder inside the parenthesised OR; the
                    ' DB_SYOGUKSN_KBN list is a literal and needs no parameter.
                    If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                        '種別,報酬開始年月,サービス項目コード,ｼｮｳｸｶｲｾﾞﾝｿｳｺｳ種類 IN(2,3,4)
                        command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", optionSearchCondition.GetExternalServiceKindCode))
                    End If
                End If

                ' Same condition as the UNION in GetSql. The second half repeats the three base
                ' placeholders, so the three base values are bound again here, in the same order.
                If Not searchCondition Is Nothing AndAlso Not IsExternalServiceSearch() Then
                    If input Then
                        'マスタ種別区分
                        command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
                    Else
                        'マスタ種別区分
                        command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
                    End If

                    '有効期間
                    command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
                    command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))
                End If

            End If

        End Sub

        ''' 
        ''' <summary>
        ''' Stringに変換して返す
        ''' </summary>
        ''' <returns>ダンプ(String)</returns>
        ''' 
        Public Overrides Function ToString() As String
            ' Writes the date, the input flag (as True or False) and each condition's own text
            ' into a multi-line string with section headings.
            Dim sb As New StringBuilder
            sb.Append("年月日            ：" & yyyymmdd & vbCrLf)
            sb.Append("手入力区分        ：" & input & vbCrLf)
            sb.Append("---------- 検索条件 ----------" & vbCrLf)
            sb.Append(searchCondition.ToString())
            sb.Append("---------- オプション検索条件 ----------" & vbCrLf)
            sb.Append(optionSearchCondition.ToString())
            sb.Append("----------------------------------------" & vbCrLf)
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Returns False only when the external kind code is blank and the allocation type is not
        ''' "2". A non-blank external code or allocation type "2" returns True, which suppresses the
        ''' UNION half in both GetSql and SetSQLParameter.
        ''' </summary>
        Private Function IsExternalServiceSearch() As Boolean
            If optionSearchCondition.GetExternalServiceKindCode.Equals("") AndAlso Not searchCondition.GetAllocationType.Equals("2") Then
                Return False
            Else
                Return True
            End If
        End Function

    End Class

End Namespace
