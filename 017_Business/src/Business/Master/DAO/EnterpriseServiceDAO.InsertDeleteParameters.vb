' Fills the parameter collection of an OleDb command for the enterprise service master. There are
' two insert variants, a delete and a select. Each method only appends parameters to the command
' it is given. It builds no SQL and runs nothing, so the caller must pass a command whose SQL
' expects exactly these parameters in this order. The two insert methods add the same names in the
' same sequence. They differ only in where a few values come from: fixed literals in the first,
' values read from the service object in the second.
Imports DAO
Imports Business.Master.TO

Namespace Business.Master.DAO
    Partial Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO

        ''' <summary>
        ''' Insert用パラメータ
        ''' </summary>
        ''' <param name="command">Commandオブジェクト</param>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, ByVal enterpriService As Business.Master.TO.EnterpriseService)

            ' -冗長性排除-余分な引数を削除----------------------------------------------
            Dim controlConfig As ServiceControlConfiguration
            ' The cast to CareService throws an InvalidCastException at run time if the
            ' EnterpriseService passed in is any other type, so callers must pass a CareService.
            ' From controlConfig only the supply limit type is used; every other configuration
            ' value below comes from searchConfig.
            controlConfig = CType(enterpriService, CareService).GetControlConfiguration()
            Dim searchConfig As ServiceSearchConfiguration
            ' searchConfig is read once and reused for all search-related flags below, including
            ' the empty test that decides whether DB_SYOGUKSN_TNI is NULL.
            searchConfig = CType(enterpriService, CareService).GetSearchConfiguration()
            ' --------------------------------------------END-

            ' ソース追加
            ' 2011.10.19 Redmine#1455:地域密着型サービス時に追加された項目の追加
            '-------- 追加始(DBと順番を変えています) -----------------------------
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", CType(enterpriService.GetInsuranceNo, String)))
            ' OleDb binds parameters to ? placeholders by position, not by name, so the order of
            ' these Add calls must match the insert statement's placeholders, which differs from
            ' the table's column order. Inserting, removing or moving one line shifts every later
            ' value into the wrong column.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", CType(enterpriService.GetServiceKindCode, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", CType(enterpriService.GetServiceItemCode, String)))
            ' The key and date values are converted with CType to String rather than passed
            ' through DBUtil.ToObj like the fields from the service name onward.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", CType(enterpriService.GetStartDate, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", CType(enterpriService.GetEndDate, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(enterpriService.GetServiceName)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(enterpriService.GetUnitage)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(enterpriService.GetCalcUnit)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(enterpriService.GetLimitCount)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(enterpriService.GetCalcPriod)))
            ' DB_SKULMT_KBN is the single value taken from the control configuration.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(controlConfig.GetSupplyLimitType)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", DBUtil.ToObj(enterpriService.GetBenefitRate)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", DBUtil.ToObj(enterpriService.GetUserWeightedAmount)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", DBUtil.ToObj(enterpriService.GetJigyoTaisyo)))
            ' The eligibility flags for the business target, two support levels and five care
            ' levels follow in a fixed order. Each has its own placeholder, so swapping two lines
            ' silently exchanges their levels without any error.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfSupport1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfSupport2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG1JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG2JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG3JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG4JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare4)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG5JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare5)))
            ' This variant always writes the literal "1" for DB_KKHITK_KBN, whatever the service
            ' object holds. SetInsertEnterpriServiceParameters reads this slot from GetKkhitkKbn
            ' instead.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKHITK_KBN", "1"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_CRE_YMD", DBUtil.ToObj(enterpriService.GetCreateYMD)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(enterpriService.GetUnitageType)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfig.GetSpecialAreaAdder)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(enterpriService.GetRemarksCondition)))
            ' DB_MSTSBT_KBN is fixed to "5" here, whereas the other insert variant reads it from
            ' GetServiceKbn.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTSBT_KBN", "5"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(searchConfig.GetOfficedivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(searchConfig.GetScaledivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(searchConfig.GetAreaivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(searchConfig.GetSyoguksn)))
            ' DB_SYOGUKSN_TNI depends on the search configuration, not on the unit value itself.
            ' When GetSyoguksn returns an empty string the unit is sent as DBNull. Otherwise
            ' GetUnitageSyoguksn is converted with DBUtil.ToInt. For example, GetSyoguksn = ""
            ' gives NULL even if the unitage holds a number. GetSyoguksn must not return Nothing,
            ' since Equals is called on its result.
            If searchConfig.GetSyoguksn().Equals(String.Empty) = True Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToInt(enterpriService.GetUnitageSyoguksn)))
            End If
            ' Each of the three Sogo fields is sent as DBNull when its getter returns an empty
            ' string, and as the string itself otherwise. Both branches add exactly one parameter,
            ' so the count and positions stay the same either way. The getters must return a
            ' non-Nothing string because Equals is called on the result directly.
            If enterpriService.GetSogoServiceCategoryType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", CType(enterpriService.GetSogoServiceCategoryType(), String)))
            End If
            If enterpriService.GetsogoServiceChangeType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", CType(enterpriService.GetsogoServiceChangeType(), String)))
            End If
            If enterpriService.GetSogoRateGakuType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", CType(enterpriService.GetSogoRateGakuType(), String)))
            End If
            ' In this variant the DB_TRKM_YMD slot is always NULL. The other insert method fills
            ' it from GetTrkmYmd.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TRKM_YMD", DBNull.Value))
            ' DB_GSISKB_KBN comes from the service object. Everything after it, up to the end of
            ' the list, is read from searchConfig.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(enterpriService.GetGouseiKbn())))

            ' The flags from here to DB_RIYOUTEIIN_KBN close the list. A new column must be added
            ' at the position its placeholder has in the insert statement, and in both insert
            ' methods alike, so that the two lists keep the same shape.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(searchConfig.GetTokuteiSyoguksn())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(searchConfig.GetKaigoKansenTokurei())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(searchConfig.GetSmbldgsn())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(searchConfig.GetBaseupSienKsn())))

            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYOUTEIIN_KBN", DBUtil.ToObj(searchConfig.GetRiyouTeiinType())))
            '-------- 追加終 ------------------------------------------------------

        End Sub

        ''' <summary>
        ''' Insert用パラメータ(事業対象の増加~転出時の登録用)
        ''' </summary>
        ''' <param name="command">Commandオブジェクト</param>
        Private Sub SetInsertEnterpriServiceParameters(ByRef command As IDbCommand, ByVal enterpriService As Business.Master.TO.EnterpriseService)

            ' -冗長性排除-余分な引数を削除----------------------------------------------
            Dim controlConfig As ServiceControlConfiguration
            ' Builds the same parameter names in the same order as SetInsertParameters, with the
            ' same CareService cast as its precondition. Four slots behave differently.
            ' DB_KKHITK_KBN, DB_MSTSBT_KBN and DB_TRKM_YMD are read from the service object
            ' instead of fixed values. DB_SYOGUKSN_TNI is converted without the empty check.
            controlConfig = CType(enterpriService, CareService).GetControlConfiguration()
            Dim searchConfig As ServiceSearchConfiguration
            ' As in the first insert method, both configurations are fetched once before any
            ' parameter is added, so a failing cast stops the method with the command still
            ' untouched.
            searchConfig = CType(enterpriService, CareService).GetSearchConfiguration()
            ' --------------------------------------------END-


            ' SQL側の引数に合わせCommand設定を行うのは当メソッドのオーバーライドと同様。
            ' insert時で異なるのは「TRKM_YMD」が変数値から設定される点
            ' 併せてロジックを変えるに当たり事業対象判断の考慮漏れが見つかったので修正

            ' ソース追加
            ' 2011.10.19 Redmine#1455:地域密着型サービス時に追加された項目の追加
            '-------- 追加始(DBと順番を変えています) -----------------------------
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", CType(enterpriService.GetInsuranceNo, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", CType(enterpriService.GetServiceKindCode, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", CType(enterpriService.GetServiceItemCode, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", CType(enterpriService.GetStartDate, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", CType(enterpriService.GetEndDate, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(enterpriService.GetServiceName)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(enterpriService.GetUnitage)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(enterpriService.GetCalcUnit)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(enterpriService.GetLimitCount)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(enterpriService.GetCalcPriod)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(controlConfig.GetSupplyLimitType)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", DBUtil.ToObj(enterpriService.GetBenefitRate)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", DBUtil.ToObj(enterpriService.GetUserWeightedAmount)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", DBUtil.ToObj(enterpriService.GetJigyoTaisyo)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfSupport1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfSupport2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG1JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare1)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG2JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare2)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG3JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare3)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG4JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare4)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YKG5JKY_KBN", DBUtil.ToObj(enterpriService.GetNeedOfCare5)))
            ' DB_KKHITK_KBN comes from the service object here, so the caller must set it
            ' beforehand. The first insert method writes "1" in this slot.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKHITK_KBN", DBUtil.ToObj(enterpriService.GetKkhitkKbn)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_CRE_YMD", DBUtil.ToObj(enterpriService.GetCreateYMD)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(enterpriService.GetUnitageType)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(searchConfig.GetSpecialAreaAdder)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(enterpriService.GetRemarksCondition)))
            ' DB_MSTSBT_KBN is read from GetServiceKbn rather than fixed to "5".
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTSBT_KBN", DBUtil.ToObj(enterpriService.GetServiceKbn)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(searchConfig.GetOfficedivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(searchConfig.GetScaledivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(searchConfig.GetAreaivision)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(searchConfig.GetSyoguksn)))
            ' Unlike SetInsertParameters, DB_SYOGUKSN_TNI is always converted with DBUtil.ToInt,
            ' with no test on GetSyoguksn. Whatever ToInt yields for the unitage is written, even
            ' when the search configuration's value is empty.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToInt(enterpriService.GetUnitageSyoguksn)))
            ' The Sogo fields follow the same empty-to-DBNull rule as the first insert method,
            ' still one parameter per field. Non-empty values go through DBUtil.ToObj instead of
            ' CType to String.
            If enterpriService.GetSogoServiceCategoryType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBUtil.ToObj(enterpriService.GetSogoServiceCategoryType())))
            End If
            If enterpriService.GetsogoServiceChangeType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBUtil.ToObj(enterpriService.GetsogoServiceChangeType())))
            End If
            If enterpriService.GetSogoRateGakuType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBUtil.ToObj(enterpriService.GetSogoRateGakuType())))
            End If
            ' The registration date comes from GetTrkmYmd, filling the slot the first insert
            ' method always leaves NULL.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TRKM_YMD", DBUtil.ToObj(enterpriService.GetTrkmYmd)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(enterpriService.GetGouseiKbn)))

            ' The trailing flags match SetInsertParameters name for name and position for
            ' position. Only the parentheses on the getter calls differ, which in Visual Basic
            ' changes nothing.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(searchConfig.GetTokuteiSyoguksn)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(searchConfig.GetKaigoKansenTokurei)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(searchConfig.GetSmbldgsn)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(searchConfig.GetBaseupSienKsn)))

            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYOUTEIIN_KBN", DBUtil.ToObj(searchConfig.GetRiyouTeiinType)))
            '-------- 追加終 ------------------------------------------------------

        End Sub

        ''' <summary>
        ''' Delete用パラメータ
        ''' </summary>
        ''' <param name="command">Commandオブジェクト</param>
        Private Sub SetDeleteParameters(ByRef command As IDbCommand, ByVal enterpriService As Business.Master.TO.EnterpriseService)

            ' ソース追加
            ' 2011.10.19 Redmine#1455:地域密着型サービス時に追加された項目の追加
            '-------- 追加始(VBとDBで順番を合わせています) -----------------------
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", CType(enterpriService.GetInsuranceNo, String)))
            ' Supplies only the values from GetInsuranceNo, GetServiceKindCode, GetServiceItemCode
            ' and GetStartDate, in the same leading order the insert methods use. The delete
            ' statement's placeholders must appear in this order. The end date and all other
            ' fields are not passed.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", CType(enterpriService.GetServiceKindCode, String)))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", CType(enterpriService.GetServiceItemCode, String)))
            ' The start date is converted with CType to String, as in the insert methods. It must
            ' have the same string form there for the delete to match rows written by an insert.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", CType(enterpriService.GetStartDate, String)))
            '-------- 追加終 ------------------------------------------------------

        End Sub

        ''' <summary>
        ''' Select用パラメータ
        ''' </summary>
        ''' <param name="command">Commandオブジェクト</param>
        Private Sub SetSelectParameters(ByRef command As IDbCommand, ByVal enterpriseCondition As ServiceCondition)

            ' 2012.05.11 Redmine#6261:事業所台帳システム対応
            '-------- 追加始 --------------------------------------------------
            ' SKY_YMM
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKY_YMM", "999999"))

            '-------- 追加終 --------------------------------------------------

            ' サービスマスター共通で使用されるテーブルのため内部で検索時に設定する値を使用する
            If enterpriseCondition.GetYsk_banFlg() Then
                ' DB_SKY_YMM is always the fixed string "999999" and precedes everything else.
                ' DB_KKNJHOSKB_BAN is then chosen from the condition's flag: "7113" when
                ' GetYsk_banFlg is True, "7111" otherwise. Exactly one of the two branches runs,
                ' so the parameter count is the same for both flag values.
                command.Parameters.Add(New OleDb.OleDbParameter("DB_KKNJHOSKB_BAN", "7113"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_KKNJHOSKB_BAN", "7111"))
            End If

            ' The kind and item codes come straight from the ServiceCondition, converted with
            ' CType to String. No empty or Nothing check is made here, unlike the insert methods'
            ' Sogo fields.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", CType(enterpriseCondition.GetServiceKindCode, String)))
            ''' 2011.03.09 情報共有・画面レイアウト変更対応 start
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", CType(enterpriseCondition.GetServiceItemCode, String)))
            ''' 2011.03.09 情報共有・画面レイアウト変更対応 end
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", CType(enterpriseCondition.GetStartDate, String)))
            ' DB_SVSTKY_YMM is added twice, first with the start date and then with the end date.
            ' Positional binding lets one name fill two placeholders, so swapping these two lines
            ' would swap the bounds of the searched range.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", CType(enterpriseCondition.GetEndDate, String)))
        End Sub

    End Class
End Namespace
