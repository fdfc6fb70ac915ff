' Builds the care support search over the T1MST01 and T1MST04 masters, with extra M04 filters for
' user count, office additions, first-time addition and care levels, and binds the matching
' parameters. Two filters change shape with the input: an empty accepted user count or an empty
' calc period replaces the placeholder with a fixed test, and SetSQLParameter then skips that
' parameter. OleDb binds by position, so CreateGetCareSupportServiceSql and SetSQLParameter must
' make the same choices in the same order. The query has 15, 16 or 17 placeholders.
Option Explicit On

Imports System.Text


Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionNursingCommand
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
        Private searchCondition As Master.TO.CareSupportSearchConditionNursing = Nothing

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' Stores the arguments as given, without checks. The condition's getters must later return
        ''' non-Nothing strings, since Equals is called on them.
        ''' </summary>
        Public Sub New(serviceKindCode As String,
                       serviceMonth As String,
                       searchCondition As Master.TO.CareSupportSearchConditionNursing)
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
            ' The kind code and the two date ranges take the first five parameters, and each date
            ' bound receives the first day of the service month.
            sql.Append("WHERE M01.DB_SVSSYU_COD     = ? ")
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            '取扱利用者件数
            If searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                sql.Append("AND M04.DB_TORIUSR_CNT  IS NULL ")
            Else
                sql.Append("AND M04.DB_TORIUSR_CNT  = ? ")
            End If
            ' These four flags are always filtered and always bound, between the optional count
            ' and the optional calc period.
            sql.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ") '特別地域加算
            sql.Append("AND   M04.DB_TTJGSKYT_KBN   = ? ") '特定事業所加算
            sql.Append("AND   M04.DB_TTJGSCALC_KBN  = ? ") '集中減算
            sql.Append("AND   M04.DB_MNGSTD_KBN     = ? ") '運営基準減算 
            '初回加算
            If searchCondition.GetCalcPriod().Equals(String.Empty) Then
                sql.Append("AND M04.DB_SNT_SUU      NOT IN ('13','15') ")
            Else
                sql.Append("AND M04.DB_SNT_SUU      = ? ")
            End If
            ' The six care-level columns are always the last six placeholders, filled in this
            ' order by the GetCareStateKindCode calls at the end of SetSQLParameter.
            sql.Append("AND   M04.DB_HHKEIYKG_KBN   = ? ") '経過的要介護
            sql.Append("AND   M04.DB_HHSYKG1XX_KBN  = ? ") '要介護１
            sql.Append("AND   M04.DB_HHSYKG2XX_KBN  = ? ") '要介護２
            sql.Append("AND   M04.DB_HHSYKG3XX_KBN  = ? ") '要介護３
            sql.Append("AND   M04.DB_HHSYKG4XX_KBN  = ? ") '要介護４
            sql.Append("AND   M04.DB_HHSYKG5XX_KBN  = ? ") '要介護５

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
            ' Parameter names are labels only, and binding follows the Add order. With both
            ' optional values set, the order is kind, four dates, count, four flags, calc period
            ' and six care levels, 17 parameters in all; with both empty there are 15.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            ' Mirrors the IS NULL branch in the SQL: the count is bound only when it is not empty,
            ' so the parameter count matches the placeholder count.
            If Not searchCondition.GetAcceptUserCount().Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TORIUSR_CNT", searchCondition.GetAcceptUserCount())) '取扱利用者件数      
            End If
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea())) '特別地域加算
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TTJGSKYT_KBN", searchCondition.GetSpecialOfficeSupport())) '特定事業所加算  
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TTJGSCALC_KBN", searchCondition.GetSpecialOfficeType())) '集中減算
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetManagementStandard())) '運営基準減算 
            '初回加算
            If Not searchCondition.GetCalcPriod().Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SNT_SUU", searchCondition.GetCalcPriod())) '初回加算
            End If
            ' Each call asks the condition for the code of one care level, chosen by the enum
            ' argument; the order matches the six DB_HH columns in the SQL.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHKEIYKG_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.Kei))) '経過的要介護
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG1XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoOne))) '要介護１
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG2XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoTwo))) '要介護２
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG3XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoThree))) '要介護３
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG4XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFour))) '要介護４
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_HHSYKG5XX_KBN", searchCondition.GetCareStateKindCode(CareStateKindCode.KaigoFive))) '要介護５
        End Sub

        ''' <summary>
        ''' このクラスのオブジェクトを文字列で返します。
        ''' </summary>
        ''' <returns>文字列</returns>
        Public Overrides Function ToString() As String
            ' Dumps every condition value the query uses, one per CRLF-terminated line; an empty
            ' count or calc period shows as a blank value.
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

            builder.Append("　　　-----------------" & vbCrLf)
            Return builder.ToString()
        End Function

#End Region

    End Class

End Namespace
