#Region "ãŠã¾ã˜ãªã„"
Imports Business.Master.TO
Imports DAO
Imports Business.Master.DAO
Imports System.Data
Imports System.Data.OleDb
#End Region


Namespace Business.Master.DAO
Partial Public Class CareServiceMasterDAO
    Implements ICareServiceMasterDAO

#Region "Insert,Update"

    '---------------------------------------------------------------------------------------------------------------------------
    '技識地域限定加算、提供時間により加算、体制,療養管理減算...
    '---------------------------------------------------------------------------------------------------------------------------

    ''' <summary>
    ''' Insert,Updateパラメタ設定
    ''' </summary>
    ''' <param name="command"></param>
    ''' <param name="careService"></param>
    ''' <remarks></remarks>
    Private Sub SetInsertLoadParameters(ByRef command As IDbCommand, ByVal careService As CareService)

        'サービス種類
        command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode))
        'サービス項目
        command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode))
        '適用開始日
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate))
        '適用終了日
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate)))
        '更新見え消し区分
        command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
        'サービス略称
        command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName)))
        '具象単位
        command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage)))
        '単位記載区分
        command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType)))
        '算定単位コード
        command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit)))
        '算定数
        command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod)))
        '具象実施区分
        command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType)))
        '制限数
        command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount)))
        '非該当区分
        command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport)))
        '非該当計画区分
        command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport)))
        '非該当要支援1区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1)))
        '非該当要支援2区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2)))
        '非該当要介護1区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1)))
        '非該当要介護2区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2)))
        '非該当要介護3区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3)))
        '非該当要介護4区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4)))
        '非該当要介護5区分
        command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5)))
        '非該当措置区分
        command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure)))

        '管理コントロール
        '管理構成設定
        Dim mngCon As ServiceControlConfiguration = careService.GetControlConfiguration
        '検索構成設定
        Dim schCon As ServiceSearchConfiguration = careService.GetSearchConfiguration

        '地域区分
        command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(schCon.GetSpecialAreaAdder)))
        '実施日数区分
        command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(mngCon.GetServiceDayType)))
        '支給限度区分
        command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(mngCon.GetSupplyLimitType)))
        '緊急時算定区分
        command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(mngCon.GetEmergencyCalcType)))
        '外泊時区分
        command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(mngCon.GetOvernightType)))
        '相談支援区分
        command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(mngCon.GetConsultationType)))
        '合計時間区分
        command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition)))
        '逓減区分
        command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(schCon.GetOverLossType)))
        '事業所種類区分
        command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(schCon.GetOfficeType)))
        '施設類型
        command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(schCon.GetFacilityType)))
        '要支援開始時間区分
        command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(schCon.GetRequiredStartTime)))
        '要支援終了時間"DB_SYOYOU_END"
        command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(schCon.GetRequiredEndTime)))
        '事業所人員区分
        command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(schCon.GetAllocationType)))
        '機能訓練指導体制
        command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(schCon.GetExerciseSystem)))
        'リハビリテーション
        command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(schCon.GetRehabilitation)))
        '夜勤職員基準
        command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(schCon.GetNightWorkBase)))
        '事業所棟区分
        command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(schCon.GetAcknowledgmentWing)))
        '提供サービス時間数
        command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(mngCon.GetServiceRoomType)))
        'マネジメント基準区分
        command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(mngCon.GetManagementStandard)))
        '種類数算定区分
        command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(mngCon.GetKindNumCalcType)))

        '算定制約設定
        Dim calcCon As CalcConstraint = careService.GetCalcConstraint
        'サービス料区分
        command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(mngCon.GetServiceCondition)))
        '受入ユーザー人数
        command.Parameters.Add(New OleDbParameter("DB_TORIUSR_CNT", DBUtil.ToObj(mngCon.GetAcceptUserCount)))
        '特事業所算定区分
        command.Parameters.Add(New OleDbParameter("DB_TTJGSCALC_KBN", DBUtil.ToObj(mngCon.GetSpecialOfficeType)))
        '他サービス種類コード
        command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj(mngCon.GetExternalServiceKindCode)))
        '大事業所算定区分
        command.Parameters.Add(New OleDbParameter("DB_DAJGSCALC_KBN", DBUtil.ToObj(mngCon.GetBigOfficeCalcType)))
        '特事業所加算区分
        command.Parameters.Add(New OleDbParameter("DB_TTJGSHOU_KBN", DBUtil.ToObj(calcCon.GetSpecialOfficeCare)))
        'ターミナルケア区分
        command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj(calcCon.GetTerminalCareSystem)))
        '栄養マネジメント
        command.Parameters.Add(New OleDbParameter("DB_EYMNG_KBN", DBUtil.ToObj(calcCon.GetNutritionSystem)))
        '口腔連携区分
        command.Parameters.Add(New OleDbParameter("DB_KOUKJ_KBN", DBUtil.ToObj(calcCon.GetOralUpgradeSystem)))
        '若年性認知症区分
        command.Parameters.Add(New OleDbParameter("DB_YGNINCARE_KBN", DBUtil.ToObj(calcCon.GetYoungCareSystem)))
        '緊急時対応区分
        command.Parameters.Add(New OleDbParameter("DB_KINUKE_KBN", DBUtil.ToObj(calcCon.GetEmergencySystem)))
        'オンコール区分
        command.Parameters.Add(New OleDbParameter("DB_ONCALL_KBN", DBUtil.ToObj(calcCon.GetNightCareSystem)))
        '特事業所加算区分
        command.Parameters.Add(New OleDbParameter("DB_TTJGSKYT_KBN", DBUtil.ToObj(calcCon.GetSpecialOfficeSupport)))
        'ユニットケア体制
        command.Parameters.Add(New OleDbParameter("DB_UNITCARE_KBN", DBUtil.ToObj(calcCon.GetUnitCareSystem)))
        '重度化体制区分
        command.Parameters.Add(New OleDbParameter("DB_JYUTAI_KBN", DBUtil.ToObj(calcCon.GetSeriousSystem)))
        '準ユニットケア体制
        command.Parameters.Add(New OleDbParameter("DB_JUNUNTCARE_KBN", DBUtil.ToObj(calcCon.GetSemiUnitCareSystem)))
        '安全管理体制
        command.Parameters.Add(New OleDbParameter("DB_ANZNKNR_KBN", DBUtil.ToObj(calcCon.GetSafetySystem)))
        '身体拘束廃止
        command.Parameters.Add(New OleDbParameter("DB_BODYKH_KBN", DBUtil.ToObj(calcCon.GetPhysicalConstraint)))
        'ホーム・シェア区分
        command.Parameters.Add(New OleDbParameter("DB_HOMESHAR_KBN", DBUtil.ToObj(calcCon.GetHomeShareSystem)))
        '運動機能向上連携加算
        command.Parameters.Add(New OleDbParameter("DB_UNDKKJ_KBN", DBUtil.ToObj(calcCon.GetMotorAbilitySystem)))
        '事業所等級加算区分
        command.Parameters.Add(New OleDbParameter("DB_JGSHKCALC_KBN", DBUtil.ToObj(calcCon.GetOfficeGrade)))
        '医療連携体制
        command.Parameters.Add(New OleDbParameter("DB_IRYRNK_KBN", DBUtil.ToObj(calcCon.GetMedicalLinkSystem)))
        '小規模多機能体制
        command.Parameters.Add(New OleDbParameter("DB_SYOJTK_KBN", DBUtil.ToObj(calcCon.GetSmallHomeSystem)))
        'マスタサービス種別
        command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(careService.GetServiceType)))
        '要介護事項
        command.Parameters.Add(New OleDbParameter("DB_SVSSPL_CONT", DBUtil.ToObj(mngCon.GetServiceOfferContent)))
        '小規模事業所エリア
        command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(mngCon.GetSmallOfficeZoonType)))
        '小規模対象外
        command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(mngCon.GetSmallOfficeScopeType)))
        'マン・マンサービス区分
        command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(mngCon.GetServiceZoneType)))
        '消費区分
        command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(mngCon.GetSyoguksn)))
        '消費単位
        command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn)))
        'DPC区分
        command.Parameters.Add(New OleDbParameter("DB_DPC_KBN", DBUtil.ToObj(careService.GetDPCFlag)))
        '処遇加算Ⅲ
        command.Parameters.Add(New OleDbParameter("DB_SYBSGSN_KBN", DBUtil.ToObj(schCon.GetSybsgsn)))
        '処遇加算Ⅲ
        command.Parameters.Add(New OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(schCon.GetSmbldgsn)))

        '特事業所加算（Ⅳ） 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_TTJGSKSN4_KBN", DBUtil.ToObj(schCon.GetTtjgsksn4)))
        'ターミナルケアマネジメント加算
        command.Parameters.Add(New OleDbParameter("DB_TERCAREMNG_KBN", DBUtil.ToObj(schCon.GetTercaremng)))
        '特定施設入居者生活介護の看取り介護に関する報酬 対象サービス  
        command.Parameters.Add(New OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(schCon.GetTokuteiSyoguksn)))
        '感染症対策の強化
        command.Parameters.Add(New OleDbParameter("DB_KANSENSAI_KBN", DBUtil.ToObj(schCon.GetKansenTiaou)))
        '移行準備支援加算
        command.Parameters.Add(New OleDbParameter("DB_IKOUMITEI_KBN", DBUtil.ToObj(schCon.GetIkouMitei)))
        '特定処遇改善加算（Ⅴ）  対象サービス
        command.Parameters.Add(New OleDbParameter("DB_TOKHOU5_KBN", DBUtil.ToObj(schCon.GetTokuteiV)))
        ' 生活機能向上連携加算 対象サービス   
        command.Parameters.Add(New OleDbParameter("DB_SEIRIHA_KBN", DBUtil.ToObj(schCon.GetSeikatuRiha)))
        '介護感染特例 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(schCon.GetKaigoKansenTokurei)))
        '介護職員等ベースアップ等支援加算 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(schCon.GetBaseupSienKsn)))
        '高齢者虐待防止 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_KOUREIGSN_KBN", DBUtil.ToObj(schCon.GetKaigoGyakutaiBoushi)))
        '過少サービス 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_KSYSVSGSN_KBN", DBUtil.ToObj(schCon.GetKaigoKsyouService)))
        'サテライト体制 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_STRMSBGSN_KBN", DBUtil.ToObj(schCon.GetKaigoSatelliteTaisei)))
        '業務継続計画未策定 対象サービス
        command.Parameters.Add(New OleDbParameter("DB_GMKZKKMSTGSN_KBN", DBUtil.ToObj(schCon.GetKaigoGyomuKeikakuMisakutei)))
    End Sub

#End Region

End Class
End Namespace
