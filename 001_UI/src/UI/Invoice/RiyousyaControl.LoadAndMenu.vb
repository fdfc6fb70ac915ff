' Runs the user-list page of the invoice screen: the load sequence, the style and filter setup for
' the chosen service month, the toolbar dispatch, and the checks that run before a new invoice is
' created. Load fills the sort combo and, when a service month was passed in, calls
' btn_Settei_Event at once. That handler rebuilds the style, care-state and insurer combos from
' the month and switches the control mode. DoCreation reads that month and style, runs a chain of
' checks and confirmations, and on success calls NotifyMode with PageMode.Creation so the shared
' observer moves to the detail page. Show records the selected row, rebuilds the list and scrolls
' back to that row when the page returns.
Imports System.DayOfWeek
Imports System.Runtime.InteropServices
Imports UI.Common.InvoiceServiceTabControlSortKey
Imports UI.Csv
Imports UI.Invoice.CommonDsp

Imports Business.ControlMaster.TO
Imports Business.Invoice.TO
Imports Business.Ledger.MInsurance.TO
Imports Business.Ledger.MUser.TO
Imports Business.Master.TO
Imports Business.Invoice.DAO
Imports UI.Common
Imports UI.Invoice.Common
Imports UI.Common.CommonSprControl
Imports UI.Common.InvoiceCommon
Imports Business.Ledger.MOffice
Imports Controller.Invoice
Imports UI.Invoice.CommonDsp.UIDateUtil

Namespace UI.Invoice
Partial Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    '観察対象の明細画面を保持する

    Private Const BASICDETAILCNT As Integer = 14
    ''' <summary>
    ''' 「選択してください」 - 複数のコンボボックスの最初の選択項目として表示される共通の文字列
    ''' </summary>
    ''' <remarks></remarks>
    Private Const STYLEDISPLAY As String = "(選択してください)"

    ''' <summary>
    ''' Chains to the parameterless constructor first, so InitializeComponent has run before the
    ''' flag is stored and the observer is attached to observable.
    ''' </summary>
    Public Sub New(ByVal observer As Business.OperateDateObserver.IInvoiceObserver, ByVal serviceYMflag As Boolean)
        Me.New()
        Me.serviceYMflag = serviceYMflag
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.observable.SetObserver(observer)
    End Sub

    Private Sub RiyousyaForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '一覧・タブ切り替え時のスクロールバー非表示
        SprList_ScrollBar_Load(spr_List)

        ' Each load starts the observer in list mode with an empty CreationInfo and an empty User,
        ' so no earlier creation context carries over.
        observable.NotifyMode(PageMode.Riyousya, New Business.Invoice.TO.CreationInfo(), New Business.Ledger.MUser.TO.User())
        lbl_YoushikiG_Tip.SetToolTip(lbl_YoushikiG, "事業所台帳(サービス情報)の以下を確認してください。" & vbCrLf & "　・提供するサービス種類が登録されていること。" & vbCrLf & "　・提供するサービス種類の適用期間に提供年月が含まれていること。")
        lbl_RisyoshaG_Tip.SetToolTip(lbl_RisyoshaG, "利用者台帳の以下を確認してください。" & vbCrLf & "　・要介護情報の認定期間に提供年月が含まれていること。" & vbCrLf & "　・保険情報(給付率)の適用期間に提供年月が含まれていること。" & vbCrLf & "　　(生活保護単独の場合、公費情報の適用期間に提供年月が含まれていること。)" & vbCrLf & "　・サービス情報の対象様式で作成様式がチェックされていること。")

        '処理開始
        Me.SetControl(BaseMode.Input)
        ' Each sort entry from GetUserListSorts adds a display text with "で表示" appended, and its
        ' code goes into SubItems under the same key, so the index chosen later maps back to the
        ' sort code.
        Me.icmb_Hyoji.Clear()
        Dim sortCtl As New Controller.Invoice.DataController
        Dim list As IList = sortCtl.GetUserListSorts()
        Dim key As Integer
        For Each to1 As Business.ControlMaster.TO.CodeName In list
            key = Me.icmb_Hyoji.Items.Add(to1.GetName() + "で表示")
            Me.icmb_Hyoji.SubItems.Add(key, to1.GetCode())
        Next
        ' eventCtl is set only after the sort combo is filled.
        eventCtl = True

        ' Without a preset month the era selector is set to its second entry and the user types
        ' the month. With one, SetOfferMonth fills the date and btn_Settei_Event below runs at
        ' once.
        If serviceYMflag = False Then

            Me.idt_Date.Gengou.SelectedIndex = 1
        Else

            SetOfferMonth(Me.idt_Date)
        End If
        Me.ActiveControl = idt_Date
        ' SetInfo(False) runs before the month is applied. When serviceYMflag is True,
        ' btn_Settei_Event later calls SetInfo(True) if the month passes its checks.
        SetInfo(False)

        If serviceYMflag = True Then
            btn_Settei_Event()
        End If

        Me.icmb_Youshiki.Focus()
        ' The input scope is set on the handle of the furigana field only, after focus has been
        ' placed on the style combo.
        SetInputScope(ipm_Furigana.Handle, New IntPtr(45))

        '初期表示時に提供年月にフォーカスがある場合、色設定
        '初期表示時に様式名にフォーカスがある場合、色設定
        If idt_Date.Enabled = True Then
            lbl_Teikyo.BackColor = System.Drawing.Color.Lime
            lbl_Teikyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            ' A disabled month field gets a plain label on RGB 192,255,255, while an enabled one
            ' gets a Lime background with bold text. The style label below follows the same rule.
            lbl_Teikyo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_Teikyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If
        If icmb_Youshiki.Enabled = True Then
            lbl_SakuseiYoushiki.BackColor = System.Drawing.Color.Lime
            lbl_SakuseiYoushiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_SakuseiYoushiki.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_SakuseiYoushiki.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

    End Sub

    '<summary>
    'サービス日報管理表の一連の処理
    '</summary>

    Private Sub btn_Settei_Event()
        ' The wait dialog is closed in Finally, so it goes away even when validation or a
        ' controller call throws.
        Dim waitDialog As New WaitingForm
        Try
            waitDialog.Show()
            Application.DoEvents()

            ' The three date checks run before any combo is cleared. If the month is missing, in
            ' the future or too far in the past, every combo keeps its previous contents.
            UIDataValidator.CheckRequire(Me.idt_Date)
            UIDataValidator.ChackDayOfFuture(Me.idt_Date)
            UIDataValidator.ChackDayOfMinYearsFormer(Me.idt_Date)
            '様式コンボの初期化
            Me.icmb_Youshiki.Clear()

            Dim invoiceDataC As New Controller.Invoice.DataController

            ' The available styles are looked up by the Western-calendar month converted from the
            ' Japanese date. Their count decides both how the combo is filled and which mode is
            ' chosen later.
            Dim to_List As IList = invoiceDataC.GetAvailableStyleInfo(Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate))

            '選択可能な様式が１つの時は、表示のみ
            'それ以上の場合、コンボボックス表示して選択可能とする
            If to_List.Count = 0 Then
                ' With no usable style for the month, this exception is caught below and its
                ' message is shown. The care level list, the insurer list, SetInfo and SetControl
                ' are then skipped.
                Throw New InvalidDataException("WKW085")
            ElseIf to_List.Count > 1 Then

                '最初にブランク状態とする
                Dim hukusu_key As Integer = Me.icmb_Youshiki.Items.Add(STYLEDISPLAY)
                ' The placeholder's SubItem is the same text as its label, so while the
                ' placeholder is selected the style number read from SubItems is that text.
                Me.icmb_Youshiki.SubItems.Add(hukusu_key, STYLEDISPLAY)
                For Each to1 As IdentificationNo In to_List
                    Dim key As Integer = Me.icmb_Youshiki.Items.Add(to1.GetStyleName)
                    Me.icmb_Youshiki.SubItems.Add(key, to1.GetStyleNo)
                Next
                ' The handler is detached while the placeholder is selected, so this programmatic
                ' selection does not run icmb_Youshiki_SelectedIndexChanged. It is reattached at
                ' once.
                RemoveHandler Me.icmb_Youshiki.SelectedIndexChanged, AddressOf icmb_Youshiki_SelectedIndexChanged

                Me.icmb_Youshiki.SelectedIndex = hukusu_key

                AddHandler Me.icmb_Youshiki.SelectedIndexChanged, AddressOf icmb_Youshiki_SelectedIndexChanged
            Else

                ' With exactly one style, the combo holds only that entry and index 0 is selected.
                ' In this branch the SelectedIndexChanged handler stays attached.
                Dim to1 As IdentificationNo = CType(to_List.Item(0), IdentificationNo)
                Dim key As Integer = Me.icmb_Youshiki.Items.Add(to1.GetStyleName)
                Me.icmb_Youshiki.SubItems.Add(key, to1.GetStyleNo)
                Me.icmb_Youshiki.SelectedIndex = 0
            End If

            '介護状態 クリア
            Me.icmb_KaigoCondition.Clear()
            '介護状態 自立を追加（空文字）
            Dim key2 As Integer
            Dim careStates As IList
            careStates = invoiceDataC.GetCareStates(idt_Date.DominicalDate)
            ' A blank entry with an empty code is added first, so choosing no care state is
            ' possible. The care states from GetCareStates follow in list order.
            key2 = Me.icmb_KaigoCondition.Items.Add(String.Empty)
            Me.icmb_KaigoCondition.SubItems.Add(key2, String.Empty)
            For i1 As Integer = 0 To careStates.Count - 1
                key2 = Me.icmb_KaigoCondition.Items.Add(CType(careStates(i1), Business.ControlMaster.TO.CodeName).GetName())
                Me.icmb_KaigoCondition.SubItems.Add(key2, CType(careStates(i1), Business.ControlMaster.TO.CodeName).GetCode())
            Next

            '保険者番号クリア
            Dim invoiceC As New Controller.Invoice.InvoiceController
            Me.icmb_HokensyaNo.Clear()
            Dim insuranceTOList As IList = New ArrayList
            ' The ArrayList created above is replaced by the controller's list. The blank first
            ' entry lets the filter be left empty, and each other entry shows "number:name" but
            ' stores only the number.
            insuranceTOList = invoiceC.GetCreationHokensyanoList(Me.idt_Date.DominicalDate)

            Dim key1 As Integer = Me.icmb_HokensyaNo.Items.Add(String.Empty)
            Me.icmb_HokensyaNo.SubItems.Add(key1, String.Empty)
            For i1 As Integer = 0 To insuranceTOList.Count - 1
                Dim insuranceTO As Insurance = CType(insuranceTOList(i1), Insurance)
                Dim hokensyaKey As Integer = Me.icmb_HokensyaNo.Items.Add(insuranceTO.GetInsuranceNo & ":" & insuranceTO.GetInsuranceName)
                Me.icmb_HokensyaNo.SubItems.Add(hokensyaKey, insuranceTO.GetInsuranceNo)
            Next

            ' DropDownWidth grows only when a strictly longer name is found, so it ends sized to
            ' the first longest name. For example, a 10-character name gives (10 + 1) * 14 + 70 =
            ' 224. An empty list leaves the width unchanged.
            Dim length As Integer = 0
            For i1 As Integer = 0 To insuranceTOList.Count - 1

                Dim insuranceTO As Insurance = CType(insuranceTOList(i1), Insurance)

                If insuranceTO.GetInsuranceName.Length > length Then

                    Me.icmb_HokensyaNo.DropDownWidth = (insuranceTO.GetInsuranceName.Length + 1) * BASICDETAILCNT + 70
                    length = insuranceTO.GetInsuranceName.Length
                End If
            Next

            Me.SetInfo(True)

            ' More than one style leads to DISP1 and exactly one to DISP2. The zero case never
            ' reaches here because it threw earlier.
            If to_List.Count > 1 Then
                Me.SetControl(BaseMode.DISP1)
            Else
                Me.SetControl(BaseMode.DISP2)
            End If

        Catch ex As InvalidDataException
            ' GetControl gives the control tied to the failed check, if any. Focusing it returns
            ' the user to the field that needs correcting.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not (ex.GetControl Is Nothing) Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
            '実行時エラーだった場合
        Finally
            waitDialog.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shadows Show so that, when the page is shown again, the list is rebuilt and the row chosen
    ''' in DoCreation is reselected before the base Show runs.
    ''' </summary>
    Public Shadows Sub Show()
        Dim SelectedtSakuseiID As Integer = 0

        observable.NotifyMode(PageMode.Riyousya, New Business.Invoice.TO.CreationInfo(), New Business.Ledger.MUser.TO.User())
        ' A selectedRowNumber of -1 means no row has been recorded, so the list is not rebuilt and
        ' only the mode reset and base Show run.
        If selectedRowNumber <> -1 Then

            ' The row index is copied before the list is rebuilt, and that copy is what selection
            ' and scrolling use afterwards.
            SelectedtSakuseiID = selectedRowNumber
            CreateUserList()
            If searchFlag = True Then
                ' The search filter is applied again only when searchFlag says a search was
                ' active, so the rebuilt list matches what the user last saw.
                SearchUserList()
            End If

            'サービス種類・利用者台帳タブコントロールのソート順設定
            SetTabControlSort()

            ' Both the row and its first cell are selected, and the row is scrolled to the top of
            ' the visible area.
            Me.spr_List.Rows(SelectedtSakuseiID).Selected = True
            Me.spr_List.Rows(SelectedtSakuseiID).Cells(0).Selected = True

            Me.spr_List.FirstDisplayedScrollingRowIndex = SelectedtSakuseiID

        End If

        MyBase.Show()

        '一覧・タブ切り替え時のスクロールバー非表示
        SprList_ScrollBar_Load(spr_List)

    End Sub

    ''' <summary>
    ''' Only the even button indexes 0 to 14 are dispatched. Odd indexes and any index above 14 do
    ''' nothing.
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick

        'ツールメニュー
        Select Case Me.tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                Me.DoReturn()
            Case 2
                Me.DoCreation()
            Case 4
                Me.DoOpen()
            Case 6
                Me.DoDeletion()
            Case 8
                Me.DoReference()
            Case 10
                Me.DoPrint()
            Case 12
                Me.DoBatchPrint()
            Case 14
                Call UI.Hlp.SetFormHelp.DoManual("RiyousyaControl")

        End Select

    End Sub

    ''' <summary>
    ''' タブを閉じる
    ''' </summary>
    Private Sub DoReturn()
        RaiseEvent ClickReturn()
    End Sub
    ''' <summary>
    ''' 新規処理
    ''' </summary>
    Private Sub DoCreation()

        Try
            Dim creInfo As Business.Invoice.TO.CreationInfo
            Dim creUser As Business.Invoice.TO.CreationUser
            Dim userTO As Business.Ledger.MUser.TO.User
            Dim command As String
            Dim dataC As New Controller.Invoice.DataController
            Dim careState As UserCareState

            '選択行の設定
            Me.selectedRowNumber = Me.spr_List.SelectedRows.Item(0).Index
            '選択行の再設定
            SetSheetViewAddSelection(Me.spr_List, selectedRowNumber)
            'レコード縦移動対策
            Me.keepedTopRow = 0

            '請求情報TOの作成
            creInfo = New Business.Invoice.TO.CreationInfo()
            ' The service month comes straight from the date field and the style number from the
            ' SubItem stored in btn_Settei_Event, so that handler must have filled the style combo
            ' first.
            creInfo.SetServiceYmd(Util.DateUtil.ToDominicalMonth(idt_Date.JapaneseDate))
            creInfo.SetStyleNo(Me.icmb_Youshiki.SubItems(Me.icmb_Youshiki.SelectedIndex))

            'サービス種類マスタ存在チェック
            Dim masterCtl As Controller.Invoice.DataController
            masterCtl = New Controller.Invoice.DataController()
            ' The check uses the style number and the Western-calendar month just stored on
            ' creInfo. If no service master is found, creation stops with a message.
            If Not (masterCtl.IsExistServiceMaster(creInfo.GetStyleNo, creInfo.GetServiceYmm)) Then
                Throw New InvalidDataException("WKN059")
            End If

            '利用者 FPO取得
            creUser = CType(Me.spr_List.Rows(selectedRowNumber).Cells(11).Value, Business.Invoice.TO.CreationUser)

            '利用者 FPO取得
            Dim ctlu As Controller.Invoice.InvoiceController
            ctlu = New Controller.Invoice.InvoiceController()
            ' The list row holds only the insured and insurance numbers, so the full user record
            ' is loaded again from the controller.
            userTO = ctlu.GetUser(creUser.GetInsuredNo, creUser.GetInsuranceNo)
            '介護状態の種類がFPOに登録されているかをチェックする
            Dim servYmm As String
            servYmm = creInfo.GetServiceYmm

            ' The month strings are compared as text, which orders correctly only when both are
            ' six-digit year-month values. This choice sets only the confirmation code used by
            ' both care-state prompts below.
            If creInfo.GetStyleNo = "27" AndAlso servYmm > "202403" Then
                command = "QKC033"
            Else
                command = "QKC032"
            End If

            ' The care state at month end is looked up for the chosen style first. If none
            ' matches, the unfiltered month-end state is shown in the confirmation prompt, and
            ' answering No returns without creating.
            careState = userTO.GetUserCareStateByEndOfMonth(creInfo.GetServiceYmm,
                                                            creInfo.GetStyleNo)
            If IsNothing(careState) Then
                'サービス様式に一致する介護状態がないとパラメーターで判断させる

                '利用者介護状態（月末時点）を取得（ただし、これらを表示しても非対象様式の警告でわからない）
                careState = userTO.GetUserCareStateByEndOfMonth(creInfo.GetServiceYmm)
                Dim items(0) As String
                items(0) = careState.GetCareStateName
                If MessageBoxViewer.ShowDialog(command, items) = Windows.Forms.DialogResult.No Then
                    Return '処理を打ち消す
                End If
            Else
                '様式の選択状況がパラメーターの様式と同じであればTOの介護状態を利用する
                If Not (IsCreateStyle(careState.GetCareStateCode(), _
                                      creInfo.GetStyleNo, _
                                      creInfo.GetServiceYmm(), _
                                      userTO.GetUserService().IsOldMeasure)) Then
                    Dim inex As New InvalidDataException(command)
                    Dim items(0) As String
                    items(0) = careState.GetCareStateName
                    If MessageBoxViewer.ShowDialog(command, items) = Windows.Forms.DialogResult.No Then
                        Return '処理を打ち消す
                    End If
                End If
            End If

            '総合事業の居宅介護様式には適用できないサービス計画が存在しないかチェックする
            InvoiceDataValidator.CheckServicePlan(userTO, creInfo.GetStyleNo)

            '保険に対する公費の適合があるかをチェックする
            Dim insurerNo As String
            ' The first two characters of the insurance number are dropped, then characters 3 and
            ' 4 of each defrayer number are compared with the first two that remain. For example,
            ' "131234" gives "1234", which matches a defrayer number whose characters 3 and 4 are
            ' "12".
            insurerNo = userTO.GetInsuranceNo.Substring(2)

            For Each publicExpense As UserPublicExpense In userTO.GetUserPublicExpenses(creInfo.GetServiceYmm)
                If Not (publicExpense.GetDefrayerNo().Substring(2, 2).Equals(insurerNo.Substring(0, 2))) Then

                    If MessageBoxViewer.ShowDialog("QKC050") = Windows.Forms.DialogResult.No Then
                        Return           '処理を打ち消す
                    End If
                    ' One prompt covers the whole list. After the first mismatch is confirmed, the
                    ' remaining public expenses are not checked.
                    Exit For
                End If
            Next

            '【事務所・サービス年月】存在チェック（過去請求）
            Dim claimCtl As New Controller.Invoice.InvoiceController
            Dim cnt As Integer = 0
            Dim officeNo As String
            Dim skymmm As String
            officeNo = OfficeLedger.GetInstance().GetLoginOffice().GetOfficeNo()
            ' The month used for the past-claim check comes from SetSKYMonth, not from the service
            ' month. It is shown to the user in Japanese month form.
            skymmm = Util.DateUtil.ToDominicalMonth(SetSKYMonth())

            Dim items2(0) As String
            items2(0) = Util.DateUtil.ToJapaneseMonth(skymmm)


            ' Only style "27" uses code "7113". Every other style uses "7111".
            If creInfo.GetStyleNo.Equals("27") Then
                '訪問看護
                cnt = claimCtl.GetClaimYearInfoList(officeNo, "7113",
                                                    skymmm, creInfo.GetServiceYmm)
            Else
                '訪問介護
                cnt = claimCtl.GetClaimYearInfoList(officeNo, "7111",
                                                    skymmm, creInfo.GetServiceYmm)
            End If

            ' Any count above zero asks for confirmation, and No ends creation before the
            ' additional-fee check runs.
            If cnt > 0 Then
                If MessageBoxViewer.ShowDialog("QKC073", items2) = Windows.Forms.DialogResult.No Then
                    Return       '処理を打ち消す
                End If
            End If

            '処遇改善加算が加算されているかのチェック
            If Not (SyoguksnCheck(creInfo)) Then

                Throw New InvalidDataException("WK0102")
            End If

            ' This is reached only after every check passes and every prompt is accepted. The
            ' observer then moves to the creation page with the built CreationInfo and the loaded
            ' user.
            Me.observable.NotifyMode(PageMode.Creation, creInfo, userTO)

        Catch ex As InvalidDataException
            ' A failed check, including a thrown confirmation-free check such as the service
            ' master or additional-fee check, ends here with its message. selectedRowNumber stays
            ' set, so Show reselects the row.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not (ex.GetControl Is Nothing) Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
            '実行時エラーだった場合
        End Try
    End Sub
End Class
End Namespace
