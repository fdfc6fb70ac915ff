' Builds the parameterized SQL and its parameter values to search T1MST01 for rows with service
' kind code '33' whose validity period contains a base date. The constructor stores the base date,
' both condition objects and the input flag. GetSql and SetSQLParameter then read these same
' fields and have to take the same branches, because each '?' placeholder receives the parameter
' added at the same position. When IsOnlyKagensan holds, the query returns only rows matching a
' fixed DB_GSISKB_KBN/DB_SNT_SUU condition. Otherwise it filters by allocation type, care state
' and external code, and unions in those fixed rows unless IsExternalServiceSearch holds.
Imports System.Text
Imports Business.Master.TO

Namespace Business.Master.DAO

    ''' <summary>
    ''' 特定施設入居者生活介護系サービス検索コマンドクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class SpecificFacilityServiceSearchConditionCommand
        Inherits AbstractSearchConditionCommand

        ''' <summary>
        ''' 基準日
        ''' </summary>
        ''' <remarks></remarks>
        Private yyyymmdd As String = String.Empty

        ''' <summary>
        ''' サービスマスター検索項目
        ''' </summary>
        ''' <remarks></remarks>
        Private searchCondition As ServiceMasterSearchCondition = Nothing

        ''' <summary>
        ''' サービスマスタ検索オプション項目
        ''' </summary>
        ''' <remarks></remarks>
        Private optionSearchCondition As ServiceMasterOptionSearchCondition = Nothing

        ''' <summary>
        ''' 入力区分
        ''' </summary>
        ''' <remarks>true(1)入力(手入力), false(0)出力(マスタから取得)</remarks>
        Private input As Boolean = False

        ''' <summary>
        ''' Constructor
        ''' </summary>
        ''' <param name="yyyymmdd">基準日</param>
        ''' <param name="searchCondition">検索条件</param>
        ''' <param name="optionSearchCondition">オプション検索</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal yyyymmdd As String, ByVal searchCondition As ServiceMasterSearchCondition,
                       ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, ByVal input As Boolean)
            ' The fields are set only here and never changed afterwards, so repeated GetSql and
            ' SetSQLParameter calls on one object stay consistent with each other.
            Me.yyyymmdd = yyyymmdd
            Me.searchCondition = searchCondition
            Me.optionSearchCondition = optionSearchCondition
            Me.input = input
        End Sub

        ''' <summary>
        ''' 検索SQL文生成
        ''' </summary>
        ''' <returns>検索SQL文字列</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetSql() As String

            Dim returnSql As StringBuilder = New StringBuilder()

            returnSql.Append("SELECT * FROM T1MST01 ")
            returnSql.Append("WHERE ")
            '共通条件
            returnSql.Append("    DB_SVSSYU_COD = '33' ")
            ' The three common placeholders are filled, in order, by the input flag value and then
            ' the base date twice, so a row matches when start date <= base date <= end date.
            returnSql.Append("    AND DB_MSTTNU_KBN = ? ")
            returnSql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

            ' In this branch the SQL has only the three common placeholders, and SetSQLParameter
            ' also skips all further parameters when IsOnlyKagensan is true, so the counts agree.
            If optionSearchCondition.IsOnlyKagensan() Then
                ' Keeps only rows whose DB_GSISKB_KBN is '3' or whose DB_SNT_SUU is one of the
                ' listed codes. The IS NULL test further limits these to rows with no external
                ' service code.
                returnSql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
                returnSql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
                returnSql.Append("ORDER BY DB_SVSKMK_COD")
            Else
                '配分方法
                If Not searchCondition Is Nothing AndAlso Not searchCondition.GetAllocationType().Equals("") Then
                    ' The allocation filter is added only when searchCondition exists and its
                    ' allocation type is non-empty, and SetSQLParameter tests the same condition.
                    returnSql.Append("    AND DB_JGSJINHIT_KBN = ? ")
                End If

                If Not optionSearchCondition Is Nothing Then

                    ' At most one care state filter is added: codes 01, 11 to 13 and 21 to 25 each
                    ' pick their own column, and any other code adds none.
                    Select Case optionSearchCondition.GetCareStateCode()
                        Case "01"
                            returnSql.Append("    AND DB_HHSHGT_KBN = ? ")
                        Case "11"
                            returnSql.Append("    AND DB_HHKEIYKG_KBN = ? ")
                        Case "12"
                            returnSql.Append("    AND DB_HHSYSN1_KBN = ? ")
                        Case "13"
                            returnSql.Append("    AND DB_HHSYSN2_KBN = ? ")
                        Case "21"
                            returnSql.Append("    AND DB_HHSYKG1XX_KBN = ? ")
                        Case "22"
                            returnSql.Append("    AND DB_HHSYKG2XX_KBN = ? ")
                        Case "23"
                            returnSql.Append("    AND DB_HHSYKG3XX_KBN = ? ")
                        Case "24"
                            returnSql.Append("    AND DB_HHSYKG4XX_KBN = ? ")
                        Case "25"
                            returnSql.Append("    AND DB_HHSYKG5XX_KBN = ? ")
                    End Select

                    If Not (optionSearchCondition.GetExternalServiceKindCode.Equals("")) Then
                        ' When an external service code is given, a row matches if its external
                        ' code equals it or if its DB_SYOGUKSN_KBN is 2, 3 or 4.
                        returnSql.Append("   AND ( DB_OTSVSSYU_COD = ? OR DB_SYOGUKSN_KBN IN ('2', '3', '4'))")
                    End If
                End If

                'オプション検索(ただし、外部サービス検索は行わない)
                If Not searchCondition Is Nothing AndAlso Not IsExternalServiceSearch() Then
                    ' The second SELECT repeats the common conditions with its own three
                    ' placeholders and adds the fixed row set; UNION merges both results and drops
                    ' duplicate rows.
                    returnSql.Append("UNION ")
                    returnSql.Append("SELECT * FROM T1MST01 ")
                    returnSql.Append("WHERE ")
                    '共通条件
                    returnSql.Append("    DB_SVSSYU_COD = '33' ")
                    returnSql.Append("    AND DB_MSTTNU_KBN = ? ")
                    returnSql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
                    '（厚生労働省告示の場合、又は、「減算情報」について）マスタにどのレコードも登録されている内容である場合は、必ずチェックがON
                    returnSql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
                    returnSql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
                End If


                ' Because it is placed after the optional UNION, this ORDER BY sorts the combined
                ' result of both SELECTs by service item code.
                returnSql.Append("ORDER BY DB_SVSKMK_COD")
            End If

            Return returnSql.ToString()

        End Function

        ''' <summary>
        ''' SQLパラメータ設定メソッド
        ''' </summary>
        ''' <param name="command">COMMAND</param>
        ''' <remarks></remarks>
        Protected Overloads Overrides Sub SetSQLParameter(ByVal command As IDbCommand)
            '入力区分
            If input Then
                ' OleDb binds '?' placeholders by position, not by name, so these names are labels
                ' only and the Add order has to follow the placeholder order in GetSql.
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If

            '基準日
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
            ' The parameter named ..._TO fills the DB_TKYEND_YMD placeholder, and both date
            ' parameters carry the same base date.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))

            ' Mirrors the branch in GetSql: when IsOnlyKagensan is true, only the three common
            ' parameters above are added.
            If Not optionSearchCondition.IsOnlyKagensan() Then


                '配分方法
                If Not searchCondition Is Nothing AndAlso Not searchCondition.GetAllocationType().Equals("") Then
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType()))
                End If

                If Not optionSearchCondition Is Nothing Then
                    ' Each care state case supplies "1" for the column GetSql chose under the same
                    ' code; for example, code "22" binds DB_HHSYKG2XX_KBN to "1".
                    Select Case optionSearchCondition.GetCareStateCode()
                        Case "01"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSHGT_KBN", "1"))
                        Case "11"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHKEIYKG_KBN", "1"))
                        Case "12"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", "1"))
                        Case "13"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", "1"))
                        Case "21"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                        Case "22"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                        Case "23"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                        Case "24"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                        Case "25"
                            command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
                    End Select

                    If Not (optionSearchCondition.GetExternalServiceKindCode.Equals("")) Then
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_OTSVSSYU_COD", optionSearchCondition.GetExternalServiceKindCode()))
                    End If
                End If

                'オプション検索(ただし、外部サービス検索は行わない)
                If Not searchCondition Is Nothing AndAlso Not IsExternalServiceSearch() Then
                    '入力区分
                    If input Then
                        ' Supplies the second set of common parameters for the SELECT after UNION.
                        ' For example, allocation "1", care state "01" and no external code give 3
                        ' + 1 + 1 + 3 = 8 parameters.
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "1"))
                    Else
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "0"))
                    End If

                    '基準日
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))

                End If
            End If
        End Sub

        ''' <summary>
        ''' toStringメソッド
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Overrides Function ToString() As String
            ' Joins the base date, the input flag and the text of both condition objects into a
            ' multi-line description, with separator lines between the sections.
            Dim returnStr As StringBuilder = New StringBuilder()

            returnStr.Append("年月日            ：" + yyyymmdd + vbCrLf)
            returnStr.Append("手入力区分        ：" & input & vbCrLf)
            returnStr.Append("---------- 検索条件 ----------" + vbCrLf)
            returnStr.Append(searchCondition.ToString())
            returnStr.Append("---------- オプション検索条件 ----------" + vbCrLf)
            returnStr.Append(optionSearchCondition.ToString())
            returnStr.Append("----------------------------------------" + vbCrLf)

            '文字列を返す
            Return returnStr.ToString()
        End Function
        ''' <summary>
        ''' 外部サービス検索かを返す
        ''' </summary>
        ''' <returns>外部サービス検索ではtrue</returns>
        ''' <remarks></remarks>
        Private Function IsExternalServiceSearch() As Boolean
            '外部サービスである
            If optionSearchCondition.GetExternalServiceKindCode.Equals("") _
            AndAlso Not searchCondition.GetAllocationType().Equals("2") Then
                ' Returns False only when no external service code is set and the allocation type
                ' is not "2". For example, an empty code with allocation "1" gives False, so
                ' GetSql adds the UNION part, while allocation "2" gives True and leaves it out.
                Return False
            Else
                Return True
            End If
        End Function

    End Class

End Namespace
