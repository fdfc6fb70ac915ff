' Fills the parameter collections of OleDb commands for the care-service master data access class.
' Each private helper takes a command the caller has already prepared and appends values in a
' fixed sequence. The values come from a CareService object, from plain key strings, or from a
' DataTable row. Many helpers also take an input flag, which becomes the text "1" or "0" under
' DB_MSTTNU_KBN. The OleDb provider binds plain-text command parameters by position, not by name,
' so each helper's order of Add calls must match the placeholder order of its statement. The
' helpers only append and never clear, so each should run once on an empty collection.
Imports System.Data.OleDb
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Imports DAO

Namespace Business.Master.DAO

    Partial Public Class CareServiceMasterDAO
        Implements ICareServiceMasterDAO

#Region "介護サービス"

#Region "パラメータ設定処理"

        ''' <summary>
        ''' Binds every column that a service item may add or overwrite, then the three key values,
        ''' then the input flag, in that order. careService must not be Nothing. Neither may the
        ''' objects returned by GetSearchConfiguration, GetControlConfiguration and
        ''' GetCalcConstraint, because their members are read with no check. Value columns pass
        ''' through DBUtil.ToObj before binding, while the key values further down are bound as
        ''' returned.
        ''' </summary>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, _
                                        ByVal careService As CareService, _
                                        ByVal input As Boolean)
            'サービス項目で追加又は上書き登録可能な項目
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", DBUtil.ToObj(careService.GetEndDate)))          '適用終了日
            command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", DBUtil.ToObj(careService.GetServiceName)))      '名称漢字
            command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", DBUtil.ToObj(careService.GetUnitage)))            '単位数
            command.Parameters.Add(New OleDbParameter("DB_TNISKB_COD", DBUtil.ToObj(careService.GetUnitageType)))
            command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", DBUtil.ToObj(careService.GetCalcUnit)))
            command.Parameters.Add(New OleDbParameter("DB_SNT_SUU", DBUtil.ToObj(careService.GetCalcPriod)))          '期間制限
            command.Parameters.Add(New OleDbParameter("DB_GSISKB_KBN", DBUtil.ToObj(careService.GetCombType)))        '組合せ種別区分
            command.Parameters.Add(New OleDbParameter("DB_SGN_SUU", DBUtil.ToObj(careService.GetLimitCount)))         '限度上限数量
            command.Parameters.Add(New OleDbParameter("DB_HHSHGT_KBN", DBUtil.ToObj(careService.GetNonSupport)))
            command.Parameters.Add(New OleDbParameter("DB_HHKEIYKG_KBN", DBUtil.ToObj(careService.GetProgressSupport)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN1_KBN", DBUtil.ToObj(careService.GetNeedOfSupport1)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYSN2_KBN", DBUtil.ToObj(careService.GetNeedOfSupport2)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG1XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare1)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG2XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare2)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG3XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare3)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG4XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare4)))
            command.Parameters.Add(New OleDbParameter("DB_HHSYKG5XX_KBN", DBUtil.ToObj(careService.GetNeedOfCare5)))
            command.Parameters.Add(New OleDbParameter("DB_HHSOLDSOT_KBN", DBUtil.ToObj(careService.GetOldMeasure)))
            ' From here most values come from nested configuration objects of careService. Search
            ' and control values are interleaved rather than grouped, and because binding is
            ' positional, that interleaving is the sequence the statement's placeholders must
            ' follow.
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetSpecialAreaAdder)))
            command.Parameters.Add(New OleDbParameter("DB_SVSJITDAY_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetServiceDayType)))
            command.Parameters.Add(New OleDbParameter("DB_SKULMT_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetSupplyLimitType)))
            command.Parameters.Add(New OleDbParameter("DB_KINMETKNR_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetEmergencyCalcType)))
            command.Parameters.Add(New OleDbParameter("DB_GHKDAY_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetOvernightType)))
            command.Parameters.Add(New OleDbParameter("DB_TAKJSN_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetConsultationType)))
            command.Parameters.Add(New OleDbParameter("DB_SUMKSIJKN_KBN", DBUtil.ToObj(careService.GetRemarksCondition)))  '備考区分
            command.Parameters.Add(New OleDbParameter("DB_TEIJIN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetOverLossType)))
            command.Parameters.Add(New OleDbParameter("DB_JGSSST_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetOfficeType)))
            command.Parameters.Add(New OleDbParameter("DB_SSTRUI_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetFacilityType)))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_STA", DBUtil.ToObj(careService.GetSearchConfiguration.GetRequiredStartTime)))
            command.Parameters.Add(New OleDbParameter("DB_SYOYOU_END", DBUtil.ToObj(careService.GetSearchConfiguration.GetRequiredEndTime)))
            command.Parameters.Add(New OleDbParameter("DB_JGSJINHIT_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetAllocationType)))
            command.Parameters.Add(New OleDbParameter("DB_KNUKRNSDO_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetExerciseSystem)))
            command.Parameters.Add(New OleDbParameter("DB_RIHKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetRehabilitation)))
            command.Parameters.Add(New OleDbParameter("DB_YKNKNMKJN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetNightWorkBase)))
            command.Parameters.Add(New OleDbParameter("DB_THUSPB_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetAcknowledgmentWing)))
            command.Parameters.Add(New OleDbParameter("DB_SVSROM_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetServiceRoomType)))
            command.Parameters.Add(New OleDbParameter("DB_MNGSTD_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetManagementStandard)))
            command.Parameters.Add(New OleDbParameter("DB_KINDCALC_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetKindNumCalcType)))
            command.Parameters.Add(New OleDbParameter("DB_SVSRYO_KBN", DBUtil.ToObj(careService.GetControlConfiguration.GetServiceCondition)))

            '事業所での入力パラメータ
            command.Parameters.Add(New OleDbParameter("DB_SJGSARAKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetOfficedivision)))
            command.Parameters.Add(New OleDbParameter("DB_SJGSSCLKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetScaledivision)))
            command.Parameters.Add(New OleDbParameter("DB_MAMGSVSKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetAreaivision)))

            ' DB_SYOGUKSN_TNI is read from careService itself, while its neighbour DB_SYOGUKSN_KBN
            ' comes from the search configuration. Both keep their slots here, and moving either
            ' shifts every later value.
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetSyoguksn)))
            command.Parameters.Add(New OleDbParameter("DB_SYOGUKSN_TNI", DBUtil.ToObj(careService.GetUnitageSyoguksn)))
            command.Parameters.Add(New OleDbParameter("DB_OTSVSSYU_COD", DBUtil.ToObj(careService.GetControlConfiguration.GetExternalServiceKindCode))) '外部サービス利用型のサービス種類コード
            ' This is the one value read through GetCalcConstraint, and that object is
            ' dereferenced directly.
            command.Parameters.Add(New OleDbParameter("DB_TERCARE_KBN", DBUtil.ToObj(careService.GetCalcConstraint.GetTerminalCareSystem)))
            command.Parameters.Add(New OleDbParameter("DB_DPC_KBN", DBUtil.ToObj(careService.GetDPCFlag)))

            '↓ここから項目追加
            command.Parameters.Add(New OleDbParameter("DB_SYBSGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetSybsgsn)))
            ' This block and the next continue the value list after DB_DPC_KBN. Further columns
            ' also belong before the key values, so that the key placeholders stay last apart from
            ' the flag.
            command.Parameters.Add(New OleDbParameter("DB_SMBLDGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetSmbldgsn)))
            command.Parameters.Add(New OleDbParameter("DB_TTJGSKSN4_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetTtjgsksn4)))
            command.Parameters.Add(New OleDbParameter("DB_TERCAREMNG_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetTercaremng)))
            command.Parameters.Add(New OleDbParameter("DB_TKTSYOGUKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetTokuteiSyoguksn)))
            command.Parameters.Add(New OleDbParameter("DB_KANSENSAI_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKansenTiaou)))
            command.Parameters.Add(New OleDbParameter("DB_IKOUMITEI_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetIkouMitei)))
            command.Parameters.Add(New OleDbParameter("DB_TOKHOU5_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetTokuteiV)))
            command.Parameters.Add(New OleDbParameter("DB_SEIRIHA_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetSeikatuRiha)))


            command.Parameters.Add(New OleDbParameter("DB_KANSENTOK_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKaigoKansenTokurei)))
            command.Parameters.Add(New OleDbParameter("DB_BASEUPKSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetBaseupSienKsn)))
            command.Parameters.Add(New OleDbParameter("DB_KOUREIGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKaigoGyakutaiBoushi)))
            command.Parameters.Add(New OleDbParameter("DB_KSYSVSGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKaigoKsyouService)))
            command.Parameters.Add(New OleDbParameter("DB_STRMSBGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKaigoSatelliteTaisei)))
            command.Parameters.Add(New OleDbParameter("DB_GMKZKKMSTGSN_KBN", DBUtil.ToObj(careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei)))


            'マスタ情報検索キー
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode))      'サービス種類コード
            ' The kind code on the line above, this item code and the start date identify the row.
            ' Unlike the value columns they bypass DBUtil.ToObj, so whatever the getters return is
            ' bound as is.
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode))      'サービス項目コード
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate)) '適用開始日

            'マスタ項目
            If input Then
                ' True binds "1" and False binds "0". Every helper here that takes an input flag
                ' repeats this mapping, so a given flag yields the same DB_MSTTNU_KBN text
                ' everywhere.
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If


        End Sub

        ''' <summary>
        ''' Binds only the key trio and the flag: the same four values, in the same order, that end
        ''' SetUpdateParameters.
        ''' </summary>
        Private Sub SetPrimaryKeyParameters(ByRef command As IDbCommand, _
                                            ByVal careService As CareService, _
                                            ByVal input As Boolean)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", careService.GetServiceKindCode))      'サービス種類コード
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", careService.GetServiceItemCode))      'サービス項目コード
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careService.GetStartDate)) '適用開始日

            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
        End Sub

        ''' <summary>
        ''' Binds the flag first and then the service type.
        ''' SetFindCareServicesByServiceKindInputParameters uses kind code, flag, type, date
        ''' instead, so the two helpers cannot stand in for each other.
        ''' </summary>
        Private Sub SetSelectAllParameters(ByRef command As IDbCommand, _
                                           ByVal serviceType As ServiceType, _
                                           ByVal input As Boolean)
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            ' CStr on an enum yields its underlying number as text, not the member name. For a
            ' member whose value is 3, the parameter receives "3".
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", CStr(serviceType)))
        End Sub

        ''' <summary>
        ''' Binds kind code, flag, service type and start date, in that order. Here the serviceType
        ''' argument is bound as the enum value itself rather than converted with CStr.
        ''' </summary>
        Private Sub SetFindCareServicesByServiceKindInputParameters(ByRef command As IDbCommand, _
                                                                    ByVal serviceType As ServiceType, _
                                                                    ByVal serviceKindCode As String, _
                                                                    ByVal input As Boolean)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_MSTSBT_KBN", serviceType))
            ' The start-date parameter receives this fixed literal on every call, whatever the
            ' arguments are.
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", "20090401"))
        End Sub

        ''' <summary>
        ''' Binds the date twice, then the kind code, then the flag. The same yyyymmdd string fills
        ''' both the start-date and end-date placeholders, so one day can be compared against both
        ''' ends of an applicable period.
        ''' </summary>
        Private Sub SetFindCareServicesByServiceKindParameters(ByRef command As IDbCommand, _
                                                               ByVal yyyymmdd As String, _
                                                               ByVal serviceKindCode As String, _
                                                               ByVal input As Boolean)
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
        End Sub

        ''' <summary>
        ''' Holds the same values as SetFindCareServicesByServiceKindParameters plus an item code,
        ''' but orders them key codes, flag, then the date twice. The date comes last here and first
        ''' there, so each helper must be paired with its own statement.
        ''' </summary>
        Private Sub SetFindCareServiceParameters(ByRef command As IDbCommand, _
                                                 ByVal yyyymmdd As String, _
                                                 ByVal serviceKindCode As String, _
                                                 ByVal serviceItemCode As String, _
                                                 ByVal input As Boolean)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            If input Then
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "1"))
            Else
                command.Parameters.Add(New OleDbParameter("DB_MSTTNU_KBN", "0"))
            End If
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
        End Sub

        ''' <summary>
        ''' Binds the code argument first, then startDate twice, once for each date placeholder.
        ''' </summary>
        Private Sub SetFindFoodResidentCostsParameters(ByRef command As IDbCommand, _
                                                       ByVal serviceKindCode As String, _
                                                       ByVal startDate As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", startDate))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", startDate))
        End Sub

        ''' <summary>
        ''' Binds the date twice and then the kind code. No flag is bound here.
        ''' </summary>
        Private Sub SetGetCountOfServiceParameters(ByRef command As IDbCommand, _
                                                   ByVal yyyymmdd As String, _
                                                   ByVal serviceKindCode As String)
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
        End Sub

        ''' <summary>
        ''' Binds the two codes only, with no date and no flag.
        ''' </summary>
        Private Sub SetGetCountOfCommunityServiceParameters(ByRef command As IDbCommand, _
                                                            ByVal serviceKindCode As String, _
                                                            ByVal serviceItemCode As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
        End Sub

        ''' <summary>
        ''' Binds kind code, item code, then yyyymmdd twice under DB_TKYSTA_YMM and DB_TKYEND_YMM.
        ''' These names differ from the _YMD names used elsewhere, but with positional binding only
        ''' the order reaches the provider.
        ''' </summary>
        Private Sub SetKaSanServiceParameters(ByRef command As IDbCommand, _
                                              ByVal serviceKindCode As String, _
                                              ByVal serviceItemCode As String, _
                                              ByVal yyyymmdd As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", yyyymmdd))
        End Sub

        ''' <summary>
        ''' Binds the same two codes in the same order as SetGetCountOfCommunityServiceParameters.
        ''' </summary>
        Private Sub SetKaigoKansenTokureiServiceParameters(ByRef command As IDbCommand, _
                                                           ByVal serviceKindCode As String, _
                                                           ByVal serviceItemCode As String)
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
        End Sub

        Private Sub SetUpdateMasterUseInfoParameters(ByRef command As IDbCommand, _
                                                     ByVal code As String)
            command.Parameters.Add(New OleDbParameter("DB_RYO_JYOTAI_CD", code))
        End Sub

        ''' <summary>
        ''' All three values come from masterUseStatusTry's getters, in the order status code, TTK
        ''' date, TSD date.
        ''' </summary>
        Private Sub SetInsertMasterUseInfoParameters(ByRef command As IDbCommand, _
                                                     ByVal code As String, _
                                                     ByVal masterUseStatusTry As MasterUseStatus)
            command.Parameters.Add(New OleDbParameter("DB_RYO_JYOTAI_CD", masterUseStatusTry.GetRyoJyotaiCd))
            command.Parameters.Add(New OleDbParameter("DB_TTK_YMD", masterUseStatusTry.GetTtkYmd))
            command.Parameters.Add(New OleDbParameter("DB_TSD_YMD", masterUseStatusTry.GetTsdYmd))
        End Sub

        ''' <summary>
        ''' Binds ttk and then tsd. The provider matches them by position, so callers must pass them
        ''' in this order.
        ''' </summary>
        Private Sub SetUpdateMasterUseInfoParameters2(ByRef command As IDbCommand, _
                                                      ByVal ttk As String, _
                                                      ByVal tsd As String)
            command.Parameters.Add(New OleDbParameter("DB_TTK_YMD", ttk))
            command.Parameters.Add(New OleDbParameter("DB_TSD_YMD", tsd))
        End Sub

        ''' <summary>
        ''' Copies a whole row into parameters. For each column of dt, in collection order, it adds
        ''' a parameter named after the column with the value at the same index of dr. For a table
        ''' with columns A, B, C, the parameters are A=dr(0), B=dr(1), C=dr(2). An empty table adds
        ''' nothing. If dr has fewer fields than dt has columns, the DataRow indexer throws
        ''' IndexOutOfRangeException.
        ''' </summary>
        Private Sub SetInsertMasterInfoFromTryParameters(ByRef command As IDbCommand, _
                                                         ByRef dt As DataTable, _
                                                         ByRef dr As DataRow)
            Dim index As Integer = 0
            For Each column As DataColumn In dt.Columns
                ' Values are taken by index, not by column name, so dr's fields must follow the
                ' same order as dt's columns.
                command.Parameters.Add(New OleDbParameter(column.ColumnName, dr(index)))
                index += 1
            Next
        End Sub

        ''' <summary>
        ''' Binds the selected date to the end-date placeholder only. No start date and no flag are
        ''' added.
        ''' </summary>
        Private Sub SetSelectYearServices(ByRef command As IDbCommand, _
                                          ByVal selectedYMD As String)
            command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", selectedYMD))
        End Sub

#End Region

#End Region

    End Class

End Namespace
