' Builds a wider care support search over T1MST01 and T1MST04 and binds its parameters. Many
' filters are switched on or off by the search condition values and, for two reductions, by the
' service month. After the kind code and date ranges, one parenthesized group holds a chain of AND
' filters followed by optional OR alternatives, and the group closes only at the end.
' SetSQLParameter must add a parameter for every ? that CreateGetCareSupportServiceSql emitted, in
' the same order and under the same tests, because OleDb binds by position. Any new branch
' therefore has to be added to both methods together.
Option Explicit On

Imports System.Text


Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionNursingCommand2
        Inherits AbstractSearchConditionCommand

#Region "フィールド"

        ''' <summary>
        ''' サービス種類
        ''' </summary>
        Private serviceKindCode As String = String.Empty

        ''' <summary>
        ''' サービス提供年月
        ''' </summary>
        Private serviceMonth As String = String.Empty

        ''' <summary>
        ''' 検索条件
        ''' </summary>
        Private searchCondition As Master.TO.CareSupportSearchConditionNursing2 = Nothing

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' Stores the arguments unchanged. The condition's getters are later used with Equals and
        ''' Contains, so each must return a non-Nothing string, and serviceMonth is compared as
        ''' yyyyMM text.
        ''' </summary>
        Public Sub New(serviceKindCode As String,
                       serviceMonth As String,
                       searchCondition As Master.TO.CareSupportSearchConditionNursing2)
            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition
        End Sub

#End Region

#Region "SQL生成関連"

        ''' <summary>
        ''' 居宅介護支援費サービスグループ検索に使用するSQL文を返します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        Private Function CreateGetCareSupportServiceSql() As String
            Dim sql = New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("	M01.* ")
            sql.Append("FROM ")
            sql.Append("	T1MST01 M01, ")
            sql.Append("	T1MST04 M04, ")
            sql.Append("	M01 INNER JOIN M04 ON ( ")
            sql.Append("          M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD ")
            sql.Append("	AND   M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD ")
            sql.Append("	AND   M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) ")             'ADD 2013/04/26 修正管理№13-020
            ' The first five placeholders are fixed: the kind code, then each master's valid-from
            ' and valid-to bounds, with every date bound set to the first day of the service
            ' month.
            sql.Append("WHERE  M01.DB_SVSSYU_COD     = ? ")
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            '取扱利用者件数
            If searchCondition.GetAcceptUserCount().Equals(String.Empty) Then

                ' The bracket opened here is closed by the final Append(")"), so everything from
                ' the user count to the last OR clause lies in one group. An empty count tests IS
                ' NULL and adds no placeholder.
                sql.Append("AND ( M04.DB_TORIUSR_CNT  IS NULL ")
            Else
                sql.Append("AND (M04.DB_TORIUSR_CNT  = ? ")
            End If
            ' The six flag filters and six care levels that follow are always present and always
            ' bound, so they take the next twelve positions after the optional count.
            sql.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ") '特別地域加算                                
            sql.Append("AND   M04.DB_TTJGSCALC_KBN  = ? ") '集中減算        

            sql.Append("AND   M04.DB_MNGSTD_KBN     = ? ") '運営基準減算        
            sql.Append("AND   M04.DB_KOUREIGSN_KBN     = ? ") '高齢者虐待防止措置未実施減算   
            sql.Append("AND   M04.DB_GMKZKKMSTGSN_KBN     = ? ") '業務継続計画未策定減算   'ADD 2025/05/22 修正管理№30279
            sql.Append("AND   M04.DB_SMBLDGSN_KBN     = ? ") '命令減算
            sql.Append("AND   M04.DB_HHKEIYKG_KBN   = ? ") '経過的要介護            
            sql.Append("AND   M04.DB_HHSYKG1XX_KBN  = ? ") '要介護１
            sql.Append("AND   M04.DB_HHSYKG2XX_KBN  = ? ") '要介護２
            sql.Append("AND   M04.DB_HHSYKG3XX_KBN  = ? ") '要介護３
            sql.Append("AND   M04.DB_HHSYKG4XX_KBN  = ? ") '要介護４
            sql.Append("AND   M04.DB_HHSYKG5XX_KBN  = ? ") '要介護５
            ' A LittleOfficeType of "0" drops the placeholder and accepts any row whose flag is
            ' not '2', including NULL; otherwise the column must equal the given value. The same
            ' single value drives both small-office columns.
            If searchCondition.GetLittleOfficeType().Equals("0") Then
                sql.Append("AND  ( M04.DB_SJGSARAKSN_KBN <> '2' Or M04.DB_SJGSARAKSN_KBN is Null )")
            Else
                sql.Append("AND   M04.DB_SJGSARAKSN_KBN = ? ")  '小規模事業所加算（地域状況）区分          
            End If
            If searchCondition.GetLittleOfficeType().Equals("0") Then
                sql.Append("AND  ( M04.DB_SJGSSCLKSN_KBN <> '2' Or M04.DB_SJGSSCLKSN_KBN is Null )")
            Else
                sql.Append("AND   M04.DB_SJGSSCLKSN_KBN = ? ") '小規模事業所加算（事業所規模）区分
            End If
            If searchCondition.GetNakayama().Equals("0") Then
                sql.Append("AND   ( M04.DB_MAMGSVSKSN_KBN <> '2' Or M04.DB_MAMGSVSKSN_KBN is Null )")
            Else
                sql.Append("AND   M04.DB_MAMGSVSKSN_KBN = ?  ")  '中山間地域等サービス提供加算
            End If

            ' The reduction filter binds only when the value is not "0" and the month is 202404 or
            ' later; otherwise rows flagged '2' are excluded. Months are compared as text, which
            ' for six-digit yyyyMM strings follows calendar order, e.g. "202403" < "202404".
            If Not searchCondition.GetEldabuNotadmini().Equals("0") And
           serviceMonth >= "202404" Then '高齢者虐待防止措置未実施減算
                sql.Append("AND   M04.DB_KOUREIGSN_KBN = ? ") '高齢者虐待防止措置未実施減算

            Else
                sql.Append("AND  ( M04.DB_KOUREIGSN_KBN <> '2' Or M04.DB_KOUREIGSN_KBN is Null )")
            End If

            ' The same pattern applies from "202504": for example, WorkNotPlan "1" with month
            ' "202503" takes the exclusion branch and adds no parameter.
            If Not searchCondition.GetWorkNotPlan().Equals("0") And
           serviceMonth >= "202504" Then  'ADD 2025/05/22 修正管理№30279
                sql.Append("AND   M04.DB_GMKZKKMSTGSN_KBN = ? ") '業務継続計画未策定減算

            Else
                sql.Append("AND  ( M04.DB_GMKZKKMSTGSN_KBN <> '2' Or M04.DB_GMKZKKMSTGSN_KBN is Null )")
            End If


            ' Inside the group, AND binds tighter than OR, so each OR clause added from here lets
            ' an M04 row match on that clause alone, even when the AND filters above fail. The
            ' kind code and dates outside the group still apply. These special office and calc
            ' period clauses use literals and add no parameter.
            If searchCondition.GetSpecialOfficeSupport().Equals("2") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '2' ")
            End If
            If searchCondition.GetSpecialOfficeSupport().Equals("3") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '3' ")
            End If
            If searchCondition.GetSpecialOfficeSupport().Equals("4") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '4' ") '特定事業所加算   
            End If
            If searchCondition.GetCalcPriod().Equals("15") Then
                sql.Append("OR M04.DB_SNT_SUU = '15' ")
            End If
            ' Contains tests for a substring, so a content value of "13" adds both the '1' and the
            ' '3' clause; none of these bind parameters.
            If searchCondition.GetServiceOfferContent().Contains("1") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '1' ")
            End If
            If searchCondition.GetServiceOfferContent().Contains("2") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '2' ")
            End If
            If searchCondition.GetServiceOfferContent().Contains("3") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '3' ")
            End If
            ' "25" or "26" binds that value; "-1" adds both literals with no parameter; any other
            ' value adds nothing.
            If searchCondition.GetServiceUseCondition().Equals("25") Or searchCondition.GetServiceUseCondition().Equals("26") Then
                sql.Append("OR   M04.DB_SVSRYO_KBN     = ? ")
            ElseIf searchCondition.GetServiceUseCondition().Equals("-1") Then
                sql.Append("OR   M04.DB_SVSRYO_KBN     = '25' " + "OR M04.DB_SVSRYO_KBN     =  '26' ") '回数制
            End If

            ' A medicine type other than "0" adds the only OR clause, besides the usage one, that
            ' has a placeholder; it is bound to the fixed item code "6125".
            If Not searchCondition.GetMedicineType().Equals("0") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = ? ")

            End If
            sql.Append(")")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' SQL文を取得します。
        ''' </summary>
        ''' <returns>SQL文</returns>
        Public Overrides Function GetSql() As String
            Return CreateGetCareSupportServiceSql()
        End Function

        ''' <summary>
        ''' SQL文に設定するパラメータを設定します。
        ''' </summary>
        ''' <param name="command">コマンドオブジェクト</param>
        Protected Overloads Overrides Sub SetSQLParameter(command As System.Data.IDbCommand)
            ' Clearing first keeps a reused command from carrying stale parameters into the
            ' positional binding.
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            ' The count is bound as its integer value plus 3, e.g. "40" binds "43"; CInt throws if
            ' non-empty text is not numeric.
            If Not searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", (CInt(searchCondition.GetAcceptUserCount()) + 3).ToString())) '取扱利用者件数              
            End If
            ' These five are always bound and fill TBTIKKSNX, TTJGSCALC, MNGSTD, KOUREIGSN and
            ' GMKZKKMSTGSN in SQL order. The KOUREIGSN and GMKZKKMSTGSN values are bound here even
            ' when the later conditional branches use them again.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea())) '特別地域加算     
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TTJGSCALC_KBN", searchCondition.GetSpecialOfficeType())) '集中減算
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetManagementStandard())) '運営基準減算    
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_KOUREIGSN_KBN", searchCondition.GetEldabuNotadmini())) '高齢者虐待防止措置未実施減算
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_GMKZKKMSTGSN_KBN", searchCondition.GetWorkNotPlan())) '業務継続計画未策定減算

            ' Parameter names are labels only: by position, this GetSmbuild value fills the
            ' DB_SMBLDGSN_KBN placeholder, the sixth after the optional count.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetSmbuild())) '命令減算


            ' The six care levels are bound in the order of the DB_HH columns.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHKEIYKG_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.Kei))) '経過的要介護
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG1XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoOne))) '要介護１
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG2XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoTwo))) '要介護２
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG3XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoThree))) '要介護３
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG4XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFour))) '要介護４
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG5XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFive))) '要介護５
            ' Each optional parameter below is added under the same test that put its placeholder
            ' in the SQL. Example: count "40", LittleOfficeType "1", Nakayama "0", EldabuNotadmini
            ' "1" in "202404", WorkNotPlan "0", usage "-1" and medicine "0" give 5 + 1 + 12 fixed
            ' + 2 small-office + 1 reduction = 21 parameters.
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SJGSARAKSN_KBN", searchCondition.GetLittleOfficeType())) '小規模事業所加算（地域状況）区分
            End If
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SJGSSCLKSN_KBN", searchCondition.GetLittleOfficeType())) '小規模事業所加算（事業所規模）区分
            End If
            If Not searchCondition.GetNakayama().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MAMGSVSKSN_KBN", searchCondition.GetNakayama())) '中山間地域等サービス提供加算
            End If

            If Not searchCondition.GetEldabuNotadmini().Equals("0") And
           serviceMonth >= "202404" Then '高齢者虐待防止措置未実施減算
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_KOUREIGSN_KBN", searchCondition.GetEldabuNotadmini())) '高齢者虐待防止措置未実施減算   
            End If

            If Not searchCondition.GetWorkNotPlan().Equals("0") And
           serviceMonth >= "202504" Then 'ADD 2025/05/22 修正管理№30279
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_GMKZKKMSTGSN_KBN", searchCondition.GetWorkNotPlan())) '業務継続計画未策定減算        'ADD 2025/05/22 修正管理№30279
            End If

            If searchCondition.GetServiceUseCondition().Equals("25") Or searchCondition.GetServiceUseCondition().Equals("26") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SVSRYO_KBN", searchCondition.GetServiceUseCondition())) 'サービス利用条件
            End If

            If Not searchCondition.GetMedicineType().Equals("0") Then
                ' Binds the fixed item code "6125", not a value taken from the condition.
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SVSKMK_COD", "6125")) 'サービス項目コード

            End If
        End Sub

        ''' <summary>
        ''' このクラスのオブジェクトを文字列で返します。
        ''' </summary>
        ''' <returns>文字列</returns>
        Public Overrides Function ToString() As String
            ' Dumps the condition values one per CRLF-terminated line, and both small-office lines
            ' show the same LittleOfficeType value. WorkNotPlan, Smbuild, ServiceOfferContent and
            ' MedicineType are not printed, so the dump does not show every input that shapes the
            ' query.
            Dim builder As New StringBuilder()
            builder.Append("　　　サービス種類　　：" & serviceKindCode & vbCrLf)
            builder.Append("　　　サービス提供年月：" & serviceMonth & vbCrLf)
            builder.Append("　　　--<検索条件>-----" & vbCrLf)

            builder.Append("　　　　取扱利用者件数：" & searchCondition.GetAcceptUserCount() & vbCrLf)
            builder.Append("　　　　特別地域加算　：" & searchCondition.GetSpecialArea() & vbCrLf)
            builder.Append("　　　　特定事業所加算：" & searchCondition.GetSpecialOfficeSupport() & vbCrLf)
            builder.Append("　　　　集中減算　　　：" & searchCondition.GetSpecialOfficeType() & vbCrLf)
            builder.Append("　　　　運営基準減算　：" & searchCondition.GetManagementStandard() & vbCrLf)
            builder.Append("　　　　初回加算　　　：" & searchCondition.GetCalcPriod() & vbCrLf)
            builder.Append("　　　　経過的要介護　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.Kei) & vbCrLf)
            builder.Append("　　　　要介護１　　　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoOne) & vbCrLf)
            builder.Append("　　　　要介護２　　　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoTwo) & vbCrLf)
            builder.Append("　　　　要介護３　　　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoThree) & vbCrLf)
            builder.Append("　　　　要介護４　　　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFour) & vbCrLf)
            builder.Append("　　　　要介護５　　　：" & searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFive) & vbCrLf)
            builder.Append("　　　　サービス利用条件：" & searchCondition.GetServiceUseCondition() & vbCrLf)
            builder.Append("　　　　小規模事業所加算（地域状況）算定区分：" & searchCondition.GetLittleOfficeType() & vbCrLf)
            builder.Append("　　　　小規模事業所加算（規模状況）算定区分：" & searchCondition.GetLittleOfficeType() & vbCrLf)
            builder.Append("　　　　中山間地域等サービス提供加算算定区分：" & searchCondition.GetNakayama() & vbCrLf)
            builder.Append("　　　　高齢者虐待防止措置未実施減算減算　：" & searchCondition.GetEldabuNotadmini() & vbCrLf)
            builder.Append("　　　-----------------" & vbCrLf)
            Return builder.ToString()
        End Function

#End Region

    End Class

End Namespace
