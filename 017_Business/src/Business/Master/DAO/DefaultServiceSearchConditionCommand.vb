' Builds and binds an OleDb query over the T1MST01 service master for one service kind,
' manual-entry flag and date. With IsOnlyKagensan set, it returns only rows with DB_GSISKB_KBN '3'
' or one of the listed DB_SNT_SUU codes and no external kind. Otherwise a filtered SELECT is
' UNION-ed with that same fixed SELECT, so those rows are always included. GetSql decides which
' "?" markers appear, and SetSQLParameter must add values in exactly that order because OleDb
' binds by position. Both methods repeat the same tests on the same getters.
Option Explicit On

Imports System.Data.OleDb
Imports System.Text
Imports Business.Master.TO

Namespace Business.Master.DAO
''' <summary>
''' デフォルトサービスマスター情報取得用SQLコマンドクラスです。
''' </summary>
''' <remarks></remarks>
Public Class DefaultServiceSearchConditionCommand
    Inherits AbstractSearchConditionCommand

    ''' <summary>
    ''' Date in yyyyMMdd form that must fall within DB_TKYSTA_YMD..DB_TKYEND_YMD; it is bound twice
    ''' per SELECT.
    ''' </summary>
    Private yyyymmdd As String = String.Empty
    Private serviceKind As Business.Master.TO.ServiceKind = Nothing
    ''' <summary>
    ''' May be Nothing, in which case its three filters are skipped in both methods.
    ''' </summary>
    Private searchCondition As ServiceMasterSearchCondition = Nothing
    ''' <summary>
    ''' Must not be Nothing, because IsOnlyKagensan is read from it in both methods before any null
    ''' check.
    ''' </summary>
    Private optionSearchCondition As ServiceMasterOptionSearchCondition = Nothing
    ''' <summary>
    ''' True binds DB_MSTTNU_KBN '1' and False binds '0', in each SELECT.
    ''' </summary>
    Private input As Boolean = False

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="yyyymmdd">年月日</param>
    ''' <param name="serviceKind">サービス種類</param>
    ''' <param name="searchCondition">検索条件</param>
    ''' <param name="optionSearchCondition">オプション検索条件</param>
    ''' <param name="input">入力区分</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal yyyymmdd As String, _
                   ByVal serviceKind As ServiceKind, _
                   ByVal searchCondition As ServiceMasterSearchCondition, _
                   ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, _
                   ByVal input As Boolean)
        Me.yyyymmdd = yyyymmdd
        Me.serviceKind = serviceKind
        Me.searchCondition = searchCondition
        Me.optionSearchCondition = optionSearchCondition
        Me.input = input
    End Sub

    Public Overrides Function GetSql() As String
        Dim sql As New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        ' Four leading markers: the kind code, the manual-entry flag, then the date twice.
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_MSTTNU_KBN = ? ")
        sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")


        ' This branch emits exactly four markers, and SetSQLParameter binds nothing beyond its
        ' leading four when the flag is set.
        If optionSearchCondition.IsOnlyKagensan Then
            sql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
            sql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
            sql.Append("ORDER BY DB_SVSKMK_COD")
        Else
            If Not searchCondition Is Nothing Then
                ' An empty string from a getter means no filter. Otherwise a row must match the
                ' value or have Null in that column, so rows without a value are never excluded by
                ' it.
                If Not searchCondition.GetOfficeType().Equals("") Then
                    sql.Append("    AND (DB_JGSSST_KBN = ? OR DB_JGSSST_KBN IS NULL) ")
                End If
                If Not searchCondition.GetAllocationType().Equals("") Then
                    sql.Append("    AND (DB_JGSJINHIT_KBN = ? OR DB_JGSJINHIT_KBN IS NULL) ")
                End If
                If Not searchCondition.GetNightWorkBase().Equals("") Then
                    sql.Append("    AND (DB_YKNKNMKJN_KBN = ? OR DB_YKNKNMKJN_KBN IS NULL) ")
                End If
            End If
            If Not optionSearchCondition Is Nothing Then

                ' Branches on the service kind's search condition code; any code other than "1" or
                ' "2" adds no filter here.
                Select Case serviceKind.GetSearchConditionCode()
                    Case "1"
                        ' PH3で編集した値が選択されていれば
                        If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                            ' Lack standard "20" matches that value or higher as text, such as
                            ' '20' or '30'; any other code must match exactly.
                            If optionSearchCondition.GetLackStandardCode().Equals("20") Then
                                sql.Append("    AND DB_TEIJIN_KBN >= ? ")
                            Else
                                sql.Append("    AND DB_TEIJIN_KBN = ? ")
                            End If
                        End If
                    Case "2"
                        If Not optionSearchCondition.GetRequiredTimeCode().Equals("") Then
                            ' The same required-time code fills both markers, so a row matches
                            ' when the code lies within its DB_SYOYOU_STA..DB_SYOYOU_END range,
                            ' compared as parameters of the bound type.
                            sql.Append("    AND (DB_SYOYOU_STA <= ? ")
                            sql.Append("    AND DB_SYOYOU_END >= ?) ")
                        End If
                End Select

                If Not optionSearchCondition.GetOldMeasure().Equals("") Then
                    sql.Append("    AND (DB_HHSOLDSOT_KBN = ? OR DB_HHSOLDSOT_KBN IS NULL) ")
                End If

                ' Each listed care state code picks one column, which SetSQLParameter binds to
                ' "1". An unlisted code adds no filter and no value.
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

                If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                    sql.Append("   AND DB_OTSVSSYU_COD = ? ")
                End If
            End If

            ' The second SELECT repeats the leading four markers with the fixed conditions of the
            ' IsOnlyKagensan branch. UNION drops duplicate rows, and ORDER BY sorts the combined
            ' result by item code.
            sql.Append("UNION ")
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = ? ")
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            sql.Append("    AND (DB_GSISKB_KBN = '3' OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22')) ")
            sql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
            sql.Append("ORDER BY DB_SVSKMK_COD")
        End If

        Return sql.ToString
    End Function

    Protected Overrides Sub SetSQLParameter(ByVal command As System.Data.IDbCommand)

        ' Values are added in marker order: the four leading ones, then the optional ones, then
        ' four more for the UNION's second SELECT.
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKind.GetServiceKindCode()))
        If input Then
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
        End If
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))
        ' When IsOnlyKagensan is set, only the four leading values are bound, matching the single
        ' SELECT.
        If optionSearchCondition.IsOnlyKagensan = False Then
            If Not searchCondition Is Nothing Then
                If Not searchCondition.GetOfficeType().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", searchCondition.GetOfficeType()))
                End If
                If Not searchCondition.GetAllocationType().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", searchCondition.GetAllocationType()))
                End If
                If Not searchCondition.GetNightWorkBase().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", searchCondition.GetNightWorkBase()))
                End If
            End If
            If Not optionSearchCondition Is Nothing Then
                '2010/06
                Select Case serviceKind.GetSearchConditionCode()
                    Case "1"
                        ' PH3で編集した値が選択されていれば
                        If Not optionSearchCondition.GetLackStandardCode().Equals("") Then
                            ' The query uses >= for "20" and = otherwise, but the bound value is
                            ' the code itself in both cases.
                            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", optionSearchCondition.GetLackStandardCode()))
                        End If
                    Case "2"
                        If Not optionSearchCondition.GetRequiredTimeCode().Equals("") Then
                            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", optionSearchCondition.GetRequiredTimeCode()))
                            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", optionSearchCondition.GetRequiredTimeCode()))
                        End If
                End Select
                If Not optionSearchCondition.GetOldMeasure().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", optionSearchCondition.GetOldMeasure()))
                End If

                Select Case optionSearchCondition.GetCareStateCode()
                    Case "01"
                        ' The care state code only chooses the column; the bound value is always
                        ' "1".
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

                If Not optionSearchCondition.GetExternalServiceKindCode().Equals("") Then
                    command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", optionSearchCondition.GetExternalServiceKindCode()))
                End If
            End If

            ' The second SELECT's four values must come after every optional value of the first
            ' SELECT, because its markers follow them in the text.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKind.GetServiceKindCode()))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_FROM", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD_TO", yyyymmdd))
        End If
    End Sub

    ''' <summary>
    ''' Both condition objects are required here, since ToString is called on each without a null
    ''' check.
    ''' </summary>
    Public Overrides Function ToString() As String
        Dim buf As New StringBuilder()

        buf.Append("年月日            ：" & yyyymmdd & vbCrLf)
        buf.Append("サービス種類コード：" & serviceKind.GetServiceKindCode() & vbCrLf)
        buf.Append("手入力区分        ：" & input & vbCrLf)
        buf.Append("---------- 検索条件 ----------" & vbCrLf)
        buf.Append(searchCondition.ToString())
        buf.Append("---------- オプション検索条件 ----------" & vbCrLf)
        buf.Append(optionSearchCondition.ToString())
        buf.Append("----------------------------------------" & vbCrLf)

        Return buf.ToString
    End Function

End Class
End Namespace
