' Partial code of the invoice detail user control with two routines: one configures the detail
' entry fields for a chosen care service, the other handles the retrieval button. SetInputArea
' decides which fields are enabled, their back colors, whether they accept negative values and
' their maximum lengths. It works from the service's search configuration, the three
' public-expense slots in styleInvoice's basic info, the remarks condition and the service kind
' master, and for style "27" it also requires an enterprise service record. The button handler
' validates the facility insurer combo, builds optionCondition from the checkbox, the combo and
' the first detail row, and opens MeisaiServiceForm. On OK it puts the chosen code into
' imsk_ServiceCode and calls SetServiceCode, and serviceFirstFlg, shared across clicks, decides
' whether the condition is loaded or created fresh.
Option Strict On
Option Explicit On
Imports Business.Invoice.TO
Imports Business.Master.TO

Namespace UI.Invoice
    Partial Public Class MeisaiControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "明細入力画面のセットにかかるもの"
        ''' <summary>
        ''' 明細入力エリアをセット(退避先から)
        ''' </summary>
        ''' <param name="toCareService"></param>
        ''' <remarks></remarks>
        Private Sub SetInputArea(ByVal toCareService As CareService)
            ' One controller instance serves every master lookup below: the service kind checks
            ' for unit price and discount, and the enterprise service lookups for style "27".
            Dim dCon As Controller.Invoice.DataController = New Controller.Invoice.DataController()

            ' The unit field is re-enabled and whitened first so that state left over from the
            ' previously selected service does not carry over; only its sign rule and length
            ' change later.
            inm_UnitAge.Enabled = True
            inm_UnitAge.BackColor = System.Drawing.Color.White
            If toCareService.GetSearchConfiguration().GetSpecialAreaAdder = "2" OrElse _
                (toCareService.GetSearchConfiguration().GetOfficedivision = "2" AndAlso _
                    toCareService.GetSearchConfiguration().GetScaledivision = "2") _
                OrElse toCareService.GetSearchConfiguration().GetAreaivision = "2" _
                OrElse toCareService.GetSearchConfiguration().GetSybsgsn <> "0" _
            OrElse toCareService.GetSearchConfiguration().GetSmbldgsn <> "0" _
            OrElse toCareService.GetSearchConfiguration().GetKansenTiaou = "2" _
            OrElse toCareService.GetSearchConfiguration().GetIkouMitei = "1" _
            OrElse toCareService.GetSearchConfiguration().GetTokuteiV = "2" _
            OrElse toCareService.GetSearchConfiguration().GetSeikatuRiha = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoKansenTokurei = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoKsyouService = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoSatelliteTaisei = "2" Then

                ' When any of these configuration flags is set, the service count is fixed at "1"
                ' and locked. DisabledBackColor (192, 255, 192) gives the locked field a light
                ' green look instead of the default disabled gray.
                inm_ServiceCount.Text = "1"
                inm_ServiceCount.DisabledBackColor = Color.FromArgb(
                                                       CType(CType(192, Byte), Integer),
                                                       CType(CType(255, Byte), Integer),
                                                       CType(CType(192, Byte), Integer))
                inm_ServiceCount.Enabled = False

            Else
                ' The key joins kind and item code with a hyphen, e.g. kind "53" and item "2717"
                ' give "53-2717". Both branches currently enable the count field with a white
                ' background.
                Select Case toCareService.GetServiceKindCode() & "-" & toCareService.GetServiceItemCode()
                    Case "51-6357", "52-6357", "53-2717", "53-3717", "53-4717", "54-6357", "55-6357"
                        inm_ServiceCount.Enabled = True
                        inm_ServiceCount.BackColor = System.Drawing.Color.White
                    Case Else
                        inm_ServiceCount.Enabled = True
                        inm_ServiceCount.BackColor = System.Drawing.Color.White
                End Select
            End If

            ' 施設外訪問入所支援事業で0単位の場合は 日計算出力区分を参照
            If styleInvoice.GetSyntheticUnit(toCareService) < 0 OrElse _
                    toCareService.GetSearchConfiguration().GetSybsgsn.Equals("0") = False OrElse _
                    toCareService.GetSearchConfiguration().GetSmbldgsn.Equals("0") = False OrElse _
                    toCareService.GetSearchConfiguration().GetIkouMitei.Equals("1") OrElse _
                    toCareService.GetSearchConfiguration().GetSeikatuRiha.Equals("2") OrElse _
                    toCareService.GetSearchConfiguration().GetKaigoKsyouService().Equals("2") OrElse _
                    toCareService.GetSearchConfiguration().GetKaigoSatelliteTaisei().Equals("2") OrElse _
                    (toCareService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei.Equals("2") _
                    AndAlso (toCareService.GetServiceKindCode.Equals("17") OrElse toCareService.GetServiceKindCode.Equals("67"))) Then
                'サービス内容マスタ[福祉用具個別単価区分]が「2：個別単価あり の場合」もしくは国保連のサービス内容マスタ[日計算出力区分]が「2：対象」で、
                '算定区分が「1」の場合は、負の表示ができる。
                '2013.07.26 地域密着初期対応 no64
                '2018.02.21 初月減算対応 UnitAge全てマイナス表示可能
                '2018.02.22 帳票対応に伴い開発 全ての場合マイナス可能
                inm_UnitAge.ValueSign = CustomControl.CustomNumber.DataType.SignedZeroPositive
            Else
                ' This sign test is separate from the count lock above: it also fires when
                ' GetSyntheticUnit returns a negative value, and it checks kinds "17"/"67" under
                ' GetKaigoGyomuKeikakuMisakutei. When none of its flags is set, the unit field
                ' accepts only zero or positive values.
                inm_UnitAge.ValueSign = CustomControl.CustomNumber.DataType.ZeroPositive
            End If

            ' IsWelfareTool receives the service year-month too, so the same kind and item code
            ' can get different headers and lengths depending on the month.
            If IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(),
                       styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                'サービス年月が2018年4月以降であれば、ヘッダー部分を「単位数」に変更する
                '2018/1/29 変曲点追加 ID80o

                lbl_IHeader1.Text = "単位数"

                ' A welfare-tool line gets a 6-digit unit field and the "単位数" header; any other
                ' line gets 5 digits and "単位". The same 6/5 split is applied to the three
                ' public-expense unit fields further down.
                inm_UnitAge.MaxlenClear()
                inm_UnitAge.MaxLength = 6
            Else
                lbl_IHeader1.Text = "単位"
                inm_UnitAge.MaxlenClear()
                inm_UnitAge.MaxLength = 5
            End If

            ' Slots 1 to 3 follow the same pattern. An empty slot in the basic info disables both
            ' its count and unit fields. A filled slot enables them, shows its law number on two
            ' labels, and disables them again when that slot's PublicExpenseService has IsDetails
            ' False.
            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(1) Is Nothing Then
                inm_PublicExpenseCount1.Enabled = False
                inm_PublicExpenseServiceUnitage1.Enabled = False
            Else
                inm_PublicExpenseCount1.Enabled = True
                inm_PublicExpenseCount1.BackColor = System.Drawing.Color.White
                inm_PublicExpenseServiceUnitage1.Enabled = True
                inm_PublicExpenseServiceUnitage1.BackColor = System.Drawing.Color.White
                Dim basicPublicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(1)
                ' The law number is written to both the input header label and the per-slot label,
                ' so the two always show the same slot.
                lbl_IHeader3_HoubetsuNo1.Text = "法:" + basicPublicExpense.GetLawNo
                lbl_HoubetsuNo1.Text = "法:" + basicPublicExpense.GetLawNo
                ' Slot n reads element n-1 of the list returned for this service kind, so slot 1
                ' uses index 0, slot 2 index 1 and slot 3 index 2.
                If DirectCast(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(0), PublicExpenseService).IsDetails = False Then
                    inm_PublicExpenseCount1.Enabled = False
                    inm_PublicExpenseServiceUnitage1.Enabled = False
                End If
            End If
            ' Second slot: same handling as the first, reading list index 1.
            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(2) Is Nothing Then
                inm_PublicExpenseCount2.Enabled = False
                inm_PublicExpenseServiceUnitage2.Enabled = False
            Else
                Dim basicPublicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(2)
                inm_PublicExpenseCount2.Enabled = True
                inm_PublicExpenseCount2.BackColor = System.Drawing.Color.White
                inm_PublicExpenseServiceUnitage2.Enabled = True
                inm_PublicExpenseServiceUnitage2.BackColor = System.Drawing.Color.White
                lbl_IHeader3_HoubetsuNo2.Text = "法:" + basicPublicExpense.GetLawNo
                lbl_HoubetsuNo2.Text = "法:" + basicPublicExpense.GetLawNo
                If DirectCast(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(1), PublicExpenseService).IsDetails = False Then
                    inm_PublicExpenseCount2.Enabled = False
                    inm_PublicExpenseServiceUnitage2.Enabled = False
                End If
            End If
            ' Third slot: same handling, reading list index 2.
            If styleInvoice.GetBasicInfo().GetBasicPublicExpense(3) Is Nothing Then
                inm_PublicExpenseCount3.Enabled = False
                inm_PublicExpenseServiceUnitage3.Enabled = False
            Else
                Dim basicPublicExpense As BasicPublicExpense = styleInvoice.GetBasicInfo().GetBasicPublicExpense(3)
                inm_PublicExpenseCount3.Enabled = True
                inm_PublicExpenseCount3.BackColor = System.Drawing.Color.White
                inm_PublicExpenseServiceUnitage3.Enabled = True
                inm_PublicExpenseServiceUnitage3.BackColor = System.Drawing.Color.White
                lbl_IHeader3_HoubetsuNo3.Text = "法:" + basicPublicExpense.GetLawNo
                lbl_HoubetsuNo3.Text = "法:" + basicPublicExpense.GetLawNo
                If DirectCast(styleInvoice.GetUsePublicExpenseServiceList(toCareService.GetServiceKindCode())(2), PublicExpenseService).IsDetails = False Then
                    inm_PublicExpenseCount3.Enabled = False
                    inm_PublicExpenseServiceUnitage3.Enabled = False
                End If
            End If

            ' 施設外訪問入所支援事業で0単位の場合は 日計算出力区分を参照
            If toCareService.GetSearchConfiguration().GetSybsgsn.Equals("0") = False OrElse _
            toCareService.GetSearchConfiguration().GetSmbldgsn.Equals("0") = False OrElse _
            toCareService.GetSearchConfiguration().GetIkouMitei.Equals("1") OrElse _
            toCareService.GetSearchConfiguration().GetSeikatuRiha.Equals("2") OrElse _
            toCareService.GetSearchConfiguration().GetKaigoKsyouService().Equals("2") OrElse _
            toCareService.GetSearchConfiguration().GetKaigoSatelliteTaisei().Equals("2") OrElse _
            (toCareService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei.Equals("2") _
            AndAlso (toCareService.GetServiceKindCode.Equals("17") OrElse toCareService.GetServiceKindCode.Equals("67"))) Then
                'サービス内容マスタ[福祉用具個別単価区分]が「2：個別単価あり の場合」もしくは国保連のサービス内容マスタ[日計算出力区分]が「2：対象」で、
                '算定区分が「1」の場合は、負の表示ができる。
                '2013.07.26 地域密着初期対応 no64
                '2018.02.21 初月減算対応 PublicExpenseServiceUnitage全てマイナス表示可能
                '2018.02.22 帳票対応に伴い開發 全ての場合マイナス可能
                inm_PublicExpenseServiceUnitage1.ValueSign = CustomControl.CustomNumber.DataType.SignedZeroPositive
                ' All three public-expense unit fields always get the same sign rule, whether or
                ' not their slot is filled.
                inm_PublicExpenseServiceUnitage2.ValueSign = CustomControl.CustomNumber.DataType.SignedZeroPositive
                inm_PublicExpenseServiceUnitage3.ValueSign = CustomControl.CustomNumber.DataType.SignedZeroPositive
            Else
                ' This condition is the same as the unit field's except that it does not check the
                ' negative synthetic unit, so a line can allow a negative unit while its
                ' public-expense units stay zero or positive.
                inm_PublicExpenseServiceUnitage1.ValueSign = CustomControl.CustomNumber.DataType.ZeroPositive
                inm_PublicExpenseServiceUnitage2.ValueSign = CustomControl.CustomNumber.DataType.ZeroPositive
                inm_PublicExpenseServiceUnitage3.ValueSign = CustomControl.CustomNumber.DataType.ZeroPositive
            End If

            ' This condition covers every flag of the count lock plus kinds "17"/"67" under
            ' GetKaigoGyomuKeikakuMisakutei and the welfare-tool check. Only matching lines keep
            ' public-expense unit input, with the 6/5 length split. This runs after the slot
            ' block, so its Else can disable unit fields the slot block had just enabled.
            If toCareService.GetSearchConfiguration().GetSpecialAreaAdder = "2" OrElse _
                (toCareService.GetSearchConfiguration().GetOfficedivision = "2" AndAlso _
                    toCareService.GetSearchConfiguration().GetScaledivision = "2") _
                OrElse toCareService.GetSearchConfiguration().GetAreaivision = "2" OrElse _
            (toCareService.GetSearchConfiguration().GetSybsgsn <> "0" _
            OrElse toCareService.GetSearchConfiguration().GetSmbldgsn <> "0") _
             OrElse toCareService.GetSearchConfiguration().GetKansenTiaou = "2" _
            OrElse toCareService.GetSearchConfiguration().GetIkouMitei = "1" _
            OrElse toCareService.GetSearchConfiguration().GetTokuteiV = "2" _
            OrElse toCareService.GetSearchConfiguration().GetSeikatuRiha = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoKansenTokurei = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoKsyouService = "2" _
            OrElse toCareService.GetSearchConfiguration().GetKaigoSatelliteTaisei = "2" _
            OrElse (toCareService.GetSearchConfiguration().GetKaigoGyomuKeikakuMisakutei = "2" _
            AndAlso (toCareService.GetServiceKindCode = "17" OrElse toCareService.GetServiceKindCode = "67")) _
            OrElse IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(),
                       styleInvoice.GetBasicInfo().GetServiceYmm()) Then

                ' IsWelfareTool is called again with the same arguments so the length matches the
                ' 6-digit unit field set above.
                If IsWelfareTool(toCareService.GetServiceKindCode(), toCareService.GetServiceItemCode(),
                       styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                    inm_PublicExpenseServiceUnitage1.MaxlenClear()
                    inm_PublicExpenseServiceUnitage1.MaxLength = 6


                    inm_PublicExpenseServiceUnitage2.MaxlenClear()
                    inm_PublicExpenseServiceUnitage2.MaxLength = 6


                    inm_PublicExpenseServiceUnitage3.MaxlenClear()
                    inm_PublicExpenseServiceUnitage3.MaxLength = 6
                Else
                    inm_PublicExpenseServiceUnitage1.MaxlenClear()
                    inm_PublicExpenseServiceUnitage1.MaxLength = 5


                    inm_PublicExpenseServiceUnitage2.MaxlenClear()
                    inm_PublicExpenseServiceUnitage2.MaxLength = 5


                    inm_PublicExpenseServiceUnitage3.MaxlenClear()
                    inm_PublicExpenseServiceUnitage3.MaxLength = 5
                End If
            Else
                inm_PublicExpenseServiceUnitage1.Enabled = False
                inm_PublicExpenseServiceUnitage2.Enabled = False
                inm_PublicExpenseServiceUnitage3.Enabled = False
            End If
            ' These fields are reset to disabled before the remarks condition switch below, which
            ' re-enables only the fields that fit the condition. Without this reset, fields opened
            ' for a previous service would stay open.
            inm_CTime.Enabled = False
            imsk_RecapitulationDate.Enabled = False
            imsk_RecapitulationDate.BackColor = System.Drawing.Color.Silver
            'サービス内容マスタ[単位・単価区分]に応じて単位数設定の活性/非活性を変更する
            icn_TaniBox.Enabled = False
            inm_CDiscount.Enabled = False
            icmb_TasyoSitsuReason.Enabled = False
            ' SelectedIndex -1 clears any reason chosen for the previous service, even while the
            ' combo is disabled.
            icmb_TasyoSitsuReason.SelectedIndex = -1
            SetComboBoxBackColor(System.Drawing.Color.White, _
                                  icmb_TasyoSitsuReason)

            imsk_FukushiNo.Enabled = False

            '摘要欄入力条件に応じて入力欄を開放する
            Select Case toCareService.GetRemarksCondition()
                ' Condition "01" opens only the time field; the date field and reason combo stay
                ' disabled from the reset above.
                Case "01"
                    inm_CTime.Enabled = True
                    inm_CTime.BackColor = System.Drawing.Color.White

                ' These codes open only the remarks date field.
                Case "02", "03", "04", "05", "07", "08", "09", "10", "12", "13", "14"
                    '摘要(03-5)の入力を可能にする
                    imsk_RecapitulationDate.Enabled = True
                    imsk_RecapitulationDate.BackColor = System.Drawing.Color.White

                ' Condition "06" opens the welfare tool code field. Its length and format depend
                ' on the service year-month, which is compared as a six-digit string, so ordinal
                ' order matches month order.
                Case "06"
                    'サービス内容マスタに応じて画面下部にある福祉用具のコード項目を入力可能にする
                    imsk_FukushiNo.Enabled = True
                    imsk_FukushiNo.BackColor = System.Drawing.Color.White
                    'サービス年月4月以降は、12文字入力可とする
                    If (styleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201804") >= 0) Then
                        ' The length changes at a later threshold than the format. A month at or
                        ' after the format threshold but before the length threshold therefore
                        ' gets 20 characters with format "A9".
                        imsk_FukushiNo.MaxLength = 12
                    Else
                        imsk_FukushiNo.MaxLength = 20
                    End If
                    If (styleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201710") >= 0) Then
                        imsk_FukushiNo.Format = "A9"
                    Else
                        imsk_FukushiNo.Format = "Aa9"
                    End If
                ' The remarks date opens here only for kind "53" at or after the threshold month.
                ' The reason combo opens for every kind, with its selection cleared.
                Case "11"
                    'サービス種類コードが53の場合、摘要欄(03-5)の入力を可能にする
                    If "53".Equals(toCareService.GetServiceKindCode) AndAlso _
                        styleInvoice.GetBasicInfo.GetServiceYmm >= "201804" Then

                        imsk_RecapitulationDate.Enabled = True
                        imsk_RecapitulationDate.BackColor = Color.White

                    End If

                    '摘要適用の入力を開放する
                    icmb_TasyoSitsuReason.Enabled = True
                    icmb_TasyoSitsuReason.BackColor = System.Drawing.Color.White
                    icmb_TasyoSitsuReason.SelectedIndex = -1

                ' Condition "19" opens both the date field and the reason combo, clearing any
                ' prior selection.
                Case "19"
                    '摘要(03-5)の入力を可能にする(入力は必須チェック済み)
                    imsk_RecapitulationDate.Enabled = True
                    imsk_RecapitulationDate.BackColor = System.Drawing.Color.White
                    '摘要適用の入力を開放する
                    icmb_TasyoSitsuReason.Enabled = True
                    icmb_TasyoSitsuReason.BackColor = System.Drawing.Color.White
                    icmb_TasyoSitsuReason.SelectedIndex = -1

                Case Else
                    ' Remaining non-blank codes are compared as strings; two-digit codes such as
                    ' "16" or "20" pass, so codes not listed above open the date field.
                    If (toCareService.GetRemarksCondition.Trim <> "") _
                        AndAlso (toCareService.GetRemarksCondition >= "15") Then

                        imsk_RecapitulationDate.Enabled = True
                        imsk_RecapitulationDate.BackColor = Color.White
                    End If

                    ' AndAlso binds tighter than OrElse. The blank-condition test applies only to
                    ' kind "23", while kinds "26", "15" and "78" open the date field whatever
                    ' their remarks condition is.
                    If (String.Empty.Equals(toCareService.GetRemarksCondition()) _
                        AndAlso ("23").Equals(toCareService.GetServiceKindCode)) OrElse _
                        ("26").Equals(toCareService.GetServiceKindCode) OrElse _
                        ("15").Equals(toCareService.GetServiceKindCode) OrElse _
                        ("78").Equals(toCareService.GetServiceKindCode) Then
                        '摘要(03-5)の入力を可能にする(入力は必須チェック済み)
                        imsk_RecapitulationDate.Enabled = True
                        imsk_RecapitulationDate.BackColor = System.Drawing.Color.White
                    End If
            End Select

            ' The unit/unit-price choice opens only when the service kind master for this kind and
            ' month allows unit price input. Kinds "77" and "79" at or before the cutoff month
            ' keep it closed with both radio buttons unchecked; otherwise the left radio button is
            ' preselected.
            If dCon.GetServiceKind(toCareService.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm).CanInputUnitPrice() = True Then
                If styleInvoice.GetBasicInfo.GetServiceYmm <= "201803" AndAlso _
                    (toCareService.GetServiceKindCode.Equals("77") OrElse toCareService.GetServiceKindCode.Equals("79")) Then
                    icn_TaniBox.Enabled = False
                    rdo_CTaniLeft.Checked = False
                    rdo_CTaniRight.Checked = False
                Else
                    rdo_CTaniLeft.Checked = True
                    icn_TaniBox.Enabled = True
                End If
            End If

            ' The discount field was disabled in the reset above and opens only when the kind
            ' master allows discount input.
            If dCon.GetServiceKind(toCareService.GetServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm).CanInputDiscount Then
                inm_CDiscount.Enabled = True
                inm_CDiscount.BackColor = System.Drawing.Color.White
            End If

            'サービス区分が重度訪問/行動援護であれば、算定区分は無条件で2:対象なのでフォーカス制御を行う
            '2013.07.03 地域密着初期対応 no32
            Select Case toCareService.GetServiceKindCode
                ' This runs after the discount check, so kinds "33"/"35" whose external kind is
                ' "17" or "67" have the discount field closed even if the master allowed it.
                Case "33", "35"
                    Dim externalServiceKindCode As String = toCareService.GetControlConfiguration.GetExternalServiceKindCode
                    If externalServiceKindCode.Equals("17") OrElse externalServiceKindCode.Equals("67") Then
                        inm_CDiscount.Enabled = False
                    End If

            End Select
            '2013.07.03 地域密着初期対応 no32 end

            Dim buffer(0) As String

            ' Style "27" requires an enterprise service record. Lookup first uses the insurer code
            ' from GetSSHokensyaCD, then falls back to "000000". If both fail, it throws WKW071
            ' with "kind-item" as the message parameter.
            If styleInvoice.GetBasicInfo.GetStyleNo() = "27" Then
                Dim selectedHokensyaCD = String.Empty
                selectedHokensyaCD = GetSSHokensyaCD()
                Dim serviceList As EnterpriseService = _
                    dCon.GetEnterpriseService( _
                            toCareService.GetServiceKindCode(), _
                            toCareService.GetServiceItemCode(), _
                            styleInvoice.GetBasicInfo.GetServiceYmm(), _
                            selectedHokensyaCD)
                If IsNothing(serviceList) Then
                    serviceList = dCon.GetEnterpriseService( _
                                    toCareService.GetServiceKindCode(), _
                                    toCareService.GetServiceItemCode(), _
                                    styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    "000000")
                End If
                If IsNothing(serviceList) Then
                    buffer(0) = toCareService.GetServiceKindCode() & "-" & toCareService.GetServiceItemCode()
                    Throw New InvalidDataException("WKW071", buffer)
                End If

            End If

        End Sub
#End Region
#Region "取得ボタン押下時処理"

        ''' <summary>
        ''' 取得ボタンイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks>2013/10/4 引数修正</remarks>
        Private Sub btn_RetrievalButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RetrievalButton.Click
            ' Any InvalidDataException raised in this block, including the insurer check below, is
            ' shown by the Catch, which then moves focus to the control carried by the exception.
            Try
                ' When the checkbox is ticked but the combo still shows the SELECTDISPLAY
                ' placeholder, the combo turns pink and becomes the focus target of the raised
                ' exception.
                If Me.chk_Jyushothi.Checked = True AndAlso SELECTDISPLAY.Equals(cmb_ShisetsuInsurance.Text) Then
                    cmb_ShisetsuInsurance.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0023", cmb_ShisetsuInsurance)
                End If

                ' Passing the check restores the combo's white background after an earlier pink
                ' marking.
                SetComboBoxBackColor(System.Drawing.Color.White, cmb_ShisetsuInsurance)

                ' The office number is the key for loading the saved search condition, both before
                ' and after the dialog.
                Dim officeNo As String = GetOffice.GetOfficeNo

                ' Using disposes the dialog on every path, including when an exception leaves the
                ' block.
                Using serviceForm As New MeisaiServiceForm()

                ' While serviceFirstFlg is False, the saved condition for this office is loaded;
                ' when it is True, a fresh condition is used. Both dialog outcomes below set the
                ' flag to False, so a later click loads the saved condition unless the flag is set
                ' True again.
                If Me.serviceFirstFlg = False Then
                    'ユーザによる明示的なサービスコード選択が行われた後の再検索ではLoadしない
                    Me.optionCondition = Me.LoadServiceMasterOptionSearchCondition(officeNo)
                Else
                    Me.optionCondition = New ServiceMasterOptionSearchCondition()
                End If

                ' With the checkbox enabled, its checked state is copied and the insurer is
                ' derived from the combo text; otherwise the insurer is blank.
                If Me.chk_Jyushothi.Enabled Then
                    Dim itmShisetsuInsurance As String = cmb_ShisetsuInsurance.Text
                    ' The flag is taken from whether the box is checked.
                    Me.optionCondition.SetJyushothiCheck(Me.chk_Jyushothi.Checked)


                    If cmb_ShisetsuInsurance.SelectedItem IsNot Nothing AndAlso _
                       Not String.IsNullOrEmpty(itmShisetsuInsurance) Then

                        ' The insurer code is the first six characters of the combo text. With
                        ' more than one item, the SELECTDISPLAY placeholder is passed through
                        ' unchanged rather than cut.
                        If cmb_ShisetsuInsurance.Items.Count = 1 Then
                            Me.optionCondition.SetShisetsuInsurance(itmShisetsuInsurance.Substring(0, 6))
                        ElseIf itmShisetsuInsurance.Equals(SELECTDISPLAY) Then
                            Me.optionCondition.SetShisetsuInsurance(SELECTDISPLAY)
                        Else
                            Me.optionCondition.SetShisetsuInsurance(itmShisetsuInsurance.Substring(0, 6))
                        End If

                    Else
                        ' No selected item or empty text leaves the insurer blank.
                        Me.optionCondition.SetShisetsuInsurance("")
                    End If
                Else
                    Me.optionCondition.SetShisetsuInsurance("")
                    ' In this branch the checkbox is disabled, so Enabled is False and the
                    ' condition's check flag is always False here.
                    Me.optionCondition.SetJyushothiCheck(Me.chk_Jyushothi.Enabled)
                End If


                'サービス内容マスタをセーブするための条件
                If Me.spr_MeisaiList.RowCount > 0 Then

                    ' The flag tells the condition whether the detail list has rows; an empty list
                    ' sets it False and adds no previous code.
                    Me.optionCondition.SetMeisaiFlag(True)

                    '明細一覧から再検索する場合に前回表示時のサービスコードを反映する
                    '介護情報請求書/介護券請求書のスタイルの場合、
                    If styleInvoice.GetBasicInfo.GetStyleNo() = "07" _
                      OrElse styleInvoice.GetBasicInfo.GetStyleNo() = "20" _
                      OrElse styleInvoice.GetBasicInfo.GetStyleNo() = "25" _
                      OrElse styleInvoice.GetBasicInfo.GetStyleNo() = "08" Then
                        ' For styles "07", "20", "25" and "08", the DetailInfo in cell 13 of the
                        ' first row supplies the previous kind and service code, so the dialog can
                        ' start from them.
                        Dim selectedDetail As DetailInfo = DirectCast(Me.spr_MeisaiList.Rows(0).Cells(13).Value, DetailInfo)
                        Me.optionCondition.SetServiceKindCode(selectedDetail.GetServiceKindCode)
                        Me.optionCondition.SetServiceCode(selectedDetail.GetServiceCode)
                    End If

                Else
                    Me.optionCondition.SetMeisaiFlag(False)
                End If

                ' The dialog receives the flag, the invoice basic info and the condition built
                ' above.
                If serviceForm.ShowDialog(Me, Me.serviceFirstFlg, styleInvoice.GetBasicInfo, Me.optionCondition) = System.Windows.Forms.DialogResult.OK Then  '2013/10/4 サービスコード引数 追加

                    ' After OK, the condition is reloaded from storage by office number, and the
                    ' code shown in the box comes from that stored condition rather than the
                    ' object passed in.
                    Me.optionCondition = Me.LoadServiceMasterOptionSearchCondition(officeNo)


                    Dim code As String = Me.optionCondition.GetServiceCode()
                    ' The code box is filled and the insurer applied before SetServiceCode is
                    ' called.
                    Me.imsk_ServiceCode.Text = code
                    SetShisetsuInsurance(Me.optionCondition.GetShisetsuInsurance)
                    SetServiceCode()
                    '検索された時点ではServiceFirstFlg = True
                    Me.serviceFirstFlg = False
                Else

                    ' On cancel, the condition is also reloaded and the flag cleared, and focus
                    ' returns to the code box for manual entry.
                    Me.optionCondition = Me.LoadServiceMasterOptionSearchCondition(officeNo)
                    Me.serviceFirstFlg = False
                    Me.imsk_ServiceCode.Focus()
                End If
                End Using

            Catch ive As InvalidDataException
                ' The message is shown by code with the exception's parameters, such as the
                ' "kind-item" text from WKW071.
                MessageBoxViewer.ShowDialog(ive.GetCode, ive.GetParams)
                If ive.GetControl IsNot Nothing Then
                    '指定コントロールにフォーカスを設定
                    ive.GetControl.Focus()
                End If

            End Try

        End Sub
#End Region

    End Class


End Namespace
