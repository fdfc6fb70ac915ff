Imports System.IO
Imports System.Text
Imports Xunit
Imports GrapeCity.Win.Editors
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace InvoiceUI

    ''' <summary>
    ''' The invoices of 請求明細書 (001) through InvoiceController and DataController as the
    ''' screens call them (RiyousyaControl, ScreenControl and its pages, PrintForm), for a registered
    ''' user of the login office: a home-visit (様式 03, 訪問介護), a short-stay (04, 短期入所生活介護)
    ''' and a facility (08, 介護福祉施設) invoice. The business rules under them are in
    ''' tests/Kaigo.Tests/Invoice. Printed sheets are read from the ReportPrinter stand-in's spool.
    ''' </summary>
    <Collection("Database")>
    Public Class InvoiceScreenTests

        Private Const OfficeNo As String = "1300000210"
        Private Const Month As String = "202404"
        ''' <summary>The styles and their kinds: 訪問介護, 短期入所生活介護, 介護福祉施設サービス.</summary>
        Private Shared ReadOnly StyleKinds As String()() = {New String() {"03", "11"}, New String() {"04", "21"}, New String() {"08", "51"}}

        ''' <summary>
        ''' 新規作成 of the user's invoice in ScreenControl (SetMode, as RiyousyaControl.DoCreation
        ''' calls it), then the style's pages as a person works them: the basic page, MeisaiControl's
        ''' line of the kind's 1111 service (確定, 3 times, ↓), the total page (home visit and short
        ''' stay: plan units, 自動計算; the facility: 特定入所者 with one food line, ↓登録, 確定) and
        ''' 終了. The stored invoice holds the line's units and the 特定入所者 amounts, and the user
        ''' is listed as created.
        ''' </summary>
        <Fact>
        Public Sub CreatesAHomeVisitAShortStayAndAFacilityInvoiceThroughItsPages()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                For Each styleKind As String() In StyleKinds
                    Dim user As User = RegisteredUser("00002100" & styleKind(0))

                    Dim messages As List(Of String) = OnScreen(Sub(screen) CreateThroughThePages(screen, user, styleKind(0), styleKind(1)),
                                                               Function(shown) True, AddressOf EnterOneFoodLine)

                    Assert.True(ListedUser(controller, styleKind(0), user).GetUntransmissionData(), String.Join(" / ", messages))
                    Dim style As IStyleInvoice = Open(controller, user, styleKind(0))
                    Dim total As TotalInfo = CType(Assert.Single(style.GetTotalInfoList()), TotalInfo)
                    Assert.Equal(3L * ServiceMaster.GetInstance().GetInvoiceCareService(styleKind(1), "1111", Month).GetUnitage(), total.GetTotalUnitage())
                    If styleKind(0) = "08" Then
                        ' 食費 1,445 yen a day (the office's base cost) for the 3 days, less the user's limit 390
                        Dim person As SpecificImprisonedPerson = CType(style, OptionStyleInvoice).GetImprisonedPerson()
                        Assert.Equal(New Long() {4335, 3165, 1170}, New Long() {person.GetCostAmountTotal(), person.GetInsuranceAmountClaimedTotal(), person.GetUserWeightedAmountTotal()})
                    End If
                Next
            End Using
        End Sub

        ''' <summary>
        ''' A facility invoice with a 特定入所者 line, opened (PageMode.Open, as RiyousyaControl.DoOpen
        ''' notifies it): its line changed (↑, 2 days, ↓登録) and deleted, leaving the 特定入所者 dialog
        ''' with キャンセル puts back the line and totals it had, so 終了 stores them again.
        ''' </summary>
        <Fact>
        Public Sub CancellingTheSpecificAdmissionDialogKeepsItsLines()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                Dim user As User = RegisteredUser("0000210601")
                OnScreen(Sub(screen) CreateThroughThePages(screen, user, "08", "51"), Function(shown) True, AddressOf EnterOneFoodLine)
                Dim info As CreationInfo = CType(Assert.Single(controller.GetCreationInfoList(user, "08", Month)), CreationInfo)

                OnScreen(
                    Sub(screen)
                        screen.SetMode(PageMode.Open, info, controller.GetUser(user.GetInsuredNo(), user.GetInsuranceNo()))
                        Click(CurrentPage(screen), "btn_Next")
                        Click(CurrentPage(screen), "btn_Next")
                        Dim page As Control = CurrentPage(screen)
                        Click(page, "btn_TokuteiNyusyo")
                        Click(page, "btn_End")
                    End Sub,
                    Function(shown) True,
                    Sub(dialog)
                        FindControl(Of FarPoint.Win.Spread.FpSpread)(dialog, "spr_TNIchiran").ActiveSheet.ActiveRowIndex = 0
                        Click(dialog, "btn_Up")
                        FindControl(Of GcNumber)(dialog, "inm_TeikyoDaysuu").Value = 2
                        Click(dialog, "btn_Down")
                        Click(dialog, "btn_RowDelete")
                        Click(dialog, "btn_Back")
                    End Sub)

                Dim opened As OptionStyleInvoice = CType(Open(controller, user, "08"), OptionStyleInvoice)
                Assert.Equal(3S, CType(Assert.Single(opened.GetImprisonedPersonDetailList()), SpecificImprisonedPersonDetail).GetDays())
                Assert.Equal(4335L, opened.GetImprisonedPerson().GetCostAmountTotal())
            End Using
        End Sub

        ''' <summary>
        ''' The 特定入所者 dialog of a facility invoice: the food line entered (↓登録), the own-pay total of
        ''' public expense 1 cleared, then 確定; the dialog takes the empty total as 0 and closes.
        ''' </summary>
        <Fact>
        Public Sub ClearingAnOwnPayTotalOfTheSpecificAdmissionDialogIsTakenAsZero()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim user As User = RegisteredUser("0000210701")
                Dim confirmed As Boolean = False
                Dim messages As List(Of String) = OnScreen(Sub(screen) CreateThroughThePages(screen, user, "08", "51"), Function(shown) True,
                    Sub(dialog)
                        Click(dialog, "btn_Right")
                        Click(dialog, "btn_Down")
                        FindControl(Of GcNumber)(dialog, "inm_GokeiHnninFtnGk1").Value = Nothing
                        Click(dialog, "btn_Kakutei")
                        confirmed = True
                    End Sub)

                Assert.True(confirmed, String.Join(" / ", messages))
            End Using
        End Sub

        ''' <summary>
        ''' A 様式第二の三 (27) invoice: MeisaiControl's 確定 of the insurer's 総合事業 service A1-1111,
        ''' whose master allows the amount to be entered (DB_SOHTN_KBN 1), leaves 控除後総額 open for input.
        ''' </summary>
        <Fact>
        Public Sub AnEnterpriseServiceThatAllowsTheAmountOpensItsField()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Business.SavedDatabase.Execute("INSERT INTO T1MST05 (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD, DB_TKYEND_YMD, DB_SVSRYK_KNJ, DB_GSI_TNI, DB_SOHTN_KBN) " & _
                                               "VALUES (?, ?, ?, ?, ?, ?, ?, ?)", "131001", "A1", "1111", "20240401", "99991231", "訪問型サービス", 1000, "1")
                OfficeLedger.GetInstance().GetLoginOffice().AddOfficeService(New OfficeService(ServiceType.EnterpriseService, "A1", Month), Office.buttonModule.Create)
                Dim user As User = RegisteredUser("0000210901")
                Dim open As Boolean = False
                Dim messages As List(Of String) = OnScreen(
                    Sub(screen)
                        Dim info As New CreationInfo()
                        info.SetServiceYmd(Month)
                        info.SetStyleNo("27")
                        screen.SetMode(PageMode.Creation, info, user)
                        Dim creationTypes As GcComboBox = FindControl(Of GcComboBox)(CurrentPage(screen), "icmb_KSKSakuseiKubun")
                        creationTypes.SelectedIndex = Enumerable.Range(0, creationTypes.Items.Count).First(Function(i) CType(creationTypes.Items(i).SubItems(1).Value, CodeName).GetCode() = "2")
                        Click(CurrentPage(screen), "btn_Next")
                        Dim page As Control = CurrentPage(screen)
                        FindControl(Of GcMask)(page, "imsk_ServiceCode").Value = "A11111"
                        Click(page, "btn_Decision")
                        open = FindControl(Of GcNumber)(page, "inm_HihokensyaAllotment").Enabled
                    End Sub, Function(shown) True)

                Assert.True(open, String.Join(" / ", messages))
            End Using
        End Sub

        ''' <summary>PrintForm lists the user's invoice, GetStyle opens it, the pages change it and save it again.</summary>
        <Fact>
        Public Sub OpensAShortStayInvoiceAndSavesAChange()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                Dim user As User = RegisteredUser("0000210101")
                NewInvoice(controller, user, "04", "21", 3)

                Dim opened As IStyleInvoice = Open(controller, user, "04")
                Dim detail As DetailInfo = CType(Assert.Single(opened.GetDetailInfoList()), DetailInfo)
                Assert.Equal(3 * 603, detail.GetServiceUnitage())
                detail.SetServiceCount(5)
                detail.SetServiceUnitage(detail.GetUnitage() * 5)
                opened.UpdateDetailInfo(detail)
                CalcTotals(opened)
                controller.SaveStyle(opened)

                Dim total As TotalInfo = CType(Assert.Single(Open(controller, user, "04").GetTotalInfoList()), TotalInfo)
                Assert.Equal(5L * 603, total.GetTotalUnitage())
            End Using
        End Sub

        ''' <summary>
        ''' RiyousyaControl deletes the invoice (DeleteStyle); leaving the screen drops the claim
        ''' year that no invoice needs any more (DeleteUnnecessaryClaimYears).
        ''' </summary>
        <Fact>
        Public Sub DeletesAFacilityInvoiceAndItsClaimYear()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                Dim user As User = RegisteredUser("0000210201")
                NewInvoice(controller, user, "08", "51", 30)

                controller.DeleteStyle(Month, "08", user)
                controller.DeleteUnnecessaryClaimYears(New ArrayList())

                Assert.Empty(controller.GetCreationInfoList(user, "08", Month))
                Assert.False(ListedUser(controller, "08", user).GetUntransmissionData())
                Assert.Equal(0L, CLng(Business.SavedDatabase.Scalar("SELECT COUNT(*) FROM T3INF01 WHERE DB_JGS_BAN = ?", OfficeNo)))
            End Using
        End Sub

        ''' <summary>
        ''' 特定入所者's 自動生成 (CreateImprisonedPersonDetail) on a facility invoice of 3 days: one food line
        ''' 59-5111 (the office's 1,445 yen a day), which the invoice keeps when saved and opened again.
        ''' </summary>
        <Fact>
        Public Sub GeneratesTheFoodLineOfAFacilityInvoice()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                Dim user As User = RegisteredUser("0000210801")
                Dim style As OptionStyleInvoice = CType(NewInvoice(controller, user, "08", "51", 3), OptionStyleInvoice)
                Dim basic As BasicInfo = style.GetBasicInfo()
                basic.SetHospitalizationDays(3)
                style.SetBasicInfo(basic)
                style.CreateImprisonedPersonDetail()
                controller.SaveStyle(style)

                Dim line As SpecificImprisonedPersonDetail = CType(Assert.Single(CType(Open(controller, user, "08"), OptionStyleInvoice).GetImprisonedPersonDetailList()), SpecificImprisonedPersonDetail)
                Assert.Equal("5111", line.GetCareService().GetServiceItemCode())
                Assert.Equal(4335L, line.GetAmountCost())
            End Using
        End Sub

        ''' <summary>PrintForm (print mode) prints the user's invoice; the basic sheet holds the user and the line entered.</summary>
        <Fact>
        Public Sub PrintFormPrintsTheInvoice()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                Dim user As User = RegisteredUser("0000210301")
                NewInvoice(controller, user, "03", "11", 4)
                ClearSpool()

                Using form As New PrintForm()
                    form.SetMode(False)
                    form.SetCreationUser(ListedUser(controller, "03", user))
                    form.SetStyleNo("03")
                    form.SetServiceYmm(Month)
                    form.Show()
                    FindControl(Of Button)(form, "btn_Print_Select").PerformClick()
                End Using

                Dim basic As String = Spooled("Basic2")
                Assert.Contains("""0000210301""", basic)
                Assert.Contains("""11-1111"",""身体介護１""", basic)
            End Using
        End Sub

        ''' <summary>
        ''' RiyousyaControl (in ScreenControl) with the month and style set, 一括印刷: the invoices
        ''' of the untransmitted claim (InvoiceController.GetInvoiceUntransmissionStyles) are printed
        ''' as one capsule, then I009 tells the printing is done.
        ''' </summary>
        <Fact>
        Public Sub BatchPrintPrintsTheUntransmittedInvoices()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim controller As New InvoiceController()
                NewInvoice(controller, RegisteredUser("0000210401"), "03", "11", 2)
                NewInvoice(controller, RegisteredUser("0000210402"), "03", "11", 3)
                Assert.Equal(2, controller.GetInvoiceUntransmissionStyles(Month, "03").Count)
                ClearSpool()

                Dim messages As List(Of String) = OnScreen(
                    Sub(screen)
                        FindControl(Of GrapeCity.Win.Editors.GcDateTime)(screen, "idt_Date").Value = New Date(2024, 4, 1)
                        FindControl(Of Button)(screen, "btn_Settei").PerformClick()
                        Dim styles As GrapeCity.Win.Editors.GcComboBox = FindControl(Of GrapeCity.Win.Editors.GcComboBox)(screen, "icmb_Youshiki")
                        styles.SelectedIndex = Enumerable.Range(0, styles.Items.Count).First(Function(i) CStr(styles.Items(i).SubItems(1).Value) = "03")
                        FindControl(Of Button)(screen, "btn_Kakutei").PerformClick()
                        Dim toolBar As ToolBar = FindControl(Of ToolBar)(screen, "tlb_Menu")
                        Dim batchPrint As ToolBarButton = toolBar.Buttons.Cast(Of ToolBarButton)().First(Function(b) b.Name = "tlb_btn_BatchPrint")
                        Assert.True(batchPrint.Enabled)
                        GetType(ToolBar).GetMethod("OnButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic) _
                            .Invoke(toolBar, New Object() {New ToolBarButtonClickEventArgs(batchPrint)})
                    End Sub,
                    Function(shown) shown.Contains(Message("I009")))

                Dim basic As String = String.Concat(Directory.GetFiles(SpoolFolder(), "*-Basic2.csv").Select(Function(f) File.ReadAllText(f, Encoding.GetEncoding(932))))
                Assert.Contains("""0000210401""", basic)
                Assert.Contains("""0000210402""", basic)
                Assert.Contains(Message("I009"), messages)
            End Using
        End Sub

        ''' <summary>
        ''' A facility invoice (08) whose basic page lacks the admission date (入所年月日) is refused
        ''' by the page's check with N001, and the page stays.
        ''' </summary>
        <Fact>
        Public Sub AFacilityInvoiceWithoutTheAdmissionDateIsRefused()
            Using saved As New Business.SavedDatabase(), login As New LoginOffice()
                Dim user As User = RegisteredUser("0000210501")
                Dim info As New CreationInfo()
                info.SetServiceYmd(Month)
                info.SetStyleNo("08")
                Dim page As Control = Nothing

                Dim messages As List(Of String) = OnScreen(
                    Sub(screen)
                        ' RiyousyaControl.DoCreation: 新規作成 of the user's style-08 invoice
                        screen.SetMode(PageMode.Creation, info, user)
                        page = screen.Controls.OfType(Of KihonShisetsuControl)().Single()
                        FindControl(Of Button)(page, "btn_Next").PerformClick()
                    End Sub,
                    Function(shown) True)

                Assert.Equal(New String() {Message("N001")}, messages.ToArray())
                Assert.True(page.Visible)
            End Using
        End Sub

#Region "Steps of the screens"

        ''' <summary>
        ''' ScreenControl.SetMode (新規作成), then the pages: the basic page (home visit and short stay:
        ''' 作成区分 自己作成, the stay from 4/1 of 3 days; facility: admission 4/1, 3 days, the first 入所前の状況),
        ''' MeisaiControl's line of the kind's 1111 service 3 times, the total page (plan units,
        ''' 自動計算; the facility: 特定入所者), 終了. The detail and total pages offer the way back.
        ''' </summary>
        Private Shared Sub CreateThroughThePages(ByVal screen As ScreenControl, ByVal user As User, ByVal styleNo As String, ByVal kind As String)
            Dim info As New CreationInfo()
            info.SetServiceYmd(Month)
            info.SetStyleNo(styleNo)
            screen.SetMode(PageMode.Creation, info, user)

            Dim page As Control = CurrentPage(screen)
            If styleNo <> "03" Then
                FindControl(Of GcDateTime)(page, "idt_PFrom").Value = New Date(2024, 4, 1)
                FindControl(Of GcNumber)(page, "inm_PJituDays").Value = 3
            End If
            If styleNo = "08" Then
                FindControl(Of GcComboBox)(page, "icmb_PNyuusyo").SelectedIndex = 0
            Else
                Dim creationTypes As GcComboBox = FindControl(Of GcComboBox)(page, "icmb_KSKSakuseiKubun")
                creationTypes.SelectedIndex = Enumerable.Range(0, creationTypes.Items.Count).First(Function(i) CType(creationTypes.Items(i).SubItems(1).Value, CodeName).GetCode() = "2")
            End If
            Click(page, "btn_Next")

            page = CurrentPage(screen)
            Assert.True(FindControl(Of Button)(page, "btn_Back").Enabled)
            FindControl(Of GcMask)(page, "imsk_ServiceCode").Value = kind & "1111"
            Click(page, "btn_Decision")
            FindControl(Of GcNumber)(page, "inm_ServiceCount").Value = 3
            Click(page, "btn_Down")
            Click(page, "btn_Next")

            page = CurrentPage(screen)
            Assert.True(FindControl(Of Button)(page, "btn_Back").Enabled)
            If styleNo = "08" Then
                Click(page, "btn_TokuteiNyusyo")
            Else
                If styleNo = "03" Then FindControl(Of GcNumber)(page, "inm_ServiceDays").Value = 3
                FindControl(Of GcNumber)(page, "inm_IKeikakuTani").Value = 5000
                Click(page, "btn_AutoButton")
            End If
            Click(page, "btn_End")
        End Sub

        ''' <summary>TokuteiNyusyosyaForm: the first service (食費) → its line (the office's cost, the user's limit, the days) ↓登録, 確定.</summary>
        Private Shared Sub EnterOneFoodLine(ByVal dialog As Form)
            Click(dialog, "btn_Right")
            Click(dialog, "btn_Down")
            Click(dialog, "btn_Kakutei")
        End Sub

        ''' <summary>The page ScreenControl shows.</summary>
        Private Shared Function CurrentPage(ByVal screen As ScreenControl) As Control
            Return screen.Controls.OfType(Of UserControl)().Single(Function(p) p.Visible)
        End Function

        ''' <summary>A click on the button: it takes the focus, then its Click runs.</summary>
        Private Shared Sub Click(ByVal parent As Control, ByVal name As String)
            Dim button As Button = FindControl(Of Button)(parent, name)
            button.Focus()
            button.PerformClick()
        End Sub

        ''' <summary>
        ''' InvoiceController.CreateStyle, then the pages: the basic page's dates, MeisaiControl's line
        ''' of the kind's 1111 service (count times), the total page's days, plan units and unit
        ''' price, calculated; SaveStyle.
        ''' </summary>
        Private Shared Function NewInvoice(ByVal controller As InvoiceController, ByVal user As User, ByVal styleNo As String, _
                                           ByVal kind As String, ByVal count As Short) As IStyleInvoice
            Dim style As IStyleInvoice = controller.CreateStyle(Month, styleNo, user)
            Dim basic As BasicInfo = style.GetBasicInfo()
            If styleNo = "03" Then
                basic.SetStartYmd(Month & "01")
            Else
                basic.SetHospitalizationYmd(Month & "01")
                basic.SetServiceDays(count)
            End If
            style.SetBasicInfo(basic)
            style.UpdatePublicExpenseDetailInfo()

            Dim service As CareService = ServiceMaster.GetInstance().GetInvoiceCareService(kind, "1111", Month)
            style.CheckBeforeAdd(service)
            Dim detail As New DetailInfo()
            detail.SetCareService(service)
            detail.SetServiceKindCode(kind)
            detail.SetServiceItemCode("1111")
            detail.SetUnitage(style.GetSyntheticUnit(service))
            detail.SetServiceCount(count)
            detail.SetServiceUnitage(detail.GetUnitage() * count)
            style.AddDetailInfo(detail)
            style.CheckDetailList()

            CalcTotals(style)
            style.CheckUsePublicExpense()
            style.ComparePublicExpenseWeightedAmount()
            controller.SaveStyle(style)
            Return style
        End Function

        ''' <summary>The total page: days, plan units and unit price (10 yen) of the one kind, calculated and kept.</summary>
        Private Shared Sub CalcTotals(ByVal style As IStyleInvoice)
            Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
            total.SetServiceDays(4)
            total.SetPlanUnits(5000)
            total.SetUnitPrice(1000)
            style.UpdateTotalInfo(style.CalcTotalInfo(total, Nothing))
        End Sub

        ''' <summary>PrintForm (選択 mode): the claim being made ("999999"), opened with GetStyle.</summary>
        Private Shared Function Open(ByVal controller As InvoiceController, ByVal user As User, ByVal styleNo As String) As IStyleInvoice
            Dim info As CreationInfo = CType(Assert.Single(controller.GetCreationInfoList(user, styleNo, Month)), CreationInfo)
            Assert.Equal("999999", info.GetClaimYmm())
            Return controller.GetStyle(info, controller.GetUser(user.GetInsuredNo(), user.GetInsuranceNo()))
        End Function

        ''' <summary>RiyousyaControl's list of the month and style (all users): the row of the user.</summary>
        Private Shared Function ListedUser(ByVal controller As InvoiceController, ByVal styleNo As String, ByVal user As User) As CreationUser
            For Each listed As CreationUser In controller.GetCreationUserList(Month, styleNo, 0)
                If listed.GetInsuredNo() = user.GetInsuredNo() Then Return listed
            Next
            Throw New Xunit.Sdk.XunitException("The user " & user.GetInsuredNo() & " is not listed for style " & styleNo)
        End Function

        ''' <summary>
        ''' The invoice screen (ScreenControl, as the menu hosts it) on a form: runs the person's
        ''' steps, then waits until done(the messages so far) (at most a minute). Every message box that comes up is
        ''' answered with its first button (はい / OK); their texts are returned. A dialog the steps open is
        ''' worked by dialog (closed, its error noted, when that fails).
        ''' </summary>
        Private Shared Function OnScreen(ByVal steps As Action(Of ScreenControl), ByVal done As Func(Of List(Of String), Boolean),
                                         Optional ByVal dialog As Action(Of Form) = Nothing) As List(Of String)
            Dim messages As New List(Of String)
            Dim dialogs As New HashSet(Of Form)
            Using form As New Form(), screen As New ScreenControl(), answerer As New Timer()
                form.Size = New Size(1024, 768)
                form.Controls.Add(screen)
                answerer.Interval = 100
                AddHandler answerer.Tick,
                    Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                            Dim text As Reflection.FieldInfo = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                            messages.Add(If(text Is Nothing, box.Text, CStr(text.GetValue(box))))
                            box.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                        Next
                        For Each shown As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal AndAlso f.Visible AndAlso f.GetType().Name <> "MessageBoxForm" AndAlso Not dialogs.Contains(f)).ToArray()
                            dialogs.Add(shown)
                            If dialog Is Nothing Then Continue For
                            shown.BeginInvoke(New MethodInvoker(
                                Sub()
                                    Try
                                        dialog(shown)
                                    Catch ex As Exception
                                        messages.Add(ex.Message)
                                        shown.Close()
                                    End Try
                                End Sub))
                        Next
                    End Sub
                answerer.Start()
                form.Show()
                Application.DoEvents()
                steps(screen)
                Dim clock As Stopwatch = Stopwatch.StartNew()
                While Not done(messages) AndAlso clock.Elapsed < TimeSpan.FromMinutes(1)
                    Application.DoEvents()
                    Threading.Thread.Sleep(50)
                End While
                answerer.Stop()
            End Using
            Return messages
        End Function

        ''' <summary>The text of a message (UIMessages.xml).</summary>
        Private Shared Function Message(ByVal code As String) As String
            Return UIMessageResource.GetInstance().GetUIMessage(code).GetMessage()
        End Function

        Private Shared Function FindControl(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
            Return DirectCast(parent.Controls.Find(name, True)(0), T)
        End Function

#End Region

#Region "Spool"

        Private Shared Function SpoolFolder() As String
            Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool")
        End Function

        Private Shared Sub ClearSpool()
            If Directory.Exists(SpoolFolder()) Then
                For Each file As String In Directory.GetFiles(SpoolFolder())
                    System.IO.File.Delete(file)
                Next
            End If
        End Sub

        ''' <summary>The one CSV spooled for the layout (Shift-JIS).</summary>
        Private Shared Function Spooled(ByVal layout As String) As String
            Dim file As String = Assert.Single(Directory.GetFiles(SpoolFolder(), "*-" & layout & ".csv"))
            Return System.IO.File.ReadAllText(file, Encoding.GetEncoding(932))
        End Function

#End Region

#Region "Office, user and master"

        ''' <summary>
        ''' The login office (own office with 訪問介護, 短期入所生活介護 and 介護福祉施設サービス from
        ''' 2024/04 in the area class その他 (10.00 yen a unit); the facility's base cost of food 1,445 yen) and a unit-count master of 2024/04 with one
        ''' service of each kind and the facility's food (59-5111) (KM file); undone on Dispose.
        ''' </summary>
        Private NotInheritable Class LoginOffice
            Implements IDisposable

            Public Sub New()
                Foundation.UseApplicationDirectory()
                ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(Application.StartupPath, _
                    "..", "..", "tests", "Kaigo.Tests", "InvoiceUI", "Data", "KM240401.csv")))
                Dim office As New Office()
                office.SetOfficeNo(OfficeNo)
                office.SetOfficeName("請求画面テスト事業所")
                office.SetOwnOffice(True)
                For Each styleKind As String() In StyleKinds
                    Dim service As New OfficeService(ServiceType.CareService, styleKind(1), Month)
                    service.SetAreaType("5")
                    service.GetFoodResidentCost().SetFoodCost(1445)
                    service.SetHasFoodResidentCost(styleKind(1) = "51")
                    office.AddOfficeService(service, Office.buttonModule.Create)
                Next
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(OfficeNo)
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            End Sub
        End Class

        ''' <summary>
        ''' A user registered in the user ledger for styles 03, 04 and 08: insured by 131001 at 90 % from
        ''' 2024/04, care level 1, with a food limit (負担限度額) of 390 yen.
        ''' </summary>
        Private Shared Function RegisteredUser(ByVal insuredNo As String) As User
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName("画面 太郎")
            user.SetHurigana("ｶﾞﾒﾝ ﾀﾛｳ")
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            Dim cost As New UserFoodResidenceCost()
            cost.SetStartMonth(Month)
            cost.SetEndMonth("999999")
            cost.SetFoodLimitCost(New UserLimitCost(True, 390))
            user.AddUserFoodResidenceCost(cost)
            ' 対象様式: 様式第二 (03), 第三 (04), 第八 (08)
            For Each form As UserService.TargetForm In {UserService.TargetForm.No2Form, UserService.TargetForm.No3Form, UserService.TargetForm.No8Form}
                user.GetUserService().SetTargetForm(form, True)
            Next
            UserLedger.GetInstance().RegistUser(user)
            Return UserLedger.GetInstance().GetUser(insuredNo, "00131001")
        End Function

#End Region

    End Class

End Namespace
