' Implements one WinForms page of an invoice wizard where the user edits a stay period (start
' date, end date, real days), a creation type and a support office, and sees the invoice's
' public-expense data. SetData must run first: it stores the IStyleInvoice, snapshots the three
' public-expense entries into a hashtable, fills both combo boxes from a DataController, and
' restores the saved values. The Next handler validates the inputs, writes them back into
' BasicInfo, pushes the hashtable back through UpdatePublicExpenseDetailInfo, and then notifies
' the observer. Back and Return only notify. The mode passed to the constructor decides whether
' validation and write-back run and whether inputs are disabled.
Imports UI.Common
Imports Business.Invoice
Imports Controller.Invoice
Imports Business.Ledger.Office
Imports Business.ControlMaster.TO

Namespace UI.Invoice
''' <summary>
''' With the parameterless constructor no observer is set and currentMode keeps its default value,
''' so navigation notifications have no target set here.
''' </summary>
Public Class KihonTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation


    ''' <summary>
    ''' Wraps the observer given to the constructor; every page transition and cancel is reported
    ''' through it.
    ''' </summary>
    Private observable As InvoiceObservable = New InvoiceObservable()
    ''' <summary>
    ''' Assigned only in SetData. The Next handler dereferences it in every mode except Reference,
    ''' so SetData has to run before Next is clicked.
    ''' </summary>
    Private StyleInvoice As Business.Invoice.IStyleInvoice
    ''' <summary>
    ''' Creation and Open run validation and write-back on Next. Reference disables inputs and skips
    ''' the public-expense update; other modes still get the update but no validation.
    ''' </summary>
    Private currentMode As PageMode
    ''' <summary>
    ''' Maps keys 1 to 3 to the BasicPublicExpense entries read in SetData. The same table is handed
    ''' to UpdatePublicExpenseDetailInfo on Next.
    ''' </summary>
    Private publicExpenseHT As Hashtable = New Hashtable

    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '-------------------------------------------------------------
    ' コンストラクタ
    ' <argument> observer : オブザーバー </argument>
    ' <returns> なし </returns>
    '-------------------------------------------------------------
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)

        ' Runs InitializeComponent so the designer controls exist before the observer and mode are
        ' stored.
        Me.New()

        Me.observable.SetObserver(observer)
        Me.currentMode = mode

    End Sub

    '-------------------------------------------------------------
    ' ScreenSwitchControl.ClickNext イベントハンドラ
    '-------------------------------------------------------------
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext

        ' Any InvalidDataException, whether from a validator or thrown below, or any
        ' BusinessException lands in the catches. Either way NotifyNextPage is skipped, so the
        ' wizard stays on this page.
        Try

            ' 作成モード・オープンモード
            If Me.currentMode = PageMode.Creation OrElse Me.currentMode = PageMode.Open Then
                ' ビジネスオブジェクト生成
                Dim basicInfo As Business.Invoice.TO.BasicInfo = Me.StyleInvoice.GetBasicInfo

                ' 生命保険の入力チェック
                If (basicInfo.GetUser().IsLifeInsurance() AndAlso _
                    Not (Me.StyleInvoice.GetBasicInfo().GetLawNo(1) = "12" Or _
                            Me.StyleInvoice.GetBasicInfo().GetLawNo(2) = "12" Or _
                            Me.StyleInvoice.GetBasicInfo().GetLawNo(3) = "12")) Then
                    ' 生活保護ではない、生活保護の公費が設定されていないかチェック
                    If (MessageBoxViewer.ShowDialog("WKN040") = Windows.Forms.DialogResult.OK) Then
                        ' Reached when the user is flagged as life insurance and none of the three
                        ' law numbers is "12". OK on WKN040 leaves the handler without saving; any
                        ' other answer continues to the remaining checks.
                        Exit Sub
                    End If
                End If

                ' 生保単独請求
                If basicInfo.GetLawNo(1) = "12" And basicInfo.GetLawNo(2) = "12" And basicInfo.GetLawNo(3) = "12" AndAlso _
                    MessageBoxViewer.ShowDialog("WKN080") = Windows.Forms.DialogResult.OK Then
                    ' The plain And operators evaluate all three comparisons, and AndAlso shows
                    ' WKN080 only when every law number is "12". OK aborts without saving.
                    Exit Sub
                End If

                ' 入力前処理
                Me.idt_PFrom.ComboColor = Color.White
                ' Clears highlighting left by a previous failed attempt before checking again; a
                ' failing check below may paint a control pink again.
                Me.idt_PTo.ComboColor = Color.White
                Me.inm_PJituDays.BackColor = Color.White
                ' SetComboBoxBackColor applies white only to enabled combos; disabled ones get the
                ' system control colour.
                Me.SetComboBoxBackColor(Color.White, icmb_KSKSakuseiKubun)
                Me.SetComboBoxBackColor(Color.White, icmb_KSKSienJgs)

                ' 必須チェック。
                UIDataValidator.CheckRequire(Me.icmb_KSKSakuseiKubun)
                ' The support office is required only while its combo is enabled.
                ' SetKyotakuServiceEnabled disables it for creation type "2".
                If Me.icmb_KSKSienJgs.Enabled Then
                    UIDataValidator.CheckRequire(Me.icmb_KSKSienJgs)

                    '画面上の「作成区分」が「02:短期入所時利用（正）」以外の場合
                    Dim createKubun As CodeName = CType(Me.icmb_KSKSakuseiKubun.SubItems.Item(Me.icmb_KSKSakuseiKubun.SelectedIndex), CodeName)
                    ' For any code other than "2" the office is checked further, but only codes
                    ' "1" and "3" have a rule below.
                    If Not createKubun.GetCode.Equals("2") Then

                        '事業所選択
                        Dim supordtOffice As New Controller.Invoice.DataController
                        ' Looks the office up again by the number of the selected item, so the
                        ' service checks use the data returned by DataController rather than the
                        ' object held in the combo.
                        Dim officeInfo As Business.Ledger.MOffice.TO.Office = supordtOffice.GetSupportOffice(CType(Me.icmb_KSKSienJgs.SubItems.Item(Me.icmb_KSKSienJgs.SelectedIndex), Business.Ledger.MOffice.TO.Office).GetOfficeNo)

                        '選択した支援事業所が居宅である場合
                        If officeInfo.GetOfficeKind().Equals("1") Then
                            '作成区分が【01:初回利用（正）】の場合
                            If createKubun.GetCode.Equals("1") Then

                                ' When the office kind is "1" and the creation type is "1", the
                                ' office must offer at least one of the service codes 43, 73 or 77
                                ' in the service month. Otherwise the combo turns pink and WKW087
                                ' is thrown with the combo attached, so the catch shows the
                                ' message and focuses that combo.
                                If Not officeInfo.HasOfficeService("43", basicInfo.GetServiceYmm) AndAlso _
                                   Not officeInfo.HasOfficeService("73", basicInfo.GetServiceYmm) AndAlso _
                                   Not officeInfo.HasOfficeService("77", basicInfo.GetServiceYmm) Then
                                    ' 入力エラーとしてメッセージを表示します。
                                    Me.icmb_KSKSienJgs.BackColor = Color.Pink

                                    ' The service list and the creation type name in brackets
                                    ' become the two parameters of WKW087.
                                    Dim service As String = "「43:居宅支援」「73:小規模多機能」「77:複合型看小」のいずれも"
                                    Dim createKubunMsg As String = "「" & createKubun.GetName & "」"
                                    Throw New InvalidDataException("WKW087", New String() {service, createKubunMsg}, Me.icmb_KSKSienJgs)
                                End If
                            ElseIf createKubun.GetCode.Equals("3") Then
                                '作成区分が【03:予防のみ】の場合
                                If Not officeInfo.HasOfficeService("46", basicInfo.GetServiceYmm) AndAlso _
                                   Not officeInfo.HasOfficeService("75", basicInfo.GetServiceYmm) AndAlso _
                                   Not officeInfo.HasOfficeService("AF", basicInfo.GetServiceYmm) Then
                                    ' 入力エラーとしてメッセージを表示します。
                                    Me.icmb_KSKSienJgs.BackColor = Color.Pink

                                    ' Same rule for creation type "3", using the service codes 46,
                                    ' 75 and AF.
                                    Dim service As String = "「46:予防支援」「75:予防多機能型」「AF:予防ケアマネ」のいずれも"
                                    Dim createKubunMsg As String = "「" & createKubun.GetName & "」"
                                    Throw New InvalidDataException("WKW087", New String() {service, createKubunMsg}, Me.icmb_KSKSienJgs)
                                End If
                            End If
                        End If

                    End If
                End If

                ' 入所年月日 の入力チェック
                UIDataValidator.CheckRequire(Me.idt_PFrom)
                ' 未来日チェック
                InvoiceDataValidator.CheckFutureDaysStart(Me.idt_PFrom, basicInfo.GetServiceYmm)

                ' 退所年月日 の未来日チェック
                If String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) = False Then
                    ' The start date is required, but the end date is optional, so its future-date
                    ' check runs only when an end date was entered.
                    InvoiceDataValidator.CheckFutureDaysEnd(Me.idt_PTo, basicInfo.GetServiceYmm)
                End If

                ' 退所年月日 入所年月日以降チェック
                If String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) = False Then
                    ' Checks that the end date is not before the start date; the two strings are
                    ' the field names used in the message.
                    UIDataValidator.CheckRange(Me.idt_PFrom, Me.idt_PTo, "退所年月日", "入所年月日")
                End If

                '実日数がからの場合、０をいれる
                If Me.inm_PJituDays.Text.Equals(String.Empty) Then
                    ' An empty real-days box becomes "0" so the numeric checks below always see a
                    ' number. SetData shows a stored 0 as blank again.
                    Me.inm_PJituDays.Text = "0"
                End If

                ' 期間内日数範囲 入所年月日だけあって、退所年月日がない場合
                If String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) Then
                    ' Without an end date the start date is checked against the service month
                    ' alone; with one, the start and end dates are checked as a pair.
                    InvoiceDataValidator.CheckDayRange(Me.idt_PFrom, basicInfo.GetServiceYmm)
                Else
                    ' 期間内日数範囲 両方の日付がある場合
                    InvoiceDataValidator.CheckDayRange(Me.idt_PFrom, Me.idt_PTo)
                End If

                ' 実日数 数値チェック 
                InvoiceDataValidator.CheckRealDays(Me.inm_PJituDays)
                ' 実日数 請求限度額チェック
                InvoiceDataValidator.CheckMaxClaimYmm(Me.inm_PJituDays, basicInfo.GetServiceYmm)
                ' 実日数 期間内日数チェック
                InvoiceDataValidator.CheckRealDays(Me.inm_PJituDays, Me.idt_PTo, Me.idt_PFrom, basicInfo.GetServiceYmm)

                ' BasicInfo への設定
                If Me.icmb_KSKSakuseiKubun.SelectedItem IsNot Nothing Then
                    ' Stores the code of the selected creation type, for example "1", not its
                    ' display name. With no selection an empty string is stored.
                    Dim creationType As Business.ControlMaster.TO.CodeName = CType(Me.icmb_KSKSakuseiKubun.SubItems.Item(Me.icmb_KSKSakuseiKubun.SelectedIndex), CodeName)
                    basicInfo.SetCreationType(creationType.GetCode)
                Else
                    basicInfo.SetCreationType(String.Empty)
                End If

                ' For creation type "2" SetKyotakuServiceEnabled cleared this selection to -1, so
                ' an empty office number is stored in that case.
                If Me.icmb_KSKSienJgs.SelectedItem IsNot Nothing Then
                    Dim selectedOffice As Business.Ledger.MOffice.TO.Office = CType(Me.icmb_KSKSienJgs.SubItems.Item(Me.icmb_KSKSienJgs.SelectedIndex), Business.Ledger.MOffice.TO.Office)
                    basicInfo.SetSupportOfficeNo(selectedOffice.GetOfficeNo)
                Else
                    basicInfo.SetSupportOfficeNo(String.Empty)
                End If

                ' The date controls hold Japanese-era dates; BasicInfo receives Gregorian strings,
                ' and an empty end date is stored as an empty string.
                basicInfo.SetHospitalizationYmd(Util.DateUtil.ToDominicalDate(Me.idt_PFrom.JapaneseDate))
                If String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) Then
                    basicInfo.SetLeavingHospitalYmd(String.Empty)
                Else
                    basicInfo.SetLeavingHospitalYmd(Util.DateUtil.ToDominicalDate(Me.idt_PTo.JapaneseDate))
                End If
                ' Real days are stored as a 16-bit integer taken from the control's Value.
                basicInfo.SetServiceDays(Convert.ToInt16(Me.inm_PJituDays.Value))

                ' Every check above throws before the first setter runs, so a rejected input
                ' leaves BasicInfo untouched. Only a fully valid page reaches this write-back.
                Me.StyleInvoice.SetBasicInfo(basicInfo)

            End If

            '参照モードの際は、公費情報更新を読み飛ばす
            If Not Me.currentMode = PageMode.Reference Then
                ' True only in Creation mode; Open mode passes False to
                ' UpdatePublicExpenseDetailInfo.
                Dim isSyusei As Boolean = False
                If Me.currentMode = PageMode.Creation Then
                    isSyusei = True
                End If

                '公費情報へ反映
                Me.StyleInvoice.UpdatePublicExpenseDetailInfo(Me.publicExpenseHT, isSyusei)

            End If

            ' 通知
            Me.observable.NotifyNextPage(PageTransition.NextPage)

        Catch icde As InvalidDataException

            ' Shows the message code and parameters that the validator or the throw above placed
            ' in the exception.
            MessageBoxViewer.ShowDialog(icde.GetCode, icde.GetParams)

            ' 入力フォーカスを設定
            If Not icde.GetControl Is Nothing Then
                ' Moves focus to the control carried by the exception, for example the support
                ' office combo for WKW087.
                icde.GetControl.Focus()
            End If

        Catch be As Business.BusinessException
            ' Business errors only show the error dialog; no control is focused.
            MessageBoxViewer.ShowErrorDialog(be)
        End Try

    End Sub

    '-------------------------------------------------------------
    ' ScreenSwitchControl.ClickBack イベントハンドラ
    '-------------------------------------------------------------
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' 通知
        Me.observable.NotifyNextPage(PageTransition.PrePage)
    End Sub


    '-------------------------------------------------------------
    ' ScreenSwitchControl.ClickReturn イベントハンドラ
    '-------------------------------------------------------------
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn

        ' 参照モード
        If Not Me.currentMode = PageMode.Reference Then
            ' Outside Reference mode the user confirms leaving through QKC031, with the target
            ' screen name as its parameter. Only No stays on the page; any other result cancels.
            ' Reference mode cancels without asking.
            Dim tmpMsg(0) As String
            tmpMsg(0) = "利用者選択画面"
            If MessageBoxViewer.ShowDialog("QKC031", tmpMsg) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.observable.NotifyCancel()

    End Sub

    '----------------------------------------------------------------------
    ' inm_PJituDays　KeyPress
    ' 【複合ボックス】"-"を入力しない
    '----------------------------------------------------------------------
    Private Sub inm_PJituDays_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_PJituDays.KeyPress

        ' Rejecting the minus key keeps typed real-days values non-negative. KeyPress does not see
        ' pasted text, so the numeric checks on Next still apply.
        Dim tmpChar As String = e.KeyChar.ToString()

        If tmpChar = "-" Then
            e.Handled = True
        End If

    End Sub

    '-------------------------------------------------------------
    ' 画面遷移処理
    '-------------------------------------------------------------
#Region " 画面遷移処理 "

    '------------------------------------------------------------------------------------------
    ' 画面編集処理
    '------------------------------------------------------------------------------------------
    Public Sub ModeEdit()

        ' モードに応じた制御
        If Me.currentMode = PageMode.Reference Then
            ' In Reference mode the public-expense control is left out of the tab order; in other
            ' modes it is included.
            Me.PublicExpenseControl.TabStop = False
        Else
            Me.PublicExpenseControl.TabStop = True
        End If

    End Sub

    '-------------------------------------------------------------
    ' 表示ロジック
    ' <argument> siinfo    : 請求書オブジェクト</argument>
    ' <returns> なし </returns>
    '-------------------------------------------------------------
    Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData

        ' Business errors while loading show a dialog and leave the page partly filled.
        Try
            '公費コントロール
            Me.PublicExpenseControl.SetStyleInvoice(StyleInvoice)

            Me.StyleInvoice = StyleInvoice

            '編集モード前に取得
            Dim basicInfo As Business.Invoice.TO.BasicInfo = Me.StyleInvoice.GetBasicInfo()

            '公費情報ディクショナリ初期化
            Me.publicExpenseHT.Clear()

            ' The table is cleared first because Hashtable.Add throws on an existing key, so
            ' calling SetData a second time would otherwise fail at key 1.
            Dim tmp_Pub1 As Business.Invoice.TO.BasicPublicExpense = basicInfo.GetBasicPublicExpense(1)
            Dim tmp_Pub2 As Business.Invoice.TO.BasicPublicExpense = basicInfo.GetBasicPublicExpense(2)
            Dim tmp_Pub3 As Business.Invoice.TO.BasicPublicExpense = basicInfo.GetBasicPublicExpense(3)

            '公費情報
            publicExpenseHT.Add(1, tmp_Pub1)
            publicExpenseHT.Add(2, tmp_Pub2)
            publicExpenseHT.Add(3, tmp_Pub3)

            ' Fills the title band with the service month, user name, style name, care state and
            ' insurance period.
            Me.ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm)
            Me.ctrl_Title.SetUserName(basicInfo.GetName)
            Me.ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo().GetStyleName())
            Me.ctrl_Title.SetYkgjtikbn(basicInfo.GetCareStateName)
            Me.ctrl_Title.SetYkgjtiYmd(basicInfo.GetUserInsuranceStartYmd, basicInfo.GetUserInsuranceEndYmd)

            ' 生年月日
            Me.lbl_HHIBirth.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetBirthDay)
            ' 要介護度
            Me.lbl_HHIYK.Text = basicInfo.GetCareStateName
            ' 性別
            Me.lbl_HHIMaleFemale.Text = basicInfo.GetSexName
            ' 有効期間開始日
            Me.lbl_HHIStartYMD.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetUserInsuranceStartYmd)
            ' 有効期間終了日
            Me.lbl_HHIEndYMD.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetUserInsuranceEndYmd)


            ' Both combos are cleared before filling, so repeated SetData calls do not duplicate
            ' entries. Each business object is stored in SubItems under the index returned by
            ' Items.Add, which keeps the display text and the object paired by position.
            Dim invoiceController As DataController = New DataController()
            Me.icmb_KSKSakuseiKubun.Clear()
            Dim creationTypes As IList = invoiceController.GetCreationTypes()
            For i As Integer = 0 To creationTypes.Count - 1 Step 1
                Dim supportOffice As CodeName = CType(creationTypes.Item(i), CodeName)
                Dim index As Integer = Me.icmb_KSKSakuseiKubun.Items.Add(supportOffice.GetName)
                Me.icmb_KSKSakuseiKubun.SubItems.Add(index, supportOffice)
            Next

            Me.icmb_KSKSienJgs.Clear()
            Dim supportOffices As IList = invoiceController.GetSupportOffices()
            For Each supportOffice As Business.Ledger.MOffice.TO.Office In supportOffices
                ' Items display as office number, colon, office name, while the Office object
                ' itself sits in SubItems.
                Dim index As Integer = Me.icmb_KSKSienJgs.Items.Add(supportOffice.GetOfficeNo & ":" & supportOffice.GetOfficeName)
                Me.icmb_KSKSienJgs.SubItems.Add(index, supportOffice)
            Next

            ' Restores the saved creation type by matching codes. If no code matches, the loop
            ' sets no index, and the support office state then depends on whatever selection the
            ' combo still holds.
            Dim creationKubun As String = basicInfo.GetCreationType
            For i As Integer = 0 To Me.icmb_KSKSakuseiKubun.Items.Count - 1 Step 1
                If CType(Me.icmb_KSKSakuseiKubun.SubItems(i), CodeName).GetCode.Equals(creationKubun) Then
                    Me.icmb_KSKSakuseiKubun.SelectedIndex = i
                    Exit For
                End If
            Next
            ' Same restoration for the support office, matched by office number.
            Dim supportoffice2 As String = basicInfo.GetSupportOfficeNo
            For i As Integer = 0 To Me.icmb_KSKSienJgs.Items.Count - 1 Step 1
                If CType(Me.icmb_KSKSienJgs.SubItems(i), Business.Ledger.MOffice.TO.Office).GetOfficeNo.Equals(supportoffice2) Then
                    Me.icmb_KSKSienJgs.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Styles 22, 23 and 25 relabel the period headers and group title; other styles keep
            ' the designer text.
            Select Case basicInfo.GetStyleNo
                Case "22", "23", "25"
                    '様式22、23、25の場合は「入居年月日」「退居年月日」
                    Me.lbl_PeriodHeader1.Text = "入居年月日"
                    Me.lbl_PeriodHeader2.Text = "退居年月日"
                    Me.grp_Houmon.Text = "短期入居期間"
            End Select

            ' 入所年月日
            If String.IsNullOrEmpty(basicInfo.GetHospitalizationYmd) Then
                ' An empty stored date leaves the control blank and sets its era from the service
                ' month instead of today's date.
                Me.idt_PFrom.DominicalDate = String.Empty
                Me.idt_PFrom.SetGengouToSystemTime(basicInfo.GetServiceYmm)
            Else
                Me.idt_PFrom.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicInfo.GetHospitalizationYmd)
            End If

            ' 退所年月日
            If String.IsNullOrEmpty(basicInfo.GetLeavingHospitalYmd) Then
                Me.idt_PTo.DominicalDate = String.Empty
                Me.idt_PTo.SetGengouToSystemTime(basicInfo.GetServiceYmm)
            Else
                Me.idt_PTo.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicInfo.GetLeavingHospitalYmd)
            End If

            ' 実日数
            If CStr(basicInfo.GetServiceDays) = "0" Then
                ' A stored value of 0 is shown as blank, which matches Next turning blank back
                ' into "0".
                Me.inm_PJituDays.Text = ""
            Else
                Me.inm_PJituDays.Text = CStr(basicInfo.GetServiceDays)
            End If

            ' Sets the tab order of the public-expense control for the current mode.
            Me.ModeEdit()

            If Me.StyleInvoice.GetUserPublicExpenseList.Count = 0 Then
                ' With no user public-expense entries the register button on the public-expense
                ' control is disabled.
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            End If

            Me.PublicExpenseControl.UseKohi()

            'モードに応じた項目制御
            Me.SetKyotakuServiceEnabled()

            ' モードに応じた制御
            If Me.currentMode = PageMode.Reference Then
                ' Reference mode disables the inputs after SetKyotakuServiceEnabled, overriding
                ' any state it set. SetComboBoxBackColor then sees disabled combos and applies the
                ' system control colour instead of white.
                Me.idt_PFrom.Enabled = False
                Me.idt_PTo.Enabled = False
                Me.inm_PJituDays.Enabled = False


                '公費情報
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False

                Me.icmb_KSKSakuseiKubun.Enabled = False
                Me.icmb_KSKSienJgs.Enabled = False
                Me.SetComboBoxBackColor(Color.White, Me.icmb_KSKSakuseiKubun)
                Me.SetComboBoxBackColor(Color.White, Me.icmb_KSKSienJgs)

            End If

            ' ScreenSwitchControl 初期化
            Me.ctrl_ScreenSwitchControl.StyleNo = basicInfo.GetStyleNo
            ' The screen switch control gets the style, mode and page count, presumably to decide
            ' its own navigation; that code is not shown here.
            Me.ctrl_ScreenSwitchControl.CurrentMode = Me.currentMode
            Me.ctrl_ScreenSwitchControl.MaxPage = maxPage
        Catch be As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(be)
        End Try
    End Sub

    '----------------------------------------------------------------------
    ' 居宅サービス計画の入力制御
    ' <argument>なし</argument>
    ' <return>なし</return>
    '----------------------------------------------------------------------
    Private Sub SetKyotakuServiceEnabled()

        ' 背景色を白にする
        Me.icmb_KSKSakuseiKubun.BackColor = Color.White

        ' Without a creation type the support office combo is disabled and cleared, and its label
        ' gets the plain cyan style. SetLabelColor is skipped in this branch because it needs a
        ' selected creation type.
        If Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
            '選択なしの場合
            Me.icmb_KSKSienJgs.Enabled = False
            Me.icmb_KSKSienJgs.SelectedIndex = -1
            Me.SetComboBoxBackColor(Color.White, Me.icmb_KSKSienJgs)

            Me.lbl_KSKSienJgs.BackColor = Color.FromArgb(192, 255, 255)
            Me.lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!)
        Else
            Dim creationKubun As CodeName = CType(Me.icmb_KSKSakuseiKubun.SubItems.Item(Me.icmb_KSKSakuseiKubun.SelectedIndex), CodeName)

            ' Code "2" disables and clears the support office, codes "1" and "3" enable it, and
            ' any other code leaves its enabled state as it was.
            If creationKubun.GetCode.Equals("2") Then
                '"02"短期入所時利用(正)の場合
                '事業所選択フォーカスをあてない
                Me.icmb_KSKSienJgs.Enabled = False
                Me.icmb_KSKSienJgs.SelectedIndex = -1

            ElseIf creationKubun.GetCode.Equals("1") OrElse creationKubun.GetCode.Equals("3") Then
                '"01"初回利用(正)、"03"予防
                Me.icmb_KSKSienJgs.Enabled = True

            End If

            ' Recolours after the enabled state changes, giving white when enabled and the system
            ' colour when disabled.
            Me.SetComboBoxBackColor(Color.White, Me.icmb_KSKSienJgs)

            'ラベル色制御
            Me.SetLabelColor()

        End If

    End Sub

    '----------------------------------------------------------------------
    ' ■■ 作成区分 変更イベント
    '   -作成区分による画面制御
    '----------------------------------------------------------------------
    Private Sub icmb_KSKSakuseiKubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_KSKSakuseiKubun.SelectedIndexChanged

        ' Runs only when a creation type is selected, so clearing the selection leaves the support
        ' office state unchanged. Setting SelectedIndex in SetData also raises this event.
        If Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing = False Then
            Me.SetKyotakuServiceEnabled()
        End If
    End Sub

    '----------------------------------------------------------------------
    ' 入力ロジック
    '----------------------------------------------------------------------
    '------------------------------------------------------------------------------------------
    ' 指定されたコンボボックスを有効状態（入力可能）なら入力項目色に、無効ならコントロール色にする
    ' <argument>newColor      : セットする色</argument>
    ' <argument>ComboBox      : コンボボックス</argument>
    ' <return> なし <return>
    '------------------------------------------------------------------------------------------
    Private Sub SetComboBoxBackColor(ByVal newColor As Color, ByVal ComboBox As CustomControl.CustomComboBox)
        ' The colour argument applies only to an enabled combo; a disabled combo always gets
        ' SystemColors.Control.
        If ComboBox.Enabled = True Then
            ComboBox.BackColor = newColor
        Else
            ComboBox.BackColor = SystemColors.Control
        End If
    End Sub

    '------------------------------------------------------------------------------------------
    ' ラベル色制御
    ' <argument>なし</argument>
    ' <return>なし</return>
    '------------------------------------------------------------------------------------------
    Private Sub SetLabelColor()
        ' In Reference mode the labels keep their current colours.
        If Me.currentMode = PageMode.Reference Then
            '参照時は制御無し
        Else
            ' Reads SubItems at SelectedIndex; the only caller reaches this point only after
            ' checking that a creation type is selected.
            Dim createKubun As CodeName = CType(Me.icmb_KSKSakuseiKubun.SubItems.Item(Me.icmb_KSKSakuseiKubun.SelectedIndex), CodeName)
            ' Enabled inputs get a lime bold label, and disabled ones get the plain cyan style.
            If Me.idt_PFrom.Enabled = True Then
                Me.lbl_PeriodHeader1.BackColor = Color.Lime
                Me.lbl_PeriodHeader1.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Else
                Me.lbl_PeriodHeader1.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_PeriodHeader1.Font = New Font("ＭＳ ゴシック", 9.75!)
            End If

            If Me.icmb_KSKSakuseiKubun.Enabled = True Then
                Me.lbl_KSKSakuseiKubun.BackColor = Color.Lime
                Me.lbl_KSKSakuseiKubun.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Else
                Me.lbl_KSKSakuseiKubun.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KSKSakuseiKubun.Font = New Font("ＭＳ ゴシック", 9.75!)
            End If

            ' The support office label is styled by creation type, not by the combo's Enabled
            ' flag, so any code other than "2" gets the lime bold style.
            If Not createKubun.GetCode.Equals("2") Then
                '支援事業所
                Me.lbl_KSKSienJgs.BackColor = Color.Lime
                Me.lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)

            Else
                Me.lbl_KSKSienJgs.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_KSKSienJgs.Font = New Font("ＭＳ ゴシック", 9.75!)
            End If

        End If

    End Sub

#End Region
End Class
End Namespace
