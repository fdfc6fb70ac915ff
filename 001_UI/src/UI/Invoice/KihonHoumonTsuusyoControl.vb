' Edits the visit and day-service period page of an invoice wizard: the start and stop dates, stop
' reason, care-plan creation type and support office, shown alongside a public-expense panel and
' insured-person labels. SetData must run first. It stores the IStyleInvoice, fills the combos
' from DataController, selects the saved values and sets which inputs are enabled for the mode.
' Clicking Next shows warnings, validates, writes the inputs back into BasicInfo and the invoice,
' updates public expenses, then asks the observer for the next page. Back and Return only notify
' the observer. Other handlers keep label highlighting and support-office enabling in step with
' the current selections.
Imports UI.Invoice.Common.TokyoJigyosyaInvoice
Imports Business.ControlMaster.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Invoice.TO

Namespace UI.Invoice
Public Class KihonHoumonTsuusyoControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' Sends page transitions (next, previous, cancel) to the observer given to the constructor.
    ''' </summary>
    Private observable As New InvoiceObservable
    ''' <summary>
    ''' Set only by SetData. ClickNext, checkServices, SetKyotakuServiceEnabled and SetReasonColor
    ''' all dereference it.
    ''' </summary>
    Private StyleInvoice As Business.Invoice.IStyleInvoice
    ''' <summary>
    ''' Set once by the constructor. Reference skips validation, write-back and the public-expense
    ''' update, and disables the inputs. Creation also turns on the update-log flag passed with the
    ''' public-expense update.
    ''' </summary>
    Private currentMode As PageMode
    ''' <summary>
    ''' Keys 1 to 3 hold the three BasicPublicExpense entries of the basic info. It is rebuilt by
    ''' SetData and handed to UpdatePublicExpenseDetailInfo on Next.
    ''' </summary>
    Private publicExpenseHT As New Hashtable '公費情報を格納するテーブル
    Public Sub New()
        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Chaining to the parameterless constructor builds the designer controls before the
        ' observer and mode are stored.
        Me.New()
        observable.SetObserver(observer)
        currentMode = mode
    End Sub
    'ｸﾘｯｸ「次の公費へ▶」処理
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' In Creation and Open modes, each warning dialog answered OK cancels the move, and each
        ' failed check throws InvalidDataException, handled by the Catch below. In Reference mode
        ' the body goes straight to the page notification.
        Try
            If currentMode = PageMode.Creation OrElse currentMode = PageMode.Open Then
                Dim basicInfo As BasicInfo '基本情報
                basicInfo = StyleInvoice.GetBasicInfo
                If basicInfo.GetStyleNo.Equals("03") OrElse
                                    basicInfo.GetStyleNo.Equals("14") Then
                    ' For styles 03 and 14, a life-insurance user whose three law numbers include
                    ' neither 12 nor 54 gets WK0031. Any answer other than OK continues.
                    If basicInfo.GetUser().IsLifeInsurance _
                        AndAlso basicInfo.GetLawNo(1) <> "12" _
                        AndAlso basicInfo.GetLawNo(1) <> "54" _
                        AndAlso basicInfo.GetLawNo(2) <> "12" _
                        AndAlso basicInfo.GetLawNo(2) <> "54" _
                        AndAlso basicInfo.GetLawNo(3) <> "12" _
                        AndAlso basicInfo.GetLawNo(3) <> "54" Then
                        If MessageBoxViewer.ShowDialog("WK0031") = System.Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                Else
                    ' Every other style tests only for 12 before showing WKN040.
                    If basicInfo.GetUser().IsLifeInsurance _
                        AndAlso basicInfo.GetLawNo(1) <> "12" _
                        AndAlso basicInfo.GetLawNo(2) <> "12" _
                        AndAlso basicInfo.GetLawNo(3) <> "12" Then
                        If MessageBoxViewer.ShowDialog("WKN040") = System.Windows.Forms.DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                End If
                ' The warning appears when all three law numbers are 12, e.g. 12/12/12, but not
                ' 12/12/54.
                If basicInfo.GetLawNo(1) = "12" And basicInfo.GetLawNo(2) = "12" And basicInfo.GetLawNo(3) = "12" Then
                    If MessageBoxViewer.ShowDialog("WKN080") = System.Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End If
                ' Pink left by an earlier failed attempt is cleared first, so only the field that
                ' fails this time is marked.
                idt_Days1.ComboColor = Color.White
                idt_Days2.ComboColor = Color.White
                SetComboBoxBackColor(Color.White, icmb_Reason)
                SetComboBoxBackColor(Color.White, icmb_KSKSakuseiKubun)
                SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)

                '請求種類を選択する。
                If String.IsNullOrEmpty(icmb_KSKSakuseiKubun.SelectedItem) Then
                    ' A blank creation type is an error only for style 27. Other styles ask
                    ' QKC048: No returns focus to the combo and stops, while any other answer goes
                    ' on with the type blank.
                    If basicInfo.GetStyleNo.Equals("27") Then
                        icmb_KSKSakuseiKubun.BackColor = Color.Pink
                        Throw New InvalidDataException("WKN001")
                    Else
                        If MessageBoxViewer.ShowDialog("QKC048") = System.Windows.Forms.DialogResult.No Then
                            Me.ActiveControl = Me.icmb_KSKSakuseiKubun
                            Exit Sub
                        End If
                    End If
                End If

                ' The combo is enabled only after SetKyotakuServiceEnabled sees creation type 1 or
                ' 3. A disabled combo skips these checks.
                If icmb_KSKSienJgs.Enabled Then
                    UIDataValidator.CheckRequire(icmb_KSKSienJgs)

                    Dim index As Integer
                    Dim codeName As CodeName
                    index = icmb_KSKSakuseiKubun.SelectedIndex
                    ' Creation-type SubItems hold the whole CodeName object stored by SetData, not
                    ' just its code.
                    codeName = icmb_KSKSakuseiKubun.SubItems(index)
                    If Not codeName.GetCode.Equals("2") Then
                        Dim ctl As New Controller.Invoice.DataController
                        Dim support As Office
                        Dim supportIndex As Integer
                        supportIndex = icmb_KSKSienJgs.SelectedIndex
                        ' The office is looked up again through DataController by the number of
                        ' the selected Office, so the service check uses the controller's data
                        ' rather than the combo item.
                        support = ctl.GetSupportOffice(CType(icmb_KSKSienJgs.SubItems(supportIndex), Office).GetOfficeNo())
                        ' Only offices of kind 1 are checked against their services; other kinds
                        ' pass unchecked.
                        If support.GetOfficeKind.Equals("1") Then
                            If codeName.GetCode.Equals("1") Then
                                ' Creation type 1 needs at least one of services 43, 73 or 77 in
                                ' the service month. If none is held, the combo turns pink and
                                ' WKW087 names the services and the creation type, then focuses
                                ' the combo.
                                If support.HasOfficeService("43", basicInfo.GetServiceYmm) = False _
                                AndAlso support.HasOfficeService("73", basicInfo.GetServiceYmm) = False _
                                AndAlso support.HasOfficeService("77", basicInfo.GetServiceYmm) = False Then
                                    icmb_KSKSienJgs.BackColor = Color.Pink
                                    Dim paramFirst As String = "「43:居宅支援」「73:小規模多機能」「77:複合型看小」のいずれも"
                                    Dim paramSecond As String = "「" & codeName.GetName & "」"
                                    Throw New InvalidDataException("WKW087", {paramFirst, paramSecond}, icmb_KSKSienJgs)
                                End If
                            ElseIf codeName.GetCode.Equals("3") Then
                                ' Creation type 3 follows the same rule with services 46, 75 and
                                ' AF.
                                If support.HasOfficeService("46", basicInfo.GetServiceYmm) = False _
                                AndAlso support.HasOfficeService("75", basicInfo.GetServiceYmm) = False _
                                AndAlso support.HasOfficeService("AF", basicInfo.GetServiceYmm) = False Then
                                    icmb_KSKSienJgs.BackColor = Color.Pink
                                    Dim paramFirst As String = "「46:予防支援」「75:予防多機能型」「AF:予防ケアマネ」のいずれも"
                                    Dim paramSecond As String = "「" & codeName.GetName & "」"
                                    Throw New InvalidDataException("WKW087", {paramFirst, paramSecond}, icmb_KSKSienJgs)
                                End If
                            End If
                        Else
                            ''法人(指定管理)or市町村(指定管理)の事業所なら、特に何もしない
                        End If
                    End If
                End If

                '*******************************************************************************************************************
                '開始年月日チェック ⇒ (システム管理日-13ヶ月 ≦ 開始年月日 ≦ システム管理日+1ヶ月)または(請求年月の月初日-5か月　≦ 開始年月日 ≦ 請求年月日の月末) 
                '開始年月日(中止年月日)は、月末日を選択する
                '未来日をチェックする
                If String.IsNullOrEmpty(idt_Days1.DominicalDate) = False Then
                    ' The start date is checked against the service month only when one is
                    ' entered.
                    InvoiceDataValidator.CheckFutureDaysStart(idt_Days1, basicInfo.GetServiceYmm)
                End If
                '*******************************************************************************************************************

                '訪問通所期間
                If basicInfo.GetStyleNo = "03" _
                OrElse basicInfo.GetStyleNo = "14" Then

                    '中止年月日チェック ⇒ 中止年月≦ 請求年月 ≦ 請求年月+3か月 ただし「再開」の場合 請求年月 ≦ 中止年月の月末
                    If String.IsNullOrEmpty(idt_Days2.DominicalDate) = False _
                    AndAlso icmb_Reason.SelectedIndex >= 1 Then
                        ' Index 0 is the blank entry SetData adds, so only indexes from 1 up are
                        ' real reasons. Reason code 4 goes through CheckDiscontinuanceYmmfut, and
                        ' every other code through CheckDiscontinuanceYmm.
                        Dim index As Integer = icmb_Reason.SelectedIndex
                        If Not CStr(icmb_Reason.SubItems(index)).Equals("4") Then
                            InvoiceDataValidator.CheckDiscontinuanceYmm(idt_Days2, basicInfo.GetServiceYmm)
                        Else
                            InvoiceDataValidator.CheckDiscontinuanceYmmfut(idt_Days2, basicInfo.GetServiceYmm)
                        End If
                    End If
                    '関連必須チェック
                    If String.IsNullOrEmpty(idt_Days1.DominicalDate) = False AndAlso String.IsNullOrEmpty(idt_Days2.DominicalDate) = False Then   '請求年月日を先に入力チェックを行う
                        ' The range is compared only when both dates are present. The label pair
                        ' is passed for the message.
                        UIDataValidator.CheckRange(idt_Days1, idt_Days2, {"中止年月日", "開始年月日"})
                    End If

                    ' A chosen reason makes the stop date required, and a stop date makes the
                    ' reason required below. SetReasonColor highlights the same pairing.
                    If icmb_Reason.SelectedIndex >= 1 Then
                        UIDataValidator.CheckRequire(idt_Days2)
                    End If

                    If String.IsNullOrEmpty(idt_Days2.DominicalDate) = False Then
                        UIDataValidator.CheckFirstSpeceRequire(icmb_Reason)
                    End If
                End If

                ' From here the inputs are copied into basicInfo. A blank creation type is stored
                ' as String.Empty, which is what enables the service check at the end.
                If String.IsNullOrEmpty(icmb_KSKSakuseiKubun.SelectedItem) = False Then
                    Dim index As Integer = icmb_KSKSakuseiKubun.SelectedIndex
                    Dim codeName As CodeName = icmb_KSKSakuseiKubun.SubItems(index)
                    basicInfo.SetCreationType(codeName.GetCode)
                Else
                    basicInfo.SetCreationType(String.Empty)
                End If

                ' A disabled support-office combo has SelectedIndex -1 set by
                ' SetKyotakuServiceEnabled, so an empty office number is stored.
                If icmb_KSKSienJgs.SelectedItem IsNot Nothing Then
                    Dim index As Integer = icmb_KSKSienJgs.SelectedIndex
                    Dim office As Office = CType(icmb_KSKSienJgs.SubItems(index), Office)
                    basicInfo.SetSupportOfficeNo(office.GetOfficeNo)
                Else
                    basicInfo.SetSupportOfficeNo(String.Empty)
                End If


                If String.IsNullOrEmpty(idt_Days1.DominicalDate) = False Then
                    ' The date field shows a Japanese-era date; DateUtil converts it to the
                    ' Gregorian form kept in BasicInfo. An empty field stores "".
                    basicInfo.SetStartYmd(Util.DateUtil.ToDominicalDate(idt_Days1.JapaneseDate))
                Else
                    basicInfo.SetStartYmd("") '開始年月日
                End If

                If String.IsNullOrEmpty(idt_Days2.DominicalDate) = False Then
                    basicInfo.SetEndYmd(Util.DateUtil.ToDominicalDate(idt_Days2.JapaneseDate))
                Else
                    basicInfo.SetEndYmd("") '中止年月日
                End If

                ' Both -1 (cleared with Delete) and 0 (the blank entry) store an empty reason.
                If icmb_Reason.SelectedIndex < 1 Then
                    basicInfo.SetDiscontinuaranceReason("") '理由
                Else
                    Dim index As Integer = icmb_Reason.SelectedIndex
                    Dim reason As String = icmb_Reason.SubItems(index)
                    basicInfo.SetDiscontinuaranceReason(reason)
                End If


                ' SetBasicInfo runs before the WKN150 check, so the entered values stay in
                ' StyleInvoice even when that check throws.
                StyleInvoice.SetBasicInfo(basicInfo)

                'サービス計画のers63をチェックします
                Dim ctrller As New Controller.Invoice.DataController
                ' Office services for the service month and style feed checkServices.
                Dim list As IList = ctrller.GetOfficeServices(basicInfo.GetServiceYmm(), basicInfo.GetStyleNo())
                ' Only a blank creation type on style 03 or 14 is checked. For example, style 03
                ' with no service of kind 31 in the list throws WKN150 and focuses the
                ' creation-type combo.
                If basicInfo.GetCreationType.Equals(String.Empty) AndAlso (basicInfo.GetStyleNo.Equals("03") Or basicInfo.GetStyleNo.Equals("14")) Then
                    If checkServices(basicInfo.GetStyleNo, list) = False Then
                        Throw New InvalidDataException("WKN150", icmb_KSKSakuseiKubun)
                    End If
                End If
            End If

            ' Every mode except Reference updates the public expenses; the log flag is True only
            ' in Creation.
            If currentMode <> PageMode.Reference Then
                '公費を更新する
                Dim bUpdateLog As Boolean
                If currentMode = PageMode.Creation Then
                    bUpdateLog = True
                Else
                    bUpdateLog = False
                End If

                StyleInvoice.UpdatePublicExpenseDetailInfo(publicExpenseHT, bUpdateLog)
            End If
            ' Reached only when no dialog answered OK to cancel and no check threw.
            observable.NotifyNextPage(PageTransition.NextPage)

        Catch ex As InvalidDataException
            ' The exception carries a message code, its parameters and optionally the control to
            ' focus. Other exception types are not caught here.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
    ''' <summary>
    '''  サービス計画のers63をチェックします
    ''' </summary>
    Private Function checkServices(ByVal styleNo As String, ByVal officeServiceList As IList) As Boolean
        ' Linear scan that returns True at the first match and False for an empty list. Style 03
        ' looks for service kind 31, and any other style looks for 34.
        If StyleInvoice.GetBasicInfo.GetStyleNo.Equals("03") Then
            For i As Integer = 0 To officeServiceList.Count - 1
                Dim officeService As OfficeService = officeServiceList(i)
                If officeService.GetServiceKind.GetServiceKindCode.Equals("31") Then
                    Return True
                End If
            Next
        Else
            For i As Integer = 0 To officeServiceList.Count - 1
                Dim officeService As OfficeService = officeServiceList(i)
                If officeService.GetServiceKind.GetServiceKindCode.Equals("34") Then
                    Return True
                End If
            Next
        End If
        Return False
    End Function
    ''' <summary>
    ''' 戻る
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' Goes back without validating or saving anything.
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' 被保選択画面へ
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Outside Reference mode, QKC031 asks to confirm leaving, and No stays on the page.
        ' Reference mode cancels without asking.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("QKC031", {"利用者選択画面"}) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' Only the public-expense panel's tab stop depends on the mode here. The other inputs are
    ''' disabled in SetData.
    ''' </summary>
    Public Sub ModeEdit()
        If currentMode = PageMode.Reference Then
            PublicExpenseControl.TabStop = False
        Else
            PublicExpenseControl.TabStop = True
        End If

    End Sub

    Public Sub SetData(ByRef StyleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) _
                            Implements IInvoiceDataOperation.SetData
        ' The combos are filled before the loops that select saved values. A BusinessException
        ' shows a dialog and leaves the page partly filled.
        Try
            Me.StyleInvoice = StyleInvoice

            Dim basicinfo As BasicInfo = Me.StyleInvoice.GetBasicInfo

            '公費 -------------------------------
            publicExpenseHT.Clear()
            ' The table is cleared first because Hashtable.Add throws on a duplicate key, and
            ' SetData can run more than once.
            Dim basicPublicExpense1 As BasicPublicExpense = basicinfo.GetBasicPublicExpense(1)
            Dim basicPublicExpense2 As BasicPublicExpense = basicinfo.GetBasicPublicExpense(2)
            Dim basicPublicExpense3 As BasicPublicExpense = basicinfo.GetBasicPublicExpense(3)

            publicExpenseHT.Add(1, basicPublicExpense1)
            publicExpenseHT.Add(2, basicPublicExpense2)
            publicExpenseHT.Add(3, basicPublicExpense3)

            PublicExpenseControl.SetStyleInvoice(StyleInvoice)

            idt_Days1.DominicalDate = String.Empty
            idt_Days2.DominicalDate = String.Empty
            icmb_Reason.Clear()
            Dim ctrl As New Controller.Invoice.DataController
            Dim reasons As IList = ctrl.GetCancelReasonList(basicinfo.GetServiceYmm)

            icmb_Reason.Clear()
            ' A blank entry at index 0, with an empty subitem, stands for "no reason". Reason
            ' subitems are code strings, whereas creation types store CodeName objects and support
            ' offices store Office objects, and the readers cast to match.
            icmb_Reason.Items.Add(String.Empty)
            icmb_Reason.SubItems.Add(0, String.Empty)
            For Each codeName As CodeName In reasons
                Dim id As Integer = icmb_Reason.Items.Add(codeName.GetName)
                icmb_Reason.SubItems.Add(id, codeName.GetCode)
            Next

            icmb_KSKSakuseiKubun.Clear()
            Dim creationTypes As IList = ctrl.GetCreationTypes
            icmb_KSKSakuseiKubun.Items.Add(String.Empty)
            icmb_KSKSakuseiKubun.SubItems.Add(0, String.Empty)
            For Each codeName As CodeName In creationTypes
                Dim id As Integer = icmb_KSKSakuseiKubun.Items.Add(codeName.GetName)
                icmb_KSKSakuseiKubun.SubItems.Add(id, codeName)
            Next

            ' This combo has no blank entry, so index 0 is a real office.
            icmb_KSKSienJgs.Clear()
            Dim supportOffices As IList = ctrl.GetSupportOffices()
            For Each office As Office In supportOffices
                Dim id As Integer = icmb_KSKSienJgs.Items.Add(office.GetOfficeNo & ":" & office.GetOfficeName)
                icmb_KSKSienJgs.SubItems.Add(id, office)
            Next

            ctrl_Title.SetProvisionMonth(basicinfo.GetServiceYmm)
            ctrl_Title.SetUserName(basicinfo.GetName) '利用者名
            ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo().GetStyleName()) 'タイトル
            ctrl_Title.SetYkgjtikbn(basicinfo.GetCareStateName) '要介護状態区分
            ctrl_Title.SetYkgjtiYmd(basicinfo.GetUserInsuranceStartYmd, basicinfo.GetUserInsuranceEndYmd) '認定有効期間


            '被保険者情報
            lbl_HHIBirth.Text = Util.DateUtil.ToJapaneseDate(basicinfo.GetBirthDay) '生年月日
            lbl_HHIYK.Text = basicinfo.GetCareStateName '要介護状態区分
            lbl_HHIMaleFemale.Text = basicinfo.GetSexName '性別
            lbl_HHIStartYMD.Text = Util.DateUtil.ToJapaneseDate(basicinfo.GetUserInsuranceStartYmd) '有効期間 開始
            lbl_HHIEndYMD.Text = Util.DateUtil.ToJapaneseDate(basicinfo.GetUserInsuranceEndYmd) '有効期間 終了

            '訪問通所期間
            Dim creationType As String = basicinfo.GetCreationType
            ' Starts at 1 to skip the blank entry, whose subitem is a String rather than a
            ' CodeName. A saved type with no match selects nothing.
            For i As Integer = 1 To icmb_KSKSakuseiKubun.Items.Count - 1
                Dim codeName As CodeName = icmb_KSKSakuseiKubun.SubItems(i)
                If codeName.GetCode.Equals(creationType) Then
                    icmb_KSKSakuseiKubun.SelectedIndex = i
                    Exit For
                End If
            Next

            Dim supporOffNo As String = basicinfo.GetSupportOfficeNo
            ' Matches on office number; a saved number not in the list leaves no office selected.
            For id As Integer = 0 To icmb_KSKSienJgs.Items.Count - 1
                Dim office As Office = icmb_KSKSienJgs.SubItems(id)
                If office.GetOfficeNo.Equals(supporOffNo) Then
                    icmb_KSKSienJgs.SelectedIndex = id
                    Exit For
                End If
            Next

            ' With no saved start date, the field is set from the service month through
            ' SetGengouToSystemTime; otherwise the saved date is converted for display.
            If String.IsNullOrEmpty(basicinfo.GetStartYmd) Then
                idt_Days1.SetGengouToSystemTime(basicinfo.GetServiceYmm)
            Else
                idt_Days1.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicinfo.GetStartYmd) '開始年月日
            End If

            If String.IsNullOrEmpty(basicinfo.GetEndYmd) Then
                idt_Days2.SetGengouToSystemTime(basicinfo.GetServiceYmm)
            Else
                idt_Days2.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicinfo.GetEndYmd) '中止年月日
            End If
            Dim reasonComb As String = basicinfo.GetDiscontinuaranceReason '中止理由
            ' A saved reason of "" matches the blank entry at index 0, because that entry's
            ' subitem is String.Empty.
            For id As Integer = 0 To icmb_Reason.Items.Count - 1
                Dim reason As String = icmb_Reason.SubItems(id)
                If reasonComb = reason Then
                    icmb_Reason.SelectedIndex = id
                    Exit For
                End If
            Next

            ModeEdit()

            ' With no user public expenses, the registration button is disabled.
            If Me.StyleInvoice.GetUserPublicExpenseList.Count = 0 Then '利用者公費が0件の場合
                PublicExpenseControl.btn_UKToroku.Enabled = False
            End If
            PublicExpenseControl.UseKohi()
            ' Runs after the saved creation type is selected, so support-office enabling follows
            ' the restored value.
            Me.SetKyotakuServiceEnabled()
            ' Reference mode disables every input after SetKyotakuServiceEnabled, overriding any
            ' enabling it did. The combos then take the system control color.
            If currentMode = PageMode.Reference Then
                PublicExpenseControl.btn_UKToroku.Enabled = False
                idt_Days1.Enabled = False
                idt_Days2.Enabled = False
                icmb_Reason.Enabled = False
                icmb_KSKSakuseiKubun.Enabled = False
                icmb_KSKSienJgs.Enabled = False
                SetComboBoxBackColor(Color.White, icmb_KSKSakuseiKubun)
                SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)
                SetComboBoxBackColor(Color.White, icmb_Reason)

            End If
            ' Style 27 never allows a stop reason, in any mode.
            If basicinfo.GetStyleNo = "27" Then
                icmb_Reason.Enabled = False
            End If
            ctrl_ScreenSwitchControl.StyleNo = basicinfo.GetStyleNo
            ctrl_ScreenSwitchControl.CurrentMode = currentMode
            ctrl_ScreenSwitchControl.MaxPage = maxPage
            ' Label highlighting is refreshed once all saved values are in place.
            SetReasonColor()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' Marks the creation-type label lime and bold when it is required (style 27 outside
    ''' Reference). The support-office combo is disabled and cleared for a blank type or code 2, and
    ''' enabled for codes 1 and 3; any other code leaves its enabled state unchanged.
    ''' </summary>
    Private Sub SetKyotakuServiceEnabled()
        icmb_KSKSakuseiKubun.BackColor = Color.White
        Dim info As BasicInfo = StyleInvoice.GetBasicInfo()
        If currentMode <> PageMode.Reference AndAlso info.GetStyleNo.Equals("27") Then
            lbl_KSKSakuseiKubun.BackColor = Color.Lime
            lbl_KSKSakuseiKubun.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
        Else
            lbl_KSKSakuseiKubun.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KSKSakuseiKubun.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If
        ' Exits before reading SubItems, since the blank entry's subitem is a String, not a
        ' CodeName.
        If String.IsNullOrEmpty(icmb_KSKSakuseiKubun.SelectedItem) Then
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
            lbl_KSKSienJgs.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!)
            SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)
            Exit Sub

        End If
        Dim index As Integer = icmb_KSKSakuseiKubun.SelectedIndex
        Dim codeName As CodeName = icmb_KSKSakuseiKubun.SubItems(index)
        ' For creation type 1, enabling this combo is what makes ClickNext run its office-service
        ' checks.
        If codeName.GetCode.Equals("2") Then
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
        ElseIf codeName.GetCode.Equals("1") OrElse _
            codeName.GetCode.Equals("3") Then
            icmb_KSKSienJgs.Enabled = True

        End If
        SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)
        ' In edit modes, the support-office label is highlighted whenever the type is not 2.
        If currentMode <> PageMode.Reference Then
            If Not codeName.GetCode.Equals("2") Then
                lbl_KSKSienJgs.BackColor = Color.Lime
                lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Else
                lbl_KSKSienJgs.BackColor = Color.FromArgb(192, 255, 255)
                lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!)
            End If
        End If
    End Sub
    Private Sub icmb_KubunNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_KSKSakuseiKubun.SelectedIndexChanged
        ' A selection cleared to Nothing, as the Delete handler does, is ignored; that handler
        ' does its own clearing.
        If icmb_KSKSakuseiKubun.SelectedItem IsNot Nothing Then
            SetKyotakuServiceEnabled()
        End If

    End Sub
    ''' <summary>
    ''' 中止理由のコンボ
    ''' </summary>
    Private Sub icmb_Reason_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Reason.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Sets -1 rather than the blank entry 0. Both count as no reason, because the checks
            ' test for an index of at least 1.
            icmb_Reason.SelectedIndex = -1
            SetReasonColor()
        End If
    End Sub
    ''' <summary>
    ''' サービス計画-作成区分のコンボ
    ''' </summary>
    Private Sub icmb_KSKSakuseiKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KSKSakuseiKubun.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Repeats the blank branch of SetKyotakuServiceEnabled by hand, because the
            ' SelectedIndexChanged handler skips a Nothing selection.
            icmb_KSKSakuseiKubun.SelectedIndex = -1
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
            SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)
            lbl_KSKSienJgs.BackColor = Color.FromArgb(192, 255, 255)
            lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!)
        End If
    End Sub
    ''' <summary>
    ''' コンボボックスの背景を設定する(無効の場合)
    ''' </summary>
    ''' <param name="color">背景色</param>
    ''' <param name="ComboBox">対象のコンボボックス</param>
    ''' <remarks></remarks>
    Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)
        ' The color is applied only to enabled combos; a disabled one always gets the system
        ' control color, so a pink reset cannot mark a disabled field.
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub

    ''' <summary>
    ''' 中止理由のコンボ
    ''' </summary>
    Private Sub icmb_Reason_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Reason.SelectedIndexChanged
        ' Reason changes refresh the required-field highlighting.
        SetReasonColor()
    End Sub
    ''' <summary>
    ''' 中止年月日
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub idt_Days2_DateChanged() Handles idt_Days2.DateChanged
        ' A stop-date change can make the reason required, so the highlighting is refreshed.
        SetReasonColor()
    End Sub
    ''' <summary>
    ''' 中止理由、中止年月日の背景色を設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetReasonColor()
        ' Reference mode leaves the labels as they are. For styles 03 and 14, a stop date or a
        ' reason highlights both labels, mirroring the two-way requirement checked in ClickNext.
        If currentMode <> PageMode.Reference Then

            Dim info As BasicInfo = StyleInvoice.GetBasicInfo
            If info.GetStyleNo = "03" OrElse info.GetStyleNo = "14" Then
                If String.IsNullOrEmpty(idt_Days2.DominicalDate) = False OrElse icmb_Reason.SelectedIndex >= 1 Then
                    lbl_StopReason.BackColor = Color.Lime
                    lbl_StopReason.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

                    lbl_EndYyMmDd.BackColor = Color.Lime
                    lbl_EndYyMmDd.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Else
                    lbl_StopReason.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_StopReason.Font = New Font("ＭＳ ゴシック", 9.75!)

                    lbl_EndYyMmDd.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_EndYyMmDd.Font = New Font("ＭＳ ゴシック", 9.75!)
                End If
            Else
                ' Other styles never highlight the reason label. The stop-date label is
                ' highlighted only while a reason of index 1 or more is chosen.
                lbl_StopReason.BackColor = Color.FromArgb(192, 255, 255)
                lbl_StopReason.Font = New Font("ＭＳ ゴシック", 9.75!)
                If icmb_Reason.SelectedIndex >= 1 Then
                    lbl_EndYyMmDd.BackColor = Color.Lime
                    lbl_EndYyMmDd.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
                Else
                    lbl_EndYyMmDd.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_EndYyMmDd.Font = New Font("ＭＳ ゴシック", 9.75!)
                End If
            End If
        End If
    End Sub
End Class
End Namespace
