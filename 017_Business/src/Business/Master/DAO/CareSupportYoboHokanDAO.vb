' Builds the OleDb query text and its positional parameters that select service-item master rows
' (M01 joined to M04) valid in a given service month, for two kinds of search condition. The first
' kind is a nursing condition with many flag filters; the second is a prevention condition
' filtered only by its SNT_SUU value. Each command keeps the service kind, the year-month and the
' condition object given to its constructor. GetSql assembles the SQL from them, and
' SetSQLParameter fills the command with values in the same order as the ? placeholders appear.
' Because OleDb binds by position, each branch that emits a ? in the SQL is mirrored by the same
' test in the parameter method, and ToString renders the inputs as an indented text block.
Imports System.Text
Imports Business.Master.TO
Namespace Business.Master.DAO
    ''' 
    ''' <summary>地域密着事業所の指定申請-拡張指標 検索条件　コマンドクラス </summary>
    ''' 
    Public Class CareSupportSearchConditionNursingCommand3
        Inherits AbstractSearchConditionCommand

        ''' <summary>
        ''' Service kind code, bound to the first placeholder against M01.DB_SVSSYU_COD.
        ''' </summary>
        Private serviceKindCode As String = String.Empty
        ''' <summary>
        ''' Year-month as six characters, e.g. 202404. It is compared as a string with fixed
        ''' year-months such as 202104, which orders correctly only while it keeps the fixed-width
        ''' YYYYMM form, and it gets 01 appended to become the reference date.
        ''' </summary>
        Private serviceMonth As String = String.Empty
        ''' <summary>
        ''' Source of every flag filter. Both the SQL builder and the parameter binder read it, so
        ''' its values must stay the same between GetSql and SetSQLParameter, or the number of ?
        ''' placeholders and bound values will differ.
        ''' </summary>
        Private searchCondition As CareSupportSearchConditionNursing2 = Nothing

        ''' 
        ''' <summary>コンストラクタ</summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="searchCondition">検索条件</param>
        ''' <remarks></remarks>
        ''' 
        Public Sub New(ByVal serviceKindCode As String, ByVal serviceMonth As String, ByVal searchCondition As CareSupportSearchConditionNursing2)

            ' Values are stored as given without checks; a Nothing searchCondition fails only
            ' later, when GetSql calls its getters.
            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition

        End Sub

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL作成</summary>
        ''' <remarks></remarks>
        ''' 
        Private Function CreateGetCareSupportServiceSql() As String

            ' Assembles the SQL in three parts: the fixed key and date filters, an AND chain of
            ' flag filters, and optional OR alternatives. The parenthesis opened by the user-count
            ' clause is closed only at the very end, so the OR terms sit inside it. Since AND
            ' binds tighter than OR, each OR term admits rows on its own, still limited by the
            ' service kind and date clauses outside the parenthesis.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("    M01.* ")
            sql.Append("FROM ")
            sql.Append("    T1MST01 M01, ")
            sql.Append("    T1MST04 M04, ")
            ' Rows are paired on service kind, service item and the master classification column.
            sql.Append("    M01 INNER JOIN M04 ON ( ")
            sql.Append("          M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD ")
            sql.Append("    AND   M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD ")
            sql.Append("    AND   M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) ")

            ' The first five placeholders are fixed: the service kind, then the reference date
            ' twice for M01 and twice for M04.
            sql.Append("WHERE  M01.DB_SVSSYU_COD     = ? ")
            ' A row counts as valid when its start date is on or before the first day of the month
            ' and its end date is on or after it; e.g. month 202404 checks 20240401 against both
            ' columns.
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ")
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ")
            ' An empty user count matches rows with no stored count and emits no placeholder;
            ' otherwise one placeholder is emitted, filled by the mapped count in SetSQLParameter.
            If searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                sql.Append("AND ( M04.DB_TORIUSR_CNT  IS NULL ")
            Else
                sql.Append("AND (M04.DB_TORIUSR_CNT  = ? ")
            End If
            ' The special-area flag is an unconditional placeholder, and its value is bound
            ' unconditionally too.
            sql.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ")

            'ｻｰﾋﾞｽ項目ｾｯﾄNo 追加
            '[202104:0099] 202104改定で判定データが利用区分で判定されるため不要になった
            If serviceMonth < "202104" Then
                ' Emitted only for months before 202104, and SetSQLParameter applies the same
                ' test, so the placeholder and its value appear together. From 202104 the
                ' special-office type is used instead as the OR term for item 4000.
                sql.Append("AND   M04.DB_TTJGSCALC_KBN  = ? ")
            End If
            ' These seven placeholders are present on every call: the management standard, then
            ' the transitional care level and care levels 1 to 5, in the same order they are
            ' bound.
            sql.Append("AND   M04.DB_MNGSTD_KBN     = ? ")
            sql.Append("AND   M04.DB_HHKEIYKG_KBN   = ? ")
            sql.Append("AND   M04.DB_HHSYKG1XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG2XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG3XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG4XX_KBN  = ? ")
            ' After this line, five flag blocks share one pattern. When the flag is not 0, a
            ' placeholder compares the column with the flag; the abuse-prevention and
            ' same-building flags also need a month of 202404 or later, and the
            ' business-continuity flag 202504 or later. Otherwise no placeholder is emitted, and
            ' rows whose column is '2' are dropped while NULL rows stay. For example,
            ' same-building flag 1 with month 202403 takes the exclusion branch and binds nothing.
            sql.Append("AND   M04.DB_HHSYKG5XX_KBN  = ? ")

            'ｻｰﾋﾞｽ項目ｾｯﾄNo 追加 - begin - 2019.01.17
            '小規模事業所加算（地域状況）=検索条件が0（加算なし）
            '以外の時
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                '小規模事業所加算（地域状況）
                sql.Append("AND   M04.DB_SJGSARAKSN_KBN = ? ")
            Else
                '小規模事業所加算(地域状況)として2が設定されているレコードは除く
                sql.Append("AND  ( M04.DB_SJGSARAKSN_KBN <> '2' Or M04.DB_SJGSARAKSN_KBN is Null )")
            End If

            '小規模事業所加算（規模状況）=検索条件が0（加算なし）
            '以外の時
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                '小規模事業所加算（規模状況）
                sql.Append("AND   M04.DB_SJGSSCLKSN_KBN = ? ")
            Else
                '小規模事業所加算(規模状況）のとして2が設定されているレコードは除く
                sql.Append("AND  ( M04.DB_SJGSSCLKSN_KBN <> '2' Or M04.DB_SJGSSCLKSN_KBN is Null )")
            End If

            '2015/11/17 中山間地域等サービス提供加算1　追加
            '中山間地域等サービス提供加算=検索条件が0（加算なし）
            '以外の時
            If Not searchCondition.GetNakayama().Equals("0") Then
                '中山間地域等サービス提供加算
                sql.Append("AND   M04.DB_MAMGSVSKSN_KBN = ?  ")
            Else
                '中山間地域等サービス提供加算として2が設定されているレコードは除く
                sql.Append("AND   ( M04.DB_MAMGSVSKSN_KBN <> '2' Or M04.DB_MAMGSVSKSN_KBN is Null )")
            End If

            '高齢者虐待防止措置未実施減算 begin
            'かつ、提供月が202404以降の場合
            If Not searchCondition.GetEldabuNotadmini().Equals("0") And serviceMonth >= "202404" Then
                '高齢者虐待防止措置未実施減算
                sql.Append("AND   M04.DB_KOUREIGSN_KBN = ? ")
            Else
                '高齢者虐待防止措置未実施減算として2が設定されているレコードは除く
                sql.Append("AND  ( M04.DB_KOUREIGSN_KBN <> '2' Or M04.DB_KOUREIGSN_KBN is Null )")
            End If


            'かつ、提供月が202504以降の場合
            If Not searchCondition.GetWorkNotPlan().Equals("0") And serviceMonth >= "202504" Then
                '業務継続計画未実施減算
                sql.Append("AND   M04.DB_GMKZKKMSTGSN_KBN = ? ")
            Else
                '業務継続計画未実施減算として2が設定されているレコードは除く
                sql.Append("AND  ( M04.DB_GMKZKKMSTGSN_KBN <> '2' Or M04.DB_GMKZKKMSTGSN_KBN is Null )")
            End If

            '高齢者虐待防止措置未実施減算 end

            '同一建物減算対応 begin
            'かつ、提供月が202404以降の場合
            If Not searchCondition.GetSmbuild().Equals("0") And serviceMonth >= "202404" Then
                '同一建物減算
                sql.Append("AND   M04.DB_SMBLDGSN_KBN = ? ")
            Else
                '同一建物減算として2が設定されているレコードは除く
                sql.Append("AND  ( M04.DB_SMBLDGSN_KBN <> '2' Or M04.DB_SMBLDGSN_KBN is Null )")
            End If

            '同一建物減算対応 end

            'ｻｰﾋﾞｽ項目ｾｯﾄNo 追加 - end -

            '特定事業所加算
            If searchCondition.GetSpecialOfficeSupport().Equals("2") Then
                ' From here on each term is an OR alternative with a literal value and no
                ' placeholder. A special-office support value from 2 to 5 adds one term for that
                ' exact value; e.g. 3 adds only the '3' term, since the tests use Equals.
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '2' ")
            End If
            If searchCondition.GetSpecialOfficeSupport().Equals("3") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '3' ")
            End If
            If searchCondition.GetSpecialOfficeSupport().Equals("4") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '4' ")
            End If
            If searchCondition.GetSpecialOfficeSupport().Equals("5") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '5' ")
            End If

            '特定事業所加算(Ⅳ)（新設）
            If searchCondition.GetTtjgskytType().Equals("1") Then
                ' The constant is embedded in the text, so the tier IV flag adds no parameter.
                Const TTJGSKYT_FOUR As String = "2"
                sql.Append("OR M04.DB_TTJGSKSN4_KBN = '" + TTJGSKYT_FOUR + "' ")
            End If

            ''初回加算
            If searchCondition.GetCalcPriod().Equals("15") Then
                ' Only the exact value 15 adds this term.
                sql.Append("OR M04.DB_SNT_SUU = '15' ")
            End If

            '2021年度改定 特定事業所集中減算
            If serviceMonth >= "202104" Then
                ' From 202104 onward, a special-office type of 1 brings in item 4000 as an OR
                ' term, replacing the bound TTJGSCALC_KBN comparison used for earlier months.
                If searchCondition.GetSpecialOfficeType().Equals("1") Then
                    sql.Append("OR   M04.DB_SVSKMK_COD  = '4000' ")
                End If
            End If

            'サービス提供内容
            If searchCondition.GetServiceOfferContent().Contains("1") Then
                ' Contains is used, so the content string acts as a set of digits; e.g. 13 adds
                ' the '1' and '3' terms, and 123 adds all three.
                sql.Append("OR   M04.DB_SVSSPL_CONT = '1' ")
            End If
            If searchCondition.GetServiceOfferContent().Contains("2") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '2' ")
            End If
            If searchCondition.GetServiceOfferContent().Contains("3") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '3' ")
            End If

            'サービス利用条件
            If searchCondition.GetServiceUseCondition().Equals("1") Then
                ''介護認定調査
                sql.Append("OR   M04.DB_SVSKMK_COD     = '6132' ")
            ElseIf searchCondition.GetServiceUseCondition().Length = 5 Then
                ' A five-character value is read as positional flags, one per item code from 6132
                ' to 6146; e.g. 10010 adds 6132 and 6145. Values of any other length, except the
                ' single value 1, add nothing.
                If searchCondition.GetServiceUseCondition().Substring(0, 1).Equals("1") Then
                    ''介護認定調査
                    sql.Append("OR   M04.DB_SVSKMK_COD     = '6132' ")
                End If
                If searchCondition.GetServiceUseCondition().Substring(1, 1).Equals("1") Then
                    ''看護職員配置
                    sql.Append("OR   M04.DB_SVSKMK_COD     = '6143' ")
                End If
                If searchCondition.GetServiceUseCondition().Substring(2, 1).Equals("1") Then
                    ''専門的機能強化
                    sql.Append("OR   M04.DB_SVSKMK_COD     = '6144' ")
                End If
                If searchCondition.GetServiceUseCondition().Substring(3, 1).Equals("1") Then
                    '' H30.4 新設　財政影響緩和
                    sql.Append("OR   M04.DB_SVSKMK_COD     = '6145' ")
                End If
                If searchCondition.GetServiceUseCondition().Substring(4, 1).Equals("1") Then
                    '' H30.4 新設　サービス利用条件
                    sql.Append("OR   M04.DB_SVSKMK_COD     = '6146' ")
                End If
            End If

            'サービス項目NO 追加
            If searchCondition.GetMedicineType().Equals("1") Then
                ''独居等　6125
                sql.Append("OR  M04.DB_SVSKMK_COD = '6125' ")
            End If
            ' Values 1 and 2 are exclusive alternatives, and each adds a single item code.
            If searchCondition.GetMedicineType().Equals("2") Then
                ''状況変化に応じた　6129
                sql.Append("OR  M04.DB_SVSKMK_COD = '6129' ")
            End If

            ''在宅患者緊急時時加算　6133
            If searchCondition.GetZaitaku().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6133' ")
            End If

            ''複合Ⅰ型連携加算　6134
            If searchCondition.GetFukugo().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6134' ")
            End If

            'H27.04.01　ターミナル　追加 - begin -
            If searchCondition.GetTercare().Equals("1") Then
                ' Terminal-care flag 1 adds rows whose TERCAREMNG_KBN is '2', rather than an item
                ' code.
                sql.Append("OR M04.DB_TERCAREMNG_KBN = '2' ")
            End If

            ''通院連携加算算定区分のチェック　6135
            If searchCondition.GetTuuinRen().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6135' ")
            End If

            ''日割り項目の検索追加　2021.2
            If serviceMonth >= "202104" Then
                ' This is an inclusive window from 202104 to 202109 by string comparison; e.g.
                ' 202110 adds no 8300 term.
                If serviceMonth <= "202109" Then
                    ''日割り　8300
                    sql.Append("OR  M04.DB_SVSKMK_COD = '8300' ")
                End If
            End If

            ' Closes the parenthesis opened by the user-count clause, wrapping the AND chain and
            ' all the OR terms.
            sql.Append(")")

            Return sql.ToString()
        End Function

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL取得</summary>
        ''' <returns>SQL</returns>
        ''' <remarks></remarks>
        ''' 
        Public Overrides Function GetSql() As String
            ' Builds a fresh string on every call, so it reflects the current serviceMonth and
            ' searchCondition.
            Return Me.CreateGetCareSupportServiceSql()
        End Function

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL用パラメータの設定</summary>
        ''' <param name="command">対象のコマンド</param>
        ''' <remarks></remarks>
        ''' 
        Protected Overrides Sub SetSQLParameter(ByVal command As IDbCommand)

            'SQL用パラメータのクリア
            command.Parameters.Clear()

            ' Clearing first and then adding in exact placeholder order matters because OleDb
            ' binds ? by position; the names passed are labels only. These five values fill the
            ' fixed key and date placeholders.
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            ' For example, 202404 becomes 20240401.
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth + "01"))

            '取扱利用者件数
            If Not searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                ' Maps the selected option to the stored count code: 1, 2 and 3 become 4, 5 and 6
                ' (e.g. 2 gives 5), while 4, 5 and 6 become 27, 28 and 26.
                If searchCondition.GetAcceptUserCount().Equals("1") OrElse searchCondition.GetAcceptUserCount().Equals("2") OrElse searchCondition.GetAcceptUserCount().Equals("3") Then 'T0803-0008-01
                    command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", (CType(searchCondition.GetAcceptUserCount(), Integer) + 3).ToString())) 'T0803-0008-01
                ElseIf searchCondition.GetAcceptUserCount().Equals("4") Then 'T0803-0008-01
                    command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", "27")) 'T0803-0008-01
                ElseIf searchCondition.GetAcceptUserCount().Equals("5") Then 'T0803-0008-01
                    command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", "28")) 'T0803-0008-01
                ElseIf searchCondition.GetAcceptUserCount().Equals("6") Then 'T0803-0008-01
                    command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", "26")) 'T0803-0008-01
                End If
            End If

            '特別地域加算
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea()))

            '特定事業所集中減算
            '[202104:0099] 202104改定で判定データが利用区分で判定されるため不要になった
            If serviceMonth < "202104" Then
                ' Uses the same pre-202104 test as the SQL builder, keeping this value aligned
                ' with its placeholder.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TTJGSCALC_KBN", searchCondition.GetSpecialOfficeType()))
            End If
            '運営基準減算
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetManagementStandard()))
            ''要介護状態区分
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHKEIYKG_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.KEI_YOUKAIGO))) '要介護状態区分(経過的)
            ' The care levels are bound in the same order as their columns appear in the SQL.
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHSYKG1XX_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_1))) '要介護状態区分(要介護１)
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHSYKG2XX_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_2))) '要介護状態区分(要介護２)
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHSYKG3XX_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_3))) '要介護状態区分(要介護３)
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHSYKG4XX_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_4))) '要介護状態区分(要介護４)
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_HHSYKG5XX_KBN", searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_5))) '要介護状態区分(要介護５)


            '小規模事業所加算（地域状況）算定区分
            '検索条件が０（加算なし）以外の場合パラメータとする
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                ' This block and the next bind the same little-office value, so both little-office
                ' placeholders receive identical values.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_SJGSSCLKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            '小規模事業所加算（規模状況）算定区分
            '検索条件が０（加算なし）以外の場合パラメータとする
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_SJGSARAKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If

            '中山間地域等サービス提供加算算定区分
            '検索条件が０（加算なし）以外の場合パラメータとする
            If Not searchCondition.GetNakayama().Equals("0") Then
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_MAMGSVSKSN_KBN", searchCondition.GetNakayama()))
            End If

            '高齢者虐待防止未実施 begin
            '高齢者虐待防止措置未実施算定区分
            '検索条件が０（加算なし）以外かつ提供月が202404以降の場合パラメータとする
            If Not searchCondition.GetEldabuNotadmini().Equals("0") And serviceMonth >= "202404" Then
                ' The month gate and the flag test mirror the SQL builder; if either differed,
                ' every later value would shift by one placeholder.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_KOUREIGSN_KBN", searchCondition.GetEldabuNotadmini()))
            End If


            '業務継続計画未実施等の算定区分
            '検索条件が０（加算なし）以外かつ提供月が202504以降の場合パラメータとする
            If Not searchCondition.GetWorkNotPlan().Equals("0") And serviceMonth >= "202504" Then
                ' Uses the 202504 gate, one year later than the abuse-prevention and same-building
                ' flags.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_GMKZKKMSTGSN_KBN", searchCondition.GetWorkNotPlan()))
            End If

            '高齢者虐待防止未実施 end



            ''同一建物減算 begin
            ''同一建物減算算定区分
            ''検索条件が０（加算なし）以外かつ提供月が202404以降の場合パラメータとする
            If Not searchCondition.GetSmbuild().Equals("0") And serviceMonth >= "202404" Then
                ' This is the last bound value; the OR terms after the flag chain carry literals,
                ' so nothing follows.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_SMBLDGSN_KBN", searchCondition.GetSmbuild()))
            End If
            ''同一建物減算 end

        End Sub

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL用パラメータの文字列を取得</summary>
        ''' <returns>文字列</returns>
        ''' <remarks></remarks>
        ''' 
        Public Overrides Function ToString() As String
            ' Builds a readable dump of the inputs, one labelled line per value, each ending with
            ' CrLf.
            Dim str As StringBuilder = New StringBuilder()
            str.Append("　　　サービス種類　　：" + Me.serviceKindCode + ControlChars.CrLf)
            str.Append("　　　サービス提供年月：" + Me.serviceMonth + ControlChars.CrLf)
            str.Append("　　　--<検索条件>-----" + ControlChars.CrLf)
            str.Append("　　　　取扱利用者件数：" + Me.searchCondition.GetAcceptUserCount() + ControlChars.CrLf)
            str.Append("　　　　特別地域加算　：" + Me.searchCondition.GetSpecialArea() + ControlChars.CrLf)
            str.Append("　　　　特定事業所加算：" + Me.searchCondition.GetSpecialOfficeSupport() + ControlChars.CrLf)
            str.Append("　　　　集中減算　　　：" + Me.searchCondition.GetSpecialOfficeType() + ControlChars.CrLf)
            str.Append("　　　　運営基準減算　：" + Me.searchCondition.GetManagementStandard() + ControlChars.CrLf)
            str.Append("　　　　初回加算　　　：" + Me.searchCondition.GetCalcPriod() + ControlChars.CrLf)
            str.Append("　　　　経過的要介護　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.KEI_YOUKAIGO) + ControlChars.CrLf)
            str.Append("　　　　要介護１　　　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_1) + ControlChars.CrLf)
            str.Append("　　　　要介護２　　　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_2) + ControlChars.CrLf)
            str.Append("　　　　要介護３　　　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_3) + ControlChars.CrLf)
            str.Append("　　　　要介護４　　　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_4) + ControlChars.CrLf)
            str.Append("　　　　要介護５　　　：" + Me.searchCondition.GetCareStateKindCode(CareSupportSearchConditionNursing2.CareStateKindIndex.YOUKAIGO_5) + ControlChars.CrLf)
            ''サービス項目NO 介護度の下に　追加
            str.Append("　　　　サービス利用条件：" + Me.searchCondition.GetServiceUseCondition() + ControlChars.CrLf)

            ' Both little-office lines show the same GetLittleOfficeType value, since one flag
            ' drives both filters.
            str.Append("　　　　小規模事業所加算（地域状況）算定区分：" + Me.searchCondition.GetLittleOfficeType() + ControlChars.CrLf)
            str.Append("　　　　小規模事業所加算（規模状況）算定区分：" + Me.searchCondition.GetLittleOfficeType() + ControlChars.CrLf)
            '2015/11/17 中山間地域等サービス提供加算1　追加
            str.Append("　　　　中山間地域等サービス提供加算算定区分：" + Me.searchCondition.GetNakayama() + ControlChars.CrLf)
            ''H27.04.01 在宅　複合　追加
            ''在宅患者緊急時加算
            str.Append("　　　　在宅患者緊急時加算算定区分　　　　　：" + Me.searchCondition.GetZaitaku() + ControlChars.CrLf)
            ''複合Ⅰ型連携加算
            str.Append("　　　　複合Ⅰ型連携加算算定区分　　　　　  ：" + Me.searchCondition.GetFukugo() + ControlChars.CrLf)

            '高齢者虐待防止未実施
            str.Append("　　　　高齢者虐待防止措置未実施減算算定区分：" + Me.searchCondition.GetEldabuNotadmini() + ControlChars.CrLf)

            '同一建物減算対応
            str.Append("　　　　同一建物減算算定区分：" + Me.searchCondition.GetSmbuild() + ControlChars.CrLf)

            str.Append("　　　-----------------" + ControlChars.CrLf)
            Return str.ToString()
        End Function

    End Class

    ''' 
    ''' <summary>地域密着事業所の指定申請-介護予防指標 検索条件　コマンドクラス </summary>
    ''' 
    Public Class CareSupportSearchConditionPreventionCommand
        Inherits AbstractSearchConditionCommand

        ''' <summary>
        ''' Serves the same role as in the nursing command: the service kind and year-month feed the
        ''' fixed key and date placeholders.
        ''' </summary>
        Private serviceKindCode As String = String.Empty
        Private serviceMonth As String = String.Empty
        ''' <summary>
        ''' Only its SNT_SUU value is read.
        ''' </summary>
        Private searchCondition As CareSupportSearchConditionPrevention = Nothing

        ''' 
        ''' <summary>コンストラクタ</summary>
        ''' <param name="serviceKindCode">サービス種類</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <param name="searchCondition">検索条件</param>
        ''' <remarks></remarks>
        ''' 
        Public Sub New(ByVal serviceKindCode As String, ByVal serviceMonth As String, ByVal searchCondition As CareSupportSearchConditionPrevention)

            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition

        End Sub

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL作成</summary>
        ''' <remarks></remarks>
        ''' 
        Private Function CreateGetCareSupportServiceSql() As String

            ' Uses the same join and date filters as the nursing command, plus a single SNT_SUU
            ' filter.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("	M01.* ")
            sql.Append("FROM ")
            sql.Append("	T1MST01 M01, ")
            sql.Append("	T1MST04 M04, ")
            sql.Append("	M01 INNER JOIN M04 ON ( ")
            sql.Append("          M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD ")
            sql.Append("	AND   M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD ")
            sql.Append("	AND   M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) ")

            sql.Append("WHERE M01.DB_SVSSYU_COD     = ? ")
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ")
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ")
            ' An empty value excludes rows with SNT_SUU 13 or 15 and emits no placeholder. Any
            ' other value becomes an equality placeholder; e.g. 15 selects only rows with 15.
            If searchCondition.GetCalcPriod().Equals(String.Empty) Then
                sql.Append("AND M04.DB_SNT_SUU      NOT IN ('13','15') ")
            Else
                sql.Append("AND M04.DB_SNT_SUU      = ? ")
            End If

            Return sql.ToString()
        End Function

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL取得</summary>
        ''' <returns>SQL</returns>
        ''' <remarks></remarks>
        ''' 
        Public Overrides Function GetSql() As String
            Return Me.CreateGetCareSupportServiceSql()
        End Function

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL用パラメータの設定</summary>
        ''' <param name="command">対象のコマンド</param>
        ''' <remarks></remarks>
        ''' 
        Protected Overrides Sub SetSQLParameter(ByVal command As IDbCommand)

            'SQL用パラメータのクリア
            command.Parameters.Clear()

            ' The fixed five values are added in placeholder order, since OleDb matches them by
            ' position.
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth + "01"))
            command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth + "01"))

            ''初回加算
            If Not searchCondition.GetCalcPriod().Equals(String.Empty) Then
                ' Bound only when the value is non-empty, mirroring the SQL builder's test so the
                ' count of values equals the count of placeholders.
                command.Parameters.Add(New OleDb.OleDbParameter("M04.DB_SNT_SUU", searchCondition.GetCalcPriod()))
            End If

        End Sub

        ''' 
        ''' <summary>地域密着事業所の指定申請-介護給付費算定項目サービス検索SQL用パラメータの文字列を取得</summary>
        ''' <returns>文字列</returns>
        ''' <remarks></remarks>
        ''' 
        Public Overrides Function ToString() As String
            ' Lists the service kind, the month and the SNT_SUU value in the same layout as the
            ' nursing command.
            Dim str As StringBuilder = New StringBuilder()
            str.Append("　　　サービス種類　　：" + Me.serviceKindCode + ControlChars.CrLf)
            str.Append("　　　サービス提供年月：" + Me.serviceMonth + ControlChars.CrLf)
            str.Append("　　　--<検索条件>-----" + ControlChars.CrLf)

            str.Append("　　　　初回加算　　　：" + Me.searchCondition.GetCalcPriod() + ControlChars.CrLf)

            str.Append("　　　-----------------" + ControlChars.CrLf)
            Return str.ToString()
        End Function

    End Class

End Namespace
