' Builds and binds an OLE DB query for T1MST01 rows joined to T1MST04, for one service kind and
' month, where two flags of a CareSupportSearchConditionPrevention2 object widen the result. The
' flags become literal OR terms instead of markers, so SetSQLParameter always binds the same five
' values and needs no branches. GetSql and SetSQLParameter must still agree on the count and order
' of markers, because OLE DB binds by position. ToString lists the inputs.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionPreventionCommand2
        Inherits AbstractSearchConditionCommand

        Private serviceKindCode As String = String.Empty
        Private serviceMonth As String = String.Empty
        ''' <summary>
        ''' Set only by the constructor and must not be Nothing before GetSql or ToString, since
        ''' both call its getters.
        ''' </summary>
        Private searchCondition As CareSupportSearchConditionPrevention2 = Nothing


        Public Sub New(ByVal serviceKindCode As String, ByVal serviceMonth As String, ByVal searchCondition As CareSupportSearchConditionPrevention2)
            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition
        End Sub

        ''' <summary>
        ''' The text always holds exactly five markers, whatever the flags are.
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
            sql.Append("WHERE M01.DB_SVSSYU_COD     = ? ")
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ")
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ")  'サービス利用開始年月被包含条件に修正

            ' Opens a group that the final Append closes. AND binds tighter than OR, so a row
            ' passes the group if it meets both exclusions or any OR term added below.
            sql.Append("AND (M04.DB_SNT_SUU      NOT IN ('13','15') ") '初回加算なし
            sql.Append("AND M04.DB_SVSSPL_CONT      <> '3' ") '栄養改善なし

            ' Any non-empty value turns this term on; the value itself is never bound or compared.
            If Not searchCondition.GetCalcPriod().Equals(String.Empty) Then
                sql.Append("OR M04.DB_SNT_SUU      = '15' ") '初回加算あり
            End If

            ' The same non-empty test applies to the service content, so any non-empty text adds
            ' the term.
            If Not searchCondition.GetServiceOfferContent().Equals(String.Empty) Then
                sql.Append("OR M04.DB_SVSSPL_CONT      = '3' ") '栄養改善あり
            End If

            sql.Append(")")


            Return sql.ToString
        End Function

        Public Overrides Function GetSql() As String
            Return CreateGetCareSupportServiceSql()
        End Function

        ''' <summary>
        ''' Binds five values in marker order, with the four dates being serviceMonth plus "01". A
        ''' marker added to GetSql needs its value added here in the same position.
        ''' </summary>
        Protected Overrides Sub SetSQLParameter(ByVal command As System.Data.IDbCommand)
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01"))
        End Sub

        ''' <summary>
        ''' Also prints the service content, the second flag that GetSql reads.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As New Text.StringBuilder
            str.Append("　　　サービス種類　　：" & serviceKindCode & vbNewLine)
            str.Append("　　　サービス提供年月：" & serviceMonth & vbNewLine)
            str.Append("　　　--<検索条件>-----" & vbNewLine)
            str.Append("　　　　初回加算　　　：" & searchCondition.GetCalcPriod() & vbNewLine)
            str.Append("        サービス提供内容:" & searchCondition.GetServiceOfferContent() & vbNewLine)
            str.Append("　　　-----------------" & vbNewLine)
            Return str.ToString
        End Function


    End Class
End Namespace
