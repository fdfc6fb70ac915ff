' Checks one detail row of the invoice entry control before it is accepted, and raises
' InvalidDataException at the first rule that fails. ValidateData first resets the field colours.
' It then looks up the entered service code in a master: the enterprise-service master for style
' "27", the care-service master otherwise. The search-configuration flags of the returned object
' decide which of the later rules apply. A failing field is painted pink before most throws, and
' the rules run in a fixed order (service lookup, unit age, flag zero checks, counts,
' public-expense limits, life-insurance totals, time, summary date, room reason, welfare-tool
' number), so when several inputs are wrong only the first in that order is reported.
Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits UserControl
    Implements IInvoiceDataOperation

#Region "メソッド"

#Region "入力チェック"

    ''' <summary>
    ''' 実績データのチェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData()

        '全項目の背景色をクリア
        Me.inm_UnitAge.BackColor = Color.White
        ' Each check below throws on its first failure. Starting every field white on each call
        ' means only the field at fault in the current run stays pink, not one left pink by an
        ' earlier call.
        Me.inm_ServiceCount.BackColor = Color.White
        Me.inm_PublicExpenseCount1.BackColor = Color.White
        Me.inm_PublicExpenseCount2.BackColor = Color.White
        Me.inm_PublicExpenseCount3.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
        Me.inm_CTime.BackColor = Color.White
        ' The summary date field is painted silver rather than white while disabled, so it keeps
        ' its inactive look. It is checked later only while enabled.
        If Me.imsk_RecapitulationDate.Enabled = True Then
            Me.imsk_RecapitulationDate.BackColor = Color.White
        Else
            Me.imsk_RecapitulationDate.BackColor = Color.Silver
        End If

        ''2018/05/30 新規要件 福祉用具コード16桁 Add St
        Me.imsk_FukushiNo.BackColor = Color.White
        ''2018/05/30 新規要件 福祉用具コード16桁 Add En

        ''2020/04/02 第95号 新型コロナワクチン対応 Add Sta
        SetComboBoxBackColor(Color.White, Me.icmb_TasyoSitsuReason)
        ''2020/04/02 第95号 新型コロナワクチン対応 Add End

        Dim dc As New Controller.Invoice.DataController
        ' Declared as CareService, but the style "27" branch stores an EnterpriseService here.
        ' Later code casts this object to Service, so whatever either lookup returns must convert
        ' to Service or the cast throws InvalidCastException.
        Dim objService As Business.Master.TO.CareService

#Region " サービスコードの存在チェック "

        ' The service code box is read as kind and item in the form "NN-NNNN". Substring(0, 2)
        ' takes the kind and Substring(3, 4) the item, skipping the hyphen, so "53-2717" gives
        ' "53" and "2717". Text shorter than seven characters makes Substring throw
        ' ArgumentOutOfRangeException before any message code is raised.
        If styleInvoice.GetBasicInfo.GetStyleNo() = "27" Then
            '企業型福祉用具
            Dim strHokensyaCD As String = String.Empty
            ' The value returned by GetSSHokensyaCD becomes the fourth key of the first
            ' enterprise-service lookup.
            strHokensyaCD = GetSSHokensyaCD()
            ' The result is cast to EnterpriseService so that GetSogoRateGakuType can be read
            ' below. This branch passes the month as the raw GetServiceYmm text.
            objService = CType(dc.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                 Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                 styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                                 strHokensyaCD), Business.Master.TO.EnterpriseService)

            If IsNothing(objService) = True Then
                ' When the lookup with the first key returns Nothing, the same kind, item and
                ' month are tried again with the fixed key "000000". WKW071 follows only if both
                ' lookups fail.
                objService = CType(dc.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                     Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                     styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                                    "000000"), Business.Master.TO.EnterpriseService)
            End If

            If objService Is Nothing Then
                Dim argumentKey(0) As String
                argumentKey(0) = Me.imsk_ServiceCode.Text
                ' The entered code text is the message argument, so the error names the code that
                ' was not found.
                Throw New InvalidDataException("WKW071", argumentKey)
            End If

            ' Only enterprise services whose SogoRateGakuType is "2" get this check: the three
            ' public-expense counts together may not exceed the service count. Convert.ToInt32
            ' turns a Nothing value into 0, so an empty box counts as zero. For counts 2, 1 and 0
            ' against a service count of 2, the sum 3 exceeds 2, the first two boxes turn pink,
            ' the third stays white, and WKN048 is raised before any of the common rules run.
            If CType(objService, Business.Master.TO.EnterpriseService).GetSogoRateGakuType() = "2" Then
                '総合単価未満の場合
                If (Convert.ToInt32(Me.inm_PublicExpenseCount1.Value) + _
                    Convert.ToInt32(Me.inm_PublicExpenseCount2.Value) + _
                    Convert.ToInt32(Me.inm_PublicExpenseCount3.Value)) > Convert.ToInt32(Me.inm_ServiceCount.Value) Then
                    '別居加算を含めた件数が訪問件数より大きい場合、エラーを出す
                    If Convert.ToInt32(Me.inm_PublicExpenseCount1.Value) > 0 Then
                        ' Only a count above zero is marked, because a zero count adds nothing to
                        ' the sum that went over.
                        Me.inm_PublicExpenseCount1.BackColor = Color.Pink
                    Else
                        Me.inm_PublicExpenseCount1.BackColor = Color.White
                    End If
                    If Convert.ToInt32(Me.inm_PublicExpenseCount2.Value) > 0 Then
                        Me.inm_PublicExpenseCount2.BackColor = Color.Pink
                    Else
                        Me.inm_PublicExpenseCount2.BackColor = Color.White
                    End If
                    If Convert.ToInt32(Me.inm_PublicExpenseCount3.Value) > 0 Then
                        Me.inm_PublicExpenseCount3.BackColor = Color.Pink
                    Else
                        Me.inm_PublicExpenseCount3.BackColor = Color.White
                    End If

                    ' WKN048 carries no argument. The pink boxes set just above show the user
                    ' which counts are involved.
                    Throw New InvalidDataException("WKN048")
                End If
            End If
        Else
            ' Other styles look up the regular care-service master by the service month. A code
            ' that is not found raises WKW071, as in the style "27" branch.
            objService = dc.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                           Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                           Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth( _
                                               styleInvoice.GetBasicInfo.GetServiceYmm), True))
            If objService Is Nothing Then
                Dim argumentKey(0) As String
                argumentKey(0) = Me.imsk_ServiceCode.Text
                Throw New InvalidDataException("WKW071", argumentKey)
            End If
        End If


#End Region

#Region " 初期処理 "

        '介護職員等特定処遇改善加算の対象外の場合
        If objService.GetSearchConfiguration.GetSyoguksn() <> "2" _
            And objService.GetSearchConfiguration.GetSyoguksn() <> "3" _
            And objService.GetSearchConfiguration.GetSyoguksn() <> "4" _
            And objService.GetSearchConfiguration.GetSyoguksn() <> "5" _
            And objService.GetSearchConfiguration.GetSyoguksn() <> "6" _
            Then

            ' Reaching here means Syoguksn is none of "2" to "6". For those five values the method
            ' ends right after the service lookup, because every remaining rule sits inside that
            ' If. Unit age becomes required only when the service carries no adder or reduction
            ' flag: ten flags must not be "2", IkouMitei must not be "1", and Sybsgsn and Smbldgsn
            ' must be exactly "0".
            If Not objService.GetSearchConfiguration.GetSpecialAreaAdder().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetOfficedivision().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetScaledivision().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetAreaivision().Equals("2") _
            AndAlso objService.GetSearchConfiguration.GetSybsgsn().Equals("0") _
            AndAlso objService.GetSearchConfiguration.GetSmbldgsn().Equals("0") _
            AndAlso Not objService.GetSearchConfiguration.GetKansenTiaou().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetIkouMitei().Equals("1") _
            AndAlso Not objService.GetSearchConfiguration.GetTokuteiV().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetSeikatuRiha().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetKaigoKansenTokurei().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetKaigoKsyouService().Equals("2") _
            AndAlso Not objService.GetSearchConfiguration.GetKaigoSatelliteTaisei().Equals("2") _
            Then


                ''2014/10/24 総合事業対応 Add St
                '介護業務負担軽減体制加算(I)対象サービスで、介護業務負担軽減体制加算(I)は単位数の入力チェック対象外
                If objService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei().Equals("2") _
                    AndAlso (CType(objService, Business.Master.TO.Service).GetServiceKindCode().Equals("17") _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode().Equals("67")) Then
                Else
                    '単位数(深度)
                    UIDataValidator.CheckRequire(Me.inm_UnitAge)
                End If
                ''2014/10/24 総合事業対応 Add End
            End If

            '障害福祉用具の場合、単位数に上限が適用されない
            If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2), Me.imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = False Then
                '単位数上限値(深度)
                InvoiceDataValidator.CheckUnitAgeLimit(Me.inm_UnitAge, objService, styleInvoice.GetSyntheticUnit(objService))
            End If

            'それぞれのフラグ項目が"2"(定期加算または公表)、"連続減算"の場合
            Dim checkMessageParam(0) As String
            '単位数(長文)

            If Not objService.GetSearchConfiguration().GetSybsgsn().Equals("0") Then
                ' The flag blocks from here on share one shape. Each sets the flag's display name
                ' as the message argument, then requires unit age and the three public-expense
                ' service unit fields to be zero or less. The first positive value throws WK0037
                ' for unit age and WK0043 for a public-expense field. The blocks share
                ' checkMessageParam and run in a fixed order: Sybsgsn, Smbldgsn, IkouMitei,
                ' SeikatuRiha, KaigoKsyouService, KaigoSatelliteTaisei, then
                ' KaigoGyomuKeikakuMisakutei. So when several flags are set, the earliest block
                ' decides which name is shown.
                checkMessageParam(0) = Sybsgsn_Name
                ' Throwing at the first positive value means that later fields in the block are
                ' neither checked nor recoloured on that run.
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            ' The same zero rule applies for any Smbldgsn value other than "0", reported under
            ' Smbldgsn_Name.
            If Not objService.GetSearchConfiguration().GetSmbldgsn().Equals("0") Then
                checkMessageParam(0) = Smbldgsn_Name
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            ' Here the trigger is IkouMitei equal to "1", not "2" as for most of the other flags.
            If objService.GetSearchConfiguration().GetIkouMitei().Equals("1") Then
                checkMessageParam(0) = Ikoumitei_Name
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            ' SeikatuRiha "2" triggers the zero rule, with Seiriha_Name as the message argument.
            If objService.GetSearchConfiguration().GetSeikatuRiha().Equals("2") Then
                checkMessageParam(0) = Seiriha_Name
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            ' KaigoKsyouService "2" triggers the zero rule, with KsySvsGsn_Name as the message
            ' argument.
            If objService.GetSearchConfiguration().GetKaigoKsyouService().Equals("2") Then
                checkMessageParam(0) = KsySvsGsn_Name
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            ' KaigoSatelliteTaisei "2" triggers the zero rule, with StrMsbGsn_Name as the message
            ' argument.
            If objService.GetSearchConfiguration().GetKaigoSatelliteTaisei().Equals("2") Then
                checkMessageParam(0) = StrMsbGsn_Name
                If Me.inm_UnitAge.Value > 0 Then
                    Me.inm_UnitAge.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0037", checkMessageParam)
                Else
                    Me.inm_UnitAge.BackColor = Color.White
                End If
                'サービス単位数(公費1)
                If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                End If
                'サービス単位数(公費2)
                If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                End If
                'サービス単位数(公費3)
                If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0043", checkMessageParam)
                Else
                    Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                End If
            End If
            '2014/09/02 総合事業対応 Update St
            If objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei().Equals("2") Then
                ' KaigoGyomuKeikakuMisakutei "2" is not enough on its own. The zero rule applies
                ' only to kind codes "17" and "67", the same pair exempted from the unit-age
                ' require check above. Other kinds with this flag are not exempted there.
                If CType(objService, Business.Master.TO.Service).GetServiceKindCode().Equals("17") _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode().Equals("67") Then
                    ' GyomuGsn_Name replaces whatever name an earlier block left in the shared
                    ' array. This is harmless, because an earlier block would already have thrown
                    ' if any field were positive.
                    checkMessageParam(0) = GyomuGsn_Name
                    If Me.inm_UnitAge.Value > 0 Then
                        Me.inm_UnitAge.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0037", checkMessageParam)
                    Else
                        Me.inm_UnitAge.BackColor = Color.White
                    End If
                    'サービス単位数(公費1)
                    If Me.inm_PublicExpenseServiceUnitage1.Value > 0 Then
                        Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0043", checkMessageParam)
                    Else
                        Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
                    End If
                    'サービス単位数(公費2)
                    If Me.inm_PublicExpenseServiceUnitage2.Value > 0 Then
                        Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0043", checkMessageParam)
                    Else
                        Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
                    End If
                    'サービス単位数(公費3)
                    If Me.inm_PublicExpenseServiceUnitage3.Value > 0 Then
                        Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.Pink
                        Throw New InvalidDataException("WK0043", checkMessageParam)
                    Else
                        Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
                    End If
                    '2014/09/02 総合事業対応 Update End
                End If
            End If
            '件数（サービス提供）
            UIDataValidator.CheckRequire(Me.inm_ServiceCount)
            '単位数(公費1) < サービス単位数(公費1)
            If Me.inm_PublicExpenseServiceUnitage1.Enabled = True Then
                ' Each public-expense pair is checked only while its service unit field is
                ' enabled. A disabled slot is not compared here.
                InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount1, _
                                                                               Me.inm_PublicExpenseServiceUnitage1)
            End If
            '単位数(公費2) < サービス単位数(公費2)
            If Me.inm_PublicExpenseServiceUnitage2.Enabled = True Then
                InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount2, _
                                                                               Me.inm_PublicExpenseServiceUnitage2)
            End If
            '単位数(公費3) < サービス単位数(公費3)
            If Me.inm_PublicExpenseServiceUnitage3.Enabled = True Then
                InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount3, _
                                                                               Me.inm_PublicExpenseServiceUnitage3)
            End If

            '市町村による給付額の上限値(深度)
            If dc.GetServiceKind(DirectCast(objService, Business.Master.TO.Service).GetServiceKindCode(), _
                                 styleInvoice.GetBasicInfo.GetServiceYmm()).IsMunicipalityBenefit() = True Then
                ' Municipality-benefit kinds use the three-argument CheckServiceCount, which also
                ' receives unit age. In all three branches the limit comes from
                ' styleInvoice.GetLimitCount for the resolved service.
                InvoiceDataValidator.CheckServiceCount(Me.inm_ServiceCount, Me.inm_UnitAge, styleInvoice.GetLimitCount(objService))
            Else
                ' 2014/05/13 入所等短期療養介護費追加対応 ST 提供件数が対象のメッセージコードの場合
                Select Case Me.imsk_ServiceCode.Text
                    ' The Select compares the whole box text, hyphen included. Only these seven
                    ' exact codes use CheckHaiSetuServiceCount; every other code falls to the
                    ' two-argument CheckServiceCount.
                    Case "53-2717", "53-3717", "53-4717", "51-6357", "52-6357", "54-6357", "55-6357"
                        InvoiceDataValidator.CheckHaiSetuServiceCount(Me.inm_ServiceCount, styleInvoice.GetLimitCount(objService))
                    Case Else
                        InvoiceDataValidator.CheckServiceCount(Me.inm_ServiceCount, styleInvoice.GetLimitCount(objService))
                End Select
                ' 2014/05/13 入所等短期療養介護費追加対応 ED
            End If

            '単位数(公費1) <= サービス提供件数
            If Me.inm_PublicExpenseCount1.Enabled = True Then
                ' These checks run after the service count itself has been required and limited,
                ' so each public-expense count is compared with a service count that has already
                ' passed. Each slot is tested only while its count box is enabled, which is
                ' checked separately from its service unit box.
                InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount1, Me.inm_ServiceCount)
            End If
            '単位数(公費2) <= サービス提供件数
            If Me.inm_PublicExpenseCount2.Enabled = True Then
                InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount2, Me.inm_ServiceCount)
            End If
            '単位数(公費3) <= サービス提供件数
            If Me.inm_PublicExpenseCount3.Enabled = True Then
                InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount3, Me.inm_ServiceCount)
            End If
            'サービス単位数(公費1) <= 単位数(公費1) * 単位数(長文)
            If Me.inm_PublicExpenseServiceUnitage1.Enabled = True Then
                ' Services that went through any of the zero rules above are routed to
                ' ChecGsnkPublicExpenseServiceUnitage; all others go to
                ' CheckPublicExpenseServiceUnitage. This condition repeats the seven flag tests of
                ' those blocks, and the same list appears again for slots 2 and 3. A flag added to
                ' the zero rules must be added to all three copies, or that slot would be routed
                ' to the regular check.
                If objService.GetSearchConfiguration().GetSybsgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetSmbldgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetIkouMitei() = "1" _
                    OrElse objService.GetSearchConfiguration().GetSeikatuRiha() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoKsyouService() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoSatelliteTaisei() = "2" _
                    OrElse (objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei() = "2" _
                    AndAlso (CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "17" _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "67")) Then
                    InvoiceDataValidator.ChecGsnkPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage1, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                Else
                    InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage1, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                End If
            End If
            'サービス単位数(公費2) <= 単位数(公費2) * 単位数(長文)
            If Me.inm_PublicExpenseServiceUnitage2.Enabled = True Then
                ' Slot 2 is routed by the same flag list as slot 1.
                If objService.GetSearchConfiguration().GetSybsgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetSmbldgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetIkouMitei() = "1" _
                    OrElse objService.GetSearchConfiguration().GetSeikatuRiha() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoKsyouService() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoSatelliteTaisei() = "2" _
                    OrElse (objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei() = "2" _
                    AndAlso (CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "17" _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "67")) Then
                    InvoiceDataValidator.ChecGsnkPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage2, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                Else
                    InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage2, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                End If
            End If
            'サービス単位数(公費3) <= 単位数(公費3) * 単位数(長文)
            If Me.inm_PublicExpenseServiceUnitage3.Enabled = True Then
                ' Slot 3 is routed by the same flag list as slots 1 and 2.
                If objService.GetSearchConfiguration().GetSybsgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetSmbldgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetIkouMitei() = "1" _
                    OrElse objService.GetSearchConfiguration().GetSeikatuRiha() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoKsyouService() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoSatelliteTaisei() = "2" _
                    OrElse (objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei() = "2" _
                    AndAlso (CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "17" _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "67")) Then
                    InvoiceDataValidator.ChecGsnkPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage3, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                Else
                    InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage3, _
                                                                     Me.inm_UnitAge, _
                                                                     styleInvoice.GetBasicInfo().GetUser())
                End If
            End If

            ' Life-insurance users get up to two more checks on the totals across all three slots.
            ' The count total is checked only when no adder flag is set. In that condition Sybsgsn
            ' and Smbldgsn are compared with "2" rather than "0", so a value such as "1" still
            ' lets the count check run.
            If styleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() = True Then
                '生命保険利用者の場合
                If (objService.GetSearchConfiguration().GetSpecialAreaAdder() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetOfficedivision() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetScaledivision() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetAreaivision() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetSybsgsn() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetSmbldgsn() <> "2") _
                    AndAlso (objService.GetSearchConfiguration().GetKansenTiaou() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetTokuteiV() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetKaigoKansenTokurei() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetIkouMitei() <> "1" _
                    AndAlso objService.GetSearchConfiguration().GetSeikatuRiha() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetKaigoKsyouService() <> "2" _
                    AndAlso objService.GetSearchConfiguration().GetKaigoSatelliteTaisei() <> "2" _
                    AndAlso (objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei() <> "2" _
                    OrElse (CType(objService, Business.Master.TO.Service).GetServiceKindCode() <> "17" _
                    AndAlso CType(objService, Business.Master.TO.Service).GetServiceKindCode() <> "67"))) Then
                    '単位数(公費1) + 単位数(公費2) + 単位数(公費3) <= サービス提供件数
                    InvoiceDataValidator.CheckPublicExpenseCountWithLifeInsurance( _
                                        Me.inm_PublicExpenseCount1, Me.inm_PublicExpenseCount2, _
                                        Me.inm_PublicExpenseCount3, Me.inm_ServiceCount, _
                                        styleInvoice.GetBasicInfo())
                End If

                ' The unit total is checked when any adder flag is set, when Officedivision and
                ' Scaledivision are both "2", or for a welfare tool. The two checks are not
                ' exclusive: a welfare-tool service with no flag set, or one with Sybsgsn "1",
                ' meets both conditions. The first four terms are joined with Or, which evaluates
                ' both sides, so IsWelfareTool runs on every pass. Unlike the earlier call, it
                ' takes kind and item from the resolved service rather than from the box text.
                If objService.GetSearchConfiguration().GetSpecialAreaAdder() = "2" _
                    Or (objService.GetSearchConfiguration().GetOfficedivision() = "2" AndAlso objService.GetSearchConfiguration.GetScaledivision = "2") _
                    Or objService.GetSearchConfiguration().GetAreaivision() = "2" _
                    Or IsWelfareTool(DirectCast(objService, Business.Master.TO.Service).GetServiceKindCode(), DirectCast(objService, Business.Master.TO.Service).GetServiceItemCode(), styleInvoice.GetBasicInfo.GetServiceYmm) _
                    OrElse objService.GetSearchConfiguration().GetSybsgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration().GetSmbldgsn() <> "0" _
                    OrElse objService.GetSearchConfiguration.GetKansenTiaou = "2" _
                    OrElse objService.GetSearchConfiguration.GetTokuteiV = "2" _
                    OrElse objService.GetSearchConfiguration.GetKaigoKansenTokurei = "2" _
                    OrElse objService.GetSearchConfiguration().GetIkouMitei() = "1" _
                    OrElse objService.GetSearchConfiguration().GetSeikatuRiha() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoKsyouService() = "2" _
                    OrElse objService.GetSearchConfiguration().GetKaigoSatelliteTaisei() = "2" _
                    OrElse (objService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei() = "2" _
                    AndAlso (CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "17" _
                    OrElse CType(objService, Business.Master.TO.Service).GetServiceKindCode() = "67")) Then

                    'サービス単位数(公費1) + サービス単位数(公費2) + サービス単位数(公費3) < 単位数（長文)かつ単位数（長文）入力有の場合
                    InvoiceDataValidator.CheckPublicExpenseServiceUnitageWithLifeInsurance(
                                        Me.inm_PublicExpenseServiceUnitage1, Me.inm_PublicExpenseServiceUnitage2,
                                        Me.inm_PublicExpenseServiceUnitage3, Me.inm_UnitAge, styleInvoice.GetBasicInfo())
                End If
            End If

            '時間数
            If Me.inm_CTime.Enabled = True Then
                '入力チェック
                InvoiceDataValidator.CheckTimeRequiredCount(Me.inm_CTime)
            End If

            ' The summary date is checked only while the field is enabled, and never for style
            ' "27". The two conditions below together exempt a service that has no remarks
            ' condition and is kind "23" on style "06", kind "26" on style "17", or kind "15" or
            ' "78" on style "03". For example, kind "23" on style "06" with no remarks condition
            ' skips the check, while the same service with a remarks condition must have a date.
            If Me.imsk_RecapitulationDate.Enabled = True Then
                If styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") = False Then
                    If (("23".Equals(CType(objService, Business.Master.TO.Service).GetServiceKindCode()) = False _
                        OrElse styleInvoice.GetBasicInfo.GetStyleNo.Equals("06") = False) _
                        AndAlso ("26".Equals(CType(objService, Business.Master.TO.Service).GetServiceKindCode()) = False _
                        OrElse styleInvoice.GetBasicInfo.GetStyleNo.Equals("17") = False)) _
                        OrElse String.Empty.Equals(CType(objService, Business.Master.TO.Service).GetRemarksCondition()) = False Then
                        ' The empty Then branch is the exemption for kinds "15" and "78" on style
                        ' "03" without a remarks condition. Every other service that reaches this
                        ' line goes through the require check.
                        If ("15".Equals(CType(objService, Business.Master.TO.Service).GetServiceKindCode()) = True OrElse "78".Equals(CType(objService, Business.Master.TO.Service).GetServiceKindCode()) = True) _
                            AndAlso styleInvoice.GetBasicInfo.GetStyleNo.Equals("03") = True _
                            AndAlso String.Empty.Equals(CType(objService, Business.Master.TO.Service).GetRemarksCondition()) = True Then
                        Else
                            UIDataValidator.CheckRequire(Me.imsk_RecapitulationDate)
                        End If
                    End If
                End If
            End If

            '2020/04/02 第95号 新型コロナワクチン対応 Update St
            If Me.icmb_TasyoSitsuReason.Enabled = True Then
                '新型コロナワクチン接種の場合は、多床室理由を設定しないため、チェック対象外
                If Not "19".Equals(CType(objService, Business.Master.TO.Service).GetRemarksCondition()) Then
                    ' Not "19".Equals(...) is also True when the remarks condition is Nothing, so
                    ' the room-reason check still runs in that case.
                    InvoiceDataValidator.CheckTasyoSitsuReason(Me.icmb_TasyoSitsuReason)
                End If
            End If
            '2020/04/02 第95号 新型コロナワクチン対応 Update End

            ''2018/05/30 新規要件 福祉用具コード16桁 Add St
            ' 年月が2018/06以降の場合は福祉用具コードの必須入力チェック（01-6698以外）
            If Me.imsk_FukushiNo.Enabled = True Then
                ' GetServiceYmm is compared as text with six-digit year-month literals, which
                ' orders correctly only while both sides are fixed-width digits. Three bands
                ' follow, each with its own message codes. From the later literal on, the number
                ' is required, must match the pattern, and must not be one reserved value. Between
                ' the two literals, it is required and must match the pattern. Before the earlier
                ' literal, it is only required.
                If styleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201806") >= 0 Then
                    ' An empty box gets WKN189 and never reaches the pattern test, so the pattern
                    ' check can assume some text is present.
                    If Me.imsk_FukushiNo.Text = String.Empty Then
                        Me.imsk_FukushiNo.BackColor = Color.Pink
                        ' 2020/05/22 エラーメッセージ出し分け Mod St
                        Throw New InvalidDataException("WKN189", Me.imsk_FukushiNo)
                        ' 2020/05/22 エラーメッセージ出し分け Mod Ed
                    End If
                    Dim inputFukushiNo As String = Me.imsk_FukushiNo.Text
                    ' The pattern accepts five upper-case letters or digits, a hyphen, and six
                    ' more, such as "AB123-4567CD". Lower-case letters, spaces or a missing hyphen
                    ' fail it. The all-nines value matches the pattern, so it is rejected by name,
                    ' and only in this band.
                    If Not System.Text.RegularExpressions.Regex.IsMatch(inputFukushiNo, "^[0-9A-Z]{5}-[0-9A-Z]{6}$") OrElse inputFukushiNo.Equals("99999-999999") Then
                        Me.imsk_FukushiNo.BackColor = Color.Pink
                        ' 2020/05/22 エラーメッセージ出し分け Mod St
                        Throw New InvalidDataException("WKN190", Me.imsk_FukushiNo)
                        ' 2020/05/22 エラーメッセージ出し分け Mod Ed
                    End If
                ElseIf (styleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201806") < 0 AndAlso styleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201710") >= 0) Then
                    ' 年月が2017/10以降2018/06未満の場合は福祉用具コードの必須入力チェック
                    '  (01-6698以外)
                    If Me.imsk_FukushiNo.Text = String.Empty Then
                        ' In this band an empty box gets WKN186, a code separate from the later
                        ' band's.
                        Me.imsk_FukushiNo.BackColor = Color.Pink
                        ' 2020/05/22 エラーメッセージ出し分け Mod St
                        Throw New InvalidDataException("WKN186", Me.imsk_FukushiNo)
                        ' 2020/05/22 エラーメッセージ出し分け Mod Ed
                    End If
                    ' This band tests the pattern alone, so the all-nines value passes here.
                    If Not System.Text.RegularExpressions.Regex.IsMatch(Me.imsk_FukushiNo.Text, "^[0-9A-Z]{5}-[0-9A-Z]{6}$") Then
                        Me.imsk_FukushiNo.BackColor = Color.Pink
                        ' 2020/05/22 エラーメッセージ出し分け Mod St
                        Throw New InvalidDataException("WKN187", Me.imsk_FukushiNo)
                        ' 2020/05/22 エラーメッセージ出し分け Mod Ed
                    End If
                Else
                    ' Before the earlier literal month, only presence is checked; any non-empty
                    ' text passes.
                    If Me.imsk_FukushiNo.Text = String.Empty Then
                        Me.imsk_FukushiNo.BackColor = Color.Pink
                        ' 2020/05/22 エラーメッセージ出し分け Mod St
                        Throw New InvalidDataException("WKN094", Me.imsk_FukushiNo)
                        ' 2020/05/22 エラーメッセージ出し分け Mod Ed
                    End If
                End If
                ' Reached only after the number has passed its band's checks, so the field goes
                ' back to white after a pass.
                Me.imsk_FukushiNo.BackColor = Color.White

            End If
            ''2018/05/30 新規要件 福祉用具コード16桁 Add En

        End If

#End Region

    End Sub


#End Region

#End Region

End Class
End Namespace
