' Turns rows read from the enterprise service master query into EnterpriseService transfer objects
' for the partial EnterpriseServiceDAO class. AssembleOfficeEnterpriseServiceList reads a wide row
' that joins care service columns, service control flags, eligibility by care level and search
' condition codes. Some of these values are set on the control and search configuration objects
' that the new EnterpriseService hands out. AssembleUnitsMaster builds a much smaller object that
' holds only an insurance number, a date and a count. Both methods read the current row and do not
' advance the reader, so the caller must call Read before each call.
Imports DALUtil = DAO.DBUtil
Imports Business.Master.TO
Namespace Business.Master.DAO
    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO

        ''' <summary>
        ''' 事業所サービスマスタから事業所検索データレコード取得
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>事業所サービスマスタ</returns>
        Private Function AssembleOfficeEnterpriseServiceList(ByVal dataReader As System.Data.IDataReader) As Business.Master.TO.EnterpriseService
            ' Each call creates a fresh object, so every row maps to its own EnterpriseService and
            ' rows share no state.
            Dim enService As New Business.Master.TO.EnterpriseService
            ' The supply limit type is written through this object, not through a setter on
            ' enService. Only enService is returned.
            Dim Ctrl As ServiceControlConfiguration = enService.GetControlConfiguration
            ' Area, office, scale, treatment improvement and other search-condition codes are
            ' written here rather than on enService.
            Dim Srch As ServiceSearchConfiguration = enService.GetSearchConfiguration

            '介護サービスマスタ
            '介護保険番号
            enService.SetInsuranceNo(DALUtil.ToStr(dataReader("DB_PWI_BAN")))
            '種類
            enService.SetServiceKindCode(DALUtil.ToStr(dataReader("T05.DB_SVSSYU_COD")))
            '項目
            enService.SetServiceItemCode(DALUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            '共通項目
            '適用開始日
            enService.SetStartDate(DALUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            '適用終了日
            enService.SetEndDate(DALUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            '名称
            enService.SetServiceName(DALUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
            '月額単位数/回数
            enService.SetUnitage(DALUtil.ToInt(dataReader("DB_GSI_TNI")))
            '額／率区分
            enService.SetCalcUnit(DALUtil.ToStr(dataReader("DB_STETNI_COD")))
            '限度額
            enService.SetLimitCount(DALUtil.ToInt(dataReader("DB_SGN_SUU")))
            '算定月数
            enService.SetCalcPriod(DALUtil.ToStr(dataReader("DB_SNT_SUU")))

            'サービス制御情報
            '支給限度基準額区分
            Ctrl.SetSupplyLimitType(DALUtil.ToStr(dataReader("DB_SKULMT_KBN")))
            '給付率
            enService.SetBenefitRate(DALUtil.ToShort(dataReader("DB_KYF_PER")))
            '利用者負担額
            enService.SetUserWeightedAmount(DALUtil.ToInt(dataReader("DB_RIYFTN_GAK")))
            '事業対象区分
            enService.SetJigyoTaisyo(DALUtil.ToStr(dataReader("DB_JGYJKY_KBN")))
            '要支援1
            enService.SetNeedOfSupport1(DALUtil.ToStr(dataReader("DB_YSN1JKY_KBN")))
            '要支援2
            enService.SetNeedOfSupport2(DALUtil.ToStr(dataReader("DB_YSN2JKY_KBN")))
            '要介護1
            enService.SetNeedOfCare1(DALUtil.ToStr(dataReader("DB_YKG1JKY_KBN")))
            '要介護2
            enService.SetNeedOfCare2(DALUtil.ToStr(dataReader("DB_YKG2JKY_KBN")))
            '要介護3
            enService.SetNeedOfCare3(DALUtil.ToStr(dataReader("DB_YKG3JKY_KBN")))
            '要介護4
            enService.SetNeedOfCare4(DALUtil.ToStr(dataReader("DB_YKG4JKY_KBN")))
            '要介護5
            enService.SetNeedOfCare5(DALUtil.ToStr(dataReader("DB_YKG5JKY_KBN")))

            '事業所サービスマスタ
            '登録年月日
            enService.SetCreateYMD(DALUtil.ToStr(dataReader("DB_CRE_YMD")))

            '単位種別（NWT-16458：令和対応） 
            enService.SetUnitageType(DALUtil.ToStr(dataReader("DB_TNISKB_COD")))

            '【その他】
            '特別地域加算区分
            Srch.SetSpecialAreaAdder(DALUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))

            '以下はサービス検索条件
            '総合事業区分
            enService.SetRemarksCondition(DALUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))
            '事業所_算定対象事業所区分
            Srch.SetOfficedivision(DALUtil.ToStr(dataReader("T05.DB_SJGSARAKSN_KBN")))
            '事業規模

            Srch.SetScaledivision(DALUtil.ToStr(dataReader("T05.DB_SJGSSCLKSN_KBN")))
            '地域区分
            Srch.SetAreadivision(DALUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))
            ' The column is qualified with T05, so the query must alias a table as T05 and select
            ' this name from it. The matching unit count below is read unqualified and converted
            ' with ToInt.
            Srch.SetSyoguksn(DALUtil.ToStr(dataReader("T05.DB_SYOGUKSN_KBN")))

            ' The unit count for the treatment improvement addition goes on enService as an
            ' integer, separate from the code stored on the search configuration.
            enService.SetUnitageSyoguksn(DALUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))

            ' The four codes read here are stored as strings on enService without checking, so any
            ' value the column holds is passed through.
            enService.SetSogoServiceCategoryType(DALUtil.ToStr(dataReader("DB_SOSVSCLS_KBN")))
            enService.SetSogoServiceChangeType(DALUtil.ToStr(dataReader("DB_SOSVSCHG_KBN")))
            enService.SetSogoRateGakuType(DALUtil.ToStr(dataReader("DB_SOHTN_KBN")))
            enService.SetGouseiKbn(DALUtil.ToStr(dataReader("DB_GSISKB_KBN")))

            '特定処遇改善加算区分
            Srch.SetTokuteiSyoguksn(DALUtil.ToStr(dataReader("DB_TKTSYOGUKSN_KBN")))

            '介護職員処遇改善加算・感染症対応力向上
            Srch.SetKaigoKansenTokurei(DALUtil.ToStr(dataReader("DB_KANSENTOK_KBN")))
            '介護職員処遇改善加算・生産性向上
            Srch.SetSmbldgsn(DALUtil.ToStr(dataReader("DB_SMBLDGSN_KBN")))
            '介護職員処遇改善支援加算
            Srch.SetBaseupSienKsn(DALUtil.ToStr(dataReader("DB_BASEUPKSN_KBN")))
            '利用定員別
            Srch.SetRiyouTeiinType(DALUtil.ToStr(dataReader("DB_RIYOUTEIIN_KBN")))

            ' Only enService is returned; the Ctrl and Srch objects are not handed back on their
            ' own.
            Return enService
        End Function


        ''' <summary>
        ''' 事業所サービスマスタから単位マスタ発効レコード取得
        ''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>事業所サービスマスタ</returns>
        Private Function AssembleUnitsMaster(ByVal dataReader As System.Data.IDataReader) As Business.Master.TO.EnterpriseService
            ' A bare EnterpriseService is built, and only the three fields below are filled in.
            ' Every other field is left as the constructor sets it.
            Dim enService As New Business.Master.TO.EnterpriseService

            '介護保険番号
            enService.SetInsuranceNo(DALUtil.ToStr(dataReader("DB_PWI_BAN")))
            ' TRKM_YMD and CNT are not stored master columns, so the query must produce them, for
            ' example as an alias and an aggregate count.
            enService.SetTrkmYmd(DALUtil.ToStr(dataReader("TRKM_YMD")))
            ' CNT is converted with CInt rather than through DALUtil. The query must therefore
            ' always return a non-null number here, because CInt raises InvalidCastException on
            ' DBNull.
            enService.SetTrkmNumBef(CInt(dataReader("CNT")))

            ' Callers get one object per row, holding a count for an insurance number and date.
            Return enService
        End Function

    End Class
End Namespace
