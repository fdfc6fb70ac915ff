' Handles the Back and Return buttons of the invoice detail control, and fills in the
' public-expense count and unit boxes automatically. Back and Return ask for confirmation except
' in reference mode. They then update the shared styleInvoice, delete the saved search-condition
' XML and tell the observable which page to show next. Leaving the unit-age or count box leads to
' AutoSetPublicExpense. It looks up the service master for the code in imsk_ServiceCode and copies
' the entered values into the first enabled slot with law number 12 or 54. Key releases in the
' slot-1 and slot-2 count boxes recompute that slot's unit age in proportion to its count.
Imports Util
Imports Business.Invoice
Imports Business.Master
Imports Business.Master.TO
Imports Business.Invoice.TO
Imports Business

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation


    ''' <summary>
    '''     戻るボタン
    '''     　>>「1つ前の画面」ボタンで「前明細行へ」に戻る
    '''     　　確認メッセージ「QK0008」を表示
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' In reference mode there is no confirmation and the invoice is not changed, but the last
        ' two lines of this handler still move back a page.
        If Not currentMode = PageMode.Reference Then
            ' Answering No leaves the page, the invoice flags and the saved search conditions as
            ' they were.
            If MessageBoxViewer.ShowDialog("QK0008") = DialogResult.No Then
                Exit Sub
            Else

                ' Only style numbers 29, 30 and 31 get a new abstract record; other styles keep
                ' whatever abstract info the invoice already holds. The record is rebuilt each
                ' time, so the screen text present at the moment Back is clicked is what gets
                ' stored.
                Select Case styleInvoice.GetBasicInfo.GetStyleNo

                    ' Styles 29 and 30 copy six identifying fields from the basic info, plus the
                    ' user condition typed on screen.
                    Case "29", "30"
                        Dim basicInfo As New BasicAbstractInfo
                        basicInfo.SetOfficeNo(styleInvoice.GetBasicInfo.GetOfficeNo)
                        basicInfo.SetServiceYmm(styleInvoice.GetBasicInfo.GetServiceYmm)
                        basicInfo.SetInvoiceYmmSeqNo(styleInvoice.GetBasicInfo.GetInvoiceYmmSeqNo)
                        basicInfo.SetStyleNo(styleInvoice.GetBasicInfo.GetStyleNo)
                        basicInfo.SetInsuredNo(styleInvoice.GetBasicInfo.GetInsuredNo)
                        basicInfo.SetInsuranceNo(styleInvoice.GetBasicInfo.GetInsuranceNo)
                        basicInfo.SetUserCondition(imsk_UserCondition.Text)
                        styleInvoice.SetBasicAbstractInfo(basicInfo)
                    ' Style 31 differs from 29 and 30 only in that it also stores the DPC code
                    ' typed on screen.
                    Case "31"
                        Dim basicInfo As New BasicAbstractInfo
                        basicInfo.SetOfficeNo(styleInvoice.GetBasicInfo.GetOfficeNo)
                        basicInfo.SetServiceYmm(styleInvoice.GetBasicInfo.GetServiceYmm)
                        basicInfo.SetInvoiceYmmSeqNo(styleInvoice.GetBasicInfo.GetInvoiceYmmSeqNo)
                        basicInfo.SetStyleNo(styleInvoice.GetBasicInfo.GetStyleNo)
                        basicInfo.SetInsuredNo(styleInvoice.GetBasicInfo.GetInsuredNo)
                        basicInfo.SetInsuranceNo(styleInvoice.GetBasicInfo.GetInsuranceNo)
                        basicInfo.SetDPCCode(imsk_DpcCode.Text)
                        basicInfo.SetUserCondition(imsk_UserCondition.Text)
                        styleInvoice.SetBasicAbstractInfo(basicInfo)
                End Select
                ' The second-time flag is set only after a confirmed Back outside reference mode,
                ' never in reference mode.
                styleInvoice.SetSecondTimeFlag(True)
                Dim xmlControl As New SearchConditionConfigurator()
                ' Saved search conditions are deleted only on this confirmed path; in reference
                ' mode Back leaves them, whereas Return deletes them in every mode.
                xmlControl.DeleteXml()
            End If
        End If


        ' flgNext is cleared on every Back, reference mode included, before the observer is told
        ' to show the previous page.
        flgNext = False
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    '''     戻るボタン
    '''     　>>「利用者選択画面へ」ボタンで「利用者選択画面へ」に戻る
    '''     　　確認メッセージ「QKC031」を表示
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' As with Back, reference mode leaves at once, with no prompt.
        If Not currentMode = PageMode.Reference Then
            ' The single argument is the destination name placed inside the QKC031 message.
            Dim msgArgs() As String = New String() {"利用者選択画面"}
            If MessageBoxViewer.ShowDialog("QKC031", msgArgs) = DialogResult.No Then
                Exit Sub
            End If
        End If

        ' Unlike Back, this deletes the saved search conditions in every mode, reference included.
        Dim xmlControl As New SearchConditionConfigurator()
        xmlControl.DeleteXml()

        ' All detail rows are removed from the invoice before NotifyCancel, so nothing entered on
        ' this control carries over to user selection.
        styleInvoice.RemoveAllDetailInfo()
        observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' 単位時間
    ''' ﾌｫｰｶｽ脱落イベント
    ''' </summary>
    Private Sub inm_UnitAge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_UnitAge.LostFocus
        ' Seven characters is the least the Substring(3, 4) calls below can read. Shorter codes
        ' end the handler with no lookup and no auto-fill.
        If imsk_ServiceCode.Text.Length < 7 Then
            Exit Sub
        End If
        Dim dataController As New Controller.Invoice.DataController
        Dim fieldErrors(0) As String

        Dim careService As Business.Master.TO.CareService


        ' Style 27 reads the enterprise-service master, keyed by insurer code. Every other style
        ' reads the care-service master, keyed by a date built from the service year-month through
        ' DateUtil.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim hokensyaCD As String = String.Empty
            ' GetSSHokensyaCD supplies the insurer code used as the first lookup key.
            hokensyaCD = GetSSHokensyaCD()
            ' The service code text is read as two characters, one skipped position, then four
            ' characters. With fewer than seven characters the handler returns before this
            ' lookup.
            careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, hokensyaCD), Business.Master.TO.EnterpriseService)
            ' If there is no row for this insurer, the lookup is repeated with insurer code
            ' 000000. If that also returns Nothing, the check below ends the handler.
            If IsNothing(careService) Then
                careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), Business.Master.TO.EnterpriseService)
            End If
        Else
            careService = dataController.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
        End If

        ' An unknown service code stops here without touching any public-expense box.
        If Not careService Is Nothing Then
            '生命保険入力
            If Not (careService.GetSearchConfiguration.GetSyoguksn = "2" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "3" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "4" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "5" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "6") Then
                'サービス対象者の利用者種別が生命保険かどうか
                If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    '公費の法別番号１２・５４がある場合は表示しない
                    If Not (((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54")) And _
                            ((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54")) And _
                            ((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54"))) Then
                        ' This handler auto-fills only when the service carries at least one of
                        ' these master flags: special-area adder 2, office and scale division both
                        ' 2, or any of the listed addition flags. Misakutei counts only for
                        ' service kinds 17 and 67. To reach this test, Syoguksn must be outside 2
                        ' to 6, the user must be life-insured, and at least one of the three slots
                        ' must be empty or hold a law number other than 12 or 54.
                        If careService.GetSearchConfiguration.GetSpecialAreaAdder() = "2" _
                         OrElse (careService.GetSearchConfiguration.GetOfficedivision() = "2" AndAlso careService.GetSearchConfiguration.GetScaledivision() = "2") _
                         OrElse (careService.GetSearchConfiguration.GetAreaivision() = "2" OrElse careService.GetSearchConfiguration.GetSybsgsn() <> "0" OrElse careService.GetSearchConfiguration.GetSmbldgsn() <> "0" OrElse careService.GetSearchConfiguration.GetKansenTiaou() = "2" _
                             OrElse careService.GetSearchConfiguration.GetIkouMitei() = "1" OrElse careService.GetSearchConfiguration.GetTokuteiV() = "2" OrElse careService.GetSearchConfiguration.GetSeikatuRiha() = "2" _
                             OrElse careService.GetSearchConfiguration.GetKaigoKansenTokurei = "2" OrElse careService.GetSearchConfiguration.GetKaigoKsyouService = "2" OrElse careService.GetSearchConfiguration.GetKaigoSatelliteTaisei = "2" _
                             OrElse (careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" AndAlso (CType(CType(careService, Service).GetServiceKindCode, String) = "17" OrElse CType(CType(careService, Service).GetServiceKindCode, String) = "67"))) _
                            Then
                            ' AutoSetPublicExpense repeats the lookup and the Syoguksn and
                            ' life-insurance tests. The conditions here only narrow when a
                            ' unit-age change triggers it.
                            AutoSetPublicExpense()
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' 回数
    ''' ﾌｫｰｶｽ脱落イベント
    ''' </summary>
    Private Sub inm_ServiceCount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_ServiceCount.LostFocus
        ' Leaving the count box calls the auto-fill with no test of its own; every condition is
        ' applied inside AutoSetPublicExpense.
        AutoSetPublicExpense()
    End Sub

    ''' <summary>
    ''' 公費適用オートセット
    ''' </summary>
    Private Sub AutoSetPublicExpense()
        ' Copies the entered count, and for welfare-tool or flagged services also the unit age,
        ' into the first public-expense slot with law number 12 or 54 and an enabled count box.
        ' count and unitage start at 0, so on a path that sets only count, 0 goes into the slot's
        ' unit box.
        Dim dataController As New Controller.Invoice.DataController
        Dim fieldErrors(0) As String
        ' AutoFlag becomes True only when at most one public-expense count box is enabled. Nothing
        ' is written while it is False.
        Dim AutoFlag As Boolean = False
        Dim count As Long = 0
        Dim unitage As Long = 0

        Dim careService As Business.Master.TO.CareService


        ' This is the same lookup as the unit-age handler: for style 27, the enterprise service by
        ' insurer code with a 000000 fallback; for other styles, the care service.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim hokensyaCD As String = String.Empty
            hokensyaCD = GetSSHokensyaCD()
            careService = dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, hokensyaCD)
            If IsNothing(careService) Then
                careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), Business.Master.TO.EnterpriseService)
            End If
        Else
            careService = dataController.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
        End If

        ' If no service master row matches, there is no auto-fill.
        If Not careService Is Nothing Then


            '生命保険入力

            If Not (careService.GetSearchConfiguration.GetSyoguksn = "2" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "3" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "4" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "5" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "6") Then

                'サービス対象者の利用者種別が生命保険かどうか
                If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then


                    '公費の法別番号１２・５４のどちらかであるかチェック
                    If ((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = "54" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo = "12")) And _
                            ((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = "54" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo = "12")) And _
                            ((Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing) AndAlso _
                            (styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = "54" OrElse _
                             styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo = "12")) _
                             Then

                        ''保存されてるデータを比較＆チェックしてから
                        ''公費が３種類選ばれているかチェック

                        Dim minicount As Integer = 0

                        ' minicount is the number of enabled public-expense count boxes. Only
                        ' indexes 1 to 3 have a case, so any higher index adds nothing.
                        For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                            Select Case i
                                Case 1
                                    If inm_PublicExpenseCount1.Enabled = True Then
                                        minicount += 1
                                    End If
                                Case 2
                                    If inm_PublicExpenseCount2.Enabled = True Then
                                        minicount += 1
                                    End If
                                Case 3
                                    If inm_PublicExpenseCount3.Enabled = True Then
                                        minicount += 1
                                    End If
                            End Select
                        Next

                        ' The test is "more than one", so two enabled boxes already block
                        ' auto-fill. For example, boxes 1 and 3 enabled give minicount 2 and
                        ' AutoFlag False; only box 2 enabled gives 1, and the code continues.
                        If minicount > 1 Then
                            '３種類選ばれていた場合ば対象外
                            AutoFlag = False
                        Else
                            'メニュー.福祉用具コードチェック
                            If IsWelfareTool(CType(CType(careService, Service).GetServiceKindCode, String), CType(CType(careService, Service).GetServiceItemCode(), String), styleInvoice.GetBasicInfo.GetServiceYmm) OrElse _
                                        careService.GetSearchConfiguration.GetSpecialAreaAdder() = "2" _
                                        OrElse (careService.GetSearchConfiguration.GetOfficedivision() = "2" AndAlso careService.GetSearchConfiguration.GetScaledivision() = "2") _
                                        OrElse (careService.GetSearchConfiguration.GetAreaivision() = "2" OrElse careService.GetSearchConfiguration.GetSybsgsn() <> "0" OrElse careService.GetSearchConfiguration.GetSmbldgsn() <> "0" OrElse careService.GetSearchConfiguration.GetKansenTiaou() = "2" _
                                            OrElse careService.GetSearchConfiguration.GetIkouMitei() = "1" OrElse careService.GetSearchConfiguration.GetTokuteiV() = "2" OrElse careService.GetSearchConfiguration.GetSeikatuRiha() = "2" _
                                            OrElse careService.GetSearchConfiguration.GetKaigoKansenTokurei = "2" OrElse careService.GetSearchConfiguration.GetKaigoKsyouService = "2" OrElse careService.GetSearchConfiguration.GetKaigoSatelliteTaisei = "2" OrElse careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" AndAlso (CType(CType(careService, Service).GetServiceKindCode, String) = "17" OrElse CType(CType(careService, Service).GetServiceKindCode, String) = "67") _
                                            ) Then
                                '画面項目.単位時間/画面項目.回数
                                count = Convert.ToInt64(inm_ServiceCount.Value)
                                '画面項目.単位時間/画面項目.回数
                                unitage = Convert.ToInt64(inm_UnitAge.Value)
                                ' AndAlso binds tighter than OrElse in VB, so in the test above
                                ' the Misakutei flag counts only for service kinds 17 and 67.
                                ' Welfare tools and flagged services take both count and unit age.
                                AutoFlag = True
                            Else
                                ' Other services take only the count. unitage stays 0, and that 0
                                ' is written to an enabled unit box below.
                                count = Convert.ToInt64(inm_ServiceCount.Value)
                                AutoFlag = True
                            End If
                        End If

                    Else


                        '公費が３種類選ばれているかチェック

                        Dim minicount As Integer = 0

                        ' This branch runs when at least one of the three slots is empty or holds
                        ' a law number other than 12 or 54. Its tally and its flag test are the
                        ' same as in the branch above.
                        For i As Short = 1 To DetailInfo.PublicExpenseMaxCount
                            Select Case i
                                Case 1
                                    If inm_PublicExpenseCount1.Enabled = True Then
                                        minicount += 1
                                    End If
                                Case 2
                                    If inm_PublicExpenseCount2.Enabled = True Then
                                        minicount += 1
                                    End If
                                Case 3
                                    If inm_PublicExpenseCount3.Enabled = True Then
                                        minicount += 1
                                    End If
                            End Select
                        Next

                        ' Same rule as above: two or more enabled count boxes block auto-fill.
                        If minicount > 1 Then
                            '３種類選ばれていた場合ば対象外
                            AutoFlag = False
                        Else


                            '利用者種別が生命保険="07"
                            '福祉用具コードチェック
                            If IsWelfareTool(CType(CType(careService, Service).GetServiceKindCode, String), CType(CType(careService, Service).GetServiceItemCode(), String), styleInvoice.GetBasicInfo.GetServiceYmm) OrElse _
                                        careService.GetSearchConfiguration.GetSpecialAreaAdder() = "2" _
                                        OrElse (careService.GetSearchConfiguration.GetOfficedivision() = "2" AndAlso careService.GetSearchConfiguration.GetScaledivision() = "2") _
                                        OrElse (careService.GetSearchConfiguration.GetAreaivision() = "2" OrElse careService.GetSearchConfiguration.GetSybsgsn() <> "0" OrElse careService.GetSearchConfiguration.GetSmbldgsn() <> "0" OrElse careService.GetSearchConfiguration.GetKansenTiaou() = "2" _
                                            OrElse careService.GetSearchConfiguration.GetIkouMitei() = "1" OrElse careService.GetSearchConfiguration.GetTokuteiV() = "2" OrElse careService.GetSearchConfiguration.GetSeikatuRiha() = "2" _
                                            OrElse careService.GetSearchConfiguration.GetKaigoKansenTokurei = "2" OrElse careService.GetSearchConfiguration.GetKaigoKsyouService = "2" OrElse careService.GetSearchConfiguration.GetKaigoSatelliteTaisei = "2" OrElse careService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei = "2" AndAlso (CType(CType(careService, Service).GetServiceKindCode, String) = "17" OrElse CType(CType(careService, Service).GetServiceKindCode, String) = "67") _
                                            ) Then
                                '画面項目.単位時間/画面項目.回数
                                count = Convert.ToInt64(inm_ServiceCount.Value)
                                '画面項目.単位時間/画面項目.回数
                                unitage = Convert.ToInt64(inm_UnitAge.Value)
                                ' Both values are read as Int64 from the screen boxes.
                                AutoFlag = True
                            Else
                                ' Only the count is taken here.
                                count = Convert.ToInt64(inm_ServiceCount.Value)
                                AutoFlag = True
                            End If
                        End If

                    End If


                    ' Slots are tried in the order 1, 2, 3. Only the first slot with law number 54
                    ' or 12 and an enabled count box is filled. For example, if slot 1 has law 12
                    ' but a disabled box and slot 2 has law 54 with an enabled box, slot 2
                    ' receives the values.
                    If AutoFlag Then
                        '公費項目.法別番号１
                        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                            If styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "54" OrElse _
                            styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                                '単位回数
                                If inm_PublicExpenseCount1.Enabled Then
                                    ' count is a Long assigned to Text, so it is stored as its
                                    ' decimal string.
                                    inm_PublicExpenseCount1.Text = count
                                    '単位時間
                                    If inm_PublicExpenseServiceUnitage1.Enabled Then
                                        inm_PublicExpenseServiceUnitage1.Text = unitage
                                    End If
                                    ' Returning here leaves slots 2 and 3 as they are once slot 1
                                    ' is filled.
                                    Exit Sub
                                End If
                            End If
                        End If


                        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                            If (styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "54" OrElse _
                                styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12") Then
                                If inm_PublicExpenseCount2.Enabled Then
                                    '単位回数
                                    inm_PublicExpenseCount2.Text = count
                                    '単位時間
                                    If inm_PublicExpenseServiceUnitage2.Enabled Then
                                        inm_PublicExpenseServiceUnitage2.Text = unitage
                                    End If
                                    ' Once slot 2 is filled, slot 3 is not considered.
                                    Exit Sub
                                End If
                            End If
                        End If


                        If Not styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                            If styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "54" OrElse _
                            styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                                If inm_PublicExpenseCount3.Enabled Then
                                    '単位回数
                                    inm_PublicExpenseCount3.Text = count
                                    If inm_PublicExpenseServiceUnitage3.Enabled Then
                                        ' The unit box is written only if enabled. Slot 3 is the
                                        ' last candidate, so no early exit follows.
                                        inm_PublicExpenseServiceUnitage3.Text = unitage
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    '''     法別番号１２/５４ （明細以外）2010.10.7
    '''     　内容コード１０の画面項目.単位時間回数，単位時間を
    '''     　　次の計算式（内容コード１０(法別番号１２又は５４)の単位時間 ／ 10(回) × 特定した"単位回数"）で計算した値を自動設定する。
    '''     　　　但し，計算の結果，小数点以下を生じた場合は小数点１位で四捨五入する。
    '''     法別番号１２/５４（明細）2010.12.21
    '''     　内容コード１０の画面項目.単位時間回数，単位時間を次の計算式（内容コード１０(法別番号１２又は５４)の単位時間 ／ 10(回) × 特定した"単位回数"）で計算した値を自動設定する。
    '''     　　　但し，計算の結果，小数点以下を生じた場合は小数点１位で四捨五入する。
    ''' </summary>
    Private Sub inm_PublicExpenseCount1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount1.KeyUp

        ' Recomputes the slot-1 unit age from the base unit age, the service count and the slot-1
        ' count on every key release in the slot-1 count box. Unlike the auto-fill, it checks
        ' neither life insurance nor law numbers, but it requires the service to pass the
        ' welfare-tool check.
        Dim dataController As New Controller.Invoice.DataController
        Dim fieldErrors(0) As String

        Dim careService As Business.Master.TO.CareService


        ' Same master lookup as the other handlers, including the 000000 insurer fallback for
        ' style 27.
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim hokensyaCD As String = String.Empty
            hokensyaCD = GetSSHokensyaCD()
            careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, hokensyaCD), Business.Master.TO.EnterpriseService)
            If IsNothing(careService) Then
                careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), Business.Master.TO.EnterpriseService)
            End If
        Else
            careService = dataController.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
        End If

        ' A code with no master row ends the handler without any change.
        If Not careService Is Nothing Then
            '生命保険入力
            If Not (careService.GetSearchConfiguration.GetSyoguksn = "2" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "3" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "4" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "5" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "6") Then
                ' Both base values must be non-zero. The zero test on the service count keeps the
                ' division below from dividing by zero.
                If Convert.ToInt32(inm_UnitAge.Value) <> 0 AndAlso Convert.ToInt32(inm_ServiceCount.Value) <> 0 Then
                    '単位回数が入力済み
                    If Convert.ToInt32(inm_PublicExpenseCount1.Value) <> 0 Then
                        ' Only welfare-tool services are recalculated; for any other service the
                        ' slot's unit box keeps what was typed or auto-filled.
                        If IsWelfareTool(CType(CType(careService, Service).GetServiceKindCode, String), CType(CType(careService, Service).GetServiceItemCode(), String), styleInvoice.GetBasicInfo.GetServiceYmm) Then
                            ' A disabled unit box is never overwritten.
                            If inm_PublicExpenseServiceUnitage1.Enabled Then
                                ' Math.Round with MidpointRounding.AwayFromZero rounds a half up,
                                ' so a quotient of 2.5 becomes 3 and 3.5 becomes 4.
                                ' The / operator on the two integers yields a Double, so the
                                ' division is not truncated before the multiplication. Example:
                                ' unit amount 1000, service count 4 and public count 3 give 1000 /
                                ' 4 × 3 = 750.
                                inm_PublicExpenseServiceUnitage1.Text = Math.Round(CType(Convert.ToInt32(inm_UnitAge.Value) / Convert.ToInt32(inm_ServiceCount.Value) * Convert.ToInt32(inm_PublicExpenseCount1.Value), Double), MidpointRounding.AwayFromZero)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same recalculation as the slot-1 handler, applied to the slot-2 count and unit boxes. For
    ''' example, unit age 100, service count 3 and slot-2 count 2 give 100 / 3 × 2 = 66.67, which
    ''' rounds to 67.
    ''' </summary>
    Private Sub inm_PublicExpenseCount2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount2.KeyUp

        Dim dataController As New Controller.Invoice.DataController
        Dim fieldErrors(0) As String

        Dim careService As Business.Master.TO.CareService


        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            Dim hokensyaCD As String = String.Empty
            hokensyaCD = GetSSHokensyaCD()
            careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, hokensyaCD), Business.Master.TO.EnterpriseService)
            If IsNothing(careService) Then
                careService = CType(dataController.GetEnterpriseService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm, "000000"), Business.Master.TO.EnterpriseService)
            End If
        Else
            careService = dataController.GetCareService(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetBasicInfo.GetServiceYmm), True))
        End If

        ' An unknown service code ends the handler here.
        If Not careService Is Nothing Then
            '生命保険入力
            If Not (careService.GetSearchConfiguration.GetSyoguksn = "2" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "3" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "4" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "5" Or _
               careService.GetSearchConfiguration.GetSyoguksn = "6") Then
                ' A zero unit age or service count skips the update, which also avoids dividing by
                ' zero.
                If Convert.ToInt32(inm_UnitAge.Value) <> 0 AndAlso Convert.ToInt32(inm_ServiceCount.Value) <> 0 Then
                    '単位回数が入力済み
                    If Convert.ToInt32(inm_PublicExpenseCount2.Value) <> 0 Then
                        ' As for slot 1, only welfare-tool services are recalculated.
                        If IsWelfareTool(CType(CType(careService, Service).GetServiceKindCode, String), CType(CType(careService, Service).GetServiceItemCode(), String), styleInvoice.GetBasicInfo.GetServiceYmm) Then
                            If inm_PublicExpenseServiceUnitage2.Enabled Then
                                ' Rounding is half away from zero, as in the slot-1 handler; an
                                ' exact quotient such as 900 / 6 × 5 = 750 is written unchanged.
                                inm_PublicExpenseServiceUnitage2.Text = Math.Round(CType(Convert.ToInt32(inm_UnitAge.Value) / Convert.ToInt32(inm_ServiceCount.Value) * Convert.ToInt32(inm_PublicExpenseCount2.Value), Double), MidpointRounding.AwayFromZero)
                            End If
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Class
End Namespace
