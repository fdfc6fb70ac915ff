' Private helpers of the care service master DAO that bind OleDb query parameters onto a command
' and turn data reader rows into CareService and KaSanGenSanKaHi objects. The three
' Set...Parameters methods each add parameters to a command that the caller has already created,
' and the three Assemble... functions each read the current row of a reader that the caller has
' already advanced. Under OleDb, parameters are usually matched by position, not by name. So the
' order of the Add calls, and which optional parameters are added, must match the conditions in
' the command text. The assemblers only copy column values, passing most through DBUtil.ToStr, and
' never move the reader themselves.
Option Explicit On

Imports Business.Master.TO
Imports DAO

Namespace Business.Master.DAO
    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO


        ''' <summary>
        ''' サービス項目マスタ(介護)を結合したSQLの条件パラメータセットを行うメソッド
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="searchCondition">条件指定</param>
        ''' <param name="serviceYmm">サービス年月(yyyyMM)</param>
        ''' <param name="input">マスタ装備区分（True：入力のみ、False：全て）</param>
        ''' <remarks></remarks>
        Private Sub SetFindCareServiceInfosParameters(ByRef command As IDbCommand,
                                                      ByVal searchCondition As ServiceMasterOptionSearchCondition,
                                                      ByVal serviceYmm As String,
                                                      ByVal input As Boolean)
            ' The service kind code is always the first parameter. Each optional parameter below
            ' is added only when its condition value is present, so both the count and the order
            ' of parameters depend on the search condition.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
            ' The master equipment flag is bound as a string: True gives "1" (input-only items)
            ' and False gives "0" (all items).
            If input = True Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If

            ' 要介護度を条件とする場合
            Select Case searchCondition.GetCareStateCode()
                ' At most one care-level flag parameter is added, and its value is always "1". For
                ' example, a care state code of "22" adds DB_HHSYKG2XX_KBN = "1". A code not
                ' listed here adds no care-level parameter, so the query then has no condition on
                ' care level.
                Case "12"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN1_KBN", "1"))
                Case "13"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYSN2_KBN", "1"))
                Case "21"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG1XX_KBN", "1"))
                Case "22"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG2XX_KBN", "1"))
                Case "23"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG3XX_KBN", "1"))
                Case "24"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG4XX_KBN", "1"))
                Case "25"
                    command.Parameters.Add(New OleDb.OleDbParameter("DB_HHSYKG5XX_KBN", "1"))
            End Select

            ' サービス名を条件とする場合
            If Not searchCondition.GetServiceName().Equals(String.Empty) Then
                ' The name is wrapped in % wildcards for a partial LIKE match, so "abc" becomes
                ' "%abc%". An empty name adds no parameter at all.
                Dim svsrykKnj As String = "%" + searchCondition.GetServiceName() + "%"
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", svsrykKnj))
            End If

            ' 限度額単位数を条件とする場合
            If searchCondition.GetUnitage() <> 0 Then
                ' A unitage of 0 means no filter on the limit unit count. Any non-zero value,
                ' including a negative one, is bound as is.
                command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", searchCondition.GetUnitage()))
            End If

            ' 算定単位を条件とする場合
            If Not searchCondition.GetCalcUnit().Equals(String.Empty) Then
                ' An empty calc unit code is skipped, the same way as the service name.
                command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", searchCondition.GetCalcUnit()))
            End If

            ' The external service kind code is also optional: an empty string adds no
            ' DB_OTSVSSYU_COD parameter.
            If Not searchCondition.GetExternalServiceKindCode().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_OTSVSSYU_COD", searchCondition.GetExternalServiceKindCode()))
            End If

            ' 引数：yyyyMM をyyyyMM01に変換する
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", serviceYmm + "01"))
            ' The same first-of-month value is bound under both the start-date and end-date names.
            ' A serviceYmm in yyyyMM form becomes yyyyMM01. The input is not checked, so a value
            ' in any other form simply has "01" appended.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", serviceYmm + "01"))
        End Sub

        ''' <summary>
        ''' サービス項目マスタ(介護)を結合したSQLの条件パラメータセットを行うメソッド
        ''' </summary>
        ''' <param name="command">コマンド</param>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="input">マスタ装備区分（True：入力のみ、False：全て）</param>
        ''' <remarks></remarks>
        Private Sub SetFindCareServiceForServiceKindParameters(ByRef command As IDbCommand,
                                                               ByVal serviceKindCode As String,
                                                               ByVal serviceItemCode As String,
                                                               ByVal input As Boolean)
            ' Unlike the search variant, this method always adds exactly three parameters in a
            ' fixed order: kind code, item code, then the equipment flag. Empty strings are bound
            ' as they are.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            ' This uses the same True = "1" and False = "0" mapping as
            ' SetFindCareServiceInfosParameters.
            If input = True Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
        End Sub

        ''' <summary>
        ''' サンプルサービス取得SQL用パラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="careServiceInfo"></param>
        ''' <remarks></remarks>
        Private Sub SetFindSampleServiceByKaigoKansenParameters(ByRef command As IDbCommand,
                                                                ByVal careServiceInfo As CareService)
            ' The kind code is bound first, and for some kinds one extra parameter follows it.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", careServiceInfo.GetServiceKindCode()))
            ' サービス種類コード別にパラメータを指定する
            Select Case careServiceInfo.GetServiceKindCode()
                ' Service kinds 23, 26 and 53 add the facility type from the search configuration
                ' as DB_SHIRUI_KBN. AssembleSampleServices reads that same column name back into
                ' the facility type.
                Case "23",
                     "26",
                     "53"

                    command.Parameters.Add(New OleDb.OleDbParameter("DB_SHIRUI_KBN", careServiceInfo.GetSearchConfiguration().GetFacilityType()))

                ' Service kinds 33 and 35 add the supply limit type from the control configuration
                ' instead. Any other kind binds only the kind code.
                Case "33",
                     "35"

                    command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", careServiceInfo.GetControlConfiguration().GetSupplyLimitType()))

            End Select

        End Sub

        ''' <summary>
        ''' サービス項目マスタ(介護)を結合したSQLの取得内容をCareServiceオブジェクトにアセンブルする
        ''' </summary>
        ''' <param name="dataReader">サービス項目マスタ(介護)を結合したSQLが取得した内容を持つデータリーダー</param>
        ''' <returns>CareServiceオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleCareService(ByVal dataReader As IDataReader) As CareService

            ' A fresh CareService is filled from one row. The reader must already be positioned on
            ' a row, because this function does not call Read.
            Dim careService As CareService = New CareService()

            ' マスタ種別区分
            Select Case DBUtil.ToStr(dataReader("DB_MSTSBT_KBN"))
                ' Master type "1", "2" and "3" map to the three ServiceType values. Any other
                ' value, including an empty string, leaves the service type as CareService sets it
                ' by default.
                Case "1"
                    careService.SetServiceType(ServiceType.FULL_SUPPORT_SYSTEM)
                Case "2"
                    careService.SetServiceType(ServiceType.MORNING_SYSTEM)
                Case "3"
                    careService.SetServiceType(ServiceType.NO_SUPPORT_SYSTEM)
            End Select

            ' サービス情報
            careService.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            careService.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            careService.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            careService.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            careService.SetServiceName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
            ' The limit unit count is passed as the raw reader object, unlike the string columns
            ' around it. The same applies to DB_SGN_SUU and DB_SYOGUKSN_TNI below.
            careService.SetUnitage(dataReader("DB_GSI_TNI"))
            careService.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            careService.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
            careService.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
            careService.SetCombType(DBUtil.ToStr(dataReader("DB_GSISKB_KBN")))
            careService.SetLimitCount(dataReader("DB_SGN_SUU"))
            careService.SetNonSupport(DBUtil.ToStr(dataReader("DB_HHSHGT_KBN")))
            careService.SetProgressSupport(DBUtil.ToStr(dataReader("DB_HHKEIYKG_KBN")))
            careService.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_HHSYSN1_KBN")))
            careService.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_HHSYSN2_KBN")))
            careService.SetNeedOfCare1(DBUtil.ToStr(dataReader("DB_HHSYKG1XX_KBN")))
            careService.SetNeedOfCare2(DBUtil.ToStr(dataReader("DB_HHSYKG2XX_KBN")))
            careService.SetNeedOfCare3(DBUtil.ToStr(dataReader("DB_HHSYKG3XX_KBN")))
            careService.SetNeedOfCare4(DBUtil.ToStr(dataReader("DB_HHSYKG4XX_KBN")))
            careService.SetNeedOfCare5(DBUtil.ToStr(dataReader("DB_HHSYKG5XX_KBN")))
            careService.SetOldMeasure(DBUtil.ToStr(dataReader("DB_HHSOLDSOT_KBN")))
            careService.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))
            ' DB_TERCARE_KBN is stored here on the CareService and again on its calc constraint
            ' further down. Both copies come from the same column value.
            careService.SetTerminalCareSystem(DBUtil.ToStr(dataReader("DB_TERCARE_KBN")))
            careService.SetDPCFlag(DBUtil.ToStr(dataReader("DB_DPC_KBN")))

            ' 管理情報
            Dim controlConfiguration As ServiceControlConfiguration = careService.GetControlConfiguration()
            ' The next fields are written through the control configuration object obtained from
            ' careService, so they must be set after careService is constructed.
            controlConfiguration.SetServiceDayType(DBUtil.ToStr(dataReader("DB_SVSJITDAY_KBN")))
            controlConfiguration.SetSupplyLimitType(DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))
            controlConfiguration.SetEmergencyCalcType(DBUtil.ToStr(dataReader("DB_KINMETKNR_KBN")))
            controlConfiguration.SetOvernightType(DBUtil.ToStr(dataReader("DB_GHKDAY_KBN")))
            controlConfiguration.SetConsultationType(DBUtil.ToStr(dataReader("DB_TAKJSN_KBN")))
            controlConfiguration.SetServiceRoomType(DBUtil.ToStr(dataReader("DB_SVSROM_KBN")))
            ' 2021/03/23 障害対応
            ' SVSRYO_KBNから"06"が返るケースへの対応
            If DBUtil.ToStr(dataReader("DB_SVSRYO_KBN")).Equals("06") Then
                controlConfiguration.SetServiceCondition("05")
            Else
                controlConfiguration.SetServiceCondition(DBUtil.ToStr(dataReader("DB_SVSRYO_KBN")))
            End If
            ' The external service kind code read here is the value that the DB_OTSVSSYU_COD
            ' search parameter filters on.
            controlConfiguration.SetExternalServiceKindCode(DBUtil.ToStr(dataReader("DB_OTSVSSYU_COD")))

            ' 検索条件
            Dim searchConfiguration As ServiceSearchConfiguration = careService.GetSearchConfiguration()
            ' Search configuration flags are copied as strings through the search configuration
            ' object obtained from careService.
            searchConfiguration.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))
            searchConfiguration.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
            searchConfiguration.SetScaledivision(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
            searchConfiguration.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))
            searchConfiguration.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))
            ' The treatment-improvement unit count is set on careService itself, not on the search
            ' configuration, even though its type flag sits on the search configuration.
            careService.SetUnitageSyoguksn(dataReader("DB_SYOGUKSN_TNI"))
            searchConfiguration.SetOverLossType(DBUtil.ToStr(dataReader("DB_TEIJIN_KBN")))
            searchConfiguration.SetOfficeType(DBUtil.ToStr(dataReader("DB_JGSSST_KBN")))
            searchConfiguration.SetFacilityType(DBUtil.ToStr(dataReader("DB_SSTRUI_KBN")))
            ' The required start and end times go through DBUtil.ToShort rather than ToStr, so
            ' they are stored as numbers.
            searchConfiguration.SetRequiredStartTime(DBUtil.ToShort(dataReader("DB_SYOYOU_STA")))
            searchConfiguration.SetRequiredEndTime(DBUtil.ToShort(dataReader("DB_SYOYOU_END")))
            searchConfiguration.SetAllocationType(DBUtil.ToStr(dataReader("DB_JGSJINHIT_KBN")))
            searchConfiguration.SetExerciseSystem(DBUtil.ToStr(dataReader("DB_KNUKRNSDO_KBN")))
            searchConfiguration.SetRehabilitation(DBUtil.ToStr(dataReader("DB_RIHKSN_KBN")))
            searchConfiguration.SetNightWorkBase(DBUtil.ToStr(dataReader("DB_YKNKNMKJN_KBN")))
            searchConfiguration.SetAcknowledgmentWing(DBUtil.ToStr(dataReader("DB_THUSPB_KBN")))

            ' 算定制約        
            careService.GetCalcConstraint().SetTerminalCareSystem(DBUtil.ToStr(dataReader("DB_TERCARE_KBN")))
            ' IIf evaluates both branches, so the column is read and converted twice. If
            ' DB_SYBSGSN_KBN is empty or null, it becomes "0"; otherwise the stored string is
            ' used. DB_SMBLDGSN_KBN on the next line follows the same rule.
            searchConfiguration.SetSybsgsn(IIf(String.IsNullOrEmpty(DBUtil.ToStr(dataReader("DB_SYBSGSN_KBN"))), "0", DBUtil.ToStr(dataReader("DB_SYBSGSN_KBN"))))
            searchConfiguration.SetSmbldgsn(IIf(String.IsNullOrEmpty(DBUtil.ToStr(dataReader("DB_SMBLDGSN_KBN"))), "0", DBUtil.ToStr(dataReader("DB_SMBLDGSN_KBN"))))
            ' These two flags get no empty-to-"0" default and may stay empty.
            searchConfiguration.SetTtjgsksn4(DBUtil.ToStr(dataReader("DB_TTJGSKSN4_KBN")))
            searchConfiguration.SetTercaremng(DBUtil.ToStr(dataReader("DB_TERCAREMNG_KBN")))

            ' The remaining search flags are copied as strings with no defaulting, so a null or
            ' empty column stays whatever DBUtil.ToStr returns.
            searchConfiguration.SetTokuteiSyoguksn(DBUtil.ToStr(dataReader("DB_TKTSYOGUKSN_KBN")))
            searchConfiguration.SetKansenTiaou(DBUtil.ToStr(dataReader("DB_KANSENSAI_KBN")))
            searchConfiguration.SetIkouMitei(DBUtil.ToStr(dataReader("DB_IKOUMITEI_KBN")))
            searchConfiguration.SetTokuteiV(DBUtil.ToStr(dataReader("DB_TOKHOU5_KBN")))
            searchConfiguration.SetSeikatuRiha(DBUtil.ToStr(dataReader("DB_SEIRIHA_KBN")))
            searchConfiguration.SetKaigoKansenTokurei(DBUtil.ToStr(dataReader("DB_KANSENTOK_KBN")))
            searchConfiguration.SetBaseupSienKsn(DBUtil.ToStr(dataReader("DB_BASEUPKSN_KBN")))
            searchConfiguration.SetKaigoGyakutaiBoushi(DBUtil.ToStr(dataReader("DB_KOUREIGSN_KBN")))
            searchConfiguration.SetKaigoKsyouService(DBUtil.ToStr(dataReader("DB_KSYSVSGSN_KBN")))
            searchConfiguration.SetKaigoSatelliteTaisei(DBUtil.ToStr(dataReader("DB_STRMSBGSN_KBN")))
            searchConfiguration.SetKaigoGyomuKeikakuMisakutei(DBUtil.ToStr(dataReader("DB_GMKZKKMSTGSN_KBN")))

            ' The returned object carries the service fields, the control settings and the search
            ' settings that were read from this single row.
            Return careService

        End Function

        ''' <summary>
        ''' 介護_加算減算加減表の取得内容をKaSanGenSanKaHiオブジェクトにアセンブルする
        ''' </summary>
        ''' <param name="dataReader">介護_加算減算加減表が取得した内容を持つデータリーダー</param>
        ''' <returns>KaSanGenSanKaHiオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleKsaSanGenSanKaHi(ByVal dataReader As IDataReader) As KaSanGenSanKaHi

            ' The object is built from the columns ending in _KH, a separate set from the _KBN
            ' flags read in AssembleCareService. Some field names are shared between the two, such
            ' as Sybsgsn, KansenTiaou and TokuteiV.
            Dim ksaSanGenSanKaHi As KaSanGenSanKaHi = New KaSanGenSanKaHi()

            ' Every value goes through DBUtil.ToStr without defaulting. An empty Sybsgsn or
            ' Smbldgsn therefore stays empty here, unlike in AssembleCareService.
            ksaSanGenSanKaHi.SetSpecialAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KH")))
            ksaSanGenSanKaHi.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSKSN_KH")))
            ksaSanGenSanKaHi.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KH")))
            ksaSanGenSanKaHi.SetSybsgsn(DBUtil.ToStr(dataReader("DB_SYBSGSN_KH")))
            ksaSanGenSanKaHi.SetSmbldgsn(DBUtil.ToStr(dataReader("DB_SMBLDGSN_KH")))
            ksaSanGenSanKaHi.SetKansenTiaou(DBUtil.ToStr(dataReader("DB_KANSENSAI_KH")))
            ksaSanGenSanKaHi.SetTokuteiV(DBUtil.ToStr(dataReader("DB_TOKHOU5_KH")))
            ksaSanGenSanKaHi.SetIkouMitei(DBUtil.ToStr(dataReader("DB_IKOUMITEI_KH")))
            ksaSanGenSanKaHi.SetSeikatuRiha(DBUtil.ToStr(dataReader("DB_SEIRIHA_KH")))
            ksaSanGenSanKaHi.SetKaigoKsyouService(DBUtil.ToStr(dataReader("DB_KSYSVSGSN_KH")))
            ksaSanGenSanKaHi.SetKaigoSatelliteTaisei(DBUtil.ToStr(dataReader("DB_STRMSBGSN_KH")))

            ' Only eleven columns are mapped. Every other member of the new object keeps its
            ' constructor value.
            Return ksaSanGenSanKaHi

        End Function

        ''' <summary>
        ''' サンプルサービス項目マスタ(介護)を結合したSQLの取得内容をCareServiceオブジェクトにアセンブルする
        ''' </summary>
        ''' <param name="dataReader">サンプルサービス項目マスタ(介護)を結合したSQLが取得した内容を持つデータリーダー</param>
        ''' <returns>CareServiceオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleSampleServices(ByVal dataReader As IDataReader) As CareService

            ' The result only holds kind code, item code and facility type. It is meant for rows
            ' of the sample-service query, not for the full service join.
            Dim careService As CareService = New CareService()

            ' サービス情報
            careService.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            careService.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))

            ' 検索条件
            Dim searchConfiguration As ServiceSearchConfiguration = careService.GetSearchConfiguration()
            ' The facility type comes from DB_SHIRUI_KBN, the same name bound for kinds 23, 26 and
            ' 53 in SetFindSampleServiceByKaigoKansenParameters. It is not read from
            ' DB_SSTRUI_KBN, which AssembleCareService uses.
            searchConfiguration.SetFacilityType(DBUtil.ToStr(dataReader("DB_SHIRUI_KBN")))

            Return careService

        End Function

        ''' <summary>
        ''' サンプルサービスのサービス項目マスタ(介護)の取得内容をCareServiceオブジェクトにアセンブルする
        ''' </summary>
        ''' <param name="dataReader">サンプルサービス項目マスタ(介護)を結合したSQLが取得した内容を持つデータリーダー</param>
        ''' <returns>CareServiceオブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleSampleSyoguKsnService(ByVal dataReader As IDataReader) As CareService

            ' This builds a reduced CareService for treatment-improvement sample rows, covering
            ' codes, validity dates, unit count, unit type and the improvement flag.
            Dim careService As CareService = New CareService()

            ' The search configuration is fetched before any fields are set, and is only written
            ' at the end, for the treatment-improvement flag.
            Dim searchConfiguration As ServiceSearchConfiguration = careService.GetSearchConfiguration()

            careService.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            careService.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            careService.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            careService.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            ' The unit count is converted with DBUtil.ToInt here. AssembleCareService passes the
            ' same column as the raw reader value.
            careService.SetUnitageSyoguksn(DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))
            careService.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            ' Only the treatment-improvement flag is copied into the search configuration. Its
            ' other fields keep their defaults.
            searchConfiguration.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))

            ' The returned object carries the validity dates read from the row, so the caller can
            ' compare them with a service month if needed.
            Return careService
        End Function


    End Class
End Namespace
