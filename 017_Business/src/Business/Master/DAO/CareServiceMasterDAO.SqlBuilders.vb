' Builds the SQL text that CareServiceMasterDAO runs against the service master tables T1MST01 and
' T1MST04, with one private function per statement. Most statements use positional "?" markers, so
' the caller must add parameters in exactly the order the columns or conditions appear in the
' returned text. The bulk-delete builders return an ordered list of statements that rebuild a
' table through a temporary copy, and the statements must run in list order. These functions never
' open a connection; they only return strings that encode the column sets, filters and sort orders
' used when the statements run.
Option Strict On
Option Explicit On

Imports System.Text
Imports Business.Master.TO
Imports Common

Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

        ''' <summary>
        ''' 挿入処理用SQL構築
        ''' </summary>
        Private Function CreateInsertCareServiceSql() As String

            ' The column list and the VALUES list must stay the same length and in the same order,
            ' because markers are positional: the Nth parameter added fills the Nth column named
            ' here.
            Dim sql As New StringBuilder()
            ' This insert names a shorter column set than the load inserts below. Columns such as
            ' DB_TORIUSR_CNT, DB_TTJGSCALC_KBN, DB_SVSSPL_CONT and the others listed only there
            ' are left out, so rows written by it get whatever the table gives to unlisted
            ' columns.
            sql.Append("INSERT INTO T1MST01 (")
            ' The first, second, third and fifth columns (DB_SVSSYU_COD, DB_SVSKMK_COD,
            ' DB_TKYSTA_YMD, DB_MSTTNU_KBN) form the primary key that the rebuild functions
            ' re-create, so inserting a row whose four key values duplicate an existing row fails.
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_MSTTNU_KBN, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_HHSHGT_KBN, ")
            sql.Append("    DB_HHKEIYKG_KBN, ")
            sql.Append("    DB_HHSYSN1_KBN, ")
            sql.Append("    DB_HHSYSN2_KBN, ")
            sql.Append("    DB_HHSYKG1XX_KBN, ")
            sql.Append("    DB_HHSYKG2XX_KBN, ")
            sql.Append("    DB_HHSYKG3XX_KBN, ")
            sql.Append("    DB_HHSYKG4XX_KBN, ")
            sql.Append("    DB_HHSYKG5XX_KBN, ")
            sql.Append("    DB_HHSOLDSOT_KBN, ")
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SVSJITDAY_KBN, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KINMETKNR_KBN, ")
            sql.Append("    DB_GHKDAY_KBN, ")
            sql.Append("    DB_TAKJSN_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_TEIJIN_KBN, ")
            sql.Append("    DB_JGSSST_KBN, ")
            sql.Append("    DB_SSTRUI_KBN, ")
            sql.Append("    DB_SYOYOU_STA, ")
            sql.Append("    DB_SYOYOU_END, ")
            sql.Append("    DB_JGSJINHIT_KBN, ")
            sql.Append("    DB_KNUKRNSDO_KBN, ")
            sql.Append("    DB_RIHKSN_KBN, ")
            sql.Append("    DB_YKNKNMKJN_KBN, ")
            sql.Append("    DB_THUSPB_KBN, ")
            sql.Append("    DB_SVSROM_KBN, ")
            sql.Append("    DB_MNGSTD_KBN, ")
            sql.Append("    DB_KINDCALC_KBN, ")
            sql.Append("    DB_SVSRYO_KBN, ")
            sql.Append("    DB_SJGSARAKSN_KBN, ")
            sql.Append("    DB_SJGSSCLKSN_KBN, ")
            sql.Append("    DB_MAMGSVSKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_TNI, ")
            sql.Append("    DB_OTSVSSYU_COD, ")
            sql.Append("    DB_TERCARE_KBN, ")
            sql.Append("    DB_MSTSBT_KBN, ")
            sql.Append("    DB_DPC_KBN, ")
            sql.Append("    DB_SYBSGSN_KBN, ")
            sql.Append("    DB_SMBLDGSN_KBN, ")
            sql.Append("    DB_TTJGSKSN4_KBN, ")
            sql.Append("    DB_TERCAREMNG_KBN, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN,  ")
            sql.Append("    DB_KANSENSAI_KBN,  ")
            sql.Append("    DB_IKOUMITEI_KBN,  ")
            sql.Append("    DB_TOKHOU5_KBN,  ")
            sql.Append("    DB_SEIRIHA_KBN,  ")
            sql.Append("    DB_KANSENTOK_KBN, ")
            sql.Append("    DB_BASEUPKSN_KBN, ")
            sql.Append("    DB_KOUREIGSN_KBN, ")
            sql.Append("    DB_KSYSVSGSN_KBN, ")
            sql.Append("    DB_STRMSBGSN_KBN, ")
            sql.Append("    DB_GMKZKKMSTGSN_KBN) ")
            ' Adding or removing a column above needs a matching change to this marker list and to
            ' the code that adds the parameters. If the column count and the marker count differ,
            ' the statement fails when it is executed.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 挿入処理用SQL構築
        ''' </summary>
        Private Function CreateInsertCareServiceLoadSql() As String

            ' Targets the same table as CreateInsertCareServiceSql but uses the wider column set
            ' and a different order. For example, DB_OTSVSSYU_COD follows DB_TTJGSCALC_KBN here
            ' but follows DB_SYOGUKSN_TNI there, so parameter-filling code written for one insert
            ' puts values in the wrong columns of the other.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T1MST01 (")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_MSTTNU_KBN, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_HHSHGT_KBN, ")
            sql.Append("    DB_HHKEIYKG_KBN, ")
            sql.Append("    DB_HHSYSN1_KBN, ")
            sql.Append("    DB_HHSYSN2_KBN, ")
            sql.Append("    DB_HHSYKG1XX_KBN, ")
            sql.Append("    DB_HHSYKG2XX_KBN, ")
            sql.Append("    DB_HHSYKG3XX_KBN, ")
            sql.Append("    DB_HHSYKG4XX_KBN, ")
            sql.Append("    DB_HHSYKG5XX_KBN, ")
            sql.Append("    DB_HHSOLDSOT_KBN, ")
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SVSJITDAY_KBN, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KINMETKNR_KBN, ")
            sql.Append("    DB_GHKDAY_KBN, ")
            sql.Append("    DB_TAKJSN_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_TEIJIN_KBN, ")
            sql.Append("    DB_JGSSST_KBN, ")
            sql.Append("    DB_SSTRUI_KBN, ")
            sql.Append("    DB_SYOYOU_STA, ")
            sql.Append("    DB_SYOYOU_END, ")
            sql.Append("    DB_JGSJINHIT_KBN, ")
            sql.Append("    DB_KNUKRNSDO_KBN, ")
            sql.Append("    DB_RIHKSN_KBN, ")
            sql.Append("    DB_YKNKNMKJN_KBN, ")
            sql.Append("    DB_THUSPB_KBN, ")
            sql.Append("    DB_SVSROM_KBN, ")
            sql.Append("    DB_MNGSTD_KBN, ")
            sql.Append("    DB_KINDCALC_KBN, ")
            sql.Append("    DB_SVSRYO_KBN, ")
            sql.Append("    DB_TORIUSR_CNT, ")
            sql.Append("    DB_TTJGSCALC_KBN, ")
            sql.Append("    DB_OTSVSSYU_COD, ")
            sql.Append("    DB_DAJGSCALC_KBN, ")
            sql.Append("    DB_TTJGSHOU_KBN, ")
            sql.Append("    DB_TERCARE_KBN, ")
            sql.Append("    DB_EYMNG_KBN, ")
            sql.Append("    DB_KOUKJ_KBN, ")
            sql.Append("    DB_YGNINCARE_KBN, ")
            sql.Append("    DB_KINUKE_KBN, ")
            sql.Append("    DB_ONCALL_KBN, ")
            sql.Append("    DB_TTJGSKYT_KBN, ")
            sql.Append("    DB_UNITCARE_KBN, ")
            sql.Append("    DB_JYUTAI_KBN, ")
            sql.Append("    DB_JUNUNTCARE_KBN, ")
            sql.Append("    DB_ANZNKNR_KBN, ")
            sql.Append("    DB_BODYKH_KBN, ")
            sql.Append("    DB_HOMESHAR_KBN, ")
            sql.Append("    DB_UNDKKJ_KBN, ")
            sql.Append("    DB_JGSHKCALC_KBN, ")
            sql.Append("    DB_IRYRNK_KBN, ")
            sql.Append("    DB_SYOJTK_KBN, ")
            sql.Append("    DB_MSTSBT_KBN,")
            sql.Append("    DB_SVSSPL_CONT,")
            sql.Append("    DB_SJGSARAKSN_KBN,")
            sql.Append("    DB_SJGSSCLKSN_KBN,")
            sql.Append("    DB_MAMGSVSKSN_KBN,")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_TNI, ")
            sql.Append("    DB_DPC_KBN, ")
            sql.Append("    DB_SYBSGSN_KBN, ")
            sql.Append("    DB_SMBLDGSN_KBN, ")
            sql.Append("    DB_TTJGSKSN4_KBN, ")
            sql.Append("    DB_TERCAREMNG_KBN, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN, ")
            sql.Append("    DB_KANSENSAI_KBN, ")
            sql.Append("    DB_IKOUMITEI_KBN, ")
            sql.Append("    DB_TOKHOU5_KBN, ")
            sql.Append("    DB_SEIRIHA_KBN, ")
            sql.Append("    DB_KANSENTOK_KBN, ")
            sql.Append("    DB_BASEUPKSN_KBN, ")
            sql.Append("    DB_KOUREIGSN_KBN, ")
            sql.Append("    DB_KSYSVSGSN_KBN, ")
            sql.Append("    DB_STRMSBGSN_KBN, ")
            sql.Append("    DB_GMKZKKMSTGSN_KBN) ")
            ' This marker list has to match the longer column list above, not the one in
            ' CreateInsertCareServiceSql.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 挿入処理用SQL構築
        ''' </summary>
        Private Function CreateInsertPreventiveCareServiceLoadSql() As String

            ' The column list matches CreateInsertCareServiceLoadSql name for name and in the same
            ' order; only the target table differs. The same parameter order therefore fills both,
            ' provided the two lists are kept in step.
            Dim sql As New StringBuilder()
            ' T1MST04 has the same four-column primary key, which CreateDeleteAllT1MST04Sql
            ' re-creates.
            sql.Append("INSERT INTO T1MST04 (")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_MSTTNU_KBN, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_GSISKB_KBN, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_HHSHGT_KBN, ")
            sql.Append("    DB_HHKEIYKG_KBN, ")
            sql.Append("    DB_HHSYSN1_KBN, ")
            sql.Append("    DB_HHSYSN2_KBN, ")
            sql.Append("    DB_HHSYKG1XX_KBN, ")
            sql.Append("    DB_HHSYKG2XX_KBN, ")
            sql.Append("    DB_HHSYKG3XX_KBN, ")
            sql.Append("    DB_HHSYKG4XX_KBN, ")
            sql.Append("    DB_HHSYKG5XX_KBN, ")
            sql.Append("    DB_HHSOLDSOT_KBN, ")
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SVSJITDAY_KBN, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KINMETKNR_KBN, ")
            sql.Append("    DB_GHKDAY_KBN, ")
            sql.Append("    DB_TAKJSN_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_TEIJIN_KBN, ")
            sql.Append("    DB_JGSSST_KBN, ")
            sql.Append("    DB_SSTRUI_KBN, ")
            sql.Append("    DB_SYOYOU_STA, ")
            sql.Append("    DB_SYOYOU_END, ")
            sql.Append("    DB_JGSJINHIT_KBN, ")
            sql.Append("    DB_KNUKRNSDO_KBN, ")
            sql.Append("    DB_RIHKSN_KBN, ")
            sql.Append("    DB_YKNKNMKJN_KBN, ")
            sql.Append("    DB_THUSPB_KBN, ")
            sql.Append("    DB_SVSROM_KBN, ")
            sql.Append("    DB_MNGSTD_KBN, ")
            sql.Append("    DB_KINDCALC_KBN, ")
            sql.Append("    DB_SVSRYO_KBN, ")
            sql.Append("    DB_TORIUSR_CNT, ")
            sql.Append("    DB_TTJGSCALC_KBN, ")
            sql.Append("    DB_OTSVSSYU_COD, ")
            sql.Append("    DB_DAJGSCALC_KBN, ")
            sql.Append("    DB_TTJGSHOU_KBN, ")
            sql.Append("    DB_TERCARE_KBN, ")
            sql.Append("    DB_EYMNG_KBN, ")
            sql.Append("    DB_KOUKJ_KBN, ")
            sql.Append("    DB_YGNINCARE_KBN, ")
            sql.Append("    DB_KINUKE_KBN, ")
            sql.Append("    DB_ONCALL_KBN, ")
            sql.Append("    DB_TTJGSKYT_KBN, ")
            sql.Append("    DB_UNITCARE_KBN, ")
            sql.Append("    DB_JYUTAI_KBN, ")
            sql.Append("    DB_JUNUNTCARE_KBN, ")
            sql.Append("    DB_ANZNKNR_KBN, ")
            sql.Append("    DB_BODYKH_KBN, ")
            sql.Append("    DB_HOMESHAR_KBN, ")
            sql.Append("    DB_UNDKKJ_KBN, ")
            sql.Append("    DB_JGSHKCALC_KBN, ")
            sql.Append("    DB_IRYRNK_KBN, ")
            sql.Append("    DB_SYOJTK_KBN, ")
            sql.Append("    DB_MSTSBT_KBN, ")
            sql.Append("    DB_SVSSPL_CONT,")
            sql.Append("    DB_SJGSARAKSN_KBN,")
            sql.Append("    DB_SJGSSCLKSN_KBN,")
            sql.Append("    DB_MAMGSVSKSN_KBN,")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_TNI, ")
            sql.Append("    DB_DPC_KBN, ")
            sql.Append("    DB_SYBSGSN_KBN, ")
            sql.Append("    DB_SMBLDGSN_KBN, ")
            sql.Append("    DB_TTJGSKSN4_KBN, ")
            sql.Append("    DB_TERCAREMNG_KBN, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN, ")
            sql.Append("    DB_KANSENSAI_KBN, ")
            sql.Append("    DB_IKOUMITEI_KBN, ")
            sql.Append("    DB_TOKHOU5_KBN, ")
            sql.Append("    DB_SEIRIHA_KBN, ")
            sql.Append("    DB_KANSENTOK_KBN, ")
            sql.Append("    DB_BASEUPKSN_KBN, ")
            sql.Append("    DB_KOUREIGSN_KBN, ")
            sql.Append("    DB_KSYSVSGSN_KBN, ")
            sql.Append("    DB_STRMSBGSN_KBN, ")
            sql.Append("    DB_GMKZKKMSTGSN_KBN) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 修正処理用SQL構築
        ''' </summary>
        Private Function CreateUpdateCareServiceSql() As String

            ' Updates one version of an item located by its full key. Because the key columns are
            ' not in the SET list, an update cannot move a row to another key: DB_TKYSTA_YMD stays
            ' fixed while DB_TKYEND_YMD can change.
            Dim sql As New StringBuilder()
            ' The updated columns are exactly those of CreateInsertCareServiceSql minus its four
            ' key columns and DB_MSTSBT_KBN, so DB_MSTSBT_KBN keeps the value it was inserted
            ' with.
            sql.Append("UPDATE T1MST01 SET ")
            ' The SET markers come first and the four WHERE markers last. Bind the new column
            ' values in this order, then DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD and
            ' DB_MSTTNU_KBN.
            sql.Append("    DB_TKYEND_YMD = ?, ")
            sql.Append("    DB_SVSRYK_KNJ = ?, ")
            sql.Append("    DB_GSI_TNI = ?, ")
            sql.Append("    DB_TNISKB_COD = ?, ")
            sql.Append("    DB_STETNI_COD = ?, ")
            sql.Append("    DB_SNT_SUU = ?, ")
            sql.Append("    DB_GSISKB_KBN = ?, ")
            sql.Append("    DB_SGN_SUU = ?, ")
            sql.Append("    DB_HHSHGT_KBN = ?, ")
            sql.Append("    DB_HHKEIYKG_KBN = ?, ")
            sql.Append("    DB_HHSYSN1_KBN = ?, ")
            sql.Append("    DB_HHSYSN2_KBN = ?, ")
            sql.Append("    DB_HHSYKG1XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG2XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG3XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG4XX_KBN = ?, ")
            sql.Append("    DB_HHSYKG5XX_KBN = ?, ")
            sql.Append("    DB_HHSOLDSOT_KBN = ?, ")
            sql.Append("    DB_TBTIKKSNX_KBN = ?, ")
            sql.Append("    DB_SVSJITDAY_KBN = ?, ")
            sql.Append("    DB_SKULMT_KBN = ?, ")
            sql.Append("    DB_KINMETKNR_KBN = ?, ")
            sql.Append("    DB_GHKDAY_KBN = ?, ")
            sql.Append("    DB_TAKJSN_KBN = ?, ")
            sql.Append("    DB_SUMKSIJKN_KBN = ?, ")
            sql.Append("    DB_TEIJIN_KBN = ?, ")
            sql.Append("    DB_JGSSST_KBN = ?, ")
            sql.Append("    DB_SSTRUI_KBN = ?, ")
            sql.Append("    DB_SYOYOU_STA = ?, ")
            sql.Append("    DB_SYOYOU_END = ?, ")
            sql.Append("    DB_JGSJINHIT_KBN = ?, ")
            sql.Append("    DB_KNUKRNSDO_KBN = ?, ")
            sql.Append("    DB_RIHKSN_KBN = ?, ")
            sql.Append("    DB_YKNKNMKJN_KBN = ?, ")
            sql.Append("    DB_THUSPB_KBN = ?, ")
            sql.Append("    DB_SVSROM_KBN = ?, ")
            sql.Append("    DB_MNGSTD_KBN = ?, ")
            sql.Append("    DB_KINDCALC_KBN = ?, ")
            sql.Append("    DB_SVSRYO_KBN = ?, ")
            sql.Append("    DB_SJGSARAKSN_KBN = ?, ")
            sql.Append("    DB_SJGSSCLKSN_KBN = ?, ")
            sql.Append("    DB_MAMGSVSKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_TNI = ?, ")
            sql.Append("    DB_OTSVSSYU_COD = ?, ")
            sql.Append("    DB_TERCARE_KBN = ?, ")
            sql.Append("    DB_DPC_KBN = ?, ")
            sql.Append("    DB_SYBSGSN_KBN = ?, ")
            sql.Append("    DB_SMBLDGSN_KBN = ?, ")
            sql.Append("    DB_TTJGSKSN4_KBN = ?, ")
            sql.Append("    DB_TERCAREMNG_KBN = ?, ")
            sql.Append("    DB_TKTSYOGUKSN_KBN = ?, ")
            sql.Append("    DB_KANSENSAI_KBN = ?, ")
            sql.Append("    DB_IKOUMITEI_KBN = ?, ")
            sql.Append("    DB_TOKHOU5_KBN = ?, ")
            sql.Append("    DB_SEIRIHA_KBN = ?, ")
            sql.Append("    DB_KANSENTOK_KBN = ?, ")
            sql.Append("    DB_BASEUPKSN_KBN = ?, ")
            sql.Append("    DB_KOUREIGSN_KBN = ?, ")
            sql.Append("    DB_KSYSVSGSN_KBN = ?, ")
            sql.Append("    DB_STRMSBGSN_KBN = ?, ")
            sql.Append("    DB_GMKZKKMSTGSN_KBN = ? ")
            sql.Append("WHERE DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ? AND DB_MSTTNU_KBN = ?")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' すべてのサービスマスタデータを削除するSQLを含む文字列の配列を構築します.
        ''' </summary>
        Private Function CreateDeleteAllCareServicesSql() As IList

            ' Returns the statements as an ordered list rather than one string, because each is
            ' executed on its own and the order below is required.
            Dim sql As New ArrayList
            Dim sqlStr As String = Nothing

            ' The condition 1<>1 is never true, so SELECT INTO creates T1MST01TEMP with T1MST01's
            ' columns but copies no rows.
            sqlStr = "SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE 1<>1"
            sql.Add(sqlStr)

            ' From this statement until the copy back, T1MST01 does not exist. If a later
            ' statement fails, the rows are already gone and only T1MST01TEMP remains.
            sqlStr = "DROP TABLE T1MST01"
            sql.Add(sqlStr)

            ' Re-creates T1MST01 from the empty copy, giving an empty table with the same columns.
            sqlStr = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
            sql.Add(sqlStr)

            ' SELECT INTO does not carry the primary key over, so it is added back here. These are
            ' the same four columns the update, delete and key lookups use to find one row;
            ' without the key, duplicate key rows could be inserted.
            sqlStr = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sql.Add(sqlStr)

            ' The temporary table is dropped last so the next rebuild's SELECT INTO can create it
            ' again. If it were left behind, that first statement would fail because the table
            ' already exists.
            sqlStr = "DROP TABLE T1MST01TEMP"
            sql.Add(sqlStr)

            Return sql

        End Function

        ''' <summary>
        ''' すべてのT1MST04を削除するSQLを含む文字列の配列を構築します.
        ''' </summary>
        Private Function CreateDeleteAllT1MST04Sql() As IList

            ' Same five-step rebuild as CreateDeleteAllCareServicesSql, applied to T1MST04 with
            ' T1MST04TEMP as the holding table, and with the same ordering requirements.
            Dim sql As New ArrayList

            Dim sqlStr As String = Nothing

            sqlStr = "SELECT * INTO T1MST04TEMP FROM T1MST04 WHERE 1<>1"
            sql.Add(sqlStr)

            sqlStr = "DROP TABLE T1MST04"
            sql.Add(sqlStr)

            sqlStr = "SELECT * INTO T1MST04 FROM T1MST04TEMP"
            sql.Add(sqlStr)

            sqlStr = "ALTER TABLE T1MST04 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sql.Add(sqlStr)

            sqlStr = "DROP TABLE T1MST04TEMP"
            sql.Add(sqlStr)

            Return sql

        End Function

        ''' <summary>
        ''' サービスマスタデータを削除するSQLを含む文字列の配列を構築します.
        ''' </summary>
        Private Function CreateDeleteCareServicesSql(ByVal selectedYMD As String) As IList

            ' Works by keeping rows rather than deleting them. The first statement copies the rows
            ' to keep into T1MST01TEMP, and the remaining statements replace T1MST01 with that
            ' copy, so every row not selected here is removed.
            Dim sql As New ArrayList
            Dim sqlStr As String = Nothing

            Dim sb As New StringBuilder
            ' Rows whose service kind is '59' or '81' always survive, whatever date is passed.
            sb.Append("SELECT * INTO T1MST01TEMP FROM T1MST01 WHERE DB_SVSSYU_COD IN ('59', '81')")
            ' When a date other than "99999999" is given, rows whose end date is on or after it
            ' also survive. For example, with "20240401" a kind '11' row ending "20240331" is
            ' dropped, while rows ending "20240401" or "99999999" are kept. With 8-digit yyyymmdd
            ' text on both sides, text order equals date order.
            If Not String.IsNullOrEmpty(selectedYMD) AndAlso Not selectedYMD.Equals("99999999") Then
                sb.Append(" OR DB_TKYEND_YMD >= ?")
            End If

            ' The marker exists only when the date condition was appended, so the caller binds
            ' selectedYMD to this first statement only in that case. For Nothing, an empty string
            ' or "99999999", the statement has no parameters and only kinds '59' and '81' remain.
            sql.Add(sb.ToString)

            ' Same drop, copy back, re-key and cleanup sequence as the full rebuild, so the same
            ' ordering rules apply.
            sqlStr = "DROP TABLE T1MST01"
            sql.Add(sqlStr)

            sqlStr = "SELECT * INTO T1MST01 FROM T1MST01TEMP"
            sql.Add(sqlStr)

            sqlStr = "ALTER TABLE T1MST01 ADD PRIMARY KEY (DB_SVSSYU_COD,DB_SVSKMK_COD,DB_TKYSTA_YMD,DB_MSTTNU_KBN)"
            sql.Add(sqlStr)

            sqlStr = "DROP TABLE T1MST01TEMP"
            sql.Add(sqlStr)

            Return sql

        End Function

        ''' <summary>
        ''' 削除処理用SQL構築
        ''' </summary>
        Private Function CreateDeleteCareServiceSql() As String

            ' Deletes one version of an item. DB_MSTTNU_KBN is fixed to '1' in the text, so only
            ' three parameters are bound, and rows with any other value in that column are never
            ' removed by this statement.
            Dim sql As New StringBuilder
            sql.Append("DELETE FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = '1'")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' ローカル表サービスマスタ検索処理用SQL構築
        ''' </summary>
        Private Function CreateFindCareServicesSql() As String

            ' Returns every row for one combination of DB_MSTTNU_KBN and DB_MSTSBT_KBN, bound in
            ' that order.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_MSTTNU_KBN = ? ")
            sql.Append("    AND DB_MSTSBT_KBN = ? ")
            sql.Append("ORDER BY ")
            ' Sorting the start date descending within each service kind and item puts the newest
            ' version of each item first. For example, an item with starts 20210401 and 20240401
            ' comes back as 20240401, then 20210401.
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築
        ''' </summary>
        Private Function CreateFindCareServicesByServiceKindInputSql() As String

            ' Binds service kind, DB_MSTTNU_KBN, DB_MSTSBT_KBN and a date, in that order. The
            ' strict less-than keeps only versions that started before the given date, so a
            ' version starting on that date is excluded.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = ? ")
            sql.Append("    AND DB_MSTSBT_KBN = ? ")
            sql.Append("    AND DB_TKYSTA_YMD < ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（サービス種類指定）
        ''' </summary>
        Private Function CreateFindCareServicesByServiceKindSql() As String

            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            ' The two date markers bracket a validity window: a row matches when its start is on
            ' or before the first value and its end is on or after the second. Binding the same
            ' date to both finds the versions in force on that day; then bind service kind and
            ' DB_MSTTNU_KBN.
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（サービス種類指定-処遇改善加算）
        ''' </summary>
        Private Function CreateFindCareServicesByServiceKindSqlForSyoguksn(ByVal yyyymmdd As String) As String

            ' Uses the same filter as CreateFindCareServicesByServiceKindSql, narrowed to rows
            ' that have a DB_SYOGUKSN_KBN value. The yyyymmdd argument only chooses the sort order
            ' and is never bound as a parameter.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            sql.Append("AND DB_SYOGUKSN_KBN IS NOT NULL ")
            ' This is a plain string comparison against a six-character prefix. "20240531" <
            ' "202406" is True, giving the item-first order. "20240601" begins with "202406" and
            ' is longer, so it compares greater and takes the Else branch.
            If yyyymmdd < "202406" Then
                sql.Append("ORDER BY ")
                sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN, DB_SSTRUI_KBN")
            Else
                ' In this branch rows are grouped by DB_SYOGUKSN_KBN first, so all items in one
                ' category come together, and within a category each item's latest start date
                ' still comes first.
                sql.Append("ORDER BY ")
                sql.Append("    DB_SYOGUKSN_KBN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC,  DB_SSTRUI_KBN")
            End If

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（サービス種類指定-特定処遇改善加算）
        ''' </summary>
        Private Function CreateFindCareServicesByServiceKindSqlForTokuSyoguksn() As String

            ' Applies the same window and kind filter, restricted to rows with DB_TKTSYOGUKSN_KBN
            ' set. The order is fixed regardless of date and ends with DB_SYOGUKSN_KBN, not
            ' DB_TKTSYOGUKSN_KBN.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            sql.Append("AND DB_TKTSYOGUKSN_KBN IS NOT NULL ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN, DB_SSTRUI_KBN")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（サービス種類指定-ベースアップ等支援加算）
        ''' </summary>
        Private Function CreateFindCareServicesByServiceKindSqlForBaseupSienksn() As String

            ' Follows the same pattern for rows with DB_BASEUPKSN_KBN set, with the same fixed
            ' order and parameter sequence.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_MSTTNU_KBN = ? ")
            sql.Append("AND DB_BASEUPKSN_KBN IS NOT NULL ")
            sql.Append("ORDER BY ")
            sql.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN, DB_SSTRUI_KBN")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（主キー指定）
        ''' </summary>
        Private Function CreateFindCareServiceSql() As String

            ' Matches a date range instead of an exact start date, so it finds the version of one
            ' item valid on a given date. Bind service kind, item, DB_MSTTNU_KBN, then the two
            ' dates. If validity periods overlap, more than one row can come back, and there is no
            ' ORDER BY to decide which comes first.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = ? ")
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 更新処理用SQL構築
        ''' </summary>
        Private Function CreateUpdateCareServicesSql() As String

            ' There is no WHERE clause, so executing this sets DB_MSTTNU_KBN to '1' on every row
            ' of T1MST04; it takes no parameters.
            Dim sql As New StringBuilder()
            sql.Append("UPDATE T1MST04  ")
            sql.Append("SET DB_MSTTNU_KBN = '1' ")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（主キー指定）
        ''' </summary>
        Private Function CreateFindSupportCareServiceSql() As String

            ' T1MST04 counterpart of CreateFindCareServiceSql, with the identical parameter order:
            ' service kind, item, DB_MSTTNU_KBN, then the two window dates.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T1MST04 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = ? ")
            sql.Append("    AND (DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ?) ")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 検索処理用SQL構築（主キー指定）
        ''' </summary>
        Private Function CreateFindByPrimaryKeySql() As String

            ' Matches all four key columns exactly, so once the primary key is in place at most
            ' one row can come back. Bind the values in key order.
            Dim sql As New StringBuilder
            sql.Append("SELECT * FROM T1MST01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD = ? ")
            sql.Append("    AND DB_MSTTNU_KBN = ?")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 取得処理用SQL構築
        ''' </summary>
        Private Function CreateGetCountOfCareService() As String

            ' Counts T1MST01 rows whose DB_MSTSBT_KBN is '1' or '2', across every DB_MSTTNU_KBN
            ' value; no parameters are bound.
            Dim sql As New StringBuilder
            sql.Append("SELECT COUNT(*) FROM T1MST01 ")
            sql.Append("WHERE DB_MSTSBT_KBN IN ('1', '2')")
            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 取得処理用SQL構築
        ''' </summary>
        Private Function CreateGetCountOfCommunityServiceSql(ByVal input As Boolean) As String

            ' Counts rows with DB_MSTSBT_KBN '3'. When input is True it counts those with
            ' DB_MSTTNU_KBN '1', and when False those with '0'; rows with any other value in that
            ' column are counted by neither. No parameters are bound.
            Dim sql As New StringBuilder
            sql.Append("SELECT COUNT(*) FROM T1MST01 ")
            sql.Append("WHERE DB_MSTSBT_KBN = '3' ")
            If input Then
                sql.Append("    AND DB_MSTTNU_KBN = '1'")
            Else
                sql.Append("    AND DB_MSTTNU_KBN = '0'")
            End If
            Return sql.ToString()

        End Function

    End Class
End Namespace
