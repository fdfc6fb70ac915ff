' A page of a multi-page invoice wizard that shows a user's basic details and edits a creation
' type, a support office, a from/to period and a count of real days. SetData fills the combos from
' DataController, restores saved values from the BasicInfo of the given IStyleInvoice, and applies
' the page mode. On Next, the entries are validated in a fixed order, written back into that
' BasicInfo, and the observer is told to move on; Back and Return only notify the observer.
' SetData must run before Next in Creation or Open mode, because it is the only place StyleInvoice
' is assigned.
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports GrapeCity.Win
Imports System.Windows.Forms

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class KihonTankiNyuusyoControl : Implements IInvoiceDataOperation

    ''' <summary>
    ''' Relays page moves and cancel to the observer passed to the second constructor.
    ''' </summary>
    Dim observable As New InvoiceObservable
    Dim StyleInvoice As IStyleInvoice

    ''' <summary>
    ''' Set once in the constructor; Creation and Open save entries on Next, only Creation refreshes
    ''' public expense details, and Reference locks the inputs.
    ''' </summary>
    Private currentMode As PageMode

    Public Sub New()
        InitializeComponent()
        ' Starts the page on the second tab.
        Me.tab_Info.SelectedIndex = 1
    End Sub

    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Runs InitializeComponent first so the controls exist before the guide page is loaded.
        Me.New()
        observable.SetObserver(observer)
        currentMode = mode
        SetGuide()
    End Sub

    Private Sub SetGuide()
        WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() & "Invoice/KihonTankiNyusyo.html")
        ' With drop-target registration off, files dragged onto the guide pane cannot make the
        ' browser navigate away.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' Nothing is written into info until every check has passed; any InvalidDataException stops
    ''' the sequence, and the catch shows its message and focuses the failing control.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        Dim info As BasicInfo
        Dim creationType As CodeName
        Dim controller As DataController
        Dim supportOffice As Office
        Dim serviceNames As String
        Dim typeName As String
        Dim preventionServiceNames As String
        Dim preventionTypeName As String
        Dim selectedType As CodeName
        Dim selectedOffice As Office
        Try
            ' In Reference mode, validation and saving are skipped and the page simply moves on.
            If currentMode = PageMode.Creation OrElse currentMode = PageMode.Open Then
                info = StyleInvoice.GetBasicInfo()
                ' For a life-insurance user, at least one of law numbers 1 to 3 must be "12";
                ' otherwise N040 is shown, OK keeps the user on this page, and any other answer
                ' continues.
                If info.GetUser().IsLifeInsurance() Then
                    If Not (StyleInvoice.GetBasicInfo().GetLawNo(1) = "12" Or StyleInvoice.GetBasicInfo().GetLawNo(2) = "12" Or StyleInvoice.GetBasicInfo().GetLawNo(3) = "12") Then
                        If MessageBoxViewer.ShowDialog("N040") = DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                End If
                ' If all three law numbers are "12", N080 is shown, and OK again stops the move.
                If info.GetLawNo(1) = "12" And info.GetLawNo(2) = "12" And info.GetLawNo(3) = "12" Then
                    If MessageBoxViewer.ShowDialog("N080") = DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                ' Clears pink highlighting left by an earlier failed attempt before checking
                ' again.
                idt_PFrom.BackColor = Color.White
                idt_PTo.BackColor = Color.White
                inm_PJituDays.BackColor = Color.White
                icmb_KSKSakuseiKubun.BackColor = Color.White
                icmb_KSKSienJgs.BackColor = Color.White

                UIDataValidator.CheckRequire(icmb_KSKSakuseiKubun)
                ' The office combo is enabled only for creation codes "1" and "3" (see
                ' SetKyotakuServiceEnabled), so a disabled combo skips both the required check and
                ' the service check.
                If icmb_KSKSienJgs.Enabled Then
                    UIDataValidator.CheckRequire(icmb_KSKSienJgs)
                    creationType = CType(icmb_KSKSakuseiKubun.SelectedItem.SubItems(1).Value, CodeName)
                    If Not creationType.GetCode().Equals("2") Then
                        controller = New DataController()
                        ' The office is fetched again by its number, and the service check applies
                        ' only when it is the own office. For example, an own office offering only
                        ' "46" with code "1" turns the combo pink and raises W050.
                        supportOffice = controller.GetSupportOffice(CType(icmb_KSKSienJgs.SelectedItem.SubItems(1).Value, Office).GetOfficeNo())
                        If supportOffice.IsOwnOffice() Then
                            If creationType.GetCode().Equals("1") Then
                                If Not supportOffice.HasOfficeService("43") AndAlso Not supportOffice.HasOfficeService("73") AndAlso Not supportOffice.HasOfficeService("77") Then
                                    icmb_KSKSienJgs.BackColor = Color.Pink
                                    serviceNames = "「43:居宅支援」または「73:小規模多機能」または「77:複合型看小」"
                                    typeName = "「" & creationType.GetName() & "」"
                                    ' The control is passed with the exception so the catch can
                                    ' focus it.
                                    Throw New InvalidDataException("W050", New String() {serviceNames, typeName}, icmb_KSKSienJgs)
                                End If
                            ElseIf creationType.GetCode().Equals("3") Then
                                If Not supportOffice.HasOfficeService("46") AndAlso Not supportOffice.HasOfficeService("75") AndAlso Not supportOffice.HasOfficeService("AF") Then
                                    icmb_KSKSienJgs.BackColor = Color.Pink
                                    preventionServiceNames = "「46:予防支援」または「75:予防小規模」または「AF:予防ケアマネ」"
                                    preventionTypeName = "「" & creationType.GetName() & "」"
                                    Throw New InvalidDataException("W050", New String() {preventionServiceNames, preventionTypeName}, icmb_KSKSienJgs)
                                End If
                            End If
                        End If
                    End If
                End If

                UIDataValidator.CheckRequire(idt_PFrom)
                InvoiceDataValidator.CheckFutureDaysStart(idt_PFrom, info.GetServiceYmm())
                ' With an empty to date, the end-date and range checks are skipped, and
                ' CheckDayRange measures the from date against the service month instead.
                If idt_PTo.Value.HasValue Then
                    InvoiceDataValidator.CheckFutureDaysEnd(idt_PTo, info.GetServiceYmm())
                End If
                If idt_PTo.Value.HasValue Then
                    UIDataValidator.CheckRange(idt_PFrom, idt_PTo)
                End If
                ' Blank days become "0" here, which lets the later CShort convert the text;
                ' SetData does the reverse and shows a stored 0 as blank.
                If inm_PJituDays.Text.Equals(String.Empty) Then
                    inm_PJituDays.Text = CStr(0)
                End If
                If Not idt_PTo.Value.HasValue Then
                    InvoiceDataValidator.CheckDayRange(idt_PFrom, info.GetServiceYmm())
                Else
                    InvoiceDataValidator.CheckDayRange(idt_PFrom, idt_PTo)
                End If
                InvoiceDataValidator.CheckRealDays(inm_PJituDays)
                InvoiceDataValidator.CheckMaxClaimYmm(inm_PJituDays, info.GetServiceYmm())
                InvoiceDataValidator.CheckRealDays(inm_PJituDays, idt_PTo, idt_PFrom, info.GetServiceYmm())

                ' The office may be unselected when its combo is disabled, so a missing selection
                ' is stored as an empty string rather than dereferenced.
                If icmb_KSKSakuseiKubun.SelectedItem IsNot Nothing Then
                    selectedType = CType(icmb_KSKSakuseiKubun.SelectedItem.SubItems(1).Value, CodeName)
                    info.SetCreationType(selectedType.GetCode())
                Else
                    info.SetCreationType(String.Empty)
                End If
                If icmb_KSKSienJgs.SelectedItem IsNot Nothing Then
                    selectedOffice = CType(icmb_KSKSienJgs.SelectedItem.SubItems(1).Value, Office)
                    info.SetSupportOfficeNo(selectedOffice.GetOfficeNo())
                Else
                    info.SetSupportOfficeNo(String.Empty)
                End If
                info.SetHospitalizationYmd(DateUtil.ToDominicalDate(idt_PFrom.Text))
                If Not idt_PTo.Value.HasValue Then
                    info.SetLeavingHospitalYmd("")
                Else
                    info.SetLeavingHospitalYmd(DateUtil.ToDominicalDate(idt_PTo.Text))
                End If
                ' The minus key is blocked in KeyPress, so typed days cannot be negative.
                info.SetServiceDays(CShort(inm_PJituDays.Text))
                ' Writes the edited BasicInfo back to the invoice.
                StyleInvoice.SetBasicInfo(info)
            End If
            If currentMode = PageMode.Creation Then
                StyleInvoice.UpdatePublicExpenseDetailInfo()
            End If
            ' Reached only when no check threw an exception.
            observable.NotifyNextPage(PageTransition.NextPage)
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Moves back without validating or saving this page's entries.
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Outside Reference mode, the user confirms leaving for the user-selection screen;
        ' answering No stays here.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"}) = DialogResult.No Then
                Exit Sub
            End If
        End If
        observable.NotifyCancel()
    End Sub

    Private Sub inm_PJituDays_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_PJituDays.KeyPress
        Dim key As String = e.KeyChar.ToString()
        Select Case key
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' In Open and Reference modes, the public expense control is taken out of the tab order.
    ''' </summary>
    Public Sub ModeEdit()
        If currentMode = PageMode.Open OrElse currentMode = PageMode.Reference Then
            Me.PublicExpenseControl.TabStop = False
        Else
            Me.PublicExpenseControl.TabStop = True
        End If
    End Sub

    ''' <summary>
    ''' Order matters here: StyleInvoice is stored first, the combos are refilled before saved
    ''' values are matched, and the Reference-mode locking comes after SetKyotakuServiceEnabled so
    ''' it is not undone.
    ''' </summary>
    Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        Dim info As BasicInfo
        Dim creationType As CodeName
        Dim item As CodeName
        Dim creationTypes As IList
        Dim controller As DataController
        Dim publicExpenses As IList
        Dim officeItem As Office
        Dim officeNo As String
        Dim offices As IList
        Dim creationTypeCode As String
        Dim index As Integer
        Dim supportOffice As Office
        Try
            Me.PublicExpenseControl.SetStyleInvoice(StyleInvoice)
            Me.StyleInvoice = StyleInvoice
            info = Me.StyleInvoice.GetBasicInfo()

            ctrl_Title.SetProvisionMonth(info.GetServiceYmm())
            ctrl_Title.SetUserName(info.GetName())
            ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo().GetStyleName())

            lbl_HHIBirth.Text = DateUtil.ToJapaneseDate(info.GetBirthDay())
            lbl_HHIYK.Text = info.GetCareStateName()
            lbl_HHIMaleFemale.Text = info.GetSexName()
            lbl_HHIStartYMD.Text = DateUtil.ToJapaneseDate(info.GetUserInsuranceStartYmd())
            lbl_HHIEndYMD.Text = DateUtil.ToJapaneseDate(info.GetUserInsuranceEndYmd())

            controller = New DataController()
            icmb_KSKSakuseiKubun.Items.Clear()
            creationTypes = controller.GetCreationTypes()
            For i As Integer = 0 To creationTypes.Count - 1
                creationType = CType(creationTypes(i), CodeName)
                ' Each combo item shows text in its first sub-item and keeps the CodeName or
                ' Office object in SubItems(1), which every lookup in this class reads.
                index = icmb_KSKSakuseiKubun.Items.Add(creationType.GetName())
                icmb_KSKSakuseiKubun.Items(index).SubItems.Add(creationType)
            Next

            icmb_KSKSienJgs.Items.Clear()
            offices = controller.GetSupportOffices()
            For Each supportOffice In offices
                index = icmb_KSKSienJgs.Items.Add(supportOffice.GetOfficeNo() & ":" & supportOffice.GetOfficeName())
                icmb_KSKSienJgs.Items(index).SubItems.Add(supportOffice)
            Next

            creationTypeCode = info.GetCreationType()
            ' The first code equal to the saved one is selected. If none matches, the combo stays
            ' unselected after the Clear.
            For i As Integer = 0 To icmb_KSKSakuseiKubun.Items.Count - 1
                item = CType(icmb_KSKSakuseiKubun.Items(i).SubItems(1).Value, CodeName)
                If item.GetCode().Equals(creationTypeCode) Then
                    ' Setting the index raises SelectedIndexChanged, which already updates the
                    ' office combo's enabled state.
                    icmb_KSKSakuseiKubun.SelectedIndex = i
                    Exit For
                End If
            Next

            officeNo = info.GetSupportOfficeNo()
            For i As Integer = 0 To icmb_KSKSienJgs.Items.Count - 1
                officeItem = CType(icmb_KSKSienJgs.Items(i).SubItems(1).Value, Office)
                If officeItem.GetOfficeNo().Equals(officeNo) Then
                    icmb_KSKSienJgs.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Style numbers "22", "23" and "25" relabel the period headers and the group title;
            ' other styles keep the designer text.
            Select Case info.GetStyleNo()
                Case "22", "23", "25"
                    lbl_PeriodHeader1.Text = "入居年月日"
                    lbl_PeriodHeader2.Text = "退居年月日"
                    grp_Houmon.Text = "短期入居期間"
            End Select

            idt_PFrom.Text = DateUtil.ToJapaneseDate(info.GetHospitalizationYmd())
            idt_PTo.Text = DateUtil.ToJapaneseDate(info.GetLeavingHospitalYmd())
            ' A stored day count of 0 is shown as blank.
            If CStr(info.GetServiceDays()) = "0" Then
                inm_PJituDays.Text = ""
            Else
                inm_PJituDays.Text = CStr(info.GetServiceDays())
            End If

            ModeEdit()

            publicExpenses = Me.StyleInvoice.GetUserPublicExpenseList()
            ' The registration button is disabled when the user has no public expenses, or in Open
            ' mode; UseKohi runs in either case.
            If publicExpenses.Count = 0 Then
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            ElseIf currentMode = PageMode.Open Then
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            End If
            Me.PublicExpenseControl.UseKohi()

            ' Called explicitly because the change handler ignores an empty selection, so a page
            ' with no saved creation type would otherwise leave the office combo enabled.
            SetKyotakuServiceEnabled()

            If currentMode = PageMode.Reference Then
                idt_PFrom.Enabled = False
                idt_PTo.Enabled = False
                inm_PJituDays.Enabled = False
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
                icmb_KSKSakuseiKubun.Enabled = False
                icmb_KSKSienJgs.Enabled = False
            End If

            ctrl_ScreenSwitchControl.CurrentMode = currentMode
            ctrl_ScreenSwitchControl.MaxPage = maxPage
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Code "2" or no selection disables and clears the office combo; codes "1" and "3" enable it;
    ''' any other code leaves its state unchanged.
    ''' </summary>
    Private Sub SetKyotakuServiceEnabled()
        icmb_KSKSakuseiKubun.BackColor = Color.White
        icmb_KSKSienJgs.BackColor = Color.White
        If icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
            Exit Sub
        End If
        Dim creationType As CodeName = CType(icmb_KSKSakuseiKubun.SelectedItem.SubItems(1).Value, CodeName)
        If creationType.GetCode().Equals("2") Then
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
        ElseIf creationType.GetCode().Equals("1") OrElse creationType.GetCode().Equals("3") Then
            icmb_KSKSienJgs.Enabled = True
        End If
    End Sub

    Private Sub icmb_KSKSakuseiKubun_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_KSKSakuseiKubun.SelectedIndexChanged
        ' An empty selection is handled by the Delete key handler, which disables the office combo
        ' itself.
        If icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
            Exit Sub
        End If
        SetKyotakuServiceEnabled()
    End Sub

    Private Sub icmb_KSKSakuseiKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KSKSakuseiKubun.KeyDown
        ' Delete clears the creation type and, with it, disables and clears the support office.
        If e.KeyCode = Keys.Delete Then
            icmb_KSKSakuseiKubun.SelectedIndex = -1
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
        End If
    End Sub

    Private Sub icmb_KSKSienJgs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KSKSienJgs.KeyDown
        ' Delete clears only the support office, leaving the creation type as it is.
        If e.KeyCode = Keys.Delete Then
            icmb_KSKSienJgs.SelectedIndex = -1
        End If
    End Sub
End Class
End Namespace
