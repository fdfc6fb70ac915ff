' Checks and saves one invoice detail line entered on this control, and keeps the on-screen detail
' list in step with the invoice's stored details. Validation looks up the service record for the
' entered service code and throws InvalidDataException when one of its own rules fails. Storing
' copies the controls into editDetailInfo and derives total units, public-expense units and the
' unit price. The list is rebuilt from styleInvoice's details with "000000"-address rows first and
' IsSyoguKsn rows hidden, and column 12 of each row holds its DetailInfo so a deletion can find
' it.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region " 入力チェック "

    ''' <summary>
    ''' 画面入力内容の入力チェックを行う
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData()

        '初期化
        Me.inm_UnitAge.BackColor = Color.White
        ' Every highlight is reset before checking so that colours from an earlier failed run do
        ' not linger; the only pink set in this method is on the public-expense counts below, and
        ' it is cleared here on the next call.
        Me.inm_ServiceCount.BackColor = Color.White
        Me.inm_PublicExpenseCount1.BackColor = Color.White
        Me.inm_PublicExpenseCount2.BackColor = Color.White
        Me.inm_PublicExpenseCount3.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage1.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage2.BackColor = Color.White
        Me.inm_PublicExpenseServiceUnitage3.BackColor = Color.White
        Me.inm_CTime.BackColor = Color.White
        Me.imsk_RecapitulationDate.BackColor = Color.White
        Me.imsk_FukushiNo.BackColor = Color.White
        Me.icmb_TasyoSitsuReason.BackColor = Color.White

        ' One DataController serves every lookup in this method, and args carries the entered
        ' service code text into the W071 message.
        Dim dc As New DataController()
        Dim args(0) As String

        Dim kindInfo As ServiceKind
        Dim loginOffice As CareService

        ' Style "27" looks up an enterprise service instead of a care service, keyed by the kind
        ' code (the first two characters of the service code) and the item code (four characters
        ' after the separator), e.g. "15-1234" gives "15" and "1234"; the text must be at least
        ' seven characters long for Substring to succeed.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim yen_Serviceyoyaku_ServiceOrffic As EnterpriseService

            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()

            yen_Serviceyoyaku_ServiceOrffic = dc.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                                                      Me.imsk_ServiceCode.Text.Substring(3, 4),
                                                                      styleInvoice.GetBasicInfo.GetServiceYmm,
                                                                      SSHokensyaCD)

            loginOffice = yen_Serviceyoyaku_ServiceOrffic
            ' When no record exists for the user's insurer code, the lookup is repeated with
            ' "000000", the value used elsewhere in this control for no insurer-specific address.
            If IsNothing(loginOffice) Then
                'さがす
                yen_Serviceyoyaku_ServiceOrffic = dc.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                        Me.imsk_ServiceCode.Text.Substring(3, 4),
                                        styleInvoice.GetBasicInfo.GetServiceYmm,
                                        "000000")
                loginOffice = yen_Serviceyoyaku_ServiceOrffic
            End If
            ' Both lookups failing ends validation with W071.
            If loginOffice Is Nothing Then
                args(0) = Me.imsk_ServiceCode.Text
                Throw New InvalidDataException("W071", args)
            End If
            ' For this rate type the three public-expense counts together may not exceed the
            ' monthly service count; e.g. 3 + 2 + 0 against 4 fails, turns slots 1 and 2 pink,
            ' leaves slot 3 white because it is zero, and throws N048. This runs before the
            ' Syoguksn early return below, so it applies whatever that value is.
            If (DirectCast(loginOffice, EnterpriseService)).GetSogoRateGakuType = "2" Then
                ' Convert.ToInt32 turns an empty (Nothing) count into 0, so blank slots add
                ' nothing to the total.
                Dim KohiTotal As Integer = Convert.ToInt32(Me.inm_PublicExpenseCount1.Value) + Convert.ToInt32(Me.inm_PublicExpenseCount2.Value) + Convert.ToInt32(Me.inm_PublicExpenseCount3.Value)
                If KohiTotal > Convert.ToInt32(Me.inm_ServiceCount.Value) Then
                    If Convert.ToInt32(Me.inm_PublicExpenseCount1.Value) > 0 Then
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
                    Throw New InvalidDataException("N048")
                End If
            End If
        Else
            ' Styles other than "27" look up the care service by the service month converted
            ' through DateUtil, with no insurer-specific fallback. A code that is not found raises
            ' W071, as in the style "27" branch.
            loginOffice = dc.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                                                      Me.imsk_ServiceCode.Text.Substring(3, 4),
                                                                      DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo().GetServiceYmm), True))
            If loginOffice Is Nothing Then
                args(0) = Me.imsk_ServiceCode.Text
                Throw New InvalidDataException("W071", args)
            End If

        End If

        ' Returning here skips every later check, including the required unit and service counts
        ' and all public-expense checks.
        If loginOffice.GetSearchConfiguration.GetSyoguksn = "2" Or loginOffice.GetSearchConfiguration.GetSyoguksn = "3" Or loginOffice.GetSearchConfiguration.GetSyoguksn = "4" Or loginOffice.GetSearchConfiguration.GetSyoguksn = "5" Then
            '省略区分が2,3,4,5なら下記チェック不要
            Return
        End If


        ' The unit value is required when none of the four search-configuration flags is "2"; when
        ' any one of them is "2", it is required only for service kind codes "17" and "67".
        If Not loginOffice.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") AndAlso Not loginOffice.GetSearchConfiguration.GetOfficedivision.Equals("2") AndAlso Not loginOffice.GetSearchConfiguration.GetScaledivision.Equals("2") AndAlso Not loginOffice.GetSearchConfiguration.GetAreaivision.Equals("2") Then

            UIDataValidator.CheckRequire(Me.inm_UnitAge)

        Else

            If loginOffice.GetServiceKindCode.Equals("17") OrElse loginOffice.GetServiceKindCode.Equals("67") Then
                UIDataValidator.CheckRequire(Me.inm_UnitAge)
            End If

        End If

        '福祉用具以外の場合のみ単位数に対する整合性チェック
        If Not IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                             Me.imsk_ServiceCode.Text.Substring(3, 4),
                             styleInvoice.GetBasicInfo().GetServiceYmm) Then

            ' The upper limit comes from styleInvoice's synthetic unit for this service; welfare
            ' tools skip it because SetToDetailInfo stores their entered unit value as a total
            ' rather than per visit.
            InvoiceDataValidator.CheckUnitAgeLimit(Me.inm_UnitAge, loginOffice, styleInvoice.GetSyntheticUnit(loginOffice))
        End If

        'サービス回数（月）：必須
        UIDataValidator.CheckRequire(Me.inm_ServiceCount)
        'ADD
        If (inm_PublicExpenseServiceUnitage1.Visible) Then
            '公費単価＆公費回数が「1回目かつ単価10以下」の場合単位数なしとなる
            InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount1, Me.inm_PublicExpenseServiceUnitage1)
        End If
        'ADD
        If (inm_PublicExpenseServiceUnitage2.Visible) Then
            '公費単価＆公費回数が「1回目かつ単価10以下」の場合単位数なしとなる
            InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount2, Me.inm_PublicExpenseServiceUnitage2)
        End If

        'ADD
        If (inm_PublicExpenseServiceUnitage3.Visible) Then
            '公費単価＆公費回数が「1回目かつ単価10以下」の場合単位数なしとなる
            InvoiceDataValidator.CheckPublicExpenseCountWithServiceUnitage(Me.inm_PublicExpenseCount3, Me.inm_PublicExpenseServiceUnitage3)
        End If


        ' The service kind record decides which service-count check applies: municipality-benefit
        ' kinds also pass the unit value along with the limit from styleInvoice.GetLimitCount.
        kindInfo = dc.GetServiceKind((CType(loginOffice, Service)).GetServiceKindCode, styleInvoice.GetBasicInfo().GetServiceYmm)
        If kindInfo.IsMunicipalityBenefit = True Then 'ADD

            InvoiceDataValidator.CheckServiceCount(Me.inm_ServiceCount, Me.inm_UnitAge, styleInvoice.GetLimitCount(loginOffice))

        Else
            ' Other kinds check the count against the limit alone.
            InvoiceDataValidator.CheckServiceCount(Me.inm_ServiceCount, styleInvoice.GetLimitCount(loginOffice))
        End If

        '公費回数1が使用可能な場合、【回数必須、回数(月)以下】
        If Me.inm_PublicExpenseCount1.Enabled Then
            InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount1, Me.inm_ServiceCount)
        End If
        '公費回数2が使用可能な場合、【回数必須、回数(月)以下】
        If Me.inm_PublicExpenseCount2.Enabled Then
            InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount2, Me.inm_ServiceCount)
        End If
        '公費回数3が使用可能な場合、【回数必須、回数(月)以下】
        If Me.inm_PublicExpenseCount3.Enabled Then
            InvoiceDataValidator.CheckPublicExpenseCount(Me.inm_PublicExpenseCount3, Me.inm_ServiceCount)
        End If

        '公費負担者単位数1が使用可能かつ表示されている場合
        If Me.inm_PublicExpenseServiceUnitage1.Enabled And Me.inm_PublicExpenseServiceUnitage1.Visible Then
            '単位数チェック
            InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage1, Me.inm_UnitAge, styleInvoice.GetBasicInfo().GetUser)

        End If

        '公費負担者単位数2が使用可能かつ表示されている場合
        If Me.inm_PublicExpenseServiceUnitage2.Enabled And Me.inm_PublicExpenseServiceUnitage2.Visible Then
            '単位数チェック
            InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage2, Me.inm_UnitAge, styleInvoice.GetBasicInfo().GetUser)

        End If

        '公費負担者単位数3が使用可能かつ表示されている場合
        If Me.inm_PublicExpenseServiceUnitage3.Enabled And Me.inm_PublicExpenseServiceUnitage3.Visible Then
            '単位数チェック
            InvoiceDataValidator.CheckPublicExpenseServiceUnitage(Me.inm_PublicExpenseServiceUnitage3, Me.inm_UnitAge, styleInvoice.GetBasicInfo().GetUser)
        End If

        ' For a service that is not a welfare tool at most one of the two life-insurance checks
        ' runs: the count check needs every flag other than "2", and the unit check below needs
        ' some flag combination to be "2".
        If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance = True Then
            '省略区分が「2」の場合は公費チェックしない
            If loginOffice.GetSearchConfiguration.GetSpecialAreaAdder <> "2" AndAlso
                    loginOffice.GetSearchConfiguration.GetOfficedivision <> "2" AndAlso
                    loginOffice.GetSearchConfiguration.GetScaledivision <> "2" AndAlso
                    loginOffice.GetSearchConfiguration.GetAreaivision <> "2" Then

                InvoiceDataValidator.CheckPublicExpenseCountWithLifeInsurance(Me.inm_PublicExpenseCount1, Me.inm_PublicExpenseCount2, Me.inm_PublicExpenseCount3, Me.inm_ServiceCount, styleInvoice.GetBasicInfo)
            End If

            Dim bSpecialAreaAdder As Boolean = loginOffice.GetSearchConfiguration.GetSpecialAreaAdder = "2"
            ' Office division counts only together with scale division: office "2" with scale "1"
            ' gives 0, so that combination alone triggers neither life-insurance check.
            Dim bOfficedivision As Integer = If(loginOffice.GetSearchConfiguration.GetOfficedivision = "2" AndAlso loginOffice.GetSearchConfiguration.GetScaledivision = "2", 1, 0)
            Dim bAreaivision As Integer = If(loginOffice.GetSearchConfiguration.GetAreaivision = "2", 1, 0)
            ' Or mixes a Boolean with Integers and does not short-circuit, so the result is
            ' non-zero when any part holds and IsWelfareTool is called every time; it receives the
            ' kind and item codes of the looked-up service rather than the text box.
            If bSpecialAreaAdder Or bOfficedivision Or bAreaivision Or
                IsWelfareTool(DirectCast(loginOffice, Service).GetServiceKindCode, DirectCast(loginOffice, Service).GetServiceItemCode, styleInvoice.GetBasicInfo().GetServiceYmm) Then
                InvoiceDataValidator.CheckPublicExpenseServiceUnitageWithLifeInsurance(Me.inm_PublicExpenseServiceUnitage1, Me.inm_PublicExpenseServiceUnitage2, Me.inm_PublicExpenseServiceUnitage3, Me.inm_UnitAge, styleInvoice.GetBasicInfo)
            End If
        End If

        '所要時間
        If Me.inm_CTime.Enabled Then
            InvoiceDataValidator.CheckTimeRequiredCount(Me.inm_CTime)
        End If

        '介護請求年月：必須チェック
        If (imsk_RecapitulationDate.Enabled) AndAlso
            styleInvoice.GetBasicInfo().GetStyleNo().Equals("27") = False Then
            ' The billing month is required for every style except "27", and only while its field
            ' is enabled.
            UIDataValidator.CheckRequire(Me.imsk_RecapitulationDate)
        End If


        ' A remarks condition of "19" on the service exempts the multi-floor room reason from
        ' checking even when its combo box is enabled.
        If (Me.icmb_TasyoSitsuReason.Enabled) AndAlso
            Not ("19".Equals(DirectCast(loginOffice, Service).GetRemarksCondition)) Then
            InvoiceDataValidator.CheckTasyoSitsuReason(Me.icmb_TasyoSitsuReason)
        End If

        If (imsk_FukushiNo.Enabled) Then
            InvoiceDataValidator.CheckFukushiNo(Me.imsk_FukushiNo)
        End If
    End Sub

#End Region

#Region " 明細タブ内容 → DetailInfo "

    ''' <summary>
    ''' Copies the detail tab into editDetailInfo with no range checks of its own; the conversions
    ''' throw if a value does not fit Int16 or Int32, and editDetailInfo.GetCareService must already
    ''' be set because its search configuration decides how public-expense units are derived.
    ''' </summary>
    Private Sub SetToDetailInfo()

        editDetailInfo.SetServiceKindCode(Me.imsk_ServiceCode.Text.Substring(0, 2))
        editDetailInfo.SetServiceItemCode(Me.imsk_ServiceCode.Text.Substring(3, 4))

        Dim unitage As Integer
        Dim serviceUnitage As Integer

        '福祉用具の場合は単位数を全て０とする
        If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                         Me.imsk_ServiceCode.Text.Substring(3, 4),
                         styleInvoice.GetBasicInfo().GetServiceYmm) Then
            ' For welfare tools the per-visit unit is stored as 0 and the entered value becomes
            ' the total below; e.g. an entry of 1200 gives unit 0 and total 1200.
            unitage = 0
        Else
            unitage = Convert.ToInt32(Me.inm_UnitAge.Value)
        End If

        editDetailInfo.SetUnitage(unitage)
        ' The count is narrowed to Int16 here but read again as Int32 for the total below.
        editDetailInfo.SetServiceCount(Convert.ToInt16(Me.inm_ServiceCount.Value))

        If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                         Me.imsk_ServiceCode.Text.Substring(3, 4),
                         styleInvoice.GetBasicInfo().GetServiceYmm) Then
            serviceUnitage = Convert.ToInt32(Me.inm_UnitAge.Value)
        Else
            ' Otherwise the total is unit times count, e.g. 500 × 4 = 2000; Integer multiplication
            ' throws OverflowException if the product exceeds Int32.
            serviceUnitage = unitage * Convert.ToInt32(Me.inm_ServiceCount.Value)
        End If

        editDetailInfo.SetServiceUnitage(serviceUnitage)

        ' Public-expense counts go into slots 1 to 3 as Int16.
        editDetailInfo.SetPublicExpenseCount(Convert.ToInt16(Me.inm_PublicExpenseCount1.Value), 1)
        editDetailInfo.SetPublicExpenseCount(Convert.ToInt16(Me.inm_PublicExpenseCount2.Value), 2)
        editDetailInfo.SetPublicExpenseCount(Convert.ToInt16(Me.inm_PublicExpenseCount3.Value), 3)
        '入力制約により初期化されるコントロールのため、type変換の必要な公費単位数においては「Nothing」をvalueとして返す場合が存在する為、Convert.ToInt32を用いている

        If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                         Me.imsk_ServiceCode.Text.Substring(3, 4),
                         styleInvoice.GetBasicInfo().GetServiceYmm) = False Then
            'ADD
            If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2")) Then

                ' Office and scale division block derivation only together; either one alone still
                ' lets slot 1 be derived.
                If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) Then 'MOD 2016/07
                    If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2")) Then

                        ' Slot 1's units are derived as unit times public-expense count, e.g. 300
                        ' × 2 = 600, multiplied in Int64 and narrowed with CInt, which throws if
                        ' the result exceeds Int32; the flags come from editDetailInfo's own care
                        ' service, not the record looked up during validation.
                        editDetailInfo.SetPublicExpenseServiceUnitage(CInt(Convert.ToInt64(Me.inm_UnitAge.Value) *
                                                                      Convert.ToInt16(Me.inm_PublicExpenseCount1.Value)), 1)

                        ' Jumping past the fallback keeps the derived value from being overwritten
                        ' by the typed one.
                        GoTo DO_NOTHING1
                    End If
                End If
            End If
        End If

        ' Reached for welfare tools or when any blocking flag is "2"; the value typed in slot 1's
        ' unit control is stored instead, 0 when the control holds Nothing.
        editDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_PublicExpenseServiceUnitage1.Value), 1) 'MOD 2016/04
DO_NOTHING1:

        ' Slot 2 follows the same rule as slot 1, using its own count and unit controls and its
        ' own jump label.
        If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                         Me.imsk_ServiceCode.Text.Substring(3, 4),
                         styleInvoice.GetBasicInfo().GetServiceYmm) = False Then


            If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2")) Then
                If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) Then 'MOD 2016/04
                    If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2")) Then
                        editDetailInfo.SetPublicExpenseServiceUnitage(CInt(Convert.ToInt64(Me.inm_UnitAge.Value) *
                                                                      Convert.ToInt16(Me.inm_PublicExpenseCount2.Value)), 2)

                        GoTo DO_NOTHING2
                    End If
                End If
            End If
        End If
        editDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_PublicExpenseServiceUnitage2.Value), 2)
DO_NOTHING2:
        ' Slot 3 follows the same rule again with its own controls and label.
        If IsWelfareTool(Me.imsk_ServiceCode.Text.Substring(0, 2),
                         Me.imsk_ServiceCode.Text.Substring(3, 4),
                         styleInvoice.GetBasicInfo().GetServiceYmm) = False Then

            If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2")) Then
                If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) Then 'MOD 2016/04
                    If Not (editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2")) Then
                        editDetailInfo.SetPublicExpenseServiceUnitage(CInt(Convert.ToInt64(Me.inm_UnitAge.Value) *
                                                                      Convert.ToInt16(Me.inm_PublicExpenseCount3.Value)), 3)

                        GoTo DO_NOTHING3
                    End If
                End If
            End If
        End If
        editDetailInfo.SetPublicExpenseServiceUnitage(Convert.ToInt32(Me.inm_PublicExpenseServiceUnitage3.Value), 3)
DO_NOTHING3:

        editDetailInfo.SetRecapitulationTime(Me.inm_CTime.Text)


        ' Surrounding spaces are removed from the billing date text before storing.
        editDetailInfo.SetRecapitulationDate(Trim(Me.imsk_RecapitulationDate.Text))
        editDetailInfo.SetRecapitulationWelfareTools(Me.imsk_FukushiNo.Text)
        ' The satellite flag is stored as "1" when rdo_CTaniRight is checked and as an empty
        ' string otherwise.
        If Me.rdo_CTaniRight.Checked Then
            editDetailInfo.SetRecapitulationSatellite("1")
        Else
            editDetailInfo.SetRecapitulationSatellite(String.Empty)
        End If

        '介護請求割引率の設定はnothingまたは0なら表示しない処理をsetに実装する
        If Me.inm_CDiscount.Value Is Nothing Then
            '初期値がnothingのため
            Me.inm_CDiscount.Text = String.Empty
        ElseIf Convert.ToInt32(Me.inm_CDiscount.Value) = 0 Then
            ' A discount of Nothing or 0 is cleared from the control itself before its text is
            ' stored, so both reach editDetailInfo as an empty string and the field is also
            ' blanked on screen.
            Me.inm_CDiscount.Text = String.Empty
        End If
        editDetailInfo.SetRecapitulationDiscountRate(Me.inm_CDiscount.Text)

        ' With no reason selected an empty string is stored; otherwise the value in sub-item 1 of
        ' the selected row is stored as text.
        If Me.icmb_TasyoSitsuReason.SelectedItem Is Nothing Then
            editDetailInfo.SetrecapitulationMultiFloorRoom(String.Empty)
        Else
            editDetailInfo.SetrecapitulationMultiFloorRoom(CStr(Me.icmb_TasyoSitsuReason.SelectedItem.SubItems.Item(1).Value))
        End If

        'サテライト単価
        Dim priceMaster As New AreaPriceMaster()
        Dim dc As New DataController()
        Dim sshokensyaCD As String = String.Empty

        '被保険者郵便番号 [サ担]被保険市区郡町村構成コード
        If (Me.cmb_ShisetsuInsurance.SelectedItem IsNot Nothing) AndAlso (Not String.Empty.Equals(DirectCast(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems.Item(1).Value, UserJusyochi).GetSSHokensyaCD())) Then
            ' A selected insurance entry with a non-empty SS insurer code becomes the detail's
            ' user address and the insurer key for the area price lookup below.
            editDetailInfo.SetUserAddress(DirectCast(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems.Item(1).Value, UserJusyochi).GetSSHokensyaCD)
            sshokensyaCD = DirectCast(Me.cmb_ShisetsuInsurance.SelectedItem.SubItems.Item(1).Value, UserJusyochi).GetSSHokensyaCD
        Else
            '初期化
            editDetailInfo.SetUserAddress("000000")
            ' Otherwise the address is the "000000" marker, which SetTOtoSpread sorts to the top
            ' and shows as blank, and the price lookup receives an empty insurer code.
            sshokensyaCD = ""
        End If

        '介護報酬請求単位数マスタより該当レコード取得
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim loginOffice As OfficeService
            'サービス種類コード別

            Select Case editDetailInfo.GetServiceKindCode
                ' Under style "27", kinds "A1" and "A5" are priced by the office's area type,
                ' while every other kind uses the area price master keyed by insurance number,
                ' insurer code, kind and month.
                Case "A1", "A5"
                    loginOffice = styleInvoice.GetBasicInfo.GetOffice.GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm)

                    Dim unitcost As Integer
                    unitcost = ServiceUnitPriceMaster.GetInstance().GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), loginOffice.GetAreaType(), styleInvoice.GetBasicInfo().GetServiceYmm)

                    editDetailInfo.SetUnitPrice(unitcost)

                Case Else
                    '単位数単価を取得
                    Dim insuranceNo As String = styleInvoice.GetBasicInfo.GetInsuranceNo


                    priceMaster = dc.GetAreaPriceMaster(insuranceNo, sshokensyaCD, editDetailInfo.GetServiceKindCode, styleInvoice.GetBasicInfo().GetServiceYmm)

                    ' The price master fetched here replaces the empty AreaPriceMaster created
                    ' above.
                    editDetailInfo.SetUnitPrice(priceMaster.GetUnitPrice())

            End Select

        ElseIf styleInvoice.GetBasicInfo.GetStyleNo = "03" OrElse styleInvoice.GetBasicInfo.GetStyleNo = "14" Then

            Dim loginOffice As OfficeService
            ' Styles "03" and "14" and all remaining styles use the same office-area-type price
            ' lookup.
            loginOffice = styleInvoice.GetBasicInfo.GetOffice.GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm)

            Dim unitcost As Integer
            unitcost = ServiceUnitPriceMaster.GetInstance().GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), loginOffice.GetAreaType(), styleInvoice.GetBasicInfo().GetServiceYmm)

            editDetailInfo.SetUnitPrice(unitcost)

        Else
            Dim loginOffice As OfficeService
            loginOffice = styleInvoice.GetBasicInfo.GetOffice.GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo().GetServiceYmm)

            Dim unitcost As Integer
            unitcost = ServiceUnitPriceMaster.GetInstance().GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), loginOffice.GetAreaType(), styleInvoice.GetBasicInfo.GetServiceYmm)

            editDetailInfo.SetUnitPrice(unitcost)

        End If
        '給付割合の設定
        '当該明細の給付率を保持する。初期状態hihokensyaAllotmentにはサービスごとの給付率が入ってない為
        editDetailInfo.SetBenefitRate(Convert.ToInt32(Me.inm_CareRate.Value))
        ' The user's cost share is stored as entered, with Nothing converting to 0.
        editDetailInfo.SetUserCost(Convert.ToInt32(Me.inm_HihokensyaAllotment.Value))

    End Sub

#End Region
    ''' <summary>
    ''' Rebuilds the list from styleInvoice's details on each call and is the only place in this
    ''' file that assigns newSyoguksnList, whose order matches the sheet rows.
    ''' </summary>
    Private Sub SetTOtoSpread()

        Dim detailList As IList = styleInvoice.GetDetailInfoList()
        'ADD
        spr_MeisaiList_Sheet1.RowCount = 0
        ' Dropping to zero rows first discards the previous contents; the new row count always
        ' equals the number of details.
        spr_MeisaiList_Sheet1.RowCount = detailList.Count

        ' Two passes form a stable partition: details with address "000000" first, then the rest,
        ' each group in its original order; e.g. addresses A, 000000, B, 000000 give rows from
        ' details 2, 4, 1, 3.
        Dim newSyoguksnList As New System.Collections.ArrayList
        For i As Integer = 0 To detailList.Count - 1
            Dim detail As DetailInfo = CType(detailList(i), DetailInfo)
            Select Case detail.GetUserAddress()
                Case "000000"
                    newSyoguksnList.Add(detail)
            End Select
        Next

        For i As Integer = 0 To detailList.Count - 1
            Dim detail As DetailInfo = CType(detailList(i), DetailInfo)
            Select Case detail.GetUserAddress()
                Case "000000"
                Case Else
                    newSyoguksnList.Add(detail)
            End Select
        Next

        ' The reordered list is kept in the field in the same order as the sheet rows.
        Me.newSyoguksnList = newSyoguksnList

        For i As Integer = 0 To newSyoguksnList.Count - 1
            Dim detail As DetailInfo = CType(newSyoguksnList(i), DetailInfo)

            ' Column 0 shows the code in the same kind-separator-item form that the service code
            ' box is split from.
            spr_MeisaiList_Sheet1.Cells(i, 0).Value = detail.GetServiceKindCode + "-" + detail.GetServiceItemCode
            spr_MeisaiList_Sheet1.Cells(i, 1).Value = detail.GetUnitage
            spr_MeisaiList_Sheet1.Cells(i, 2).Value = detail.GetServiceCount
            spr_MeisaiList_Sheet1.Cells(i, 3).Value = detail.GetServiceUnitage
            spr_MeisaiList_Sheet1.Cells(i, 4).Value = detail.GetPublicExpenseCount(1)
            spr_MeisaiList_Sheet1.Cells(i, 5).Value = detail.GetPublicExpenseServiceUnitage(1)

            spr_MeisaiList_Sheet1.Cells(i, 6).Value = detail.GetPublicExpenseCount(2)
            spr_MeisaiList_Sheet1.Cells(i, 7).Value = detail.GetPublicExpenseServiceUnitage(2)

            spr_MeisaiList_Sheet1.Cells(i, 8).Value = detail.GetPublicExpenseCount(3)
            spr_MeisaiList_Sheet1.Cells(i, 9).Value = detail.GetPublicExpenseServiceUnitage(3)

            ' The "000000" marker is shown as a blank address.
            If detail.GetUserAddress = "000000" Then
                spr_MeisaiList_Sheet1.Cells(i, 10).Value = ""
            Else
                spr_MeisaiList_Sheet1.Cells(i, 10).Value = detail.GetUserAddress
            End If

            spr_MeisaiList_Sheet1.Cells(i, 11).Value = detail.GetRecapitulation
            ' The DetailInfo object itself sits in column 12, which btn_Delete_Click reads back to
            ' find what to remove.
            spr_MeisaiList_Sheet1.Cells(i, 12).Value = detail

            ' IsSyoguKsn details stay in the list but their rows are hidden, so SetRowCount leaves
            ' them out of the count.
            If detail.IsSyoguKsn Then
                spr_MeisaiList_Sheet1.Rows(i).Visible = False
            End If

        Next

    End Sub

    ''' <summary>
    ''' Deletes the detail in the active row, then rebuilds the list, recounts rows and refreshes
    ''' the service kind code in that order, because SetRowCount counts the rows SetTOtoSpread has
    ''' just laid out.
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        Try
            'DetailInfoの取得
            Dim detail As DetailInfo
            ' The object is read from the sheet rather than from editDetailInfo, so the detail
            ' removed is whichever row is active.
            detail = CType(spr_MeisaiList_Sheet1.Cells(spr_MeisaiList_Sheet1.ActiveRowIndex, 12).Value, DetailInfo)

            styleInvoice.RemoveDetailInfo(detail)

            SetTOtoSpread()
            SetRowCount()
            SetServiceKindCode()
            'サービス種類コード：背景色を白色に戻す
            Me.imsk_ServiceCode.BackColor = Color.White

        Catch ex As InvalidDataException
            ' Data errors show their message code and move focus to the control they carry, when
            ' one is attached; any other exception goes to the general error dialog.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub

    ''' <summary>
    ''' 入力件数を表示する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetRowCount()
        ' Counts visible rows only, and enables the up and delete buttons only when at least one
        ' exists.
        Dim rowCount As Integer = 0

        ' Hidden rows are skipped, so every visible row is counted wherever it is placed.
        For index As Integer = 0 To Me.spr_MeisaiList_Sheet1.RowCount - 1
            If Not spr_MeisaiList_Sheet1.Rows(index).Visible Then
                Continue For
            End If
            rowCount += 1
        Next

        If rowCount = 0 Then
            Me.btn_Up.Enabled = False
        Else
            Me.btn_Up.Enabled = True
        End If
        ' "##0" always prints at least one digit, so zero shows as "0 件" and twelve as "12 件".
        Me.lbl_Number.Text = rowCount.ToString("##0") + " 件"
        If rowCount = 0 Then
            Me.btn_Delete.Enabled = False
        Else
            Me.btn_Delete.Enabled = True
        End If
    End Sub


End Class
End Namespace
