' Builds and binds an OLE DB query that reads T1MST01 rows joined to T1MST04 for one service kind
' and month, filtered by the options of a CareSupportSearchConditionNursing2 object. The
' constructor stores the kind code, month and condition. GetSql assembles the text, and
' SetSQLParameter binds values for its "?" markers; both read the same getters, so the same
' branches fire in each. OLE DB binds by position, so the presence and order of every value must
' match the markers in the text. Some options add bound equality tests, others add literal OR
' terms that need no value, and ToString gives a readable dump of the inputs.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionNursingCommand3
        Inherits AbstractSearchConditionCommand

        ''' <summary>
        ''' These fields are set only by the constructor and read by GetSql, SetSQLParameter and
        ''' ToString. searchCondition must not be Nothing by then, because each of those calls its
        ''' getters.
        ''' </summary>
        Private serviceKindCode As String = String.Empty
        Private serviceMonth As String = String.Empty
        Private searchCondition As CareSupportSearchConditionNursing2 = Nothing

        Public Sub New(ByVal serviceKindCode As String, ByVal serviceMonth As String, ByVal searchCondition As CareSupportSearchConditionNursing2)
            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition
        End Sub

        ''' <summary>
        ''' Builds the text in a fixed order: five markers for kind and dates, an optional
        ''' user-count marker, nine fixed markers, up to three more optional markers, then literal
        ''' OR terms. The group opened at the user-count test is closed only at the very end, so
        ''' every OR term sits inside it.
        ''' </summary>
        Private Function CreateGetCareSupportServiceSql() As String
            Dim sql As New Text.StringBuilder
            sql.Append("SELECT ")
            sql.Append("	M01.* ")
            sql.Append("FROM ")
            sql.Append("	T1MST01 M01, ")
            sql.Append("	T1MST04 M04, ")
            sql.Append("	M01 INNER JOIN M04 ON ( ")
            sql.Append("          M01.DB_SVSSYU_COD = M04.DB_SVSSYU_COD ")
            sql.Append("	AND   M01.DB_SVSKMK_COD = M04.DB_SVSKMK_COD ")
            sql.Append("	AND   M01.DB_MSTTNU_KBN = M04.DB_MSTTNU_KBN ) ")
            sql.Append("WHERE  M01.DB_SVSSYU_COD     = ? ")
            ' The same first-of-month value goes to both sides, so a row matches only when its
            ' start-to-end range covers that day.
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ")
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ")
            ' An empty count switches to IS NULL and binds nothing, while any other value gets a
            ' marker filled by SetSQLParameter. Either branch opens the parenthesis that the final
            ' Append closes.
            If searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                sql.Append("AND ( M04.DB_TORIUSR_CNT  IS NULL ")
            Else
                sql.Append("AND (M04.DB_TORIUSR_CNT  = ? ")
            End If
            sql.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ")
            sql.Append("AND   M04.DB_TTJGSCALC_KBN  = ? ")
            sql.Append("AND   M04.DB_MNGSTD_KBN     = ? ")
            sql.Append("AND   M04.DB_HHKEIYKG_KBN   = ? ")
            sql.Append("AND   M04.DB_HHSYKG1XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG2XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG3XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG4XX_KBN  = ? ")
            sql.Append("AND   M04.DB_HHSYKG5XX_KBN  = ? ")
            ' A value of "0" keeps rows whose column is not '2' or is null and binds nothing. Any
            ' other value demands equality with the bound value. The same value drives both this
            ' column and the next.
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                sql.Append("AND   M04.DB_SJGSARAKSN_KBN = ? ")
            Else
                sql.Append("AND  ( M04.DB_SJGSARAKSN_KBN <> '2' Or M04.DB_SJGSARAKSN_KBN is Null )")
            End If
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                sql.Append("AND   M04.DB_SJGSSCLKSN_KBN = ? ")
            Else
                sql.Append("AND  ( M04.DB_SJGSSCLKSN_KBN <> '2' Or M04.DB_SJGSSCLKSN_KBN is Null )")
            End If
            ' Follows the same "0" rule as the small-office tests, but uses its own getter.
            If Not searchCondition.GetNakayama().Equals("0") Then
                sql.Append("AND   M04.DB_MAMGSVSKSN_KBN = ?  ")
            Else
                sql.Append("AND   ( M04.DB_MAMGSVSKSN_KBN <> '2' Or M04.DB_MAMGSVSKSN_KBN is Null )")
            End If

            ' From here on each flag adds a literal OR term with no marker, so SetSQLParameter has
            ' no matching step. AND binds tighter than OR in SQL, so inside the group a row passes
            ' if it meets all the AND tests or any one OR term. The kind and date tests before the
            ' group still apply.
            If searchCondition.GetSpecialOfficeSupport().Equals("2") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '2' ")
            End If

            If searchCondition.GetSpecialOfficeSupport().Equals("3") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '3' ")
            End If

            If searchCondition.GetSpecialOfficeSupport().Equals("4") Then
                sql.Append("OR M04.DB_TTJGSKYT_KBN = '4' ")
            End If

            If searchCondition.GetCalcPriod().Equals("15") Then
                sql.Append("OR M04.DB_SNT_SUU = '15' ")
            End If

            ' Contains checks for a character, so a value such as "13" adds both the '1' and the
            ' '3' terms.
            If searchCondition.GetServiceOfferContent().Contains("1") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '1' ")
            End If

            If searchCondition.GetServiceOfferContent().Contains("2") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '2' ")
            End If

            If searchCondition.GetServiceOfferContent().Contains("3") Then
                sql.Append("OR   M04.DB_SVSSPL_CONT = '3' ")
            End If

            If searchCondition.GetServiceUseCondition().Equals("1") Then
                sql.Append("OR   M04.DB_SVSKMK_COD     = '6132' ")
            End If

            If searchCondition.GetMedicineType().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6125' ")
            End If
            If searchCondition.GetMedicineType().Equals("2") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6129' ")
            End If

            If searchCondition.GetZaitaku().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6133' ")
            End If

            If searchCondition.GetFukugo().Equals("1") Then
                sql.Append("OR  M04.DB_SVSKMK_COD = '6134' ")
            End If


            ' Closes the group opened by the user-count test.
            sql.Append(")")

            Return sql.ToString
        End Function

        Public Overrides Function GetSql() As String
            Return CreateGetCareSupportServiceSql()
        End Function

        ''' <summary>
        ''' Clears first so the command can be reused, then adds values in marker order. OLE DB
        ''' matches "?" by position, so the names given here do not affect binding. Each If must
        ''' test the same getter and value as GetSql, or the count and order of values will drift
        ''' from the markers.
        ''' </summary>
        Protected Overrides Sub SetSQLParameter(ByVal command As System.Data.IDbCommand)
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            ' For a year-month in yyyyMM form, appending "01" gives the first day in yyyyMMdd
            ' form. That value is bound to all four date markers.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01"))

            If Not searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                ' The bound value is the count plus three, so "5" binds "8". CInt throws if the
                ' text is not a whole number.
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", (CInt(searchCondition.GetAcceptUserCount()) + 3).ToString))
            End If
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TTJGSCALC_KBN", searchCondition.GetSpecialOfficeType()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetManagementStandard()))
            ' Indexes 0 to 5 feed the six care-state columns in the same order as their markers.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHKEIYKG_KBN", searchCondition.GetCareStateKindCode(0S)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG1XX_KBN", searchCondition.GetCareStateKindCode(1S)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG2XX_KBN", searchCondition.GetCareStateKindCode(2S)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG3XX_KBN", searchCondition.GetCareStateKindCode(3S)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG4XX_KBN", searchCondition.GetCareStateKindCode(4S)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG5XX_KBN", searchCondition.GetCareStateKindCode(5S)))
            ' The small-office value is bound twice, once per marker, because GetSql adds two
            ' markers from the same test.
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SJGSARAKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If
            If Not searchCondition.GetLittleOfficeType().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SJGSSCLKSN_KBN", searchCondition.GetLittleOfficeType()))
            End If
            If Not searchCondition.GetNakayama().Equals("0") Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MAMGSVSKSN_KBN", searchCondition.GetNakayama()))
            End If

        End Sub

        ''' <summary>
        ''' Lists the kind, the month and each condition value, one per line; it only reads fields
        ''' and does not change the query. The two small-office lines both show the same getter,
        ''' which matches the two columns bound from it.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As New Text.StringBuilder
            str.Append("　　　サービス種類　　：" & serviceKindCode & vbNewLine)
            str.Append("　　　サービス提供年月：" & serviceMonth & vbNewLine)
            str.Append("　　　--<検索条件>-----" & vbNewLine)
            str.Append("　　　　取扱利用者件数：" & searchCondition.GetAcceptUserCount() & vbNewLine)
            str.Append("　　　　特別地域加算　：" & searchCondition.GetSpecialArea() & vbNewLine)
            str.Append("　　　　特定事業所加算：" & searchCondition.GetSpecialOfficeSupport() & vbNewLine)
            str.Append("　　　　集中減算　　　：" & searchCondition.GetSpecialOfficeType() & vbNewLine)
            str.Append("　　　　運営基準減算　：" & searchCondition.GetManagementStandard() & vbNewLine)
            str.Append("　　　　初回加算　　　：" & searchCondition.GetCalcPriod() & vbNewLine)
            str.Append("　　　　経過的要介護　：" & searchCondition.GetCareStateKindCode(0S) & vbNewLine)
            str.Append("　　　　要介護１　　　：" & searchCondition.GetCareStateKindCode(1S) & vbNewLine)
            str.Append("　　　　要介護２　　　：" & searchCondition.GetCareStateKindCode(2S) & vbNewLine)
            str.Append("　　　　要介護３　　　：" & searchCondition.GetCareStateKindCode(3S) & vbNewLine)
            str.Append("　　　　要介護４　　　：" & searchCondition.GetCareStateKindCode(4S) & vbNewLine)
            str.Append("　　　　要介護５　　　：" & searchCondition.GetCareStateKindCode(5S) & vbNewLine)
            str.Append("　　　　サービス利用条件：" & searchCondition.GetServiceUseCondition() & vbNewLine)
            str.Append("　　　　小規模事業所加算（地域状況）算定区分：" & searchCondition.GetLittleOfficeType() & vbNewLine)
            str.Append("　　　　小規模事業所加算（規模状況）算定区分：" & searchCondition.GetLittleOfficeType() & vbNewLine)
            str.Append("　　　　中山間地域等サービス提供加算算定区分：" & searchCondition.GetNakayama() & vbNewLine)
            str.Append("　　　　在宅患者緊急時加算算定区分　　　　　：" & searchCondition.GetZaitaku() & vbNewLine)
            str.Append("　　　　複合Ⅰ型連携加算算定区分　　　　　  ：" & searchCondition.GetFukugo() & vbNewLine)
            str.Append("　　　-----------------" & vbNewLine)
            Return str.ToString
        End Function


    End Class
End Namespace
