' Handles the invoice detail control's back and return buttons, copies the service count and units
' into the public-expense slot whose law number is "12", splits units across public-expense days
' for welfare-tool services, and picks the guide page for a style number. The count, unit and
' public-expense handlers each resolve a CareService from the service code through DataController.
' They stop when that lookup fails or when Syoguksn is "2" to "5". All of them read the same basic
' info from styleInvoice, while the two navigation handlers also use currentMode and report to
' observable.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    'ページ処理モード

    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack

        ' Reference mode skips both the confirmation and the clearing of detail rows, so going
        ' back from a read-only view leaves the details as they were.
        If Me.currentMode <> PageMode.Reference Then

            ' C031 is shown with the basic information screen name as its argument. Answering No
            ' leaves the page, the mode and the details unchanged.
            If MessageBoxViewer.ShowDialog("C031", New String() {"基本情報画面"}) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            'すべての明細を削除する
            Me.styleInvoice.RemoveAllDetailInfo()
        End If
        ' The flag is cleared in every mode, and before the previous-page notification is raised.
        Me.flgNext = False

        Me.observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' Unlike the back button, returning clears every detail row even in Reference mode, and then
    ''' raises a cancel rather than a page transition.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn

        If Me.currentMode <> PageMode.Reference Then
            ' Same C031 confirmation, here naming the user selection screen. No ends the handler
            ' before anything is removed.
            If MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"}) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If

        Me.styleInvoice.RemoveAllDetailInfo()
        observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' Runs when the unit field loses focus. It forwards to AutoSetPublicExpense only for services
    ''' marked by the special-area adder, the office and scale pair, or the area division. The
    ''' welfare-tool test is not part of this path.
    ''' </summary>
    Private Sub inm_UnitAge_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_UnitAge.LostFocus
        ' Incomplete codes are ignored, so no lookup happens and the public-expense slots keep
        ' their values.
        If Me.imsk_ServiceCode.Text.Length < 7 Then
            Exit Sub
        End If
        Dim controller As DataController = New DataController
        Dim careService As CareService

        If "27" = Me.styleInvoice.GetBasicInfo.GetStyleNo() Then
            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()
            ' Two characters of the service code are read, index 2 is skipped, then four are
            ' read; shorter text returns above. Style 27 looks up by the insurer code first.
            careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    SSHokensyaCD), EnterpriseService)
            ' When the insurer-specific lookup returns Nothing, the same code and month are
            ' retried with the fixed code "000000". If that also returns Nothing, the check below
            ' ends the handler.
            If IsNothing(careService) Then
                careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000"), EnterpriseService)
            End If

        Else
            careService = controller.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                              Me.imsk_ServiceCode.Text.Substring(3, 4),
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If

        ' A service found by neither path leaves nothing to copy.
        If careService Is Nothing Then
            Exit Sub
        End If

        ' Services whose Syoguksn is "2", "3", "4" or "5" never get an automatic copy.
        ' AutoSetPublicExpense and the three KeyUp handlers apply the same filter.
        If (careService.GetSearchConfiguration.GetSyoguksn() = "2" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "3" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "4" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "5") Then
            Exit Sub
        End If

        ' Only users for whom IsLifeInsurance is true reach the copy. For other users the handler
        ' ends without changes.
        If Me.styleInvoice.GetBasicInfo.GetUser().IsLifeInsurance() Then

            '共費１～共費３の対象保険番号に12がセットされていた場合
            If (If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12", 1, 0) _
                And If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12", 1, 0) _
                Or If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12", 1, 0) _
                And If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12", 1, 0)) Then
            Else
                ' Reached when slots 1 and 2 are not both "12" and slots 2 and 3 are not both
                ' "12", because And binds tighter than Or in the test above. For example, slots 1
                ' and 3 set to "12" give 1 And 0 Or 0 And 1 = 0, so this branch runs.
                If careService.GetSearchConfiguration.GetSpecialAreaAdder() <> "2" Then
                    If careService.GetSearchConfiguration.GetOfficedivision() = "2" AndAlso
                       careService.GetSearchConfiguration.GetScaledivision() = "2" Then
                    Else
                        ' An office and scale division both of "2", or a special-area adder of
                        ' "2", goes straight to AutoSetPublicExpense. Otherwise, only an area
                        ' division of "2" lets the copy happen.
                        If careService.GetSearchConfiguration.GetAreaivision() <> "2" Then
                            Exit Sub
                        End If
                    End If
                End If
                ' AutoSetPublicExpense repeats the lookup and its own filters, so these checks
                ' narrow when it runs but do not replace its tests.
                Me.AutoSetPublicExpense()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the unit field, leaving the count field calls AutoSetPublicExpense with no conditions
    ''' of its own.
    ''' </summary>
    Private Sub inm_ServiceCount_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_ServiceCount.LostFocus
        Me.AutoSetPublicExpense()
    End Sub

    ''' <summary>
    ''' Copies the detail's count, and in some cases its units, into the first public-expense slot
    ''' (1, then 2, then 3) whose law number is "12". It stops on a missing service, a Syoguksn of
    ''' "2" to "5", a user without IsLifeInsurance, or slots 1 and 2 or slots 2 and 3 both set to
    ''' "12".
    ''' </summary>
    Private Sub AutoSetPublicExpense()

        Dim controller As DataController = New DataController
        Dim careService As CareService

        ' The service lookup is the same as in the unit handler: style 27 tries the insurer code
        ' and then "000000", and other styles use the converted service month.
        If "27" = Me.styleInvoice.GetBasicInfo.GetStyleNo() Then
            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()
            careService = controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    SSHokensyaCD)
            If IsNothing(careService) Then
                careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000"), EnterpriseService)
            End If

        Else
            careService = controller.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                              Me.imsk_ServiceCode.Text.Substring(3, 4),
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If


        ' Without a service there is no way to choose between copying the count alone or the count
        ' and units.
        If careService Is Nothing Then
            Exit Sub
        End If

        'フラグ
        Dim flg As Boolean = False
        ' flg means a value is ready to write, and flgUnit also allows the units to be written.
        Dim flgUnit As Boolean = False

        ' Both stay 0 unless a branch below assigns them. Because flg guards every write, these
        ' initial zeros are never written.
        Dim publicServiceCount As Long = 0
        Dim publicServiceUnitage As Long = 0

        If (careService.GetSearchConfiguration.GetSyoguksn() = "2" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "3" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "4" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "5") Then
            Exit Sub
        End If

        ' Same life-insurance and slot test as in the unit handler. Only its Else branch sets flg.
        If Me.styleInvoice.GetBasicInfo.GetUser().IsLifeInsurance() Then

            '共費１～共費３の対象保険番号に12がセットされていた場合
            If (If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12", 1, 0) _
                And If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12", 1, 0) _
                Or If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12", 1, 0) _
                And If(Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) IsNot Nothing AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12", 1, 0)) Then
            Else

                ' Welfare-tool services, and services with a special-area adder, a matching office
                ' and scale division, or an area division of "2", get both count and units. Every
                ' other service gets only the count.
                If IsWelfareTool(careService.GetServiceKindCode(), careService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm()) _
                    Or careService.GetSearchConfiguration.GetSpecialAreaAdder() = "2" _
                    Or (careService.GetSearchConfiguration.GetOfficedivision() = "2" AndAlso
                        careService.GetSearchConfiguration.GetScaledivision() = "2") _
                    Or careService.GetSearchConfiguration.GetAreaivision() = "2" Then
                    ' CLng turns the control values into whole numbers. A fractional value is
                    ' rounded to the nearest integer, with ties going to the even number.
                    publicServiceCount = CLng(Me.inm_ServiceCount.Value)
                    publicServiceUnitage = CLng(Me.inm_UnitAge.Value)
                    flgUnit = True
                    flg = True
                Else
                    ' Only the count is copied here, so the unit field of the chosen slot keeps
                    ' its value.
                    publicServiceCount = CLng(Me.inm_ServiceCount.Value)
                    flg = True
                End If

            End If
        End If

        ' Slots are tried in order, and only the first with law number "12" is written. For
        ' example, with slots 1 and 3 both "12", only slot 1 changes.
        If flg Then
            If Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1) IsNot Nothing _
            AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(1).GetLawNo() = "12" Then
                Me.inm_PublicExpenseCount1.Value = publicServiceCount

                ' Units go only into a visible unit field, so a hidden field keeps its value even
                ' when flgUnit is set.
                If flgUnit AndAlso Me.inm_PublicExpenseServiceUnitage1.Visible Then
                    Me.inm_PublicExpenseServiceUnitage1.Value = publicServiceUnitage
                End If
            ElseIf Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2) IsNot Nothing _
                AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(2).GetLawNo() = "12" Then
                Me.inm_PublicExpenseCount2.Value = publicServiceCount

                If flgUnit AndAlso Me.inm_PublicExpenseServiceUnitage2.Visible Then
                    Me.inm_PublicExpenseServiceUnitage2.Value = publicServiceUnitage
                End If
            ElseIf Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3) IsNot Nothing _
                AndAlso Me.styleInvoice.GetBasicInfo.GetBasicPublicExpense(3).GetLawNo() = "12" Then
                Me.inm_PublicExpenseCount3.Value = publicServiceCount

                If flgUnit AndAlso Me.inm_PublicExpenseServiceUnitage3.Visible Then
                    Me.inm_PublicExpenseServiceUnitage3.Value = publicServiceUnitage
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Recalculates slot 1's units on each key release from the detail's units, its days and slot
    ''' 1's days, but only for welfare-tool services. The lookup and Syoguksn filter match
    ''' AutoSetPublicExpense, but the life-insurance and law-number tests are not applied here.
    ''' </summary>
    Private Sub inm_PublicExpenseCount1_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount1.KeyUp
        Dim controller As DataController = New DataController
        Dim careService As CareService

        If "27" = Me.styleInvoice.GetBasicInfo.GetStyleNo() Then
            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()
            ' Same style 27 lookup with the "000000" retry, repeated here because each handler
            ' resolves the service on its own.
            careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    SSHokensyaCD), EnterpriseService)
            If IsNothing(careService) Then
                careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000"), EnterpriseService)
            End If

        Else
            ' Other styles again go through GetCareService with the converted service month.
            careService = controller.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                              Me.imsk_ServiceCode.Text.Substring(3, 4),
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If


        If careService Is Nothing Then
            Exit Sub
        End If

        If (careService.GetSearchConfiguration.GetSyoguksn() = "2" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "3" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "4" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "5") Then
            Exit Sub
        End If

        ' The empty branches skip the calculation when the units, the service count or the slot's
        ' days are 0. Testing the service count first keeps 0 from ever being used as the divisor
        ' below.
        If Me.inm_UnitAge.Value = 0 Then
        ElseIf Me.inm_ServiceCount.Value = 0 Then
        ElseIf Me.inm_PublicExpenseCount1.Value = 0 Then
        Else
            ' The slot's unit field must be Enabled here, whereas AutoSetPublicExpense checks
            ' Visible before writing units.
            If IsWelfareTool(careService.GetServiceKindCode(), careService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm()) _
                AndAlso Me.inm_PublicExpenseServiceUnitage1.Enabled Then
                ' The units are split in proportion to the public-expense days, and Math.Round
                ' rounds half up. For example 1200 / 30 * 10 = 400, and 5 / 2 * 1 = 2.5
                ' rounds to 3.
                Me.inm_PublicExpenseServiceUnitage1.Value = Math.Round(CDec(Me.inm_UnitAge.Value / Me.inm_ServiceCount.Value * Me.inm_PublicExpenseCount1.Value), MidpointRounding.AwayFromZero)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 2 counterpart of the slot 1 handler, using slot 2's days and unit field.
    ''' </summary>
    Private Sub inm_PublicExpenseCount2_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount2.KeyUp
        Dim controller As DataController = New DataController
        Dim careService As CareService

        If "27" = Me.styleInvoice.GetBasicInfo.GetStyleNo() Then
            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()
            careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    SSHokensyaCD), EnterpriseService)
            If IsNothing(careService) Then
                careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000"), EnterpriseService)
            End If

        Else
            careService = controller.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                              Me.imsk_ServiceCode.Text.Substring(3, 4),
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If


        ' A missing service or a Syoguksn of "2" to "5" leaves slot 2's units untouched.
        If careService Is Nothing Then
            Exit Sub
        End If

        If (careService.GetSearchConfiguration.GetSyoguksn() = "2" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "3" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "4" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "5") Then
            Exit Sub
        End If

        ' Zero in any of the three inputs leaves slot 2's units unchanged.
        If Me.inm_UnitAge.Value = 0 Then
        ElseIf Me.inm_ServiceCount.Value = 0 Then
        ElseIf Me.inm_PublicExpenseCount2.Value = 0 Then
        Else
            If IsWelfareTool(careService.GetServiceKindCode(), careService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm()) _
                AndAlso Me.inm_PublicExpenseServiceUnitage2.Enabled Then
                ' The units are split in proportion to the days, for example 1200 / 30 * 10 = 400.
                ' Math.Round rounds half up.
                Me.inm_PublicExpenseServiceUnitage2.Value = Math.Round(CDec(Me.inm_UnitAge.Value / Me.inm_ServiceCount.Value * Me.inm_PublicExpenseCount2.Value), MidpointRounding.AwayFromZero)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Slot 3 counterpart of the two handlers above, using slot 3's days and unit field.
    ''' </summary>
    Private Sub inm_PublicExpenseCount3_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles inm_PublicExpenseCount3.KeyUp
        Dim controller As DataController = New DataController
        Dim careService As CareService

        If "27" = Me.styleInvoice.GetBasicInfo.GetStyleNo() Then
            Dim SSHokensyaCD As String = String.Empty
            SSHokensyaCD = GetSSHokensyaCD()
            careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), _
                                    SSHokensyaCD), EnterpriseService)
            If IsNothing(careService) Then
                careService = CType(controller.GetEnterpriseService( _
                                    Me.imsk_ServiceCode.Text.Substring(0, 2), _
                                    Me.imsk_ServiceCode.Text.Substring(3, 4), _
                                    Me.styleInvoice.GetBasicInfo.GetServiceYmm(), "000000"), EnterpriseService)
            End If

        Else
            careService = controller.GetCareService(Me.imsk_ServiceCode.Text.Substring(0, 2),
                                              Me.imsk_ServiceCode.Text.Substring(3, 4),
                                              DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetBasicInfo.GetServiceYmm()), True))
        End If


        ' The same early exits apply: no service found, or a Syoguksn of "2" to "5".
        If careService Is Nothing Then
            Exit Sub
        End If

        If (careService.GetSearchConfiguration.GetSyoguksn() = "2" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "3" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "4" _
            Or careService.GetSearchConfiguration.GetSyoguksn() = "5") Then
            Exit Sub
        End If

        ' Zero in any of the three inputs leaves slot 3's units unchanged.
        If Me.inm_UnitAge.Value = 0 Then
        ElseIf Me.inm_ServiceCount.Value = 0 Then
        ElseIf Me.inm_PublicExpenseCount3.Value = 0 Then
        Else
            ' For example, 600 units over 20 days with 5 public-expense days gives 600 / 20 * 5 =
            ' 150 for slot 3.
            If IsWelfareTool(careService.GetServiceKindCode(), careService.GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm()) _
                AndAlso Me.inm_PublicExpenseServiceUnitage3.Enabled Then
                ' The units are split in proportion to the days, for example 1200 / 30 * 10 = 400.
                ' Math.Round rounds half up.
                Me.inm_PublicExpenseServiceUnitage3.Value = Math.Round(CDec(Me.inm_UnitAge.Value / Me.inm_ServiceCount.Value * Me.inm_PublicExpenseCount3.Value), MidpointRounding.AwayFromZero)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Chooses the guide page shown beside the detail from the style number. Several styles share
    ''' one page; for example, "03", "14" and "27" all open MeisaiHoumonTsusyo.html.
    ''' </summary>
    Private Sub SetGuide(ByVal styleNo As String)
        Dim guideHtml As String = Nothing
        ' A style not listed leaves guideHtml as Nothing. VB string concatenation treats that as
        ' empty, so the browser is sent to the HTML directory path alone.
        Select Case styleNo
            Case "03", "14", "27"
                guideHtml = "Invoice/MeisaiHoumonTsusyo.html"
            Case "04", "15", "05", "16", "06", "17", "22", "23", "25"
                guideHtml = "Invoice/MeisaiTankiNyusyo.html"
            Case "07", "18", "19"
                guideHtml = "Invoice/MeisaiShisetsu-6.html"
            Case "20", "21"
                guideHtml = "Invoice/MeisaiGaibuRiyouGata.html"
            Case "08"
                guideHtml = "Invoice/MeisaiShisetsu-8.html"
            Case "09"
                guideHtml = "Invoice/MeisaiShisetsu-9.html"
            Case "10"
                guideHtml = "Invoice/MeisaiShisetsu-10.html"
        End Select

        'ガイダンスを表示
        Me.WebBrowser.Navigate(Info.ApplicationInfo.GetInstance().GetHtmlDirectory() + guideHtml)

        '他のオブジェクトへの要素のドラッグを禁止
        Me.WebBrowser.RegisterAsDropTarget = False
    End Sub
End Class
End Namespace
