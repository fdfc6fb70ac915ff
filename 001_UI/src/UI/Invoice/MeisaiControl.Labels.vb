' Paints the header labels of the invoice detail entry control lime with a bold font when their
' input is enabled or holds data, and light cyan with a regular font otherwise. SetLabelColor
' repaints every header from the inputs' Enabled state and from the care service looked up by the
' entered service code. SetLabel runs on each text change of the six public expense fields and
' repaints only lbl_IHeader1, 3 and 4. Both methods look the service up the same way, so a change
' to that lookup belongs in both. CheckKaigoKansenTokurei, unrelated to the labels, finds sample
' services with no matching detail line and asks the user through dialogs whether to continue.
Imports UI.Util
Imports UI.Common
Imports Business.Master.TO

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation


#Region "ページ制御"

    ''' <summary>
    ''' ラベルの背景色設定
    ''' </summary>
    Private Sub SetLabelColor()
        ' In reference mode the labels keep their current colors, and neither the service lookup
        ' nor any repaint below runs.
        If currentMode = PageMode.Reference Then
            Return
        End If

        Dim dataController As New Controller.Invoice.DataController()

        ' careService stays Nothing when no service matches. Every rule below checks for Nothing
        ' before reading it, and the stay-room reason rule paints lime in that case.
        Dim careService As Business.Master.TO.CareService
        ' The service code text is split at fixed positions: characters 0-1 give the kind code and
        ' 3-6 the item code, with character 2 skipped. Text shorter than seven characters makes
        ' Substring throw. Style 27 looks the service up by the insurer code first and falls back
        ' to the code "000000" when nothing is found.
        If Me.styleInvoice.GetBasicInfo.GetStyleNo() = "27" Then
            ' 障害入居者千単位の事業所
            Dim HokensyaCD As String = String.Empty
            HokensyaCD = GetSSHokensyaCD()
            careService = dataController.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                               Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                               Me.styleInvoice.GetBasicInfo.GetServiceYmm(), HokensyaCD)
            If IsNothing(careService) Then
                careService = dataController.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                              Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                              Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000")
            End If
        Else
            careService = dataController.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                               Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                               DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If

        'サービスコード
        If Me.imsk_ServiceCode.Enabled = True Then
            ' Lime with bold marks an active input. Light cyan (192, 255, 255) with a regular font
            ' is the inactive look shared by every header in both methods.
            Me.lbl_Header1.BackColor = Color.Lime
            Me.lbl_Header1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_Header1.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_Header1.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        'サービス項目
        If Not IsNothing(careService) AndAlso (careService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetOfficedivision.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetScaledivision.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetAreaivision.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetSybsgsn.Equals("0") = True AndAlso _
           careService.GetSearchConfiguration.GetSmbldgsn.Equals("0") = True AndAlso _
           careService.GetSearchConfiguration.GetKansenTiaou.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetIkouMitei.Equals("1") = False AndAlso _
           careService.GetSearchConfiguration.GetTokuteiV.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetSeikatuRiha.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") = False AndAlso _
           careService.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") = False OrElse _
           (careService.GetServiceKindCode.Equals("17") = True AndAlso careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = False) OrElse _
           (careService.GetServiceKindCode.Equals("67") = True AndAlso careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = False)) Then

            ' AndAlso binds tighter than OrElse, so the thirteen flag tests form one group and the
            ' kind 17 and kind 67 tests are alternatives to it. Example: a service whose Sybsgsn
            ' flag is "1" fails the group, but with kind code "17" and a
            ' KaigoGyomuKeikakuMisakutei flag of "0" the header still turns lime. A Nothing
            ' service skips the whole test.
            Me.lbl_IHeader1.BackColor = Color.Lime
            Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        ElseIf Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount1.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount2.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount3.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage1.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage2.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage3.Text) Then
            ' When the service rule fails, text in any of the three public expense count or unit
            ' fields still lights the service item header.
            Me.lbl_IHeader1.BackColor = Color.Lime
            Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_IHeader1.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        '回数
        If Me.inm_ServiceCount.Enabled = True Then
            Me.lbl_IHeader2.BackColor = Color.Lime
            Me.lbl_IHeader2.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_IHeader2.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_IHeader2.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        '単位
        If Me.inm_PublicExpenseServiceUnitage1.Enabled = True _
            OrElse Me.inm_PublicExpenseServiceUnitage2.Enabled = True _
            OrElse Me.inm_PublicExpenseServiceUnitage3.Enabled = True Then

            If Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage1.Text) _
                OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage2.Text) _
                OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage3.Text) Then

                ' The unit header needs both an enabled unit field and text in at least one unit
                ' field. An enabled but empty set stays cyan.
                lbl_IHeader4.BackColor = Color.Lime
                lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
                lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        Else
            lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
            lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        '提供時間
        If Me.inm_CTime.Enabled = True Then
            Me.lbl_CHeader1.BackColor = Color.Lime
            Me.lbl_CHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_CHeader1.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_CHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        '明細日付
        If Me.imsk_RecapitulationDate.Enabled = True AndAlso Not Me.styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") _
            AndAlso Not IsNothing(careService) _
            AndAlso (Not ("23".Equals(careService.GetServiceKindCode) AndAlso Me.styleInvoice.GetBasicInfo.GetStyleNo.Equals("06")) _
                AndAlso Not ("26".Equals(careService.GetServiceKindCode) AndAlso Me.styleInvoice.GetBasicInfo.GetStyleNo.Equals("17")) _
                OrElse Not String.Empty.Equals(careService.GetRemarksCondition)) _
            AndAlso Not (("15".Equals(careService.GetServiceKindCode) OrElse "78".Equals(careService.GetServiceKindCode)) _
                AndAlso (Me.styleInvoice.GetBasicInfo.GetStyleNo.Equals("03") AndAlso String.Empty.Equals(careService.GetRemarksCondition))) Then
            ' The date header needs an enabled date field, a style other than 27 and a found
            ' service. In the middle group AndAlso binds first, so kind 23 on style 06 or kind 26
            ' on style 17 is excluded unless the remarks condition is non-empty. Kinds 15 and 78
            ' on style 03 are excluded only when it is empty. Example: kind 23, style 06, empty
            ' remarks gives cyan; the same with remarks "19" gives lime.
            Me.lbl_CHeader2.BackColor = Color.Lime
            Me.lbl_CHeader2.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_CHeader2.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_CHeader2.Font = New Font("ＭＳ ゴシック", 9.75)
        End If


        '滞在室事由
        If Me.icmb_TasyoSitsuReason.Enabled = True = True Then
            If IsNothing(careService) OrElse "19".Equals(careService.GetRemarksCondition) = False Then
                ' An enabled reason box gets a lime label unless the found service's remarks
                ' condition is "19". When no service was found the label is lime as well.
                Me.lbl_TasyoSitsuReason.BackColor = Color.Lime
                Me.lbl_TasyoSitsuReason.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                Me.lbl_TasyoSitsuReason.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_TasyoSitsuReason.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        Else
            Me.lbl_TasyoSitsuReason.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_TasyoSitsuReason.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        '扶助コード
        If Me.imsk_FukushiNo.Enabled = True Then
            ' The remaining headers follow only their own input's Enabled state, with no service
            ' rule.
            Me.lbl_FukushiCode.BackColor = Color.Lime
            Me.lbl_FukushiCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_FukushiCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_FukushiCode.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        'サブコード
        If Me.imsk_DpcCode.Enabled = True Then
            Me.lbl_DpcCode.BackColor = Color.Lime
            Me.lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_DpcCode.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
    End Sub

    ''' <summary>
    ''' ラベルの設定
    ''' </summary>
    Private Sub SetLabel()
        ' Unlike SetLabelColor, this method does not check reference mode and runs on every text
        ' change of the public expense fields. Text in any count or unit field lights
        ' lbl_IHeader3, lbl_IHeader1 and lbl_IHeader4 together.
        If Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount1.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount2.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseCount3.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage1.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage2.Text) _
            OrElse Not String.IsNullOrEmpty(Me.inm_PublicExpenseServiceUnitage3.Text) Then
            Me.lbl_IHeader3.BackColor = Color.Lime
            Me.lbl_IHeader3.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            ' 単位数があるときは2210,2215,② も表示する
            Me.lbl_IHeader1.BackColor = Color.Lime
            Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            ' The unit header turns lime here even when only a count field has text, whereas
            ' SetLabelColor requires text in a unit field. The check after this If can still turn
            ' it back to cyan.
            Me.lbl_IHeader4.BackColor = Color.Lime
            Me.lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_IHeader3.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_IHeader3.Font = New Font("ＭＳ ゴシック", 9.75)

            '2210,2215 disabled. but set label color
            Dim dataController As New Controller.Invoice.DataController()
            ' With all six fields empty, the service item header falls back to the service rule
            ' alone. The service is therefore looked up again exactly as in SetLabelColor, and
            ' each text change that leaves the fields empty repeats the lookup.
            Dim careService As Business.Master.TO.CareService

            If Me.styleInvoice.GetBasicInfo.GetStyleNo() = "27" Then
                ' 障害入居者千単位の事業所
                Dim HokensyaCD As String = String.Empty
                HokensyaCD = GetSSHokensyaCD()
                careService = dataController.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                                   Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                                   Me.styleInvoice.GetBasicInfo.GetServiceYmm(), HokensyaCD)
                If IsNothing(careService) Then
                    careService = dataController.GetEnterpriseService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                                  Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                                  Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000")
                End If
            Else

                careService = dataController.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                                                   Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                                                   DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))

            End If
            If Not IsNothing(careService) AndAlso (careService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetOfficedivision.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetScaledivision.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetAreaivision.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetSybsgsn.Equals("0") = True AndAlso _
               careService.GetSearchConfiguration.GetSmbldgsn.Equals("0") = True AndAlso _
               careService.GetSearchConfiguration.GetKansenTiaou.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetIkouMitei.Equals("1") = False AndAlso _
               careService.GetSearchConfiguration.GetTokuteiV.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetSeikatuRiha.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") = False AndAlso _
               careService.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") = False OrElse _
               (careService.GetServiceKindCode.Equals("17") = True AndAlso careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = False) OrElse _
               (careService.GetServiceKindCode.Equals("67") = True AndAlso careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = False)) Then

                ' Same precedence as in SetLabelColor: the thirteen flag tests form one group, and
                ' kind 17 or 67 with a KaigoGyomuKeikakuMisakutei flag other than "2" are
                ' alternatives. No public expense fallback applies, since this branch runs only
                ' when those fields are empty.
                Me.lbl_IHeader1.BackColor = Color.Lime
                Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                Me.lbl_IHeader1.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_IHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
            ' Without any public expense text the unit header is always cyan.
            Me.lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75)

        End If

        ' This runs after either branch. With all three unit fields disabled the unit header ends
        ' cyan, overriding the lime set in the first branch.
        If Me.inm_PublicExpenseServiceUnitage1.Enabled = False _
            AndAlso Me.inm_PublicExpenseServiceUnitage2.Enabled = False _
            AndAlso Me.inm_PublicExpenseServiceUnitage3.Enabled = False Then

            '単位
            Me.lbl_IHeader4.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_IHeader4.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

    End Sub

    ''' <summary>
    ''' 公費金額変更時イベント
    ''' </summary>
    Private Sub inm_PublicExpenseCount_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_PublicExpenseCount3.TextChanged, inm_PublicExpenseCount2.TextChanged, inm_PublicExpenseCount1.TextChanged
        ' Repaints through SetLabel rather than SetLabelColor, so the headers it does not touch
        ' keep their colors.
        Call SetLabel()
    End Sub

    Private Sub inm_PublicExpenseServiceUnitage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_PublicExpenseServiceUnitage3.TextChanged, inm_PublicExpenseServiceUnitage2.TextChanged, inm_PublicExpenseServiceUnitage1.TextChanged
        Call SetLabel()
    End Sub

    ''' <summary>
    ''' Returns True to go on and False as soon as the user answers No. checkDetailList must hold
    ''' DetailInfo items and at least one of them, because the first item is read without a count
    ''' check.
    ''' </summary>
    Private Function CheckKaigoKansenTokurei(ByVal checkDetailList As IList, ByVal basic As Business.Invoice.TO.BasicInfo) As Boolean
        Try
            ' The service month is compared as text, which orders correctly while GetServiceYmm
            ' returns six-digit year-month text. Only months strictly between the two bounds are
            ' checked; all others pass at once.
            If basic.GetServiceYmm <= "202103" OrElse basic.GetServiceYmm >= "202110" Then
                Return True
            End If

            '感染コード取得
            Dim ServiceMaster As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
            ' A one-element array, so the accumulated message text can be handed to the dialog as
            ' its argument list. Entries are joined with CR LF.
            Dim KansenCdList(0) As String
            KansenCdList(0) = String.Empty
            Dim serviceList As IList = New ArrayList
            ' Keys are the service kind code followed by the facility type, so each combination is
            ' examined once. Two lines of the same kind with an empty facility type share one key,
            ' and the second line is skipped.
            Dim ServiceDuplicateList As IList = New ArrayList
            ' 0 means nothing is missing, 1 a missing service under kind 23, 26 or 53, and 2 a
            ' missing service under another checked kind. A later find overwrites the value, so
            ' the last missing service decides the dialog path.
            Dim NoDuplicateKind As Integer = 0
            ' 施設有無判断
            If Not DirectCast(checkDetailList(0), Business.Invoice.TO.DetailInfo).GetCareService().GetSearchConfiguration().GetFacilityType().Equals(String.Empty) Then
                ' 施設有無でソート
                checkDetailList = checkDetailList.Cast(Of Object).OrderBy(Function(detailInfo) DirectCast(detailInfo, Business.Invoice.TO.DetailInfo).GetCareService().GetSearchConfiguration().GetFacilityType()).ToList()
            End If
            ' The sort runs only when the first line has a facility type and groups lines by it;
            ' OrderBy keeps the original order within a group. Reassigning the ByVal parameter
            ' changes only the local reference, not the caller's list.
            For i As Integer = 0 To checkDetailList.Count - 1

                Dim detailInfo As Business.Invoice.TO.DetailInfo = checkDetailList(i)

                ' Lines are skipped when flagged IsSyoguKsn, IsTokuteiSyoguKsn or IsBaseupSienKsn,
                ' when their kind and facility combination was already handled, or when
                ' GetKaigoKansenTokureiService returns 1 for their own codes.
                If detailInfo.IsSyoguKsn OrElse
                   detailInfo.IsTokuteiSyoguKsn OrElse
                   detailInfo.IsBaseupSienKsn OrElse
                   ServiceDuplicateList.Contains(detailInfo.GetServiceKindCode() + detailInfo.GetCareService().GetSearchConfiguration().GetFacilityType()) OrElse
                   Business.Master.ServiceMaster.GetInstance().GetKaigoKansenTokureiService(detailInfo.GetServiceKindCode(), detailInfo.GetServiceItemCode()) = 1 Then
                    Continue For
                Else
                    ' The key is recorded only for lines that reach this point. Each sample
                    ' service returned for the line's care service is then searched for among all
                    ' detail lines.
                    serviceList = ServiceMaster.GetSampleServiceByKaigoKansenTokurei(detailInfo.GetCareService())
                    ServiceDuplicateList.Add(detailInfo.GetServiceKindCode() + detailInfo.GetCareService().GetSearchConfiguration().GetFacilityType())
                    Select Case detailInfo.GetServiceKindCode()

                        Case "23", "26", "53"

                            For Each careService As Business.Master.TO.CareService In serviceList
                                ' A sample service counts as present when any detail line, skipped
                                ' ones included, has the same kind and item codes.
                                Dim KansenList = checkDetailList.Cast(Of Object).Where(Function(checkDetail) DirectCast(checkDetail, Business.Invoice.TO.DetailInfo).GetServiceKindCode().Equals(careService.GetServiceKindCode()) _
                                                                                           AndAlso DirectCast(checkDetail, Business.Invoice.TO.DetailInfo).GetServiceItemCode().Equals(careService.GetServiceItemCode()))
                                If KansenList.ToList.Count = 0 Then
                                    Dim kansenName As String = String.Empty
                                    ' Facility types other than 1, 2 and 3 leave the name empty,
                                    ' so that message entry ends right after its label.
                                    Select Case careService.GetSearchConfiguration().GetFacilityType()
                                        Case "1"
                                            kansenName = "療養病床を有する病院"
                                        Case "2"
                                            kansenName = "療養病床を有する診療所"
                                        Case "3"
                                            kansenName = "老人性認知症疾患療養病棟を有する病院"
                                    End Select
                                    ' 施設　感染　警告
                                    NoDuplicateKind = 1
                                    If KansenCdList(0).Equals(String.Empty) Then
                                        KansenCdList(0) = "・サービス種類：" + careService.GetServiceKindCode() + "、施設類型：" + kansenName
                                    Else
                                        KansenCdList(0) += (vbCrLf + "・サービス種類：" + careService.GetServiceKindCode() + "、施設類型：" + kansenName)
                                    End If
                                End If
                            Next

                            '施設なし
                        Case "17", "61", "65", "67", "81", "A1", "A3", "A4", "A5", "A7", "A8", "A9", "AF"

                        ' Kinds listed in the empty case above are never checked. Every other kind
                        ' reports its missing sample services by kind code only.
                        Case Else
                            For Each careService As Business.Master.TO.CareService In serviceList
                                Dim KansenList = checkDetailList.Cast(Of Object).Where(Function(checkDetail) DirectCast(checkDetail, Business.Invoice.TO.DetailInfo).GetServiceKindCode().Equals(careService.GetServiceKindCode()) _
                                                                                           AndAlso DirectCast(checkDetail, Business.Invoice.TO.DetailInfo).GetServiceItemCode().Equals(careService.GetServiceItemCode()))
                                If KansenList.ToList.Count = 0 Then
                                    NoDuplicateKind = 2
                                    If KansenCdList(0).Equals(String.Empty) Then
                                        KansenCdList(0) = "・サービス種類：" + careService.GetServiceKindCode()

                                    Else
                                        KansenCdList(0) += (vbCrLf + "・サービス種類：" + careService.GetServiceKindCode())
                                    End If
                                End If
                            Next
                    End Select

                End If
            Next

            ' A missing facility-kind service shows QK0012 with the list and then QK0015 as a
            ' second confirmation. Either No returns False.
            Select Case NoDuplicateKind
                Case 1
                    '施設有
                    If MessageBoxViewer.ShowDialog("QK0012", KansenCdList) = DialogResult.No Then
                        Return False
                    End If

                    If MessageBoxViewer.ShowDialog("QK0015") = DialogResult.No Then
                        Return False
                    End If

                    Return True
                Case 2
                    '施設無
                    If KansenCdList(0).Contains("A2") OrElse KansenCdList(0).Contains("A6") Then
                        If MessageBoxViewer.ShowDialog("QK0013", KansenCdList) = DialogResult.No Then
                            Return False
                        End If

                        Return True

                    Else
                        If MessageBoxViewer.ShowDialog("QK0013", KansenCdList) = DialogResult.No Then
                            Return False
                        End If

                        If MessageBoxViewer.ShowDialog("QK0015") = DialogResult.No Then
                            Return False
                        End If
                        Return True
                    End If
                ' With nothing missing, no dialog is shown.
                Case Else
                    Return True
            End Select
        Catch ex As Business.Invoice.TO.InvoiceException
            ' InvoiceException is passed on to the caller. Other exception types are not caught
            ' here and propagate as well.
            Throw ex
        End Try
    End Function

#End Region

End Class
End Namespace
