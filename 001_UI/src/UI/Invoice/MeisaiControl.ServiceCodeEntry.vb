' SetServiceCode validates the service code typed into imsk_ServiceCode and, if every check
' passes, fills the detail area from the matching service. Each check throws on failure. The Catch
' blocks at the end turn the exception into a message dialog and move focus to the offending
' control. On success the method builds a new editDetailInfo, locks the code entry and changes the
' decision button so that it clears the code. SetLimitCount runs near the end of that flow and
' shows or hides the limit-count labels for the chosen service. Both methods read the shared
' styleInvoice for style number, service month and user details.
Imports UI.Invoice.Common
Imports Util

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    '帳票情報

    '追加・編集用Detailデータ

    ''' <summary>
    ''' サービスコードを設定し該当するサービスの明細内容を画面表示する
    ''' </summary>
    Private Sub SetServiceCode()
        ' Any check below can stop the flow by throwing. Controls already changed before the throw
        ' keep their new values: for example, lbl_CareRate is set before ExistCareService runs,
        ' and it stays set if that check fails.
        Try

            ' One controller instance serves every master lookup in this method.
            Dim controller As New Controller.Invoice.DataController

            UIDataValidator.CheckRequire(imsk_ServiceCode)
            ' The hyphen is removed and trailing blanks trimmed, so an entry made only of blanks
            ' and the hyphen counts as empty. Later code reads the kind code from characters 0–1
            ' and the item code from characters 3–6, so "11-1234" gives kind "11" and item "1234".
            If imsk_ServiceCode.Text.Replace("-", "").TrimEnd.Length = 0 Then
                imsk_ServiceCode.BackColor = Color.Pink
                '必須チェック
                Throw New InvalidDataException("WKN001", imsk_ServiceCode)
            Else
                imsk_ServiceCode.BackColor = Color.White
            End If
            ' The Substring(3, 4) calls below need at least seven characters, so they depend on
            ' this length check passing first.
            UIDataValidator.CheckDigitNumber(imsk_ServiceCode, 7)

            'サービスコード存在チェック
            Dim toBServiceKind As Business.Master.TO.ServiceKind = _
                controller.GetServiceKind(imsk_ServiceCode.Text.Substring(0, 2), _
                                          styleInvoice.GetBasicInfo.GetServiceYmm, _
                                          styleInvoice.GetBasicInfo.GetStyleNo)
            ' The service kind is checked against the first two characters, the service month and
            ' the style number before any care-service lookup is made.
            InvoiceDataValidator.CheckServiceKind(imsk_ServiceCode, toBServiceKind, styleInvoice.GetBasicInfo.GetStyleNo)

            '事業所サービス存在チェック
            Dim toOfficeService As Business.Ledger.MOffice.TO.OfficeService = controller.GetOfficeService(imsk_ServiceCode.Text.Substring(0, 2), styleInvoice.GetBasicInfo.GetServiceYmm)
            ' toOfficeService is reused much later for the discount rate, so this existence check
            ' also protects that use.
            InvoiceDataValidator.ExistOfficeService(imsk_ServiceCode, toOfficeService)

            ' GetOfficeService refreshes officeServices before CheckServiceCodeCanInput reads it,
            ' so these two calls must stay in this order.
            If chk_Jyushothi.Checked = True Then
                GetOfficeService()
                'サービスコード入力可能チェック
                InvoiceDataValidator.CheckServiceCodeCanInput(imsk_ServiceCode.Text.Substring(0, 2), officeServices)
            End If

            ' With the checkbox on, the insurance combo must hold a real selection rather than the
            ' SELECTDISPLAY placeholder. Otherwise it is reset to white.
            If chk_Jyushothi.Checked = True AndAlso _
               SELECTDISPLAY.Equals(Me.cmb_ShisetsuInsurance.Text) Then
                Me.cmb_ShisetsuInsurance.BackColor = Color.Pink
                Throw New InvalidDataException("WK0023", cmb_ShisetsuInsurance)
            Else
                Me.SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)
            End If

            Dim toCareService As Business.Master.TO.CareService
            Dim param(0) As String
            Dim shhknsy As String = String.Empty
            ' The same shhknsy value feeds both the enterprise-service lookup and the area-price
            ' lookup below.
            shhknsy = GetSSHokensyaCD()

            '基本情報管理票.略式コード = "27"場合
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                'サービスコード存在チェック
                toCareService = _
                    CType(controller.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), _
                                                      imsk_ServiceCode.Text.Substring(3, 4), _
                                                      styleInvoice.GetBasicInfo.GetServiceYmm, shhknsy), Business.Master.TO.EnterpriseService)
                ' For style "27", when the lookup keyed by shhknsy returns Nothing, it is repeated
                ' once with the fixed code "000000". Only if both return Nothing does the check
                ' below fail.
                If IsNothing(toCareService) Then
                    toCareService = _
                        CType(controller.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), _
                                                              imsk_ServiceCode.Text.Substring(3, 4), _
                                                              styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), _
                                                              Business.Master.TO.EnterpriseService)
                End If
            Else
                'サービスコード存在チェック
                toCareService = _
                    controller.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), _
                                              imsk_ServiceCode.Text.Substring(3, 4), _
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
            End If

            ' The full code text is passed as the message parameter for WKW071.
            If toCareService Is Nothing Then
                param(0) = imsk_ServiceCode.Text
                Throw New InvalidDataException("WKW071", param)
            End If

            '公費入力の制御
            If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance AndAlso _
               Not CType(styleInvoice.GetUsePublicExpenseServiceList(imsk_ServiceCode.Text.Substring(0, 2))(0), Business.Master.TO.PublicExpenseService).IsDetails AndAlso _
               Not CType(styleInvoice.GetUsePublicExpenseServiceList(imsk_ServiceCode.Text.Substring(0, 2))(1), Business.Master.TO.PublicExpenseService).IsDetails AndAlso _
               Not CType(styleInvoice.GetUsePublicExpenseServiceList(imsk_ServiceCode.Text.Substring(0, 2))(2), Business.Master.TO.PublicExpenseService).IsDetails Then
                ' Raised only for a life-insurance user whose first three public-expense entries
                ' for this kind all have IsDetails false. Indexes 0–2 are read directly, so the
                ' list must hold at least three entries.
                Throw New InvalidDataException("WK0032")
            End If
            'サービス種類マスタ存在チェック
            Dim areaPriceMaster As New Business.Master.TO.AreaPriceMaster
            Dim strInsuranceNO As String
            ' The area-price check applies only to style "27" with kinds other than A1 and A5. A
            ' Nothing result stops the flow with WKN175.
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" AndAlso _
               Not imsk_ServiceCode.Text.Substring(0, 2) = "A1" AndAlso _
               Not imsk_ServiceCode.Text.Substring(0, 2) = "A5" Then
                strInsuranceNO = styleInvoice.GetBasicInfo.GetInsuranceNo
                areaPriceMaster = controller.GetAreaPriceMaster(strInsuranceNO, shhknsy, imsk_ServiceCode.Text.Substring(0, 2), styleInvoice.GetBasicInfo.GetServiceYmm)
                If areaPriceMaster Is Nothing Then
                    '該当するサービスは存在しません。
                    Throw New InvalidDataException("WKN175")
                End If
            End If
            '明細サービス行追加時、事業所サービス台帳を取得し、以下の処理行う
            'パターン１：（台帳追加チェック）
            Dim serviceKindCode As String
            serviceKindCode = imsk_ServiceCode.Text.Substring(0, 2)
            ' For business office type "2" and any kind outside 13 and A1–AE, the insurer ledger
            ' is looked up using characters 2–7 of the insurance number. Any exception from that
            ' lookup reaches the general Catch, where one specific inner message is shown as
            ' WKW022.
            If GetOffice().GetBusinessOfficeType.Equals("2") AndAlso _
                serviceKindCode <> "13" AndAlso _
                serviceKindCode <> "A1" AndAlso _
                serviceKindCode <> "A2" AndAlso _
                serviceKindCode <> "A3" AndAlso _
                serviceKindCode <> "A4" AndAlso _
                serviceKindCode <> "A5" AndAlso _
                serviceKindCode <> "A6" AndAlso _
                serviceKindCode <> "A7" AndAlso _
                serviceKindCode <> "A8" AndAlso _
                serviceKindCode <> "A9" AndAlso _
                serviceKindCode <> "AA" AndAlso _
                serviceKindCode <> "AB" AndAlso _
                serviceKindCode <> "AC" AndAlso _
                serviceKindCode <> "AD" AndAlso _
                serviceKindCode <> "AE" Then
                '保険者台帳取得
                Business.Ledger.MInsurance.InsuranceLedger.GetInstance. _
                    GetInsurance(styleInvoice.GetBasicInfo.GetInsuranceNo.Substring(2, 6), _
                                 styleInvoice.GetBasicInfo.GetServiceYmm)
            End If
            '請求書の場合
            If styleInvoice.GetBasicInfo.GetStyleNo = "03" OrElse _
               styleInvoice.GetBasicInfo.GetStyleNo = "14" Then
                '作成区分が選択が必須ではない場合、以下の2つのサービス種類コード意外のエラーとする
                '31(児童育成支援拠点事業）/34(地域生活支援・日中一時)
                If styleInvoice.GetBasicInfo.GetCreationType.Equals(String.Empty) AndAlso _
                  Not CType(toCareService, Business.Master.TO.Service).GetServiceKindCode().Equals("31") AndAlso _
                  Not CType(toCareService, Business.Master.TO.Service).GetServiceKindCode().Equals("34") Then
                    ' For styles "03" and "14", an empty creation type is accepted only for kind
                    ' codes "31" and "34". Every other kind is marked pink and rejected.
                    imsk_ServiceCode.BackColor = Color.Pink
                    Throw New InvalidDataException("WK0046")
                Else
                    imsk_ServiceCode.BackColor = Color.White
                End If
            End If
            ' For style "27", SogoRateGakuType "1" shows a percentage: life-insurance users get a
            ' blank, kinds A1, A2, A5 and A6 use the basic-info benefit rate, and other kinds use
            ' the service's own rate. Type "2" blanks the rate and shows the user amount with
            ' separators, so 1234 appears as "1,234". Other types leave both labels unchanged.
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                If CType(toCareService, Business.Master.TO.EnterpriseService).GetSogoRateGakuType = "1" Then
                    If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                        Me.lbl_CareRate.Text = String.Empty
                    Else
                        Select Case imsk_ServiceCode.Text.Substring(0, 2)
                            '居住	
                            Case "A1", "A2", "A5", "A6"
                                Me.lbl_CareRate.Text = styleInvoice.GetBasicInfo.GetInsureBenefitRate & "％"
                            Case Else
                                Me.lbl_CareRate.Text = CType(toCareService, Business.Master.TO.EnterpriseService).GetBenefitRate & "％"
                        End Select
                    End If
                ElseIf CType(toCareService, Business.Master.TO.EnterpriseService).GetSogoRateGakuType = "2" Then
                    Me.lbl_CareRate.Text = String.Empty
                    Me.lbl_HihokensyaAllotment.Text = Format(CType(toCareService, Business.Master.TO.EnterpriseService).GetUserWeightedAmount, "#,##0")
                End If
                ' The recapitulation date is enabled only on the style "27" path.
                Me.imsk_RecapitulationDate.Enabled = True
                Me.imsk_RecapitulationDate.BackColor = Color.White
            Else
                ' Outside style "27", the rate is blank for life-insurance users and otherwise
                ' comes from the basic info with "％" appended.
                If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    Me.lbl_CareRate.Text = String.Empty
                Else
                    Me.lbl_CareRate.Text = styleInvoice.GetBasicInfo.GetInsureBenefitRate & "％"
                End If
            End If

            '事業所サービス台帳存在チェック
            InvoiceDataValidator.ExistCareService(imsk_ServiceCode, toCareService)

            '請求中チェック
            InvoiceDataValidator.CheckSyoguksn(imsk_ServiceCode, toCareService)

            'サービスコード重複チェック
            If styleInvoice.GetBasicInfo.GetStyleNo = "07" Or styleInvoice.GetBasicInfo.GetStyleNo = "20" Or _
              styleInvoice.GetBasicInfo.GetStyleNo = "25" Or styleInvoice.GetBasicInfo.GetStyleNo = "08" Then
                ' The duplicate check compares the kind against details already in the list, and
                ' only for styles "07", "20", "25" and "08".
                InvoiceDataValidator.CheckServiceKindDuplicate(imsk_ServiceCode, styleInvoice.GetDetailInfoList)
            End If
            ' CheckBeforeAdd runs after all field checks. An InvoiceException from it is shown by
            ' the warning Catch rather than the message-code Catch.
            styleInvoice.CheckBeforeAdd(toCareService)

            '取得した情報を各コントロールに設定する
            lbl_ServiceMeisyo.Text = CType(toCareService, Business.Master.TO.Service).GetServiceName
            ' サービス表示有無
            Select Case toCareService.GetControlConfiguration().GetServiceDayType

                ' Day type "1" shows 対象外 and "2" shows 対象. Any other value blanks the label.
                Case "1"

                    Me.lbl_Svsjitday.Text = "対象外"

                Case "2"

                    Me.lbl_Svsjitday.Text = "対象"

                Case Else

                    Me.lbl_Svsjitday.Text = ""

            End Select

            ' The supply-limit type uses a different mapping: here "0" means 対象外 and "1" means 対象,
            ' so the two Select blocks cannot share code values.
            Select Case toCareService.GetControlConfiguration().GetSupplyLimitType
                Case "0"
                    Me.lbl_skulmt.Text = "対象外"
                Case "1"
                    Me.lbl_skulmt.Text = "対象"
                Case Else
                    Me.lbl_skulmt.Text = ""
            End Select

            '備考の条件取得
            If styleInvoice.GetBasicInfo.GetStyleNo <> "27" AndAlso _
                Not CType(toCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("81") Then
                ' Remarks are skipped for style "27" and for kind "81". Otherwise the service's
                ' remark code is matched against the code-name list for its kind.
                Dim remarksConditions As IList = controller.GetRemarksConditions(CType(toCareService, Business.Master.TO.Service).GetServiceKindCode)
                If String.IsNullOrEmpty(CType(toCareService, Business.Master.TO.Service).GetRemarksCondition) Then
                    Me.lbl_sumksijkn.Text = String.Empty
                Else
                    ' The first code-name whose code equals the service's remark code supplies the
                    ' label text.
                    For Each obj As Business.ControlMaster.TO.CodeName In remarksConditions
                        If CType(toCareService, Business.Master.TO.Service).GetRemarksCondition.Equals(obj.GetCode) Then
                            Me.lbl_sumksijkn.Text = obj.GetName
                            Exit For
                        End If
                    Next
                    ' The fallback text "その他" is used only when the label is still empty after the
                    ' loop.
                    If String.IsNullOrEmpty(Me.lbl_sumksijkn.Text) Then
                        Me.lbl_sumksijkn.Text = "その他"
                    End If
                End If
            Else
                Me.lbl_sumksijkn.Text = String.Empty
            End If

            ' The input area is set up for this service before the unit count and limit count are
            ' filled.
            SetInputArea(toCareService)
            '入力情報を元に表示データを再設定する
            inm_UnitAge.Text = CStr(styleInvoice.GetSyntheticUnit(toCareService))
            '照合条件１の件数取得   
            SetLimitCount(toCareService)
            ' The office discount rate is copied only when the discount field is enabled, the rate
            ' is above zero, the unit is zero or more, every listed search flag has an allowed
            ' value, and the kind is not "17" or "67". For example, a rate of 10 with
            ' SpecialAreaAdder "2" leaves the field as it was.
            If inm_CDiscount.Enabled Then

                If toOfficeService.GetDiscountRate > 0 AndAlso _
                    CType(toCareService, Business.Master.TO.Service).GetUnitage >= 0 Then
                    If toCareService.GetSearchConfiguration.GetSpecialAreaAdder() <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetOfficedivision() <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetAreaivision() <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetSybsgsn() = "0" AndAlso _
                    toCareService.GetSearchConfiguration.GetSmbldgsn() = "0" AndAlso _
                    toCareService.GetSearchConfiguration.GetKansenTiaou() <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetIkouMitei() <> "1" AndAlso _
                    toCareService.GetSearchConfiguration.GetTokuteiV() <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetSeikatuRiha <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetKaigoKansenTokurei <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetKaigoKsyouService <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei <> "2" AndAlso _
                    toCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei <> "2" Then

                        If CType(toCareService, Business.Master.TO.Service).GetServiceKindCode <> "17" AndAlso _
                           CType(toCareService, Business.Master.TO.Service).GetServiceKindCode <> "67" Then
                            inm_CDiscount.Text = toOfficeService.GetDiscountRate
                        End If
                    End If
                End If
            End If

            ' A fresh DetailInfo replaces any previous editDetailInfo. For style "27", the same
            ' service object is also stored as an EnterpriseService.
            editDetailInfo = New Business.Invoice.TO.DetailInfo()
            editDetailInfo.SetCareService(toCareService)
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                editDetailInfo.SetEnterpriseService(CType(toCareService, Business.Master.TO.EnterpriseService))
            End If
            '連動制御
            btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞをｸﾘｱ"
            ' Once a code is accepted, the code field, checkbox, combo, search and delete buttons
            ' are locked, and the code field turns green.
            imsk_ServiceCode.Enabled = False
            imsk_ServiceCode.BackColor = Color.FromArgb(192, 255, 192)
            chk_Jyushothi.Enabled = False
            btn_Down.Enabled = True
            cmb_ShisetsuInsurance.Enabled = False
            Me.SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)
            ' An empty combo is forced to SelectedIndex -1 so that no stale selection remains.
            If Me.cmb_ShisetsuInsurance.Items.Count = 0 Then
                Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            End If
            btn_RetrievalButton.Enabled = False
            btn_Delete.Enabled = False
            inm_UnitAge.Focus()
            SetLabelColor()
        Catch iEx As InvalidDataException
            ' The exception carries both the message code and its parameters. Focus moves to the
            ' control it names, if it names one.
            MessageBoxViewer.ShowDialog(iEx.GetCode, iEx.GetParams)
            If iEx.GetControl IsNot Nothing Then
                iEx.GetControl.Focus()
            End If
        Catch iEx As Business.Invoice.TO.InvoiceException
            MessageBoxViewer.ShowWarningDialog(iEx)
        Catch ex As Exception
            ' Only an inner exception with this exact message maps to WKW022. Every other
            ' exception is shown as a general error.
            If ex.InnerException IsNot Nothing AndAlso _
               ex.InnerException.Message.Equals("該当する保険者は存在しません。") Then
                MessageBoxViewer.ShowDialog("WKW022")
            Else
                MessageBoxViewer.ShowErrorDialog(ex)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 照合条件1の件数を取得し、表示する
    ''' </summary>
    ''' <param name="toCareService">サービス情報</param>
    ''' <remarks></remarks>
    Private Sub SetLimitCount(ByVal toCareService As Business.Master.TO.CareService)
        ' The labels are hidden in three cases: when the service kind is a municipality benefit,
        ' when GetLimitCount returns 99, or when the kind-item key is one of the listed pairs. In
        ' every other case the count is shown.
        Dim controller As New Controller.Invoice.DataController
        '市町村単独給付の請求書の照合条件１は表示しない
        If controller.GetServiceKind(CType(toCareService, Business.Master.TO.Service).GetServiceKindCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm).IsMunicipalityBenefit Then
            Me.lbl_IComment1.Text = String.Empty
            Me.lbl_Seigen.Text = String.Empty
            Me.lbl_IComment1.Visible = False
            Me.lbl_Seigen.Visible = False
            Return
        End If
        Dim limitCount As Integer = Me.styleInvoice.GetLimitCount(toCareService)
        ' A count of 99 hides both labels without building the kind-item key.
        If limitCount = 99 Then
            Me.lbl_IComment1.Text = String.Empty
            Me.lbl_Seigen.Text = String.Empty
            Me.lbl_IComment1.Visible = False
            Me.lbl_Seigen.Visible = False
            Return
        Else
            ' The key joins the kind and item codes with a hyphen, so kind "53" with item "2717"
            ' becomes "53-2717" and matches the second case.
            Dim key As String = CType(toCareService, Business.Master.TO.Service).GetServiceKindCode() & "-" & CType(toCareService, Business.Master.TO.Service).GetServiceItemCode
            Select Case key
                ' Each listed key clears and hides both labels, the same as for a municipality
                ' benefit.
                Case "51-6357", "52-6357"
                    Me.lbl_IComment1.Text = String.Empty
                    Me.lbl_Seigen.Text = String.Empty
                    Me.lbl_IComment1.Visible = False
                    Me.lbl_Seigen.Visible = False
                    Return
                Case "53-2717", "53-3717", "53-4717"
                    Me.lbl_IComment1.Text = String.Empty
                    Me.lbl_Seigen.Text = String.Empty
                    Me.lbl_IComment1.Visible = False
                    Me.lbl_Seigen.Visible = False
                    Return
                Case "54-6357"
                    Me.lbl_IComment1.Text = String.Empty
                    Me.lbl_Seigen.Text = String.Empty
                    Me.lbl_IComment1.Visible = False
                    Me.lbl_Seigen.Visible = False
                    Return
                Case "55-6357"
                    Me.lbl_IComment1.Text = String.Empty
                    Me.lbl_Seigen.Text = String.Empty
                    Me.lbl_IComment1.Visible = False
                    Me.lbl_Seigen.Visible = False
                    Return
                Case Else
                    ' This is the only branch that leaves the labels visible. It shows the count
                    ' returned by GetLimitCount.
                    Me.lbl_IComment1.Text = "→ ※制限回数"
                    Me.lbl_Seigen.Text = limitCount.ToString
                    Me.lbl_IComment1.Visible = True
                    Me.lbl_Seigen.Visible = True
            End Select
        End If
    End Sub

End Class
End Namespace
