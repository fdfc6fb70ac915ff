' Implements one page of an invoice wizard: it shows the insured person's basic details and lets
' the user enter a creation type, a support office, start and end dates and a discontinuance
' reason. SetData fills the lists from DataController and loads the values from the style
' invoice's BasicInfo. It also takes the page mode, which decides which inputs are locked. On
' Next, the inputs are validated, written back into BasicInfo and saved to the style invoice, and
' then the observer is told to change page. SetData must run before Next, because StyleInvoice is
' only assigned there.
Option Strict On
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.DateUtil
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' Hosted through IInvoiceDataOperation.SetData. Page changes and cancellation reach the host only
''' through the observable field.
''' </summary>
Public Class KihonHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "メンバー変数"
    ''' <summary>
    ''' Holds the observer given to the two-argument constructor; NotifyNextPage and NotifyCancel go
    ''' through it.
    ''' </summary>
    Private observable As New InvoiceObservable
    ''' <summary>
    ''' Assigned only in SetData; the Next handler and checkServices both read BasicInfo from it.
    ''' </summary>
    Private StyleInvoice As Business.Invoice.IStyleInvoice
    ''' <summary>
    ''' Set once by the constructor. Chooses whether Next validates and saves, whether Return asks
    ''' for confirmation, and which controls SetData locks.
    ''' </summary>
    Private currentMode As PageMode
#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()

        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        '最初は公費情報を表示
        tab_Info.SelectedIndex = 1

    End Sub

#End Region

#Region "コンストラクタ"

    ''' <param name="observer">オブザーバー</param>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Runs designer initialisation first, so the browser control exists before SetGuide
        ' navigates it.
        Me.New()
        Me.observable.SetObserver(observer)
        Me.currentMode = mode
        Me.SetGuide()
    End Sub

#End Region

#Region "画面初期化処理"
    ''' <summary>
    ''' 初期処理
    ''' </summary>
    Private Sub SetGuide()
        ' Loads the guide page shown beside the inputs; the file name is appended to the HTML
        ' directory string as it stands.
        Me.WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory + "Invoice/KihonHoumonTsusyo.html")
        ' Stops files dropped on the browser from navigating it away from the guide page.
        Me.WebBrowser.RegisterAsDropTarget = False
    End Sub

#End Region

#Region "画面遷移処理"
    ''' <summary>
    ''' 次へボタンをクリック
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' Validation failures are thrown as InvalidDataException and handled in the Catch below,
        ' so any failed check skips NotifyNextPage and leaves the user on this page.
        Try
            ' Only Creation and Open modes validate and write back; in Reference mode the handler
            ' goes straight to the page notification.
            If currentMode = PageMode.Creation OrElse currentMode = PageMode.Open Then
                Dim info As BasicInfo = Me.StyleInvoice.GetBasicInfo

                '生活保険を選択した場合 「N040」を発出
                If info.GetUser.IsLifeInsurance Then
                    ' Shows N040 when the user has IsLifeInsurance set but none of law slots 1–3
                    ' holds "12". Example: slots "12","","" give no dialog. Answering OK aborts;
                    ' any other answer continues.
                    If (Not ((info.GetLawNo(1) = "12") Or (info.GetLawNo(2) = "12") Or (info.GetLawNo(3) = "12"))) Then
                        If (MessageBoxViewer.ShowDialog("N040") = Windows.Forms.DialogResult.OK) Then
                            Return
                        End If
                    End If
                End If
                ' Shows N080 only when all three law slots hold "12"; OK aborts the move.
                If ((info.GetLawNo(1) = "12") And (info.GetLawNo(2) = "12") And (info.GetLawNo(3) = "12")) Then
                    If (MessageBoxViewer.ShowDialog("N080") = Windows.Forms.DialogResult.OK) Then
                        Return
                    End If
                End If

                'インスタンス作成
                Dim cd As CodeName
                Dim o As Office
                Dim y1 As String
                Dim y2 As String
                Dim type1 As String
                Dim type2 As String

                ' Resets the highlights first, so only a field that fails on this attempt is left
                ' pink.
                Me.idt_Days1.BackColor = Color.White
                Me.idt_Days2.BackColor = Color.White
                Me.icmb_Reason.BackColor = Color.White
                Me.icmb_KSKSakuseiKubun.BackColor = Color.White
                Me.icmb_KSKSienJgs.BackColor = Color.White

                '必須入力チェック「作成区分」
                If Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
                    ' For style "27", a missing creation type is an error (N001, field pink). For
                    ' other styles C048 asks: No returns focus to the field, and any other answer
                    ' continues with an empty creation type.
                    If info.GetStyleNo.Equals("27") Then    '都度請求の場合「N001」を発出、前に戻る
                        Me.icmb_KSKSakuseiKubun.BackColor = Color.Pink
                        Throw New InvalidDataException("N001")
                    ElseIf MessageBoxViewer.ShowDialog("C048") = Windows.Forms.DialogResult.No Then
                        '他の様式の場合、「C048」を発出
                        ActiveControl = icmb_KSKSakuseiKubun
                        Return

                    End If
                End If

                '居宅の場合 支援事業所チェック
                If Me.icmb_KSKSienJgs.Enabled Then

                    '必須入力を行ってください。
                    UIDataValidator.CheckRequire(Me.icmb_KSKSienJgs)
                    ' SubItems(1) holds the CodeName object that SetData stored beside each
                    ' display name.
                    cd = CType(icmb_KSKSakuseiKubun.SelectedItem.SubItems.Item(1).Value, CodeName)

                    '候補のみ　かつ　「作成区分」="2"以外
                    If Not cd.GetCode.Equals("2") Then

                        Dim controller As DataController = New DataController()

                        'サービス種類より、サービス選択が必須
                        o = DirectCast(Me.icmb_KSKSienJgs.SelectedItem.SubItems.Item(1).Value, Office)
                        ' Looks the office up again by number to get its own-office flag and
                        ' service list.
                        Dim sienOffice As Office = controller.GetSupportOffice(o.GetOfficeNo)

                        ' Only the user's own offices are checked against the creation type; other
                        ' offices pass unchecked.
                        If sienOffice.IsOwnOffice Then
                            ' Example: code "1" with an own office that offers none of 43, 73 or
                            ' 77 raises W050, passes both strings as message parameters and
                            ' focuses the office combo.
                            If cd.GetCode.Equals("1") Then
                                If Not sienOffice.HasOfficeService("43") _
                                 AndAlso Not sienOffice.HasOfficeService("73") _
                                 AndAlso Not sienOffice.HasOfficeService("77") Then

                                    '「支援事業所」と「作成区分」の組み合わせにおいて矛盾がある
                                    Me.icmb_KSKSienJgs.BackColor = Color.Pink
                                    y1 = "「43:居宅支援」または「73:小規模多機能」または「77:複合型看小」"
                                    y2 = "「" + cd.GetName + "」"
                                    Throw New InvalidDataException("W050", New String() {y1, y2}, Me.icmb_KSKSienJgs)
                                End If


                            ElseIf cd.GetCode.Equals("3") AndAlso Not sienOffice.HasOfficeService("46") AndAlso _
                                    Not sienOffice.HasOfficeService("75") AndAlso Not sienOffice.HasOfficeService("AF") Then
                                '作成区分＝「3」の場合

                                Me.icmb_KSKSienJgs.BackColor = Color.Pink
                                type1 = "「46:予防支援」または「75:予防小規模」または「AF:予防ケアマネ」"
                                type2 = "「" + cd.GetName + "」"
                                Throw New InvalidDataException("W050", New String() {type1, type2}, Me.icmb_KSKSienJgs)
                            End If
                        End If

                    End If

                End If


                '開始年月日 未来月入力チェック
                If Me.idt_Days1.Value IsNot Nothing Then
                    ' Checks the start date against the invoice's service year-month.
                    InvoiceDataValidator.CheckFutureDaysStart(Me.idt_Days1, info.GetServiceYmm())
                End If

                '様式番号が「03」、「14」の場合
                If info.GetStyleNo = "03" OrElse info.GetStyleNo = "14" Then
                    '中止年月日 未来月入力チェック
                    If Me.idt_Days2.Value IsNot Nothing And Me.icmb_Reason.SelectedIndex >= 0 Then
                        ' Reason code "4" is checked with CheckDiscontinuanceYmmfut; every other
                        ' reason uses CheckDiscontinuanceYmm. The code string comes from
                        ' SubItems(1), as stored in SetData.
                        If Not Me.icmb_Reason.SelectedItem.SubItems.Item(1).Value.Equals("4") Then
                            InvoiceDataValidator.CheckDiscontinuanceYmm(Me.idt_Days2, info.GetServiceYmm())
                        Else
                            InvoiceDataValidator.CheckDiscontinuanceYmmfut(Me.idt_Days2, info.GetServiceYmm())
                        End If
                    End If

                    'チェックに渡す
                    If Me.idt_Days1.Value IsNot Nothing And Me.idt_Days2.Value IsNot Nothing Then
                        ' Checks the start date against the end date as a range, only when both
                        ' are entered.
                        UIDataValidator.CheckRange(Me.idt_Days1, Me.idt_Days2)
                    End If

                    '必須入力チェック「中止年月日」
                    If Me.icmb_Reason.SelectedIndex >= 0 Then
                        ' A selected reason makes the discontinuance date required; the next check
                        ' makes the reason required when a date is set, so the two must be given
                        ' together.
                        UIDataValidator.CheckRequire(Me.idt_Days2)
                    End If

                    '必須入力チェック「中止理由」
                    '「中止年月日」が入力されている場合 「N007」を発出
                    If Not Me.idt_Days2.Value Is Nothing Then
                        UIDataValidator.CheckRequire(Me.icmb_Reason)
                    End If

                End If

                '値をセットする
                If Not Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
                    ' From here every field is written into BasicInfo, and an empty string is
                    ' stored when a field is unset.
                    Dim creationTypeItem As CodeName = DirectCast(Me.icmb_KSKSakuseiKubun.SelectedItem.SubItems.Item(1).Value, CodeName)
                    info.SetCreationType(creationTypeItem.GetCode())
                Else
                    info.SetCreationType(String.Empty)
                End If

                If Not Me.icmb_KSKSienJgs.SelectedItem Is Nothing Then
                    Dim supportOffice As Office = DirectCast(Me.icmb_KSKSienJgs.SelectedItem.SubItems.Item(1).Value, Office)
                    info.SetSupportOfficeNo(supportOffice.GetOfficeNo())
                Else
                    info.SetSupportOfficeNo(String.Empty)
                End If

                If Not Me.idt_Days1.Value Is Nothing Then
                    info.SetStartYmd(DateUtil.ToDominicalDate(Me.idt_Days1.Text))
                Else
                    info.SetStartYmd("")
                End If

                If Not Me.idt_Days2.Value Is Nothing Then
                    info.SetEndYmd(DateUtil.ToDominicalDate(Me.idt_Days2.Text))
                Else
                    info.SetEndYmd("")
                End If

                If Me.icmb_Reason.SelectedIndex < 0 Then
                    info.SetDiscontinuaranceReason("")
                Else
                    info.SetDiscontinuaranceReason(CStr(Me.icmb_Reason.SelectedItem.SubItems.Item(1).Value))
                End If

                ' Saves before the service check, so the entered values are already in the style
                ' invoice even if N150 is thrown next.
                Me.StyleInvoice.SetBasicInfo(info)

                'サービス選択チェック
                Dim controller2 As DataController = New DataController()
                ' Fetches the office services for the service month and style, for checkServices
                ' to scan.
                Dim officeServiceList As System.Collections.IList = controller2.GetOfficeServices(info.GetServiceYmm(), info.GetStyleNo())

                'サービス選択が未選択の場合
                '[訪問介護は必須入力(訪A、訪B、訪C)]、[通所介護は必須入力(通A、通B)]を行ってください。
                If info.GetCreationType.Equals(String.Empty) AndAlso (info.GetStyleNo.Equals("03") Or info.GetStyleNo.Equals("14")) AndAlso checkServices(info.GetStyleNo, officeServiceList) = False Then
                    Throw New InvalidDataException("N150", Me.icmb_KSKSakuseiKubun)
                End If

            End If
            ' Updates the public-expense details only in Creation mode, after all checks have
            ' passed.
            If currentMode = PageMode.Creation Then
                Me.StyleInvoice.UpdatePublicExpenseDetailInfo()
            End If

            Me.observable.NotifyNextPage(PageTransition.NextPage)
        Catch ex As InvalidDataException
            ' Shows the exception's message code with its parameters, then focuses the control
            ' carried by the exception, if it has one.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            ' Business errors are shown as an error dialog, and the page does not change.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Returns True as soon as any OfficeService in the list has kind "31" (style "03" in
    ''' BasicInfo) or kind "34" (any other style); an empty list returns False.
    ''' </summary>
    Private Function checkServices(ByVal styleNo As String, ByVal officeServiceList As System.Collections.IList) As Boolean
        Dim info As BasicInfo = Me.StyleInvoice.GetBasicInfo()
        Dim kind As ServiceKind


        If info.GetStyleNo.Equals("03") Then
            'サービス数分、サービス種類を検索

            For i As Integer = 0 To officeServiceList.Count - 1
                ' Each list element must be an OfficeService, or DirectCast throws
                ' InvalidCastException.
                kind = DirectCast(officeServiceList(i), OfficeService).GetServiceKind
                If kind.GetServiceKindCode.Equals("31") Then
                    Return True
                End If
            Next
        Else
            'サービス数分、サービス種類を検索
            For i As Integer = 0 To officeServiceList.Count - 1
                kind = DirectCast(officeServiceList(i), OfficeService).GetServiceKind
                If kind.GetServiceKindCode.Equals("34") Then
                    Return True
                End If
            Next
        End If

        Return False
    End Function
    ''' <summary>
    ''' 戻るボタンをクリック
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' Back moves to the previous page without validating or saving.
        Me.observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' 「C031」を発出
    ''' </summary>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Reference mode cancels without asking; other modes confirm with C031, naming the
        ' user-selection screen, and No stays on this page.
        If Me.currentMode <> PageMode.Reference Then
            Dim args(0) As String
            args(0) = "利用者選択画面"
            If MessageBoxViewer.ShowDialog("C031", args) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        Me.observable.NotifyCancel()
    End Sub
#End Region

    ''' <summary>
    ''' Removes the public-expense control from the tab order in Open and Reference modes.
    ''' </summary>
    Public Sub ModeEdit()

        If Me.currentMode = PageMode.Open OrElse Me.currentMode = PageMode.Reference Then
            Me.PublicExpenseControl.TabStop = False
        Else
            Me.PublicExpenseControl.TabStop = True
        End If
    End Sub

#Region "データセット"
    ''' <summary>
    ''' データセット
    ''' </summary>
    Public Sub SetData(ByRef StyleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        ' Only BusinessException is caught; a partial load is left as it is and the error dialog
        ' is shown.
        Try
            Me.StyleInvoice = StyleInvoice
            Dim info As BasicInfo = Me.StyleInvoice.GetBasicInfo()
            Me.PublicExpenseControl.SetStyleInvoice(StyleInvoice)

            ' Clears the dates and, below, each list, so values from an earlier SetData call do
            ' not remain.
            Me.idt_Days1.Clear()
            Me.idt_Days2.Clear()
            '中止理由のドロップダウンリストをクリア
            Me.icmb_Reason.Items.Clear()

            Dim invoiceController As DataController = New DataController()
            '中止理由一覧を取得
            Dim reasonList As System.Collections.IList = invoiceController.GetCancelReasonList(info.GetServiceYmm())
            Dim itemIndex As Integer
            Dim reasonItem As CodeName
            For i As Integer = 0 To reasonList.Count - 1
                reasonItem = DirectCast(reasonList(i), CodeName)
                itemIndex = Me.icmb_Reason.Items.Add(reasonItem.GetName())
                '固有キーを保持
                Me.icmb_Reason.Items(itemIndex).SubItems.Add(reasonItem.GetCode())
            Next
            '作成区分一覧を作成
            Me.icmb_KSKSakuseiKubun.Items.Clear()

            Dim creationTypeList As System.Collections.IList = invoiceController.GetCreationTypes()
            Dim itemIdx As Integer
            Dim item As CodeName
            For i As Integer = 0 To creationTypeList.Count - 1
                item = DirectCast(creationTypeList(i), CodeName)
                itemIdx = Me.icmb_KSKSakuseiKubun.Items.Add(item.GetName())
                'コードアイテムを保持
                Me.icmb_KSKSakuseiKubun.Items(itemIdx).SubItems.Add(item)
            Next
            '支援事業所一覧を作成
            Me.icmb_KSKSienJgs.Items.Clear()

            Dim officeList As System.Collections.IList = invoiceController.GetSupportOffices()
            Dim itmIdx As Integer
            Dim officeItem As Office
            For Each officeItem In officeList
                ' Shows "officeNo:officeName" and keeps the Office object in SubItems(1).
                itmIdx = Me.icmb_KSKSienJgs.Items.Add(officeItem.GetOfficeNo + ":" + officeItem.GetOfficeName)
                'コードアイテムを保持
                Me.icmb_KSKSienJgs.Items(itmIdx).SubItems.Add(officeItem)
            Next
            '上部の「タイトル表示」をする 
            Me.ctrl_Title.SetProvisionMonth(info.GetServiceYmm())
            Me.ctrl_Title.SetUserName(info.GetName())
            Me.ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo.GetStyleName())

            '被保険者情報を表示する
            Me.lbl_HHIBirth.Text = ToJapaneseDate(info.GetBirthDay())
            Me.lbl_HHIYK.Text = info.GetCareStateName()
            Me.lbl_HHIMaleFemale.Text = info.GetSexName()
            Me.lbl_HHIStartYMD.Text = ToJapaneseDate(info.GetUserInsuranceStartYmd())
            Me.lbl_HHIEndYMD.Text = ToJapaneseDate(info.GetUserInsuranceEndYmd())

            Dim checkType As String = info.GetCreationType()

            ' Reselects the stored creation type. If nothing matches, for example an empty code,
            ' the combo stays unselected after the earlier Clear.
            For i As Integer = 0 To icmb_KSKSakuseiKubun.Items.Count - 1
                Dim creationType As CodeName = DirectCast(icmb_KSKSakuseiKubun.Items(i).SubItems(1).Value, CodeName)
                If creationType.GetCode.Equals(checkType) Then
                    icmb_KSKSakuseiKubun.SelectedIndex = i
                    Exit For
                End If
            Next

            Dim checkOffice As String = info.GetSupportOfficeNo()

            ' Reselects the stored support office by office number.
            For i As Integer = 0 To icmb_KSKSienJgs.Items.Count - 1
                Dim officeEntry As Office = DirectCast(icmb_KSKSienJgs.Items(i).SubItems(1).Value, Office)
                If officeEntry.GetOfficeNo.Equals(checkOffice) Then
                    icmb_KSKSienJgs.SelectedIndex = i
                    Exit For
                End If
            Next

            ' Shows the stored dates converted with ToJapaneseDate.
            Me.idt_Days1.Text = ToJapaneseDate(info.GetStartYmd())
            Me.idt_Days2.Text = ToJapaneseDate(info.GetEndYmd())

            Dim checkEndReason As String = info.GetDiscontinuaranceReason()

            For i As Integer = 0 To icmb_Reason.Items.Count - 1
                Dim cReason As String = CStr(Me.icmb_Reason.Items(i).SubItems(1).Value)
                If checkEndReason = cReason Then
                    Me.icmb_Reason.SelectedIndex = i
                    Exit For
                End If
            Next

            Me.ModeEdit()

            '公費情報
            Dim oLst As System.Collections.IList = Me.StyleInvoice.GetUserPublicExpenseList()

            '公費情報がなければ、使用するをfalseに
            If oLst.Count = 0 Then
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            Else
                '公費情報が追加されていれば、使用するをfalseに
                If Me.currentMode = PageMode.Open Then
                    Me.PublicExpenseControl.btn_UKToroku.Enabled = False
                End If
            End If

            Me.PublicExpenseControl.UseKohi()

            ' Called explicitly because the selection-change handler returns early when nothing is
            ' selected, and the office combo must still be disabled in that case.
            Me.SetKyotakuServiceEnabled()


            ' Runs after SetKyotakuServiceEnabled, so Reference mode locks every input even if
            ' that method enabled the office combo.
            If Me.currentMode = PageMode.Reference Then
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
                Me.idt_Days1.Enabled = False
                Me.idt_Days2.Enabled = False
                Me.icmb_Reason.Enabled = False
                Me.icmb_KSKSakuseiKubun.Enabled = False
                Me.icmb_KSKSienJgs.Enabled = False
            End If
            ' Style "27" never allows a discontinuance reason to be chosen.
            If info.GetStyleNo = "27" Then
                Me.icmb_Reason.Enabled = False
            End If
            ' Passes the mode and page count to the navigation bar.
            Me.ctrl_ScreenSwitchControl.CurrentMode = Me.currentMode
            Me.ctrl_ScreenSwitchControl.MaxPage = maxPage

        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 作成区分により、支援事業所の入力可否
    ''' </summary>

    Private Sub SetKyotakuServiceEnabled()

        ' Clears any pink highlight left by an earlier failed Next.
        Me.icmb_KSKSakuseiKubun.BackColor = Color.White
        Me.icmb_KSKSienJgs.BackColor = Color.White

        ' With no creation type, no support office may be chosen, and the office selection is
        ' cleared.
        If Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
            Me.icmb_KSKSienJgs.Enabled = False
            Me.icmb_KSKSienJgs.SelectedIndex = -1
            Return
        End If

        Dim cd As CodeName = CType(icmb_KSKSakuseiKubun.SelectedItem.SubItems.Item(1).Value, CodeName)

        '作成区分="2"はロック
        If cd.GetCode.Equals("2") Then
            Me.icmb_KSKSienJgs.Enabled = False
            Me.icmb_KSKSienJgs.SelectedIndex = -1

        ElseIf cd.GetCode.Equals("1") OrElse cd.GetCode.Equals("3") Then
            Me.icmb_KSKSienJgs.Enabled = True

        End If

    End Sub

#End Region

    Private Sub icmb_KubunNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles icmb_KSKSakuseiKubun.SelectedIndexChanged
        ' Skips the update when the selection is cleared; the Delete-key handler does the clearing
        ' work itself.
        If Me.icmb_KSKSakuseiKubun.SelectedItem Is Nothing Then
            Return
        End If

        Me.SetKyotakuServiceEnabled()
    End Sub

    '中止理由をdeleteキーで削除する
    Private Sub icmb_Reason_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Reason.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete clears the reason, which in turn drops the date-and-reason requirement on
            ' Next.
            icmb_Reason.SelectedIndex = -1
        End If
    End Sub
    '作成区分をdeleteキーで削除する
    Private Sub icmb_KSKSakuseiKubun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KSKSakuseiKubun.KeyDown
        ' Delete clears the creation type and, because the selection-change handler skips an empty
        ' selection, disables and clears the office combo directly.
        If e.KeyCode = Keys.Delete Then
            icmb_KSKSakuseiKubun.SelectedIndex = -1
            icmb_KSKSienJgs.Enabled = False
            icmb_KSKSienJgs.SelectedIndex = -1
        End If
    End Sub
    '支援事業所をdeleteキーで削除する
    Private Sub icmb_KSKSienJgs_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_KSKSienJgs.KeyDown
        If e.KeyCode = Keys.Delete Then
            ' Delete clears only the support office; the Next handler's required check will then
            ' fail while the combo is enabled.
            icmb_KSKSienJgs.SelectedIndex = -1
        End If
    End Sub

End Class
End Namespace
