' Builds one parameterized SELECT over the T1MST01 and T1MST04 masters for a given service kind
' and service month, and supplies its eight parameters. A caller creates the command with a kind
' code, a yyyyMM month and a CareSupportSearchCondition. GetSql then returns the text and
' SetSQLParameter fills the command. SetSQLParameter and ToString both read the condition's
' getters, so the condition must not be Nothing.
Option Explicit On

Imports System.Text


Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO

    Public Class CareSupportSearchConditionCommand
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
        Private searchCondition As Master.TO.CareSupportSearchCondition = Nothing

#End Region

#Region "コンストラクタ"

        Public Sub New(serviceKindCode As String,
                       serviceMonth As String,
                       searchCondition As Master.TO.CareSupportSearchCondition)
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
            ' Returns M01 columns only; M04 serves as a filter, matched to M01 on service kind,
            ' service item and DB_MSTTNU_KBN.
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
            sql.Append("WHERE M01.DB_SVSSYU_COD     = ? ")
            ' Both masters must be in force on the first day of the service month, and
            ' SetSQLParameter gives both date bounds of each table the same value.
            sql.Append("AND  (M01.DB_TKYSTA_YMD    <= ? AND M01.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            sql.Append("AND  (M04.DB_TKYSTA_YMD    <= ? AND M04.DB_TKYEND_YMD >= ? ) ") '適用開始年月<=サービス提供年月<=適用終了年月
            ' The last three filters compare M04 flags with the special area, management standard
            ' and kind-count values of the search condition, in that order.
            sql.Append("AND   M04.DB_TBTIKKSNX_KBN  = ? ") '特別地域加算   
            sql.Append("AND   M04.DB_MNGSTD_KBN     = ? ") '運営基準減算    
            sql.Append("AND   M04.DB_KINDCALC_KBN   = ? ") '種類数加算     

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
            ' Clearing first lets the same command be reused without leftover parameters shifting
            ' the positional binding.
            command.Parameters.Clear()
            ' OleDb binds ? placeholders by position, so these names are labels only and the Add
            ' order must follow the placeholder order in CreateGetCareSupportServiceSql.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_SVSSYU_COD", serviceKindCode))
            ' Appending day 01 turns the month into a date string, e.g. "202404" becomes
            ' "20240401"; it is bound four times, once for each date bound.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M01.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_YMD", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TKYSTA_END", serviceMonth & "01")) 'サービス年月
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_TBTIKKSNX_KBN", searchCondition.GetSpecialArea())) '特別地域加算   
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_MNGSTD_KBN", searchCondition.GetManagementStandard())) '運営基準減算    
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("M04.DB_KINDCALC_KBN", searchCondition.GetKindNumCalcType())) '種類数加算     
        End Sub

        ''' <summary>
        ''' このクラスのオブジェクトを文字列で返します。
        ''' </summary>
        ''' <returns>文字列</returns>
        Public Overrides Function ToString() As String
            ' Produces a multi-line dump of the inputs, one label and value per CRLF-terminated
            ' line, with the condition values indented under a separator.
            Dim builder As New StringBuilder()
            builder.Append("　　　サービス種類　　：" & serviceKindCode & vbCrLf)
            builder.Append("　　　サービス提供年月：" & serviceMonth & vbCrLf)
            builder.Append("　　　--<検索条件>-----" & vbCrLf)

            builder.Append("　　　　特別地域加算　：" & searchCondition.GetSpecialArea() & vbCrLf)
            builder.Append("　　　　運営基準減算　：" & searchCondition.GetManagementStandard() & vbCrLf)
            builder.Append("　　　　種類数加算　　：" & searchCondition.GetKindNumCalcType() & vbCrLf)

            builder.Append("　　　-----------------" & vbCrLf)
            Return builder.ToString()
        End Function
#End Region

    End Class

End Namespace
