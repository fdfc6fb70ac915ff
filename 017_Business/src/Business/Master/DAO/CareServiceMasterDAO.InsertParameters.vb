' Fills an OLE DB command's parameter collection from one care-service master record, so that an
' insert statement can run with it. SetInsertParameters reads the record's own getters and three
' objects the record exposes: a control configuration, a search configuration and a calculation
' constraint. It appends 67 parameters in a fixed sequence. OLE DB text commands bind parameters
' by position, not by name, so the order of the Add calls must match the placeholder order of the
' insert SQL, and the names only serve as labels. The service kind code, item code and start date
' are bound directly, and the registration unit is always "1". Every other value passes through
' DBUtil.ToObj first. Parameters are appended without clearing, so the command is expected to
' arrive with an empty collection.
Imports System.Data.OleDb
Imports Business.Master.TO
Imports DAO
'******************************************************************************
'
'  サブシステム: マスタ系(M)
'  処理名      : 介護サービスマスタ DAOクラス(CareServiceMasterDAO)
'
'******************************************************************************
Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

#Region "カメラン対象機能"

#Region "SQL設定"
        ''' <summary>
        ''' パラメータを設定
        ''' </summary>
        ''' <param name="command">DBコマンド</param>
        ''' <param name="careService">サービス内容(介護)</param>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal careService As Business.Master.TO.CareService)

            '処理内容
            '1.パラメータを設定

            '介護サービス区分
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode)) '介護サービス種類コード
            '介護サービス項目コード
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode)) '介護サービス項目コード
            '開始年月日
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate)) '開始年月日
            '終了年月日
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate))) '終了年月日
            '登録単位区分
            command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1")) '登録単位区分
            '介護サービス略称
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName))) '介護サービス略称
            'numeric   '限度単位数
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage))) '限度単位数
            'numeric   '単位数種別コード
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType))) '単位数種別コード
            '算出単位コード
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit))) '算出単位コード
            'numeric   '算定数
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod))) '算定数
            '限度額組合区分
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType))) '限度額組合区分
            'numeric   '限度額組合数
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount))) '限度額組合数
            '非給付区分
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport))) '非給付区分
            '非計画作成加算
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport))) '非計画作成加算
            '非要支援１
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1))) '非要支援１
            '非要支援２
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2))) '非要支援２
            '非要介護１
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1))) '非要介護１
            '非要介護２
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2))) '非要介護２
            '非要介護３
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3))) '非要介護３
            '非要介護４
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4))) '非要介護４
            '非要介護５
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5))) '非要介護５
            '非要支援老人訪問看護
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure))) '非要支援老人訪問看護
            'control_setting   '管理設定
            Dim serviceConfiguration As Business.Master.TO.ServiceControlConfiguration = careService.GetControlConfiguration
            ' These sub-objects, together with the control configuration fetched just above, are
            ' fetched once and reused by many calls below. None of them is checked for null. If
            ' GetControlConfiguration or GetSearchConfiguration returns Nothing, the first
            ' dereference throws a NullReferenceException at position 23. The command is then left
            ' holding only the first 22 parameters.
            Dim searchConfiguration As Business.Master.TO.ServiceSearchConfiguration = careService.GetSearchConfiguration
            ' The calculation constraint feeds only one parameter, the terminal-care value at
            ' position 50. It too must be non-null, or the failure comes after 49 parameters have
            ' already been added.
            Dim calcConstraint As Business.Master.TO.CalcConstraint = careService.GetCalcConstraint
            '特別地域加算
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfiguration.GetSpecialAreaAdder))) '特別地域加算
            'service_day_type   'サービス日（開始・終了）指定
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(serviceConfiguration.GetServiceDayType))) 'サービス日（開始・終了）指定
            'supply_limit_type   '支給限度額区単位
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(serviceConfiguration.GetSupplyLimitType))) '支給限度額区単位
            'emergency_calc_type   '緊急時算定可否
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(serviceConfiguration.GetEmergencyCalcType))) '緊急時算定可否
            'overnight_type   '宿泊日数算定可否
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(serviceConfiguration.GetOvernightType))) '宿泊日数算定可否
            'consultation_type   '他事業所訪問相談指導可否
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(serviceConfiguration.GetConsultationType))) '他事業所訪問相談指導可否
            'remarks_condition   '摘要必須項目
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition))) '摘要必須項目
            '定員超過サービス
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(searchConfiguration.GetOverLossType))) '定員超過サービス
            '事業所種類
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(searchConfiguration.GetOfficeType))) '事業所種類
            '施設類型/施設設置
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(searchConfiguration.GetFacilityType))) '施設類型/施設設置
            '事業所所要時間_開始
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(searchConfiguration.GetRequiredStartTime))) '事業所所要時間_開始
            '事業所所要時間_終了
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(searchConfiguration.GetRequiredEndTime))) '事業所所要時間_終了
            '事業所人員配置区分
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(searchConfiguration.GetAllocationType))) '事業所人員配置区分
            '訓練システム
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(searchConfiguration.GetExerciseSystem))) '訓練システム
            'リハビリテーション
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(searchConfiguration.GetRehabilitation))) 'リハビリテーション
            '夜勤職員基準
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(searchConfiguration.GetNightWorkBase))) '夜勤職員基準
            '認知症専門ケア加算
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(searchConfiguration.GetAcknowledgmentWing))) '認知症専門ケア加算
            '個室
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(serviceConfiguration.GetServiceRoomType))) '個室
            '経営基準利益率
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(serviceConfiguration.GetManagementStandard))) '経営基準利益率
            '種類数計算方法
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(serviceConfiguration.GetKindNumCalcType))) '種類数計算方法
            'サービス量
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(serviceConfiguration.GetServiceCondition))) 'サービス量
            '要介項目選択_事業区分 
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(searchConfiguration.GetOfficedivision))) '事業所区分
            '要介項目選択_事業所区分 
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(searchConfiguration.GetOfficedivision))) '事業所区分　※重複項目のため値は上と同じにする。
            '要介項目選択_地域区分
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(searchConfiguration.GetAreaivision))) '地域区分
            '総合事業_省略区分
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(searchConfiguration.GetSyoguksn))) '省略区分
            '総合事業_省略単位数
            'numeric   '総合事業単位数
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn))) '総合事業単位数
            '外部サービス
            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj(serviceConfiguration.GetExternalServiceKindCode))) '外部サービスコード
            'char      '算定条件
            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj(calcConstraint.GetTerminalCareSystem))) 'ターミナルケアシステム
            'サービス種別
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(careService.GetServiceType))) 'サービス種別
            'サービスマスタ_在宅入院中訪看区別
            command.Parameters.Add(New OleDbParameter("DB_DPC_KBN", DBUtil.ToObj(careService.GetDPCFlag))) 'サービスマスタ_在宅入院中訪看区別
            ' Positions 53 through 67 all come from the search configuration and follow the DPC
            ' flag at position 52. This value therefore binds to the 53rd placeholder of the
            ' insert SQL.
            command.Parameters.Add(New OleDbParameter("DB_SYBSGSN_KBN", DBUtil.ToObj(searchConfiguration.GetSybsgsn))) '障害者施設等の区分
            ' Position 54. The parameter name has no binding meaning under OLE DB. A mistyped name
            ' would go unnoticed, while a misplaced call would store the value in a different
            ' column.
            command.Parameters.Add(New OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(searchConfiguration.GetSmbldgsn))) 'サービスマスタ_建物からの移動による減算
            ' Position 55. Inserting a new call anywhere in this run shifts every later position
            ' by one. The column list of the insert SQL and this sequence have to change together.
            command.Parameters.Add(New OleDbParameter("DB_TTJGSKSN4_KBN", DBUtil.ToObj(searchConfiguration.GetTtjgsksn4))) '特定事業所加算_4区分
            command.Parameters.Add(New OleDbParameter("DB_TERCAREMNG_KBN", DBUtil.ToObj(searchConfiguration.GetTercaremng))) 'ターミナルケアマネジメント加算
            ' Position 57. The getter's value is passed to DBUtil.ToObj and the result is bound
            ' unchanged. No defaulting or validation happens in this method.
            command.Parameters.Add(New OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(searchConfiguration.GetTokuteiSyoguksn))) '特定処遇改善加算
            command.Parameters.Add(New OleDbParameter("DB_KANSENSAI_KBN", DBUtil.ToObj(searchConfiguration.GetKansenTiaou))) '感染症対応直接者加算
            ' Position 59. Like its neighbours, it reads from the same searchConfiguration
            ' instance fetched once above, so all of these values describe one record.
            command.Parameters.Add(New OleDbParameter("DB_IKOUMITEI_KBN", DBUtil.ToObj(searchConfiguration.GetIkouMitei))) '移行準備未定着減算
            ' Position 60. The getter and the parameter name are paired only by this call. When
            ' reordering, move the whole call so the value stays with its placeholder.
            command.Parameters.Add(New OleDbParameter("DB_TOKHOU5_KBN", DBUtil.ToObj(searchConfiguration.GetTokuteiV))) '特別治療費による区分
            command.Parameters.Add(New OleDbParameter("DB_SEIRIHA_KBN", DBUtil.ToObj(searchConfiguration.GetSeikatuRiha))) '生活機能向上連携加算（Ⅰ）の場合の理学療法士等の要件を緩和
            ' Position 62. Values from this run are kept as separate parameters even where two of
            ' them might read the same getter. Each position still needs its own Add call.
            command.Parameters.Add(New OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(searchConfiguration.GetKaigoKansenTokurei))) '介護職員等による喀痰吸引等・経管栄養の実施要件が緩和される特例(基本型通所介護等)
            ' Position 63. The count of Add calls must equal the number of placeholders. One call
            ' too many or too few makes the command fail when executed instead of shifting
            ' silently.
            command.Parameters.Add(New OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(searchConfiguration.GetBaseupSienKsn))) 'ベースアップ等支援加算
            command.Parameters.Add(New OleDbParameter("DB_KOUREIGSN_KBN", DBUtil.ToObj(searchConfiguration.GetKaigoGyakutaiBoushi))) '高齢者虐待防止措置未実施減算
            ' Position 65, the third from the end of the sequence.
            command.Parameters.Add(New OleDbParameter("DB_KSYSVSGSN_KBN", DBUtil.ToObj(searchConfiguration.GetKaigoKsyouService))) '介護老人福祉施設のサービス費
            command.Parameters.Add(New OleDbParameter("DB_STRMSBGSN_KBN", DBUtil.ToObj(searchConfiguration.GetKaigoSatelliteTaisei))) '有料老人ホームの短期利用遠隔サテライト体制加算
            ' Last parameter, position 67. A column appended to the insert should be added after
            ' this call, so that every earlier position stays where the SQL expects it.
            command.Parameters.Add(New OleDbParameter("DB_GMKZKKMSTGSN_KBN", DBUtil.ToObj(searchConfiguration.GetKaigoGyomuKeikakuMisakutei))) '見守り機器未設置減算
        End Sub

#End Region

#End Region

    End Class

End Namespace
