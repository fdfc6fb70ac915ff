' Builds and binds an OLE DB query for T1MST01 rows joined to T1MST04, for one service kind and
' month, with one optional condition taken from a CareSupportSearchConditionPrevention object.
' GetSql returns the text, and SetSQLParameter fills its "?" markers in position order. Both test
' whether GetCalcPriod is empty, so the optional marker and its value appear together or not at
' all. ToString prints the inputs.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionPreventionCommand
        Inherits AbstractSearchConditionCommand

        Private serviceKindCode As String = String.Empty
        Private serviceMonth As String = String.Empty
        ''' <summary>
        ''' Set only by the constructor. searchCondition must not be Nothing before GetSql,
        ''' SetSQLParameter or ToString runs, since each calls GetCalcPriod.
        ''' </summary>
        Private searchCondition As CareSupportSearchConditionPrevention = Nothing


        Public Sub New(ByVal serviceKindCode As String, ByVal serviceMonth As String, ByVal searchCondition As CareSupportSearchConditionPrevention)
            Me.serviceKindCode = serviceKindCode
            Me.serviceMonth = serviceMonth
            Me.searchCondition = searchCondition
        End Sub

        ''' <summary>
        ''' Always emits five markers, for the kind and the four date bounds. A sixth is added only
        ''' when a value is given.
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
            ' An empty value excludes rows whose DB_SNT_SUU is '13' or '15' and needs no marker. A
            ' non-empty value instead requires an exact match to the bound value.
            If searchCondition.GetCalcPriod().Equals(String.Empty) Then
                sql.Append("AND M04.DB_SNT_SUU      NOT IN ('13','15') ")
            Else
                sql.Append("AND M04.DB_SNT_SUU      = ? ")
            End If

            Return sql.ToString
        End Function

        Public Overrides Function GetSql() As String
            Return CreateGetCareSupportServiceSql()
        End Function

        ''' <summary>
        ''' Clears and re-adds values by position, and OLE DB ignores the names for "?" markers. The
        ''' four date values are serviceMonth with "01" appended. The last value is added only under
        ''' the same non-empty test that GetSql uses.
        ''' </summary>
        Protected Overrides Sub SetSQLParameter(ByVal command As System.Data.IDbCommand)
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01"))

            If Not searchCondition.GetCalcPriod().Equals(String.Empty) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_SNT_SUU", searchCondition.GetCalcPriod()))
            End If
        End Sub

        ''' <summary>
        ''' Shows the kind, the month and the one condition value for display or logging, without
        ''' touching the query.
        ''' </summary>
        Public Overrides Function ToString() As String
            Dim str As New Text.StringBuilder
            str.Append("　　　サービス種類　　：" & serviceKindCode & vbNewLine)
            str.Append("　　　サービス提供年月：" & serviceMonth & vbNewLine)
            str.Append("　　　--<検索条件>-----" & vbNewLine)
            str.Append("　　　　初回加算　　　：" & searchCondition.GetCalcPriod() & vbNewLine)
            str.Append("　　　-----------------" & vbNewLine)
            Return str.ToString
        End Function


    End Class
End Namespace
