' Drives the two-stage entry of unit-price reexamination requests on this user control, along with
' lookup from existing unit-price notifications and deletion. In the first stage the user fills in
' the insurer number, insured number and service month; the confirm button checks them with
' CheckReexamination1Data, locks them and loads the service kinds for that month. In the second
' stage the add button checks the request fields, AssembleReexamination builds a
' ReexaminationRequest, and RegistReexamination rejects duplicates already in the grid before
' saving through ReexaminationController and refreshing the grid. The reference button instead
' copies a selected notification into the same fields. Check failures travel as
' InvalidDataException, carrying a message code and the offending control, and the shared flags
' editting, isChanged and isReference coordinate the modes and event handling.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO.Insurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Controller.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports GrapeCity.Win.Editors

Namespace UI.Reexamination
    Partial Public Class SaishinsaControl
        Inherits System.Windows.Forms.UserControl

#Region "Instance変数宣言"

#End Region

#Region "コントロール"
#End Region

#Region "UI上のControlのEnabledを設定"
        ''' <summary>
        ''' 新規作成ボタンを押下したときのモード 1
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControlForBlankMode1()
            'ラベル
            Me.lbl_TitleUserName.Enabled = False
            ' First stage of a new entry: only the identifying fields (insurer number, insured
            ' number, service month) and the confirm button are usable. The request fields stay
            ' disabled until btn_Fixation_Click has checked the identifying fields and switched to
            ' mode 2.
            Me.lbl_TitleClaimUnitage.Enabled = False
            Me.lbl_TitleFixationUnitage.Enabled = False
            Me.lbl_ExplanationFixationUnitage.Enabled = False
            'テキストボックス
            Me.ied_InsuranceNo.Enabled = True
            Me.ied_InsuredNo.Enabled = True
            Me.lbl_TitleUserName.Enabled = False
            'テキストボックス(日付)
            Me.idt_ServiceYM.Enabled = True
            'フォーカス
            Me.ied_InsuranceNo.Focus()
            'コンボボックス
            Me.icmb_ServiceKind.Enabled = False
            Me.icmb_ServiceItem.Enabled = False
            'テキストボックス(数字)
            Me.inm_RequestUnitage.Enabled = False
            'コンボボックス
            Me.icmb_RequestTargetItem.Enabled = False
            Me.icmb_RequestReason.Enabled = False
            '確定ボタン
            Me.btn_Fixation.Enabled = True
            '追加ボタン
            Me.btn_Down.Enabled = False
            'GroupBox
            Me.grp_Reexamination1.Enabled = True
            Me.grp_Reexamination2.Enabled = True
            'BackColor
            SetAllControlBackColor(Color.White)
            'フォーカス
            Me.ied_InsuranceNo.Focus()
        End Sub

        ''' <summary>
        ''' 新規作成ボタンを押下したときのモード 2
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControlForBlankMode2()

            'ラベル
            Me.lbl_TitleUserName.Enabled = False
            ' Second stage: this mirrors mode 1. The identifying fields are locked so they cannot
            ' change after checking, and the service kind, request unitage, reason and add button
            ' open up. Service item and request target stay disabled here;
            ' icmb_ServiceKind_SelectedIndexChanged enables them once a kind is picked.
            Me.lbl_TitleClaimUnitage.Enabled = False
            Me.lbl_TitleFixationUnitage.Enabled = False
            Me.lbl_ExplanationFixationUnitage.Enabled = False
            'テキストボックス
            Me.ied_InsuranceNo.Enabled = False
            Me.ied_InsuredNo.Enabled = False
            Me.lbl_TitleUserName.Enabled = False
            'テキストボックス(日付)
            Me.idt_ServiceYM.Enabled = False
            'コンボボックス
            Me.icmb_ServiceKind.Enabled = True
            Me.icmb_ServiceItem.Enabled = False
            'テキストボックス(数字)
            Me.inm_RequestUnitage.Enabled = True
            'コンボボックス
            Me.icmb_RequestTargetItem.Enabled = False
            Me.icmb_RequestReason.Enabled = True
            '確定ボタン
            Me.btn_Fixation.Enabled = False
            '追加ボタン
            Me.btn_Down.Enabled = True
            'BackColor
            SetAllControlBackColor(Color.White)
            'フォーカス
            Me.icmb_ServiceKind.Focus()

        End Sub

        ''' <summary>
        ''' 情報照会ボタンを押下したときのモード
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetReferenceMode()
            ' When an entry is already in progress, the user must confirm before the group boxes
            ' are overwritten with the selected notification. Answering No returns early, which
            ' leaves the current input and editting untouched.
            If editting Then
                If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                    'Groupboxをクリア
                    ClearGrpReexamination()
                    'Groupboxに値をセット
                    SetUnitageNotificationDetail()
                    'コントロールのEnabled設定
                    SetControlForReferenceMode()
                Else
                    Me.ResumeLayout()
                    Return
                End If
            Else
                'Groupboxをクリア
                ClearGrpReexamination()
                'Groupboxに値をセット
                SetUnitageNotificationDetail()
                'コントロールのEnabled設定
                SetControlForReferenceMode()
            End If
            ' Reached only on the paths that loaded a notification, so a later reference request
            ' will ask for confirmation again.
            Me.editting = True
        End Sub

        ''' <summary>
        ''' 情報照会ボタン押下時のコントロール状況定義
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetControlForReferenceMode()
            'ラベル
            Me.lbl_TitleUserName.Enabled = True
            ' Reference mode keeps the identifying fields and the service kind and item locked,
            ' because they come from the notification. Only the request unitage, request target
            ' and reason stay editable, and saving goes through the add button rather than
            ' confirm.
            Me.lbl_TitleClaimUnitage.Enabled = True
            Me.lbl_TitleFixationUnitage.Enabled = True
            Me.lbl_ExplanationFixationUnitage.Enabled = True

            'テキストボックス
            Me.ied_InsuranceNo.Enabled = False
            Me.ied_InsuredNo.Enabled = False
            'テキストボックス(日付)
            Me.idt_ServiceYM.Enabled = False
            'テキストボックス
            Me.ied_UserName.Enabled = False
            'コンボボックス
            Me.icmb_ServiceKind.Enabled = False
            Me.icmb_ServiceItem.Enabled = False
            'テキストボックス(数字)
            Me.inm_RequestUnitage.Enabled = True
            'コンボボックス
            Me.icmb_RequestTargetItem.Enabled = True
            Me.icmb_RequestReason.Enabled = True
            '確定ボタン
            Me.btn_Fixation.Enabled = False
            '追加ボタン
            Me.btn_Down.Enabled = True
            'GroupBox
            Me.grp_Reexamination1.Enabled = True
            Me.grp_Reexamination2.Enabled = True
            'BackColor
            SetAllControlBackColor(Color.White)
            'フォーカス
            Me.inm_RequestUnitage.Focus()
        End Sub
#End Region

#Region "subclass内セット処理"
        ''' <summary>
        ''' 単価通知内容をセット
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetUnitageNotificationDetail()
            ' GetSelectedUnitageNotificationDetail supplies the notification row the user picked,
            ' and its fields are copied into the entry controls.
            Dim UnitageNotificationDetail As UnitageNotificationDetail = GetSelectedUnitageNotificationDetail()

            ' Drops the first two characters of the stored insurer number, which reverses the "00"
            ' prefix AssembleReexamination adds. For example, a stored "00123456" shows as
            ' "123456", which fits the six-digit rule in CheckReexamination1Data.
            Me.ied_InsuranceNo.Text = UnitageNotificationDetail.GetInsuranceNo.Substring(2)
            Me.ied_InsuredNo.Text = UnitageNotificationDetail.GetInsuredNo
            Me.ied_UserName.Text = UnitageNotificationDetail.GetUserName
            Me.idt_ServiceYM.Text = DateUtil.ToJapaneseMonth(UnitageNotificationDetail.GetServiceYM)

            Dim targetServicekind As String
            'サービス種類exist判定
            targetServicekind = UnitageNotificationDetail.GetServiceKindCode
            ' Looks for the notification's service kind code in SubItems(1) of the loaded list,
            ' where SetServiceKinds keeps the bare code. Setting SelectedIndex fires
            ' icmb_ServiceKind_SelectedIndexChanged, which reloads the service items; the item
            ' lookup below therefore has to come after this step.
            For i As Integer = 0 To Me.icmb_ServiceKind.Items.Count - 1
                If targetServicekind.Equals(CStr(Me.icmb_ServiceKind.Items(i).SubItems(1).Value)) Then
                    Me.icmb_ServiceKind.SelectedIndex = i
                    Exit For
                End If
            Next
            ' No listed kind matched, for example a code that SetServiceKinds filters out. The
            ' list is then replaced by a single entry holding the raw code, and that entry is
            ' selected so the request can still be built.
            If Me.icmb_ServiceKind.SelectedIndex = -1 Then
                SetServiceKinds(UnitageNotificationDetail.GetServiceKindCode)
                Me.icmb_ServiceKind.SelectedIndex = 0
            End If

            Dim targetServiceitem As String
            'サービス項目exist判定
            targetServiceitem = UnitageNotificationDetail.GetServiceItemCode
            ' Same lookup for the service item, this time against the list that the kind selection
            ' just loaded.
            For i As Integer = 0 To Me.icmb_ServiceItem.Items.Count - 1
                If targetServiceitem.Equals(CStr(Me.icmb_ServiceItem.Items(i).SubItems(1).Value)) Then
                    Me.icmb_ServiceItem.SelectedIndex = i
                    Exit For
                End If
            Next
            ' Falls back to SetServiceItems called with only the notification's item code, then
            ' selects its first entry.
            If Me.icmb_ServiceItem.SelectedIndex = -1 Then
                SetServiceItems(UnitageNotificationDetail.GetServiceItemCode)
                Me.icmb_ServiceItem.SelectedIndex = 0
            End If

            ' CDec converts the claim and fixed unitages into the Decimal values the numeric
            ' controls take.
            Me.inm_ClaimUnitage.Value = CDec(UnitageNotificationDetail.GetClaimUnitage)
            Me.inm_FixationUnitage.Value = CDec(UnitageNotificationDetail.GetFixationUnitage)

        End Sub
#End Region

#Region "表示関連メソッド"
        ''' <summary>
        ''' 単価再審査における説明書を定義する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetGuide()
            'URL指定
            Me.WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Reexamination/Saishinsa.html")
            'コントロールに対してのDragを受け付けない
            Me.WebBrowser.RegisterAsDropTarget = False
        End Sub
#End Region

#Region "共通処理"

        ''' <summary>
        ''' レセプト単位の追加処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RegistReexamination()
            ' The request is assembled before the duplicate scan. AssembleReexamination also asks
            ' the controller for the invoice sequence number, so that call happens even when the
            ' scan then rejects the entry.
            Dim reexamination As ReexaminationRequest = AssembleReexamination()
            Dim controller As New ReexaminationController
            Dim reexamination2 As ReexaminationRequest

            '2重登録チェック
            For i As Integer = 0 To Me.spr_Reexamination_Sheet1.RowCount - 1
                reexamination2 = Me.spr_Reexamination_Sheet1.Cells(i, 7).Value
                If CompareReexaminationRequest(reexamination, reexamination2) Then
                    Throw New InvalidDataException("N063")
                End If
            Next

            '画面情報登録
            controller.RegistReexamination(reexamination)

            '再審査Gridに表示
            SetReexaminationList()

            'Gridのフォーカス処理
            For i As Integer = 0 To Me.spr_Reexamination_Sheet1.RowCount - 1
                ' Selects every row whose key matches the saved request, which highlights the
                ' newly added entry in the rebuilt grid.
                reexamination2 = Me.spr_Reexamination_Sheet1.Cells(i, 7).Value
                If CompareReexaminationRequest(reexamination, reexamination2) Then
                    SelectReexaminationRow(i)
                End If
            Next
        End Sub

        ''' <summary>
        ''' 再審査を比較する
        ''' </summary>
        ''' <param name="reexamination1">再審査リクエスト1</param>
        ''' <param name="reexamination2">再審査リクエスト2</param>
        ''' <returns>比較結果</returns>
        ''' <remarks></remarks>
        Private Function CompareReexaminationRequest(ByVal reexamination1 As ReexaminationRequest, _
                        ByVal reexamination2 As ReexaminationRequest) As Boolean
            ' Two requests count as the same claim when insurer number, insured number, service
            ' month, service kind and service item all match. Request unitage, target item and
            ' reason are ignored, so a second request for the same claim with a different amount
            ' is still a duplicate.
            Dim reexaminationDetail1 As UnitageNotificationDetail = reexamination1.GetUnitageNotificationDetail()
            Dim reexaminationDetail2 As UnitageNotificationDetail = reexamination2.GetUnitageNotificationDetail()

            ' AndAlso stops at the first field that differs. String.Equals is called on the first
            ' request's values, so those values must not be Nothing.
            If reexaminationDetail1.GetInsuranceNo().Equals(reexaminationDetail2.GetInsuranceNo()) _
                AndAlso reexaminationDetail1.GetInsuredNo().Equals(reexaminationDetail2.GetInsuredNo()) _
                AndAlso reexaminationDetail1.GetServiceYM().Equals(reexaminationDetail2.GetServiceYM()) _
                AndAlso reexaminationDetail1.GetServiceKindCode().Equals(reexaminationDetail2.GetServiceKindCode()) _
                AndAlso reexaminationDetail1.GetServiceItemCode().Equals(reexaminationDetail2.GetServiceItemCode()) Then

                Return True
            Else
                Return False
            End If

        End Function

        ''' <summary>
        ''' 単価再審査に入力された値をReexaminationに組み立てる
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleReexamination() As ReexaminationRequest
            'OfficeLedger
            Dim officeLedger As OfficeLedger = OfficeLedger.GetInstance()

            'ログイン利用所.事業所を取得する
            Dim office As Office = officeLedger.GetLoginOffice()
            ' The office number comes from the logged-in office held by the OfficeLedger
            ' singleton, not from anything on screen.
            Dim officeNo As String = office.GetOfficeNo()

            Dim  InvoiceYmmSeqNo As Integer
            ' Converts the displayed Japanese-era month into the Western year-month string. The
            ' same value is stored on the detail and passed to the sequence-number lookup.
            Dim serviceYM As String = DateUtil.ToDominicalMonth(Me.idt_ServiceYM.Text)

            Dim unitageNotificationDetail As New UnitageNotificationDetail
            Dim reexaminationController As ReexaminationController

            With unitageNotificationDetail
                .SetOfficeNo(officeNo)
                ' Adds back the two leading zeros that SetUnitageNotificationDetail strips for
                ' display, so the six-digit entry matches the stored form.
                .SetInsuranceNo("00" + Me.ied_InsuranceNo.Text)
                .SetInsuredNo(Me.ied_InsuredNo.Text)
                .SetServiceYM(serviceYM)
                ' The codes are read from SubItems(1), which every combo loader here fills with
                ' the bare code. A selection is required, and CheckReexamination2Data ensures it
                ' before this runs.
                .SetServiceKindCode(CStr(Me.icmb_ServiceKind.SelectedItem.SubItems(1).Value))
                .SetServiceItemCode(CStr(Me.icmb_ServiceItem.SelectedItem.SubItems(1).Value))
            End With

            'レセ一意連番取得(新規一意連番を新たに減算し、返却する)
            reexaminationController = New ReexaminationController
            ' The sequence number is fetched for the service month of this request and converted
            ' to Integer for SetInvoiceYmmSeqNo.
            InvoiceYmmSeqNo = CInt(reexaminationController.GetPossibleRegisterClaimNo(serviceYM).GetInvoiceYmmSeqNo)

            Dim reexamination As New ReexaminationRequest
            With reexamination
                .SetInvoiceYmmSeqNo(InvoiceYmmSeqNo)
                .SetStyleNo("11")
                .SetUnitageNotificationDetail(unitageNotificationDetail)
                ' CInt turns the numeric box's text into an Integer. A fractional value rounds to
                ' the nearest whole number, with ties going to even, so 12.5 becomes 12.
                .SetRequestUnitage(CInt(Me.inm_RequestUnitage.Text))
                .SetRequestTargetItem(CStr(Me.icmb_RequestTargetItem.SelectedItem.SubItems(1).Value))
                .SetRequestReason(CStr(Me.icmb_RequestReason.SelectedItem.SubItems(1).Value))
            End With

            Return reexamination
        End Function

        ''' <summary>
        ''' 再審査データを削除する
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub RemoveReexamination()
            Dim controller As New ReexaminationController
            ' The selected request is captured before the confirmation dialog. Choosing No on C003
            ' changes nothing.
            Dim reexamination As ReexaminationRequest = GetSelectedReexaminationRequest()

            If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
                'データを削除
                controller.RemoveReexamination(reexamination)
                '再審査Gridに表示
                SetReexaminationList()
                'タブ切り替え処理
                tab_InformationSelected(1)
            End If


        End Sub

        ''' <summary>
        '''再審査単価エリアのエラーチェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckReexamination1Data()
            Dim ymFrom As Integer
            Dim ymb_DominicalDay_From As Date
            Dim ymb_DominicalMonth_From As Integer

            '保険者番号「保険者番号」
            UIDataValidator.CheckRequire(Me.ied_InsuranceNo)
            UIDataValidator.CheckContainHalfSpace(Me.ied_InsuranceNo)
            UIDataValidator.CheckDigitNumber(Me.ied_InsuranceNo, 6)
            'チェックデジットチェック
            CheckDigit()

            '被保険者番号「被保険者番号」
            UIDataValidator.CheckRequire(Me.ied_InsuredNo)
            UIDataValidator.CheckContainHalfSpace(Me.ied_InsuredNo)
            ' Requires a ten-digit-sized insured number; the character loop below indexes
            ' positions 0 through 9 on that basis.
            UIDataValidator.CheckDigitNumber(Me.ied_InsuredNo, 10)
            'ied_InsuranceNo.BackColorが現在ついた状態となっているため
            Me.ied_InsuranceNo.BackColor = Color.White

            ' Only the first character may be a letter, and only "H". For example, "H123456789"
            ' passes, "X123456789" fails with N017, and "12345A7890" fails at position 5 with
            ' N135.
            For i As Integer = 0 To 9
                Dim c As Char = Me.ied_InsuredNo.Text.ToCharArray()(i)
                If i = 0 AndAlso Not Char.IsDigit(c) AndAlso Not c.Equals("H"c) Then
                    Me.ied_InsuredNo.BackColor = Color.Pink
                    Throw New InvalidDataException("N017", Me.ied_InsuredNo)
                End If
                If (i <> 0 AndAlso Not Char.IsDigit(c)) Then
                    Me.ied_InsuredNo.BackColor = Color.Pink
                    Throw New InvalidDataException("N135", Me.ied_InsuredNo)
                End If
            Next

            'サービス年月Fromチェック
            UIDataValidator.CheckRequire(Me.idt_ServiceYM)
            ' The service month may not be earlier than the start date given here.
            UIDataValidator.CheckStartRange(Me.idt_ServiceYM, "20030401")

            ' Both values become Western year-month integers, so their order follows calendar
            ' order. A service month equal to the current month fails with N067, and any later
            ' month fails with N026; only earlier months pass.
            ymFrom = CInt(DateUtil.ToDominicalMonth(Me.idt_ServiceYM.Text.Replace(" ", "")))
            ymb_DominicalDay_From = Date.Now
            ymb_DominicalMonth_From = CInt(DateUtil.ToDominicalMonth(ymb_DominicalDay_From))

            '現在月か未来月になっていない事
            If ymb_DominicalMonth_From = ymFrom Then
                Me.idt_ServiceYM.BackColor = Color.Pink
                Throw New InvalidDataException("N067", Me.idt_ServiceYM)
            End If
            If ymb_DominicalMonth_From < ymFrom Then
                Me.idt_ServiceYM.BackColor = Color.Pink
                Throw New InvalidDataException("N026", Me.idt_ServiceYM)
            End If

            ' Reached only when every check passed, so the date field's error highlight is
            ' cleared.
            Me.idt_ServiceYM.BackColor = Color.White
        End Sub

        ''' <summary>
        '''再審査請求内容のエラーチェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckReexamination2Data()

            'サービス種類コンボボックスが選択されているかチェック
            UIDataValidator.CheckRequire(Me.icmb_ServiceKind)

            'サービス項目コンボボックスが選択されているかチェック
            UIDataValidator.CheckRequire(Me.icmb_ServiceItem)

            '請求単価が未入力でないかチェック
            Dim requestUnitage As Nullable(Of Decimal) = Me.inm_RequestUnitage.Value
            ' The value is a Nullable(Of Decimal); Equals(Nothing) is true only when the box has
            ' no value at all. An entered zero passes this check.
            If requestUnitage.Equals(Nothing) Then
                Me.inm_RequestUnitage.BackColor = Color.Pink
                Throw New InvalidDataException("N001", Me.inm_RequestUnitage)
            Else
                Me.inm_RequestUnitage.BackColor = Color.White
            End If

            '請求対象項目コンボボックスが選択されているかチェック
            UIDataValidator.CheckRequire(Me.icmb_RequestTargetItem)

            '請求理由コンボボックスが選択されているかチェック
            UIDataValidator.CheckRequire(Me.icmb_RequestReason)

        End Sub

        ''' <summary>
        ''' 保険者番号チェックデジット診断
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckDigit()
            ' Converts the insurer-number validator's InvalidInsuranceNoException into the
            ' InvalidDataException the click handlers understand, marking the field pink. Any
            ' other exception passes through unchanged.
            Try
                Insurance.ValidateInsuranceNo(Me.ied_InsuranceNo.Text)
                Me.ied_InsuranceNo.BackColor = Color.White
            Catch ex As InvalidInsuranceNoException
                Me.ied_InsuranceNo.BackColor = Color.Pink
                Throw New InvalidDataException("N013", Me.ied_InsuranceNo)
            End Try
        End Sub

        ''' <summary>
        ''' 全てのコントロールのBackColor変更
        ''' </summary>
        ''' <param name="color"></param>
        ''' <remarks></remarks>
        Private Sub SetAllControlBackColor(ByVal color As Color)

            'テキストボックス
            Me.ied_InsuranceNo.BackColor = color
            ' Resets the background of each input that the checks can mark pink. The click
            ' handlers call this first so that highlights from an earlier failed attempt do not
            ' remain.
            Me.ied_InsuredNo.BackColor = color
            'テキストボックス(日付)
            Me.idt_ServiceYM.BackColor = color
            'コンボボックス
            Me.icmb_ServiceKind.BackColor = color
            Me.icmb_ServiceItem.BackColor = color
            'テキストボックス(数字)
            Me.inm_RequestUnitage.BackColor = color
            'コンボボックス
            Me.icmb_RequestTargetItem.BackColor = color
            Me.icmb_RequestReason.BackColor = color

        End Sub
#End Region

#Region "イベント"
        ''' <summary>
        ''' 対象年月テキスト変更時(共通)
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub idt_ServiceYM_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles idt_ServiceYM.TextChanged
            ' Marks the service month as edited so the LostFocus handler knows to reload the
            ' month-dependent lists.
            isChanged = True
        End Sub

        ''' <summary>
        ''' 対象年月フォーカス解除時(共通)
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub idt_ServiceYM_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles idt_ServiceYM.LostFocus
            ' The lists are reloaded only when a service kind is already chosen and the month text
            ' changed since the last reload. The selection handler is called directly because the
            ' month affects which service items it loads.
            If Not Me.icmb_ServiceKind.SelectedIndex = -1 And isChanged Then
                isChanged = False
                icmb_ServiceKind_SelectedIndexChanged(sender, e)
            End If
        End Sub

        ''' <summary>
        ''' 情報照会ボタンクリック時(共通
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click
            ' isReference stays True only for the duration of SetReferenceMode. During that time,
            ' combo selections made by SetUnitageNotificationDetail do not re-enable the service
            ' item and request target combos.
            Me.SuspendLayout()
            isReference = True
            SetReferenceMode()
            isReference = False
            Me.ResumeLayout()
        End Sub

        ''' <summary>
        ''' 確定ボタンクリック時(単価再審査追加時にクリック)
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Fixation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Fixation.Click
            ' Layout is suspended while many controls change state. ResumeLayout follows the Try
            ' block, so it runs whether or not a check failed.
            Me.SuspendLayout()
            Try
                SetAllControlBackColor(Color.White)

                'エラーチェック
                CheckReexamination1Data()

                'データセット
                SetControlForBlankMode2()

                'コンボボックスセット
                SetServiceKinds()

            Catch ex As InvalidDataException
                ' Shows the message for the code and moves focus to the control the failed check
                ' named, when there is one.
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
            Me.ResumeLayout()
        End Sub

        ''' <summary>
        ''' 追加ボタンクリック時(単価再審査追加時にクリック)
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
            ' Save stage: checks the request fields, then registers the request. Any failure,
            ' including a duplicate (N063), leaves the input in place so the user can correct it.
            Me.SuspendLayout()
            Try
                SetAllControlBackColor(Color.White)
                'エラーチェック
                CheckReexamination2Data()

                '単価再審査登録
                RegistReexamination()

                ' Reached only after a successful save. The entry area is cleared and disabled,
                ' and editting is reset so the next reference lookup does not ask for
                ' confirmation.
                ClearGrpReexamination()
                Me.btn_Down.Enabled = False
                Me.grp_Reexamination1.Enabled = False
                Me.grp_Reexamination2.Enabled = False
                Me.editting = False

                tab_InformationSelected(1)
                ' Scrolls the spread so its active cell, the row just selected by
                ' RegistReexamination, is visible.
                Me.spr_Reexamination.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
            Me.ResumeLayout()
        End Sub

        ''' <summary>
        ''' 削除ボタンクリック時(共通)
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
            Try
                ' Exceptions from the deletion or the grid refresh are shown as an error dialog
                ' instead of escaping the click handler.
                RemoveReexamination()
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub


        ''' <summary>
        ''' 審査年月コンボボックスが選択された時
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_ExaminationYM_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_ExaminationYM.SelectedIndexChanged
            ' Skips the load when no item is selected. Otherwise the displayed Japanese-era month
            ' is converted back to the Western form that SetUnitageNotificationList takes.
            If icmb_ExaminationYM.SelectedItem Is Nothing Then Return
            SetUnitageNotificationList(DateUtil.ToDominicalMonth(CStr(icmb_ExaminationYM.SelectedItem.SubItems(0).Value)))
        End Sub
#End Region

#Region "コンボボックスインスタンス生成"
        ''' <summary>
        ''' 審査年月
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetExaminationYM()
            Dim controller As New ReexaminationController

            '検索処理
            Dim headers As IList = controller.GetExaminationYMs()
            Me.icmb_ExaminationYM.Items.Clear()

            Dim details As IList
            Dim header As UnitageNotificationHeader
            Dim examinationYM As String
            Dim exists As Boolean

            For i As Integer = 0 To headers.Count - 1
                header = DirectCast(headers.Item(i), UnitageNotificationHeader)
                details = controller.GetUnitageNotificationDetails(header.GetTargetYM(), header.GetFileName())

                '単価通知内容が存在する審査年月のみ表示する
                If details.Count <> 0 Then
                    examinationYM = DateUtil.ToJapaneseMonth(header.GetExaminationYM())
                    ' Several headers can share an examination month. The displayed month is
                    ' stored in both the text and SubItems(1), and a new month is added only when
                    ' no existing SubItems(1) holds the same string.
                    If Me.icmb_ExaminationYM.Items.Count = 0 Then
                        Dim index As Integer = Me.icmb_ExaminationYM.Items.Add(examinationYM)
                        Me.icmb_ExaminationYM.Items(index).SubItems.Add(examinationYM)
                    Else
                        '同じ審査年月は追加しない
                        exists = False
                        For j As Integer = 0 To Me.icmb_ExaminationYM.Items.Count - 1
                            If examinationYM.Equals(Me.icmb_ExaminationYM.Items(j).SubItems(1).Value) Then
                                exists = True
                            End If
                        Next
                        If Not exists Then
                            Dim index As Integer = Me.icmb_ExaminationYM.Items.Add(examinationYM)
                            Me.icmb_ExaminationYM.Items(index).SubItems.Add(examinationYM)
                        End If
                    End If
                End If
            Next

            ' Selecting index 0 fires icmb_ExaminationYM_SelectedIndexChanged, which loads the
            ' notification list for the first month. With no months at all, the reference button,
            ' the month combo and the notification grid are disabled.
            If Me.icmb_ExaminationYM.Items.Count > 0 Then
                Me.icmb_ExaminationYM.SelectedIndex = 0
            Else
                Me.btn_Right.Enabled = False
                Me.icmb_ExaminationYM.Enabled = False
                Me.spr_UnitageNotification.Enabled = False
            End If
        End Sub

        ''' <summary>
        ''' サービス種類
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetServiceKinds()
            Dim controller As New ReexaminationController

            '検索処理
            Dim serviceKinds As IList = controller.GetServiceKinds()
            ' Clearing both the items and the text also drops any earlier selection, so the kind
            ' has to be chosen again.
            Me.icmb_ServiceKind.Items.Clear()
            Me.icmb_ServiceKind.Text = ""

            Dim sk As ServiceKind
            Dim skCode As String
            Dim skName As String
            Dim index As Integer

            For i As Integer = 0 To serviceKinds.Count - 1
                sk = DirectCast(serviceKinds.Item(i), ServiceKind)
                skCode = sk.GetServiceKindCode
                skName = sk.GetServiceKindName

                '治療用装具、訪問看護、加算関連サービスコードは表示しない
                If skCode.Equals("41") OrElse skCode.Equals("42") OrElse skCode.Equals("43") _
                    OrElse skCode.Equals("44") OrElse skCode.Equals("45") OrElse skCode.Equals("46") _
                    OrElse skCode.Equals("59") OrElse skCode.Equals("A1") OrElse skCode.Equals("A2") _
                    OrElse skCode.Equals("A3") OrElse skCode.Equals("A4") OrElse skCode.Equals("A5") _
                    OrElse skCode.Equals("A6") OrElse skCode.Equals("A7") OrElse skCode.Equals("A8") _
                    OrElse skCode.Equals("A9") OrElse skCode.Equals("AA") OrElse skCode.Equals("AB") _
                    OrElse skCode.Equals("AC") OrElse skCode.Equals("AD") OrElse skCode.Equals("AE") _
                    OrElse skCode.Equals("AF") Then
                    Continue For
                End If

                ' An empty service month skips date filtering and lists every kind that passed the
                ' exclusion above.
                If Not idt_ServiceYM.Value.Equals(Nothing) Then
                    '対象年月が平成27年4月1日以降の場合、全てのサービス種類を表示する
                    If DateUtil.ToDate("20150401") <= DateUtil.ToDate(DateUtil.ToDominicalMonth(Me.idt_ServiceYM.Text) + "01") Then
                        ' The display text is "code：name", and the bare code goes into
                        ' SubItems(1), where all the lookups in this code read it.
                        Dim tempSkName = skCode + "：" + skName
                        index = Me.icmb_ServiceKind.Items.Add(tempSkName)
                        Me.icmb_ServiceKind.Items(index).SubItems.Add(sk.GetServiceKindCode)
                        '対象年月が平成24年4月1日～平成27年3月31日の場合、68、69、79のサービス種類を表示しない
                    ElseIf DateUtil.ToDate("20120401") <= DateUtil.ToDate(DateUtil.ToDominicalMonth(Me.idt_ServiceYM.Text) + "01") Then
                        '「68:介護職員特定処置」、「69:介護職員たん吸引等」と「79：介護職員等喀痰吸引等」は表示しない
                        If Not skCode.Equals("68") AndAlso Not skCode.Equals("69") AndAlso Not skCode.Equals("79") Then
                            Dim tempSkName = skCode + "：" + skName
                            index = Me.icmb_ServiceKind.Items.Add(tempSkName)
                            Me.icmb_ServiceKind.Items(index).SubItems.Add(sk.GetServiceKindCode)
                        End If
                        '対象年月が平成24年3月31日以前の場合、27、28、76、77、68、69、79のサービス種類を表示しない
                    Else
                        '「27:その他」、「28:その他(麻酔がかかる場合)」、「76:物理療法(マッサージ)」、「77:物理療法(はり)」、「68:介護職員特定処置」、「69:介護職員たん吸引等」と「79：介護職員等喀痰吸引等」は表示しない
                        If Not skCode.Equals("27") AndAlso Not skCode.Equals("28") AndAlso Not skCode.Equals("76") AndAlso Not skCode.Equals("77") AndAlso Not skCode.Equals("68") AndAlso Not skCode.Equals("69") AndAlso Not skCode.Equals("79") Then
                            Dim tempSkName = skCode + "：" + skName
                            index = Me.icmb_ServiceKind.Items.Add(tempSkName)
                            Me.icmb_ServiceKind.Items(index).SubItems.Add(sk.GetServiceKindCode)
                        End If
                    End If
                Else
                    Dim tempSkName = skCode + "：" + skName
                    index = Me.icmb_ServiceKind.Items.Add(tempSkName)
                    Me.icmb_ServiceKind.Items(index).SubItems.Add(sk.GetServiceKindCode)
                End If

            Next
        End Sub

        ''' <summary>
        ''' サービス種類(単価通知書内容に存在する場合)
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <remarks></remarks>
        Private Sub SetServiceKinds(ByVal serviceKindCode As String)

            ' Fallback used when a notification's kind is not in the normal list. The raw code
            ' serves as both the text and SubItems(1), so AssembleReexamination still reads a
            ' valid code.
            Me.icmb_ServiceKind.Items.Clear()

            Dim index As Integer
            index = Me.icmb_ServiceKind.Items.Add(serviceKindCode)
            Me.icmb_ServiceKind.Items(index).SubItems.Add(serviceKindCode)

        End Sub


        ''' <summary>
        ''' サービス種類が選択された時
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub icmb_ServiceKind_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_ServiceKind.SelectedIndexChanged
            ' Nothing is selected when the list has just been cleared or repopulated, so there is
            ' nothing to load.
            If icmb_ServiceKind.SelectedItem Is Nothing Then Return
            ' The handler detaches itself while it repopulates dependent lists, so any selection
            ' changes those steps cause do not run it again. It reattaches at the end.
            RemoveHandler icmb_ServiceKind.SelectedIndexChanged, AddressOf Me.icmb_ServiceKind_SelectedIndexChanged
            'サービス年月の値が空ではない場合
            If Not idt_ServiceYM.Value.Equals(Nothing) Then
                Dim targetYM As String = DateUtil.ToDominicalMonth(idt_ServiceYM.Text)
                'サービス種類が選択されている場合
                If Not Me.icmb_ServiceKind.SelectedIndex = -1 Then
                    'サービス項目を取得し、設定
                    SetServiceItems(targetYM, CStr(Me.icmb_ServiceKind.SelectedItem.SubItems(1).Value))
                    '請求対象項目を取得し、設定
                    SetRequestTargetItems(CStr(Me.icmb_ServiceKind.SelectedItem.SubItems(1).Value))
                    '情報照会ボタンを押下した場合以外
                    If Not isReference Then
                        Me.icmb_ServiceItem.Enabled = True
                        Me.icmb_RequestTargetItem.Enabled = True
                    End If
                End If
            End If
            AddHandler icmb_ServiceKind.SelectedIndexChanged, AddressOf Me.icmb_ServiceKind_SelectedIndexChanged
        End Sub

#End Region

    End Class

End Namespace
