' Builds the bind-parameter list for inserting one care service master row through OleDb. The
' single method reads a CareService object in two ways. Some values come through its Service view,
' and the rest come from the control configuration, search configuration and calculation
' constraint it exposes. It appends one OleDbParameter per column to the caller's command. OleDb
' text commands bind parameters by position, not by the names given here, so the command's SQL
' must list its placeholders in exactly this order. The collection is never cleared, so running
' this twice on one command, or on a command that already holds parameters, duplicates or shifts
' these positions.
Imports System.Data.OleDb
Imports Business.Master.TO
Imports DAO

Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

        ''' <summary>
        ''' サービスマスタ登録用パラメータを設定する
        ''' </summary>
        ''' <param name="command">DbCommand</param>
        ''' <param name="careService">介護サービスマスタデータ</param>
        Private Sub SetInsertInvoiceSevenLoadParameters(ByRef command As IDbCommand, ByVal careService As CareService)

            ' The service kind code, service item code and start date that identify the row are
            ' passed exactly as returned, without DBUtil.ToObj, unlike the columns that follow.
            ' DirectCast only checks that careService is a Service and throws InvalidCastException
            ' otherwise; it creates no new object.
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", DirectCast(careService, Service).GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", DirectCast(careService, Service).GetServiceItemCode()))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", DirectCast(careService, Service).GetStartDate()))
            ' The end date is the first value routed through DBUtil.ToObj; every later column is
            ' too, except the fixed master kind on the next line.
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(DirectCast(careService, Service).GetEndDate())))
            ' Master kind is always "0" for rows inserted through this method, whatever
            ' careService holds.
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0")) ' マスタ区分
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(DirectCast(careService, Service).GetServiceName())))
            ' The unitage is bound here, while the separate treatment-improvement unitage comes
            ' from another Service getter much later, after the treatment-improvement type.
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(DirectCast(careService, Service).GetUnitage())))
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(DirectCast(careService, Service).GetUnitageType())))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(DirectCast(careService, Service).GetCalcUnit())))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(DirectCast(careService, Service).GetCalcPriod())))
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetCombType())))
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(DirectCast(careService, Service).GetLimitCount())))
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNonSupport())))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetProgressSupport())))
            ' The need-of-support and need-of-care flags are bound in ascending level order,
            ' support 1 and 2 then care 1 to 5, and the SQL placeholders must follow that same
            ' order.
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfSupport1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfSupport2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfCare1())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfCare2())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfCare3())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfCare4())))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetNeedOfCare5())))
            ' Old measure is the one value in this opening block read directly from careService
            ' rather than through the Service cast.
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure())))

            ' The control and search configurations are fetched once and reused by the blocks
            ' below, which interleave the two. If either getter returns Nothing, the first call
            ' made on it throws NullReferenceException, leaving the command with a partial
            ' parameter list.
            Dim controlConfig As ServiceControlConfiguration = careService.GetControlConfiguration()
            Dim searchConfig As ServiceSearchConfiguration = careService.GetSearchConfiguration()
            ' 特別地域加算
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfig.GetSpecialAreaAdder())))
            ' サービス日単位
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(controlConfig.GetServiceDayType())))
            ' 支給限度額計算区分
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(controlConfig.GetSupplyLimitType())))
            '緊急時加算
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(controlConfig.GetEmergencyCalcType())))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(controlConfig.GetOvernightType())))
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(controlConfig.GetConsultationType())))
            ' 備考条件
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetRemarksCondition())))
            ' This search-configuration value sits among control-configuration columns; only its
            ' position matters to the statement, not which object supplied it.
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(searchConfig.GetOverLossType())))

            ''' 事業所種類        
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(searchConfig.GetOfficeType())))
            '''施設種類
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(searchConfig.GetFacilityType())))
            '''所要時間開始
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(searchConfig.GetRequiredStartTime())))
            '''所要時間終了
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(searchConfig.GetRequiredEndTime())))
            ' The allocation type is bound between the required end time and the exercise system,
            ' so a placeholder inserted or removed near here shifts every following value by one.
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(searchConfig.GetAllocationType())))
            '''機能訓練体制
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(searchConfig.GetExerciseSystem())))
            '''リハビリ
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(searchConfig.GetRehabilitation())))
            '''夜勤職員基準
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(searchConfig.GetNightWorkBase())))
            ' This closes the run of search-configuration values; the control-configuration
            ' columns for room, management standard and kind-count calculation follow.
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(searchConfig.GetAcknowledgmentWing())))

            ' サービス実施場所
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(controlConfig.GetServiceRoomType())))
            ' 管理基準
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(controlConfig.GetManagementStandard())))
            ' 件数計算区分
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(controlConfig.GetKindNumCalcType())))

            ' The calculation constraint is read here and first used a few parameters down; like
            ' the two configuration objects, it must not be Nothing.
            Dim calcConst As CalcConstraint = careService.GetCalcConstraint()
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(controlConfig.GetServiceCondition())))
            ' Only the total of the added and base accepted-user counts is stored, computed before
            ' DBUtil.ToObj sees it; with numeric results of 2 and 18, DB_TORIUSR_CNT receives 20.
            command.Parameters.Add(New OleDbParameter("DB_TORIUSR_CNT", DBUtil.ToObj(controlConfig.GetAcceptUserCountAdd() + controlConfig.GetAcceptUserCount())))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSCALC_KBN", DBUtil.ToObj(controlConfig.GetSpecialOfficeType())))
            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj(controlConfig.GetExternalServiceKindCode())))
            command.Parameters.Add(New OleDbParameter("DB_DAJGSCALC_KBN", DBUtil.ToObj(controlConfig.GetBigOfficeCalcType())))
            ' From here every calcConst flag is bound as one uninterrupted run, so a new
            ' constraint column belongs at the matching spot in both this run and the SQL column
            ' list.
            command.Parameters.Add(New OleDbParameter("DB_TTJGSHOU_KBN", DBUtil.ToObj(calcConst.GetSpecialOfficeCare())))
            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj(calcConst.GetTerminalCareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_EYMNG_KBN", DBUtil.ToObj(calcConst.GetNutritionSystem())))
            command.Parameters.Add(New OleDbParameter("DB_KOUKJ_KBN", DBUtil.ToObj(calcConst.GetOralUpgradeSystem())))
            command.Parameters.Add(New OleDbParameter("DB_YGNINCARE_KBN", DBUtil.ToObj(calcConst.GetYoungCareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_KINUKE_KBN", DBUtil.ToObj(calcConst.GetEmergencySystem())))
            command.Parameters.Add(New OleDbParameter("DB_ONCALL_KBN", DBUtil.ToObj(calcConst.GetNightCareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSKYT_KBN", DBUtil.ToObj(calcConst.GetSpecialOfficeSupport())))
            command.Parameters.Add(New OleDbParameter("DB_UNITCARE_KBN", DBUtil.ToObj(calcConst.GetUnitCareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_JYUTAI_KBN", DBUtil.ToObj(calcConst.GetSeriousSystem())))
            command.Parameters.Add(New OleDbParameter("DB_JUNUNTCARE_KBN", DBUtil.ToObj(calcConst.GetSemiUnitCareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_ANZNKNR_KBN", DBUtil.ToObj(calcConst.GetSafetySystem())))
            command.Parameters.Add(New OleDbParameter("DB_BODYKH_KBN", DBUtil.ToObj(calcConst.GetPhysicalConstraint())))
            command.Parameters.Add(New OleDbParameter("DB_HOMESHAR_KBN", DBUtil.ToObj(calcConst.GetHomeShareSystem())))
            command.Parameters.Add(New OleDbParameter("DB_UNDKKJ_KBN", DBUtil.ToObj(calcConst.GetMotorAbilitySystem())))
            command.Parameters.Add(New OleDbParameter("DB_JGSHKCALC_KBN", DBUtil.ToObj(calcConst.GetOfficeGrade())))
            command.Parameters.Add(New OleDbParameter("DB_IRYRNK_KBN", DBUtil.ToObj(calcConst.GetMedicalLinkSystem())))
            command.Parameters.Add(New OleDbParameter("DB_SYOJTK_KBN", DBUtil.ToObj(calcConst.GetSmallHomeSystem())))

            ''' サービス種類          
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetServiceType())))
            ''' サービス提供内容
            command.Parameters.Add(New OleDbParameter("DB_SVSSPL_CONT", DBUtil.ToObj(controlConfig.GetServiceOfferContent())))

            ' The small-office area, small-office scope and service-zone types are bound together,
            ' straight after the service offer content.
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(controlConfig.GetSmallOfficeZoonType())))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(controlConfig.GetSmallOfficeScopeType())))
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(controlConfig.GetServiceZoneType())))
            ''' 処遇改善加算区分
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(controlConfig.GetSyoguksn())))
            ''' 処遇改善加算単位
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(DirectCast(careService, Service).GetUnitageSyoguksn())))
            ''' DPC区分
            command.Parameters.Add(New OleDbParameter("DB_DPC_KBN", DBUtil.ToObj(DirectCast(careService, Service).GetDPCFlag())))

            ' From here to the end every value comes from the search configuration, so this whole
            ' tail depends on the searchConfig reference fetched near the top.
            command.Parameters.Add(New OleDbParameter("DB_SYBSGSN_KBN", DBUtil.ToObj(searchConfig.GetSybsgsn())))
            command.Parameters.Add(New OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(searchConfig.GetSmbldgsn())))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSKSN4_KBN", DBUtil.ToObj(searchConfig.GetTtjgsksn4())))
            command.Parameters.Add(New OleDbParameter("DB_TERCAREMNG_KBN", DBUtil.ToObj(searchConfig.GetTercaremng())))
            ''' 特定処遇改善加算
            command.Parameters.Add(New OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(searchConfig.GetTokuteiSyoguksn())))
            ' The value from GetKansenTiaou binds to DB_KANSENSAI_KBN, and the one from
            ' GetKaigoKansenTokurei binds later to DB_KANSENTOK_KBN; these are separate columns,
            ' each fixed to its own position.
            command.Parameters.Add(New OleDbParameter("DB_KANSENSAI_KBN", DBUtil.ToObj(searchConfig.GetKansenTiaou())))
            ''' 移行未定区分
            command.Parameters.Add(New OleDbParameter("DB_IKOUMITEI_KBN", DBUtil.ToObj(searchConfig.GetIkouMitei())))
            command.Parameters.Add(New OleDbParameter("DB_TOKHOU5_KBN", DBUtil.ToObj(searchConfig.GetTokuteiV())))
            ''' 生活機能向上加算
            command.Parameters.Add(New OleDbParameter("DB_SEIRIHA_KBN", DBUtil.ToObj(searchConfig.GetSeikatuRiha())))
            ''' 介護感染症特例区分
            command.Parameters.Add(New OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(searchConfig.GetKaigoKansenTokurei())))
            ''' ベースアップ等支援加算の有無
            command.Parameters.Add(New OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(searchConfig.GetBaseupSienKsn())))
            ''' 高齢者虐待防止
            command.Parameters.Add(New OleDbParameter("DB_KOUREIGSN_KBN", DBUtil.ToObj(searchConfig.GetKaigoGyakutaiBoushi())))
            ' A new column added after the last parameter here needs its placeholder to be the
            ' last one in the insert statement too.
            command.Parameters.Add(New OleDbParameter("DB_KSYSVSGSN_KBN", DBUtil.ToObj(searchConfig.GetKaigoKsyouService())))
            ''' サテライト体制
            command.Parameters.Add(New OleDbParameter("DB_STRMSBGSN_KBN", DBUtil.ToObj(searchConfig.GetKaigoSatelliteTaisei())))
            ''' 業務継続計画未策定
            command.Parameters.Add(New OleDbParameter("DB_GMKZKKMSTGSN_KBN", DBUtil.ToObj(searchConfig.GetKaigoGyomuKeikakuMisakutei())))

        End Sub

    End Class

End Namespace
