' Turns the current row of an IDataReader into master-data objects: a fully populated
' EnterpriseService, a narrower EnterpriseService with extra search flags, a SeyikyuuMeyisayisyo
' record, and a ServiceKind built from a category code. Each assembler reads only the row the
' reader is on, so the caller must have called Read first and must close the reader itself. Column
' values pass through DBUtil converters before they reach a setter. The row's query must return
' every column name an assembler asks for, because Item fails on a name the reader does not have.
Imports Business.Master.TO
Imports DAO

Namespace Business.Master.DAO

    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO


        ''' <summary>
        ''' Builds the complete EnterpriseService from one row. Most values go straight onto the
        ''' service, but the supply limit type goes to the control configuration and the area,
        ''' office, scale and treatment-improvement flags go to the search configuration. Those two
        ''' objects come from the service's own getters and are never set back, so their values
        ''' reach the result only through what those getters return.
        ''' </summary>
        Private Function AssembleCompleteEnterpriseService(ByVal dataReader As IDataReader) As EnterpriseService

            Dim entService As New EnterpriseService()
            ' Fetched once, before any setter runs, so each later call writes to the same
            ' configuration instance.
            Dim ctrlCfg As ServiceControlConfiguration = entService.GetControlConfiguration()
            Dim sSearchCfg As ServiceSearchConfiguration = entService.GetSearchConfiguration()

            entService.SetInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
            entService.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
            entService.SetServiceItemCode(DBUtil.ToStr(dataReader.Item("DB_SVSKMK_COD")))
            entService.SetStartDate(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")))
            entService.SetEndDate(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")))
            entService.SetServiceName(DBUtil.ToStr(dataReader.Item("DB_SVSRYK_KNJ")))
            entService.SetUnitage(DBUtil.ToInt(dataReader.Item("DB_GSI_TNI")))
            entService.SetCalcUnit(DBUtil.ToStr(dataReader.Item("DB_STETNI_COD")))
            entService.SetLimitCount(DBUtil.ToInt(dataReader.Item("DB_SGN_SUU")))
            ' The calculation period goes through ToStr even though the neighbouring counts use
            ' ToInt, so its setter takes a string.
            entService.SetCalcPriod(DBUtil.ToStr(dataReader.Item("DB_SNT_SUU")))
            ctrlCfg.SetSupplyLimitType(DBUtil.ToStr(dataReader.Item("DB_SKULMT_KBN")))
            ' The benefit rate goes through ToShort, so the setter receives a Short rather than
            ' the Integer used for the amounts around it.
            entService.SetBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KYF_PER")))
            entService.SetUserWeightedAmount(DBUtil.ToInt(dataReader.Item("DB_RIYFTN_GAK")))
            entService.SetJigyoTaisyo(DBUtil.ToStr(dataReader.Item("DB_JGYJKY_KBN")))
            entService.SetNeedOfSupport1(DBUtil.ToStr(dataReader.Item("DB_YSN1JKY_KBN")))
            entService.SetNeedOfSupport2(DBUtil.ToStr(dataReader.Item("DB_YSN2JKY_KBN")))
            entService.SetNeedOfCare1(DBUtil.ToStr(dataReader.Item("DB_YKG1JKY_KBN")))
            entService.SetNeedOfCare2(DBUtil.ToStr(dataReader.Item("DB_YKG2JKY_KBN")))
            entService.SetNeedOfCare3(DBUtil.ToStr(dataReader.Item("DB_YKG3JKY_KBN")))
            entService.SetNeedOfCare4(DBUtil.ToStr(dataReader.Item("DB_YKG4JKY_KBN")))
            entService.SetNeedOfCare5(DBUtil.ToStr(dataReader.Item("DB_YKG5JKY_KBN")))
            entService.SetCreateYMD(DBUtil.ToStr(dataReader.Item("DB_CRE_YMD")))
            entService.SetUnitageType(DBUtil.ToStr(dataReader.Item("DB_TNISKB_COD")))
            sSearchCfg.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_KBN")))
            entService.SetRemarksCondition(DBUtil.ToStr(dataReader.Item("DB_SUMKSIJKN_KBN")))
            sSearchCfg.SetOfficedivision(DBUtil.ToStr(dataReader.Item("DB_SJGSARAKSN_KBN")))
            sSearchCfg.SetScaledivision(DBUtil.ToStr(dataReader.Item("DB_SJGSSCLKSN_KBN")))
            sSearchCfg.SetAreadivision(DBUtil.ToStr(dataReader.Item("DB_MAMGSVSKSN_KBN")))
            sSearchCfg.SetSyoguksn(DBUtil.ToStr(dataReader.Item("DB_SYOGUKSN_KBN")))
            sSearchCfg.SetTokuteiSyoguksn(DBUtil.ToStr(dataReader.Item("DB_TKTSYOGUKSN_KBN")))
            ' The treatment-improvement unit is numeric and goes on the service, while its
            ' matching flag above goes on the search configuration.
            entService.SetUnitageSyoguksn(DBUtil.ToInt(dataReader.Item("DB_SYOGUKSN_TNI")))
            entService.SetSogoServiceCategoryType(DBUtil.ToStr(dataReader.Item("DB_SOSVSCLS_KBN")))
            entService.SetSogoServiceChangeType(DBUtil.ToStr(dataReader.Item("DB_SOSVSCHG_KBN")))
            entService.SetSogoRateGakuType(DBUtil.ToStr(dataReader.Item("DB_SOHTN_KBN")))
            sSearchCfg.SetKaigoKansenTokurei(DBUtil.ToStr(dataReader.Item("DB_KANSENTOK_KBN")))
            sSearchCfg.SetSmbldgsn(DBUtil.ToStr(dataReader.Item("DB_SMBLDGSN_KBN")))
            sSearchCfg.SetBaseupSienKsn(DBUtil.ToStr(dataReader.Item("DB_BASEUPKSN_KBN")))
            sSearchCfg.SetRiyouTeiinType(DBUtil.ToStr(dataReader.Item("DB_RIYOUTEIIN_KBN")))
            Return entService

        End Function

        ''' <summary>
        ''' Builds a SeyikyuuMeyisayisyo from six columns, such as the office number and name and
        ''' the service month. The function has the same name as the type it returns.
        ''' </summary>
        Private Function SeyikyuuMeyisayisyo(ByVal dataReader As IDataReader) As SeyikyuuMeyisayisyo

            Dim entService As New SeyikyuuMeyisayisyo()

            entService.SetOfficeNo(DBUtil.ToStr(dataReader.Item("DB_JGS_BAN")))
            entService.SetJgsnam_knj(DBUtil.ToStr(dataReader.Item("DB_JGSNAM_KNJ")))
            entService.SetSvstky_ymm(DBUtil.ToStr(dataReader.Item("DB_SVSTKY_YMM")))
            entService.SetYsk_ban(DBUtil.ToStr(dataReader.Item("DB_YSK_BAN")))
            entService.SetStyleName(DBUtil.ToStr(dataReader.Item("DB_YSKNAM1XX_KNJ")))
            entService.SetKnjName(DBUtil.ToStr(dataReader.Item("DB_NAM_KNJ")))

            Return entService

        End Function

        ''' <summary>
        ''' Reads only the codes, dates, units and search flags needed for matching. Fields such as
        ''' insurance number, service name and limits stay at whatever defaults a new
        ''' EnterpriseService has. It also reads several flags that the complete assembler never
        ''' reads.
        ''' </summary>
        Private Function AssembleCompleteSampleService(ByVal dataReader As IDataReader) As EnterpriseService

            Dim entService As New EnterpriseService()
            Dim ctrlCfg As ServiceControlConfiguration = entService.GetControlConfiguration()
            Dim sSearchCfg As ServiceSearchConfiguration = entService.GetSearchConfiguration()

            entService.SetServiceKindCode(DBUtil.ToStr(dataReader.Item("DB_SVSSYU_COD")))
            entService.SetServiceItemCode(DBUtil.ToStr(dataReader.Item("DB_SVSKMK_COD")))
            entService.SetStartDate(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")))
            entService.SetEndDate(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")))
            entService.SetUnitage(DBUtil.ToInt(dataReader.Item("DB_GSI_TNI")))
            entService.SetUnitageType(DBUtil.ToStr(dataReader.Item("DB_TNISKB_COD")))
            sSearchCfg.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_KBN")))
            sSearchCfg.SetOfficedivision(DBUtil.ToStr(dataReader.Item("DB_SJGSARAKSN_KBN")))
            sSearchCfg.SetScaledivision(DBUtil.ToStr(dataReader.Item("DB_SJGSSCLKSN_KBN")))
            sSearchCfg.SetAreadivision(DBUtil.ToStr(dataReader.Item("DB_MAMGSVSKSN_KBN")))
            sSearchCfg.SetSyoguksn(DBUtil.ToStr(dataReader.Item("DB_SYOGUKSN_KBN")))
            entService.SetUnitageSyoguksn(DBUtil.ToInt(dataReader.Item("DB_SYOGUKSN_TNI")))
            ' An empty converted value is replaced with "0". For example, "" becomes "0" and "1"
            ' stays "1". IIf evaluates both of its arguments, so the column is read and converted
            ' twice on every call.
            sSearchCfg.SetSybsgsn(IIf(String.IsNullOrEmpty(DBUtil.ToStr(dataReader.Item("DB_SYBSGSN_KBN"))), "0", DBUtil.ToStr(dataReader.Item("DB_SYBSGSN_KBN"))))
            ' The building flag is defaulted to "0" the same way here, but
            ' AssembleCompleteEnterpriseService passes it through unchanged.
            sSearchCfg.SetSmbldgsn(IIf(String.IsNullOrEmpty(DBUtil.ToStr(dataReader.Item("DB_SMBLDGSN_KBN"))), "0", DBUtil.ToStr(dataReader.Item("DB_SMBLDGSN_KBN"))))
            sSearchCfg.SetTokuteiSyoguksn(DBUtil.ToStr(dataReader.Item("DB_TKTSYOGUKSN_KBN")))
            sSearchCfg.SetKansenTiaou(DBUtil.ToStr(dataReader.Item("DB_KANSENSAI_KBN")))
            sSearchCfg.SetIkouMitei(DBUtil.ToStr(dataReader.Item("DB_IKOUMITEI_KBN")))
            sSearchCfg.SetTokuteiV(DBUtil.ToStr(dataReader.Item("DB_TOKHOU5_KBN")))
            sSearchCfg.SetSeikatuRiha(DBUtil.ToStr(dataReader.Item("DB_SEIRIHA_KBN")))
            sSearchCfg.SetKaigoKansenTokurei(DBUtil.ToStr(dataReader.Item("DB_KANSENTOK_KBN")))
            sSearchCfg.SetBaseupSienKsn(DBUtil.ToStr(dataReader.Item("DB_BASEUPKSN_KBN")))
            sSearchCfg.SetKaigoKsyouService(DBUtil.ToStr(dataReader.Item("DB_KSYSVSGSN_KBN")))
            sSearchCfg.SetKaigoSatelliteTaisei(DBUtil.ToStr(dataReader.Item("DB_STRMSBGSN_KBN")))
            sSearchCfg.SetKaigoGyomuKeikakuMisakutei(DBUtil.ToStr(dataReader.Item("DB_GMKZKKMSTGSN_KBN")))
            sSearchCfg.SetRiyouTeiinType(DBUtil.ToStr(dataReader.Item("DB_RIYOUTEIIN_KBN")))

            Return entService

        End Function

        ''' <summary>
        ''' Maps the service category code onto a ServiceType and builds a ServiceKind from it,
        ''' together with the service kind code, start date and name.
        ''' </summary>
        Private Function AssembleOfficeEnterpriseService(ByVal dataReader As IDataReader) As ServiceKind

            Dim svsTypeKbn As ServiceType
            Dim svsSyuKbn As String = DBUtil.ToStr(dataReader.Item("DB_SVSSYUKBN_COD"))

            ' Only "1", "2", "3" and "6" are mapped. Any other code, including empty, leaves
            ' svsTypeKbn at the enum's zero default, and that value still goes to the constructor.
            Select Case svsSyuKbn

                Case "1"

                    svsTypeKbn = ServiceType.Yobo

                Case "2"

                    svsTypeKbn = ServiceType.IryouKyotei

                Case "3"

                    svsTypeKbn = ServiceType.TokuteiSisetuNyutai

                Case "6"

                    svsTypeKbn = ServiceType.NyutaiKyotaku

                Case Else

            End Select

            ' The name is table-qualified, so the reader must expose a column named exactly
            ' "T05.DB_SVSSYU_COD". This is a different column from DB_SVSSYUKBN_COD, which was
            ' read above.
            Dim svsSyu As String = DBUtil.ToStr(dataReader.Item("T05.DB_SVSSYU_COD"))
            Dim startDate As String = DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD"))
            Dim svsKind1 As New ServiceKind(svsTypeKbn, svsSyu, startDate)
            ' The name comes from the same column that AssembleCompleteEnterpriseService uses for
            ' the service name.
            svsKind1.SetServiceKindName(DBUtil.ToStr(dataReader.Item("DB_SVSRYK_KNJ")))

            Return svsKind1

        End Function

    End Class

End Namespace
