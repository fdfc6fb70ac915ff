' Fills the multi-bed-room reason combo and handles confirming a service code on the invoice
' detail entry control. SetServiceCode checks the entered code, looks up its service kind, office
' service and care service (or enterprise service for style "27"), then sets rate, allotment, unit
' and discount fields from them. It stores the found service in a fresh editDetailInfo and locks
' the list-side controls until the entry is cleared. SetLimitCount, called from SetServiceCode,
' shows or hides the usage-limit labels. All lookups take service month and style number from the
' shared styleInvoice basic info.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.FPUtil
Imports Solratra.Zalvaria.Jigyosyo.Util.CustomUtil
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "共通メソッド"
    ''' <summary>
    ''' 事業所・様式共通設定
    ''' </summary>
    Private Sub SetTasyoSitsuReason()
        ' Clearing first keeps repeated calls from stacking duplicate entries; each ListItem holds
        ' the display text as its first subitem and the numeric reason value as its second.
        icmb_TasyoSitsuReason.Items.Clear()
        Dim lstItemTasyoSitsuReason As New ListItem
        lstItemTasyoSitsuReason.SubItems.Add("1 : 多床室入所")
        lstItemTasyoSitsuReason.SubItems.Add(1)
        icmb_TasyoSitsuReason.Items.Add(lstItemTasyoSitsuReason)

        '経過措置対応 2006/05/29
        If (styleInvoice.GetBasicInfo.GetServiceYmm >= "200604" And (styleInvoice.GetBasicInfo.GetStyleNo = "04" Or styleInvoice.GetBasicInfo.GetStyleNo = "15" Or styleInvoice.GetBasicInfo.GetStyleNo = "05" Or styleInvoice.GetBasicInfo.GetStyleNo = "16" Or styleInvoice.GetBasicInfo.GetStyleNo = "06" Or styleInvoice.GetBasicInfo.GetStyleNo = "17")) Then
            '上記以外の場合は表示をする
        Else
            ' Reason 2 is offered only when the service month is before "200604" or the style is
            ' not one of 04, 15, 05, 16, 06, 17; the month is a fixed-width yyyymm string, so the
            ' string comparison orders by date.
            lstItemTasyoSitsuReason = New ListItem
            lstItemTasyoSitsuReason.SubItems.Add("2 : 経過措置")
            lstItemTasyoSitsuReason.SubItems.Add(2)
            icmb_TasyoSitsuReason.Items.Add(lstItemTasyoSitsuReason)
        End If

        lstItemTasyoSitsuReason = New ListItem
        lstItemTasyoSitsuReason.SubItems.Add("3 : 感染症等（30日以内）")
        lstItemTasyoSitsuReason.SubItems.Add(3)
        icmb_TasyoSitsuReason.Items.Add(lstItemTasyoSitsuReason)

        lstItemTasyoSitsuReason = New ListItem
        lstItemTasyoSitsuReason.SubItems.Add("4 : 居住面積一定以下")
        lstItemTasyoSitsuReason.SubItems.Add(4)
        icmb_TasyoSitsuReason.Items.Add(lstItemTasyoSitsuReason)

        lstItemTasyoSitsuReason = New ListItem
        lstItemTasyoSitsuReason.SubItems.Add("5 : 精神症状等")
        lstItemTasyoSitsuReason.SubItems.Add(5)
        icmb_TasyoSitsuReason.Items.Add(lstItemTasyoSitsuReason)
    End Sub

    ''' <summary>
    ''' 提供票コード設定
    ''' </summary>
    Private Sub SetServiceCode()
        Dim areaPrice As AreaPriceMaster
        Dim dataController As DataController
        Dim cnt As Integer
        Dim errorInfo As String()

        Dim kind As ServiceKind
        Dim KazeiKB As String
        Dim toCareService As CareService
        Dim toOfficeService As OfficeService

        Try
            dataController = New DataController

            ' Both checks run before any Substring call on the code text below.
            UIDataValidator.CheckRequire(imsk_ServiceCode)
            UIDataValidator.CheckDigitNumber(imsk_ServiceCode, 6)

            ''--------------------------------
            '' サービス種類チェック
            ''--------------------------------
            kind = dataController.GetServiceKind(imsk_ServiceCode.Text.Substring(0, 2) _
            , styleInvoice.GetBasicInfo.GetServiceYmm, styleInvoice.GetBasicInfo.GetStyleNo)
            ' The service kind is keyed by the first two characters of the code plus service month
            ' and style number, and is then checked against the style.
            InvoiceDataValidator.CheckServiceKind(imsk_ServiceCode, kind, styleInvoice.GetBasicInfo.GetStyleNo)

            '' 利用可能サービスチェック
            toOfficeService = dataController.GetOfficeService(imsk_ServiceCode.Text.Substring(0, 2) _
                                                            , styleInvoice.GetBasicInfo.GetServiceYmm)
            InvoiceDataValidator.ExistOfficeService(imsk_ServiceCode, toOfficeService)

            '****************************************
            ' 連動チェックでそれぞれ変更する。
            '****************************************
            inm_CareRate.Enabled = False
            inm_HihokensyaAllotment.Enabled = False


            ' One-element array that carries the entered code as the parameter of message W071.
            errorInfo = New String(0) {}

            KazeiKB = String.Empty
            ' The same KazeiKB value keys both the enterprise service lookup and the area price
            ' lookup further down.
            KazeiKB = GetSSHokensyaCD()

            '' 事業所サービスの存在チェックサービス単価チェック
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                Dim obj As Object
                ' Style "27" looks up an enterprise service by kind code, the four characters from
                ' index 3, month and KazeiKB; when none matches, it retries with "000000" in place
                ' of KazeiKB.
                obj = dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2) _
                                                               , imsk_ServiceCode.Text.Substring(3, 4) _
                                                               , styleInvoice.GetBasicInfo.GetServiceYmm _
                                                               , KazeiKB)
                toCareService = DirectCast(obj, EnterpriseService)

                If IsNothing(toCareService) Then
                    obj = dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2) _
                                                                   , imsk_ServiceCode.Text.Substring(3, 4) _
                                                                   , styleInvoice.GetBasicInfo.GetServiceYmm _
                                                                   , "000000")
                    toCareService = DirectCast(obj, EnterpriseService)

                End If
            Else
                Dim obj As Object
                ' Other styles look up a plain care service, with the service month converted to a
                ' Gregorian date through its Japanese-month form.
                obj = dataController.GetCareService(imsk_ServiceCode.Text.Substring(0, 2) _
                                                                           , imsk_ServiceCode.Text.Substring(3, 4) _
                                                                           , DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
                toCareService = DirectCast(obj, CareService)
            End If


            ' Whichever path ran, no matching service ends here with W071 naming the entered code.
            If toCareService Is Nothing Then
                errorInfo(0) = imsk_ServiceCode.Text
                Throw New InvalidDataException("W071", errorInfo)
            End If

            ' 地域区分単価
            areaPrice = New AreaPriceMaster
            ' An area price is required only for style "27" and only for kinds other than A1 and
            ' A5; it is keyed by insurance number, KazeiKB, kind code and month, and a missing row
            ' raises N175.
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                If Not (imsk_ServiceCode.Text.Substring(0, 2) = "A1" OrElse imsk_ServiceCode.Text.Substring(0, 2) = "A5") Then
                    Dim kaipoKB As String = styleInvoice.GetBasicInfo.GetInsuranceNo()

                    areaPrice = dataController.GetAreaPriceMaster(kaipoKB, KazeiKB, imsk_ServiceCode.Text.Substring(0, 2), styleInvoice.GetBasicInfo.GetServiceYmm)

                    If areaPrice Is Nothing Then
                        Throw New InvalidDataException("N175")
                    End If
                End If
            End If
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                ' Type "1": kinds A1, A2, A5 and A6 take the rate from the basic info, other kinds
                ' from the service itself. Type "2" keeps the allotment field disabled and fills
                ' it from the user weighted amount. Any other type leaves both fields as they
                ' were.
                If DirectCast(toCareService, EnterpriseService).GetSogoRateGakuType() = "1" Then
                    Select Case imsk_ServiceCode.Text.Substring(0, 2)
                        Case "A1", "A2", "A5", "A6"
                            '' 総合事業
                            inm_CareRate.Value = CInt(styleInvoice.GetBasicInfo.GetInsureBenefitRate())
                        Case Else
                            '総合事業＋前年度実績が存在する場合
                            inm_CareRate.Value = CInt(DirectCast(toCareService, EnterpriseService).GetBenefitRate())
                    End Select
                ElseIf DirectCast(toCareService, EnterpriseService).GetSogoRateGakuType() = "2" Then
                    '単位数入力の為　保険者負担額入力不可
                    inm_HihokensyaAllotment.Enabled = False
                    '総合事業＋前年度実績が存在しない場合*********2013/6/11
                    inm_HihokensyaAllotment.Value = DirectCast(toCareService, EnterpriseService).GetUserWeightedAmount()
                End If

                ' 集計日入力可能に
                imsk_RecapitulationDate.Enabled = True
                ' Only the style "27" path enables the recapitulation date here.
                imsk_RecapitulationDate.BackColor = Color.White
            Else
                ' Non-"27" styles always take the rate from the basic info and keep the field
                ' read-only.
                inm_CareRate.Value = CInt(styleInvoice.GetBasicInfo.GetInsureBenefitRate())
                inm_CareRate.Enabled = False
            End If

            ' 提供票不可（安否～）
            InvoiceDataValidator.ExistCareService(imsk_ServiceCode, toCareService)

            '差額チェック
            InvoiceDataValidator.CheckSyoguksn(imsk_ServiceCode, toCareService)

            ' For styles 07, 20, 25 and 08, a kind already present in the detail list is rejected.
            If styleInvoice.GetBasicInfo.GetStyleNo = "07" Or styleInvoice.GetBasicInfo.GetStyleNo = "20" Or styleInvoice.GetBasicInfo.GetStyleNo = "25" _
                            Or styleInvoice.GetBasicInfo.GetStyleNo = "08" Then '通所様式は同じサービスは一度だけということにする?
                InvoiceDataValidator.CheckServiceKindDuplicate(imsk_ServiceCode, styleInvoice.GetDetailInfoList())
            End If


            styleInvoice.CheckBeforeAdd(toCareService)


            ' From this point the code has passed every check, so display and detail setup follow.
            lbl_ServiceMeisyo.Text = toCareService.GetServiceName()


            SetInputArea(toCareService)

            ' The unit field is filled from styleInvoice's synthetic unit for this service, after
            ' SetInputArea has run.
            inm_UnitAge.Value = DirectCast(styleInvoice.GetSyntheticUnit(toCareService), Integer)

            SetLimitCount(toCareService)

            ' The office discount rate is copied in only when SetInputArea left the field enabled,
            ' the rate is above zero and the service's unitage is not negative; otherwise the
            ' field keeps its value.
            If inm_CDiscount.Enabled = True Then
                If toOfficeService.GetDiscountRate() > 0 Then
                    If toCareService.GetUnitage() >= 0 Then
                        inm_CDiscount.Value = CInt(toOfficeService.GetDiscountRate())
                    End If
                End If
            End If

            ' A new DetailInfo replaces any previous one, so earlier edits are not carried over;
            ' style "27" also records the enterprise-service view of the same object.
            editDetailInfo = New DetailInfo
            editDetailInfo.SetCareService(toCareService)
            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                editDetailInfo.SetEnterpriseService(DirectCast(toCareService, EnterpriseService))
            End If

            '' サービス種類の設定・提供票とは無関係にサービス種類表示
            For cnt = 0 To icmb_ServiceKindCode.Items.Count - 1
                ' Selects the combo entry whose ServiceKind code equals the code's first two
                ' characters; if none matches, the selection stays unchanged.
                If DirectCast(icmb_ServiceKindCode.Items(cnt).SubItems(1).Value, ServiceKind).GetServiceKindCode = imsk_ServiceCode.Text.Substring(0, 2) Then
                    icmb_ServiceKindCode.SelectedIndex = cnt
                    Exit For
                End If
            Next

            ' The decision button becomes a clear button and the code field is locked, so while
            ' this detail is being edited, list selection, deletion, search and kind choice are
            ' disabled.
            btn_Decision.Text = "クリア"
            imsk_ServiceCode.Enabled = False
            btn_Down.Enabled = True

            btn_Input.Enabled = False
            cmb_ShisetsuInsurance.Enabled = False
            chk_Kagensan.Enabled = False
            icmb_ServiceKindCode.Enabled = False
            icmb_ExternalService.Enabled = False
            btn_RetrievalButton.Enabled = False
            spr_List.Enabled = False
            btn_Delete.Enabled = False    '' 削除ボタンを使用不可にする


            inm_UnitAge.Focus()

        Catch ex As InvalidDataException
            ' InvalidDataException shows its coded message and focuses the control it names, if
            ' any; InvoiceException gives a warning and anything else an error dialog. Controls
            ' disabled before the failure stay disabled.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try


    End Sub

    ''' <summary>
    ''' 制限回数（様式４－２の入力時）表示設定
    ''' </summary>
    ''' <remarks>
    ''' 利用回数制限がある場合、制限回数を表示する
    ''' </remarks>
    Private Sub SetLimitCount(ByVal toCareService As CareService)

        Dim dataController As New DataController
        Dim kind As ServiceKind

        ' This lookup passes only kind code and month, without the style number used in
        ' SetServiceCode.
        kind = dataController.GetServiceKind(toCareService.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm)

        ' Municipality-benefit kinds never show a limit: labels are emptied and hidden.
        If kind.IsMunicipalityBenefit = True Then
            lbl_IComment1.Text = String.Empty
            lbl_Seigen.Text = String.Empty

            lbl_IComment1.Visible = False
            lbl_Seigen.Visible = False

            Return
        End If

        Dim cnt As Integer = styleInvoice.GetLimitCount(toCareService)
        ' A count of 99 is handled the same way, with labels emptied and hidden.
        If cnt = 99 Then
            lbl_IComment1.Text = String.Empty
            lbl_Seigen.Text = String.Empty

            lbl_IComment1.Visible = False
            lbl_Seigen.Visible = False

            Return
        End If

        ' Any other count is shown next to the limit caption.
        lbl_IComment1.Text = "→ ※制限回数"
        lbl_Seigen.Text = cnt.ToString

        lbl_IComment1.Visible = True
        lbl_Seigen.Visible = True

    End Sub
#End Region


End Class

End Namespace
