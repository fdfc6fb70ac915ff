Imports System.Text
Imports Business.Master.TO

Namespace Business.Master.DAO
Partial Public Class CareServiceMasterDAO

    Implements ICareServiceMasterDAO


    ''' <summary>
    ''' Create sql to find count of  care services.
    ''' This method is used to:
    ''' + GetCountOfCommunityService
    ''' </summary>
    ''' <returns>sql</returns>
    ''' <remarks>
    ''' Create date First: 2016/04/15
    ''' </remarks>
    Private Function CreateGetCountOfCommunityServiceSql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_MSTSBT_KBN = '3' ")
        sql.Append("    AND DB_MSTTNU_KBN = '0' ")
        sql.Append("    AND DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ?")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL comparing ServiceKindCode, date between START_YMD and END_YMD.
    ''' This method used to:
    ''' + GetCountOfService
    ''' </summary>
    ''' <returns> SQL </returns>
    ''' <remarks>
    ''' Create  date  : 2016/05/10
    ''' </remarks>
    Private Function CreateGetCountOfServiceSql() As String
        Dim sql As New StringBuilder

        sql.Append("SELECT COUNT(*) FROM T1MST01 ")
        sql.Append("WHERE ")
        ' The same date is normally bound to both placeholders, so a row counts when that date
        ' lies within its validity range.
        sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
        sql.Append("    AND DB_SVSSYU_COD = ?")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create sql for count number of T1MST01 which not include ServiceKindCode = 43, 46,59.
    ''' </summary>
    ''' <returns>sql</returns>
    ''' <remarks>
    ''' Create day : 2017/01/24
    ''' </remarks>
    Private Function CreateGetCountExcludeDefaultSql() As String
        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) FROM T1MST01 ")
        sql.Append("WHERE ")
        ' NOT IN also leaves out rows whose DB_SVSSYU_COD is NULL, because a comparison with NULL
        ' is never true.
        sql.Append("    DB_SVSSYU_COD NOT IN ('43', '46', '59')")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL to find service master with food expenses from result.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Create date: 2017/02/23
    ''' </remarks>
    Private Function CreateFindFoodResidentCostsSql() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = '59' ")
        ' MID(DB_SVSKMK_COD, 1, 2) takes the first two characters of the item code, so the
        ' placeholder must be given a two-character prefix.
        sql.Append("    AND MID(DB_SVSKMK_COD, 1, 2) = ? ")
        sql.Append("    AND DB_TKYSTA_YMD <= ? ")
        sql.Append("    AND DB_TKYEND_YMD >= ? ")
        sql.Append("ORDER BY DB_SVSKMK_COD")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL for get KaSan Service.
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks>
    ''' Create Date: 2017/05/20
    ''' </remarks>
    Private Function GetKaSanServiceSql() As String
        Dim sql As New StringBuilder()
        sql.Append("SELECT * FROM T0CTR02 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")
        sql.Append("    AND DB_TKYSTA_YMM <= ? ")
        sql.Append("    AND DB_TKYEND_YMM >= ? ")
        ' A row is returned only when all five flags are '0'.
        sql.Append("    AND ( DB_TBTIKKSNX_KH = '0' ")
        sql.Append("    AND DB_SJGSKSN_KH = '0' ")
        sql.Append("    AND DB_MAMGSVSKSN_KH = '0'  ")
        sql.Append("    AND DB_SYBSGSN_KH = '0' ")
        sql.Append("    AND DB_SMBLDGSN_KH = '0' ) ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL for GetKaSanGenSanService.
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks>
    ''' Create Date: 2017/05/20
    ''' </remarks>
    Private Function GetKaSanGenSanServiceSql() As String
        Dim sql As New StringBuilder()
        sql.Append("SELECT * FROM T0CTR02 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")
        sql.Append("    AND DB_TKYSTA_YMM <= ? ")
        sql.Append("    AND DB_TKYEND_YMM >= ? ")

        Return sql.ToString
    End Function

    Private Function GetKaigoKansenTokureiServiceSql() As String
        Dim sql As New StringBuilder
        sql.Append("SELECT COUNT(*) FROM T1MST07 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL for UpdateRyoJyotaiCode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    '''  Create date : 2018/04/09
    ''' </remarks>
    Private Function CreateUpdateRyoJyotaiCode() As String
        Dim sql As StringBuilder = New StringBuilder
        ' There is no WHERE clause, so every row of T9KNR01 is updated.
        sql.Append("UPDATE T9KNR01 ")
        sql.Append("SET DB_RYO_JYOTAI_CD = ? ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL for InsertRyoJyotaiCode.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Create date: 2018/04/09
    ''' </remarks>
    Private Function CreateInsertRyoJyotaiCode() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append(" INSERT INTO T9KNR01 ")
        ' The column list is omitted, so the three values bind to the first three columns of
        ' T9KNR01 in table order.
        sql.Append(" VALUES ( ?, ?, ? ) ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL for UpdateTtkTsdYmd.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Create date : 2018/06/18
    ''' </remarks>
    Private Function CreateUpdateTtkTsdYmd() As String
        Dim sql As StringBuilder = New StringBuilder
        ' There is no WHERE clause, so both dates are set on every row of T9KNR01.
        sql.Append("UPDATE T9KNR01 ")
        sql.Append("SET DB_TTK_YMD = ?, ")
        sql.Append("    DB_TSD_YMD = ?  ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL to find ymd for Try.
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>
    ''' Create date: 2023/02/24
    ''' </remarks>
    Private Function CreateFindYmdForTry() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = '59' ")
        ' MID(DB_SVSKMK_COD, 1, 2) takes the first two characters of the item code, so the
        ' placeholder must be given a two-character prefix.
        sql.Append("    AND MID(DB_SVSKMK_COD, 1, 2) = ? ")
        sql.Append("    AND DB_TKYSTA_YMD <= ? ")
        sql.Append("    AND DB_TKYEND_YMD >= ? ")
        sql.Append("ORDER BY DB_SVSKMK_COD")

        Return sql.ToString
    End Function

    ''' <summary>
    '''  SQL in order to move Seiki Master into HIKAE
    '''  </summary>
    '''  <return> SQL1 </return>
    '''  <remarks>
    '''  create : 2023/02/21
    '''  </remarks>
    Private Function CreateMoveSeikiMasterIntoHikaeSql1() As IList
        Dim sqlList As New ArrayList
        ' Kinds 59 and 81 are left out because CreateDeleteSeikiMasterSql keeps those rows in
        ' T1MST01. Restoring T9MST01 therefore adds back only rows that were removed, without
        ' repeating keys.
        Dim sql1 As String = "INSERT INTO T9MST01 SELECT * FROM T1MST01 WHERE DB_SVSSYU_COD <> '59' AND DB_SVSSYU_COD <> '81' "
        ' The DB_PWI_BAN = '000000' filter matches the delete in CreateDeleteSeikiMasterSql, so
        ' exactly the rows that get deleted are backed up.
        Dim sql2 As String = "INSERT INTO T9MST05 SELECT * FROM T1MST05 WHERE DB_PWI_BAN = '000000' "
        Dim sql3 As String = "INSERT INTO T9MST02 SELECT * FROM T1MST02 "
        sqlList.Add(sql1)
        sqlList.Add(sql2)
        sqlList.Add(sql3)

        Return sqlList
    End Function
    ''' <summary>
    ''' sql for Delete Seiki Master
    ''' </summary>
    ''' <return>SQL</return>
    ''' <remarks>
    ''' create:2023/02/21
    ''' </remarks>
    Private Function CreateDeleteSeikiMasterSql() As IList
        Dim sqlList As New ArrayList
        ' The statements must run in list order, and each depends on the one before. Rows of
        ' service kinds 59 and 81 are copied aside, the table is dropped and rebuilt from that
        ' copy, and the copy is dropped only after the rebuild.
        Dim sql1 As String = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD = '59' OR DB_SVSSYU_COD = '81'"
        Dim sql2 As String = "DROP TABLE T1MST01"
        Dim sql3 As String = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
        ' SELECT INTO builds the new T1MST01 without the old primary key, so the key is added back
        ' here on service kind, item, start date and DB_MSTTNU_KBN.
        Dim sql4 As String = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
        Dim sql5 As String = "DROP TABLE T1MST01TEMP"
        Dim sql6 As String = "DELETE FROM T1MST05 WHERE DB_PWI_BAN = '000000' "
        Dim sql7 As String = "DELETE FROM T1MST02 "
        sqlList.Add(sql1)
        sqlList.Add(sql2)
        sqlList.Add(sql3)
        sqlList.Add(sql4)
        sqlList.Add(sql5)
        sqlList.Add(sql6)
        sqlList.Add(sql7)

        Return sqlList
    End Function

    ''' <summary>
    ''' sql for Move Hikae Master Into Seiki Master
    ''' </summary>
    ''' <return>SQL</return>
    ''' <remarks>
    ''' create:2023/02/21
    ''' </remarks>
    Private Function CreateMoveHikaeMasterIntoSeikiSql() As IList
        Dim sqlList As New ArrayList
        ' SELECT * inserts by column position, so each T9 table must keep the same column order as
        ' its T1 table.
        Dim sql1 As String = "INSERT INTO T1MST01 SELECT * FROM T9MST01 "
        Dim sql2 As String = "INSERT INTO T1MST05 SELECT * FROM T9MST05 "
        Dim sql3 As String = "INSERT INTO T1MST02 SELECT * FROM T9MST02 "
        sqlList.Add(sql1)
        sqlList.Add(sql2)
        sqlList.Add(sql3)

        Return sqlList
    End Function

    ''' <summary>
    ''' SQL Delete
    ''' </summary>
    ''' <returns>SQL seperate in 3 pieces </returns>
    ''' <remarks>
    ''' Create date : 2023/02/21
    ''' </remarks>
    Private Function CreateDeleteHikaeMasterSql() As IList
        Dim sqlList As New ArrayList
        ' Every row of the three backup tables is removed, whatever the service kind.
        Dim sql1 As String = "DELETE FROM T9MST01 "
        Dim sql2 As String = "DELETE FROM T9MST02 "
        Dim sql3 As String = "DELETE FROM T9MST05 "
        sqlList.Add(sql1)
        sqlList.Add(sql2)
        sqlList.Add(sql3)

        Return sqlList
    End Function

    ''' <summary>
    ''' Create sql find care serivces master for try
    ''' </summary>
    ''' <returns>SQL string</returns>
    ''' <remarks>
    ''' create  date : 2023/03/09
    ''' </remarks>
    Private Function CreateFindCareServiceMasterTrySql() As String
        Return "SELECT * FROM TTMST01 "
    End Function

    ''' <summary>
    ''' Create sql find medical care master for try
    ''' </summary>
    ''' <returns>string</returns>
    ''' <remarks>
    ''' create  date : 2023/03/09
    ''' </remarks>
    Private Function CreateFindMedicalCaresMasterTrySql() As String
        Return "SELECT * FROM TTMST02 "
    End Function

    ''' <summary>
    ''' Create sql find enterprise service master for try
    ''' </summary>
    ''' <returns> string </returns>
    ''' <remarks>
    ''' Create date : 2023/03/09
    ''' </remarks>
    Private Function CreateFindEnterpriseServiceMasterTrySql() As String
        Return "SELECT * FROM TTMST05 "
    End Function

    ''' <summary>
    ''' Create insert master sql
    ''' </summary>
    ''' <param name="tableId">table id</param>
    ''' <param name="colCount">Count columns</param>
    ''' <returns>sql insert master</returns>
    ''' <remarks>
    ''' Create date : 2023/03/09
    ''' </remarks>
    Private Function CreateInsertMasterSql(ByVal tableId As String, ByVal colCount As Integer) As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append(" INSERT INTO  ")
        sql.Append(tableId)
        sql.Append(" VALUES ( ")
        ' The loop emits colCount - 1 placeholders and the final one is added after it. For
        ' example, colCount 3 gives " ?,  ?,  ? ". Any colCount below 2 still yields exactly one
        ' placeholder.
        For i As Integer = 0 To colCount - 2
            sql.Append(" ?, ")
        Next
        sql.Append(" ? ) ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create update Mst Tnu Kbn
    ''' </summary>
    ''' <returns>sql update</returns>
    ''' <remarks>
    ''' Create date : 2023/03/09
    ''' </remarks>
    Private Function CreateUpdateMsttnuKbn() As String
        Dim sql As StringBuilder = New StringBuilder()
        ' There is no WHERE clause, so DB_MSTTNU_KBN is set on every row of T1MST04.
        sql.Append(" UPDATE T1MST04 ")
        sql.Append(" SET DB_MSTTNU_KBN = ? ")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create find list sql care service information exclude SupportCareService
    ''' </summary>
    ''' <returns>sql string</returns>
    ''' <remarks>
    ''' Create date : 2023/04/03
    ''' </remarks>
    Private Function CreateFindCareServiceInfosSql(ByVal searchCondition As ServiceMasterOptionSearchCondition) As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_MSTTNU_KBN = ? ")
        ' Only care state codes 12, 13 and 21 to 25 add a filter and a placeholder. Any other code
        ' adds neither. The caller must bind parameters in append order: service kind,
        ' DB_MSTTNU_KBN, the optional care state, name, unitage, calc unit and external kind, then
        ' the two dates.
        Select Case searchCondition.GetCareStateCode()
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

        If Not searchCondition.GetServiceName().Equals(String.Empty) Then
            sql.Append("    AND DB_SVSRYK_KNJ LIKE ? ")
        End If

        ' A unitage of 0 means no unitage filter, and then DB_TNISKB_COD is not checked either.
        If searchCondition.GetUnitage() <> 0 Then
            sql.Append("    AND DB_GSI_TNI = ? ")
            ' IS NULL is listed on its own because IN never matches a NULL code.
            sql.Append("    AND (DB_TNISKB_COD IN ('01', '04', '05', '06') OR DB_TNISKB_COD IS NULL )")
        End If

        If Not searchCondition.GetCalcUnit().Equals(String.Empty) Then
            sql.Append("    AND DB_STETNI_COD = ? ")
        End If

        If Not searchCondition.GetExternalServiceKindCode().Equals(String.Empty) Then
            sql.Append("    AND DB_OTSVSSYU_COD = ? ")
        End If

        ' The OR is wrapped in parentheses so it does not escape the surrounding AND conditions.
        ' Without them, any row with DB_GSISKB_KBN = '3' would pass the other filters.
        If searchCondition.IsOnlyKagensan() Then
            '限定Ｆが「３」である、又は算定単位数コードが指定値であるレコードを検索する
            sql.Append("    AND (DB_GSISKB_KBN = '3' ")
            sql.Append("    OR DB_SNT_SUU IN ('05', '06', '13', '17', '21', '22'))")
            sql.Append("    AND DB_OTSVSSYU_COD IS NULL ")
        End If

        ' Rows carrying any of these three kubun values are always excluded, whatever the search
        ' condition.
        sql.Append("    AND DB_SYOGUKSN_KBN IS NULL ")
        sql.Append("    AND DB_TKTSYOGUKSN_KBN IS NULL ")
        sql.Append("    AND DB_BASEUPKSN_KBN IS NULL ")

        ' A row matches when the bound dates fall within its DB_TKYSTA_YMD to DB_TKYEND_YMD range,
        ' inclusive at both ends.
        sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")

        sql.Append("ORDER BY ")
        ' Within one service kind and item, the row with the latest start date comes first.
        sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create sql find care service for service kind
    ''' </summary>
    ''' <returns>sql</returns>
    ''' <remarks>
    ''' Create date : 2023/04/03
    ''' </remarks>
    Private Function CreateFindCareServiceForServiceKindSql() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")
        sql.Append("    AND DB_MSTTNU_KBN = ? ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create sql find Support care service for service kind
    ''' </summary>
    ''' <returns> sql </returns>
    ''' <remarks>
    ''' Create date : 2023/04/03
    ''' </remarks>
    Private Function CreateFindSupportCareServiceForServiceKindSql() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST04 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")
        sql.Append("    AND DB_MSTTNU_KBN = ? ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create sql find existing care service order by start ymd
    ''' </summary>
    ''' <returns>sql</returns>
    ''' <remarks>
    ''' Create date : 2023/04/07
    ''' </remarks>
    Private Function CreateFindExistingCareServiceSql() As String
        Dim sql As StringBuilder = New StringBuilder()
        sql.Append("SELECT * FROM T1MST01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SVSSYU_COD = ? ")
        sql.Append("    AND DB_SVSKMK_COD = ? ")
        sql.Append("    AND DB_MSTTNU_KBN = ? ")
        sql.Append("ORDER BY ")
        sql.Append("    DB_TKYSTA_YMD DESC")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' create sql find sample service by kaigo kansen tokurei
    ''' </summary>
    ''' <returns>sql find sample service by kaigo kansen tokurei</returns>
    ''' <remarks>
    ''' created: 2023/04/08
    ''' </remarks>
    Private Function CreateFindSampleServiceByKaigoKansenSql(ByVal serviceKindCode As String) As String
        Dim sql As New StringBuilder()
        sql.Append("SELECT * FROM T1MST06 ")
        sql.Append("WHERE ")
        sql.Append("     DB_SVSSYU_COD = ? ")
        ' Only kinds 23, 26 and 53, or 33 and 35, add a second placeholder. For all other kinds
        ' the query takes just the service kind.
        Select Case serviceKindCode
            Case "23", "26", "53"
                sql.Append(" AND DB_SHIRUI_KBN = ? ")
            Case "33", "35"
                sql.Append(" AND DB_SKULMT_KBN = ? ")
        End Select
        sql.Append(" AND DB_KANSENTOK_KBN = '2' ")
        sql.Append("ORDER BY ")
        sql.Append("    DB_SVSSYU_COD, ")
        sql.Append("    DB_SVSKMK_COD ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL to find sample service.
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks>
    ''' Create date: 2024/03/13
    ''' </remarks>
    Private Function CreateFindSampleServiceSql() As String
        Dim sql As New StringBuilder()

        'LINQ処理で各所に参照されるため、DB_SVSSYU_COD&DB_SVSKMK_COD&DB_TKYSTA_YMD(キー連結値)を付与しておく
        sql.Append("SELECT DB_SVSSYU_COD&DB_SVSKMK_COD&DB_TKYSTA_YMD AS COD_YMD FROM T1MST06 ")

        sql.Append("WHERE ")
        ' Dates are compared as YYYYMMDD strings, which sort in the same order as the dates they
        ' hold.
        sql.Append("     DB_TKYSTA_YMD >= '20240401' ")
        sql.Append(" AND DB_KSYSVSGSN_KBN = '2' ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL find sample service by Shougu Kasan.
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks>
    ''' Create date: 2024/03/20
    ''' </remarks>
    Private Function CreateFindSampleServiceBySyoguksnKbnSql() As String
        Dim sql As New StringBuilder()

        sql.Append("SELECT * FROM T1MST06 ")
        sql.Append("WHERE ")
        sql.Append("     DB_SVSSYU_COD = ? ")
        sql.Append(" AND DB_SVSKMK_COD = ? ")
        sql.Append(" AND DB_TKYSTA_YMD <= ? ")
        sql.Append(" AND DB_TKYEND_YMD >= ? ")
        sql.Append(" AND DB_SYOGUKSN_KBN = ? ")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Create SQL to find care services by service kind and syoguksn_kbn is not null.
    ''' </summary>
    ''' <returns>SQL</returns>
    ''' <remarks>
    ''' Create date: 2024/03/20
    ''' </remarks>
    Private Function CreateFindCareServicesByServiceKindSqlForSyoguksnAll() As String
        Dim sql As New StringBuilder()

        ' DISTINCT collapses the rows of one kind and item with different start dates into a
        ' single pair.
        sql.Append("SELECT DISTINCT DB_SVSSYU_COD, DB_SVSKMK_COD  FROM T1MST06 ")
        sql.Append("WHERE ")
        sql.Append("DB_SYOGUKSN_KBN IS NOT NULL ")

        Return sql.ToString
    End Function
End Class
End Namespace
