' Drives one invoice page where social-welfare reduction rows are entered per service kind: an
' insurer, a rate, three user-burden amounts and three reduction amounts derived from the rate.
' SetData hands over the invoice aggregate, and SetInitialControl then fills the title, the
' insurer and service combos and the grid, choosing creation, reopen or reference behaviour from
' the page mode. The input area switches between a default mode for adding a row and an update
' mode for editing the selected row; the shared editting flag records which mode is active. Both
' the grid and the handlers read that flag. Adding, updating, deleting and saving go through the
' aggregate, and page moves, cancel and completion are reported to the parent through the
' observable.
Option Strict On

Imports Business
Imports Business.Invoice
Imports Business.Ledger
Imports Controller

Imports Controller.ApplicationController
Imports Business.Invoice.TO

Namespace UI.Invoice
Public Class SyafukuKeigenControl
    Implements IInvoiceDataOperation

    ''' <summary>
    ''' Carries notifications to the observer given to the constructor: cancel, previous or next
    ''' page, and done.
    ''' </summary>
    Private observable As New InvoiceObservable

    ''' <summary>
    ''' Invoice aggregate set by SetData. Every later handler reads it or changes it, so SetData
    ''' must run before any of them.
    ''' </summary>
    Private styleInvoice As IStyleInvoice

    ''' <summary>
    ''' Page mode passed to the constructor. Reference makes the page read-only, Creation builds
    ''' fresh reduction info, and Open rebuilds reduction info before showing the page.
    ''' </summary>
    Private currentMode As PageMode
    ''' <summary>
    ''' True while the input area is editing an existing grid row (set by SetUpdateMode, cleared by
    ''' SetDefaultMode). It decides between update and add, and whether leaving the row asks for
    ''' confirmation.
    ''' </summary>
    Private editting As Boolean = False
    ''' <summary>
    ''' Runs the parameterless constructor first so the controls exist, then registers the observer
    ''' and stores the mode that SetData later pushes to the screen switch control.
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        Me.New()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        observable.SetObserver(observer)
        Me.currentMode = mode
    End Sub

    ''' <summary>初期表示</summary>
    ''' <param name="styleInvoice">請求Aggregate</param>
    Public Sub SetData(ByRef styleInvoice As Business.Invoice.IStyleInvoice, maxPage As Short) Implements IInvoiceDataOperation.SetData
        ' The aggregate is stored before SetInitialControl, which reads it on almost every line.
        Me.styleInvoice = styleInvoice
        ctrl_ScreenSwitchControl.CurrentMode = Me.currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        SetInitialControl()
        SetLabelColor() '20100111追加
    End Sub
    'リターン押下
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Outside reference mode, returning discards unsaved work, so the user must confirm;
        ' answering No leaves the page as it is.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("QKC031", "利用者選択画面") = Windows.Forms.DialogResult.No Then

                Exit Sub
            End If
        End If
        observable.NotifyCancel()
    End Sub
    ''' <summary>戻る</summary>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        '前のページへ遷移
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("QKC031", "集計情報画面") = Windows.Forms.DialogResult.No Then

                Exit Sub
            End If
            ' After the user confirms, all reduction rows are dropped from the aggregate before
            ' the previous page is shown, so nothing entered here is carried back.
            styleInvoice.RemoveAllReductionInfo()
        End If


        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub
    'Next押下
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        '次のページへ遷移
        observable.NotifyNextPage(PageTransition.NextPage)
    End Sub
    ''' <summary>終了</summary>
    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
        '請求を完了する
        Try
            ' An open row edit would be lost on completion, so the user must confirm first.
            If editting Then
                If MessageBoxViewer.ShowDialog("QKC022") = Windows.Forms.DialogResult.No Then
                    Exit Sub
                End If
            End If
            ' SaveStyle may throw InvalidDataException carrying a message code and an optional
            ' control. The handler shows the code and focuses that control, so the user lands on
            ' the field at fault and NotifyDone is not sent.
            styleInvoice.SaveStyle()
            observable.NotifyDone()

        Catch ex As Business.InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch bex As Business.BusinessException
            ' Other business failures only show an error dialog, and the page stays open.
            MessageBoxViewer.ShowErrorDialog(bex)

        End Try
    End Sub

    ''' <summary>初期表示項目の設定</summary>
    Private Sub SetInitialControl()
        Dim basicData As BasicInfo
        basicData = styleInvoice.GetBasicInfo()
        Me.ctrl_Title.SetProvisionMonth(basicData.GetServiceYmm)
        Me.ctrl_Title.SetUserName(basicData.GetName)
        Me.ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)

        Me.ctrl_Title.SetYkgjtikbn(basicData.GetCareStateName)
        Me.ctrl_Title.SetYkgjtiYmd(basicData.GetUserInsuranceStartYmd, basicData.GetUserInsuranceEndYmd)

        ' Creation mode builds reduction info on the aggregate. Open mode first removes every
        ' existing reduction row and then builds it again, so a reopened invoice starts from
        ' freshly built data. Reference mode leaves the aggregate untouched.
        SetInfo()
        If currentMode = PageMode.Creation Then
            Me.styleInvoice.CreateReductionInfo()
        ElseIf currentMode = PageMode.Open Then

            styleInvoice.RemoveAllReductionInfo()
            Me.styleInvoice.CreateReductionInfo()
        End If

        ' Order matters here: the insurer combo and the service combo must be filled before
        ' SetDefaultMode selects the user's insurer, and the service item count is needed below.
        Me.SetInsuranceData()
        Me.SetServiceKinds()
        Me.SetDefaultMode()

        ' With no eligible service kinds nothing can be entered, so the inputs are disabled just
        ' as in reference mode.
        If currentMode = PageMode.Reference OrElse icmb_Service.Items.Count = 0 Then
            Me.SetAllControlMode(False)
        Else
            Me.SetAllControlMode(True)
        End If
        ' Hooks the grid's vertical scrollbar so it stays visible; SetReductionInfo repeats this
        ' on every refresh.
        Spr_ReductionInfoList_ScrollBar_Load(Me.spr_ReductionInfoList)

        Dim reductionList As System.Collections.IList = Nothing
        reductionList = styleInvoice.GetReductionList()
        Me.SetReductionInfo(reductionList)
        ctrl_ScreenSwitchControl.Focus()
    End Sub


    ''' <summary>グリッドに表示する情報を設定する</summary>
    ''' <remarks>ControllerでUserDataInfoを生成しUserDataInfoのFromBusinessに</remarks>
    Private Sub SetInfo()
        Dim basicData As BasicInfo


        'TO変換を含む
        basicData = styleInvoice.GetBasicInfo()
        'カスタマイズコントロール項目を設定する
        Dim creationInfo As New CreationInfo
        creationInfo.SetServiceYmd(basicData.GetServiceYmm) '追加　2009.11.11
        'TitleControlにCreationInfoを渡す
        observable.SetInfo(creationInfo, basicData.getUser)
    End Sub

    ''' <summary>値チェック</summary>
    Private Sub CheckData()
        '値が未入力の場合または上下限を超えている場合エラーとする。
        '1.対象項目をユーザーコントロール上で色を白色に設定
        SetAllControlBackColor(Color.White)

        'チェックデータかどうかの判断は追加するデータによる

        '2.必須入力チェック
        UIDataValidator.CheckRequire(Me.icmb_HKSeikyuHokensyaIchiran)
        UIDataValidator.CheckRequire(Me.icmb_Service)
        SetComboBoxBackColor(Color.White, icmb_Service)

       
        ' A rate of zero or below is rejected here. Values above 100 never reach this point,
        ' because the rate's TextChanged handler resets them to 0.
        If (Convert.ToSingle(Me.inm_HKKeigenRitsu.Value) <= 0) Then
            Me.inm_HKKeigenRitsu.BackColor = Color.Pink
            '異常終了
            Throw New InvalidDataException("WKW020", Me.inm_HKKeigenRitsu)
        Else
            Me.inm_HKKeigenRitsu.BackColor = Color.White
        End If

        '4.整合性チェック
        '利用者負担合計 < 軽減額合計

        ' (通常サービス ≧ 通常サービス軽減額)

        UIDataValidator.CheckLowerThan(Me.inm_TKKTsujoService, Me.inm_TKRFTsujoService, "WKW035")

        '(食費・居住費 ≧ 食費・居住費軽減額)
        UIDataValidator.CheckLowerThan(Me.inm_TKKSyokuhiKyojuhi, Me.inm_TKRFSyokuhiKyojuhi, "WKW035")

        '(特定入所者 ≧ 特定入所者軽減額)
        UIDataValidator.CheckLowerThan(Me.inm_TKKTokuteiNyusyosya, Me.inm_TKRFTokuteiNyusyosya, "WKW035")


        '利用者負担の少なくとも1箇所は0以外

        If UserCostTotal() <= 0 Then
            '利用者負担額合計は正
            Me.inm_TKRFTsujoService.BackColor = Color.Pink
            Me.inm_TKRFSyokuhiKyojuhi.BackColor = Color.Pink
            Me.inm_TKRFTokuteiNyusyosya.BackColor = Color.Pink
            ' When all three user-burden fields are zero or empty, all three are marked and the
            ' error focuses the first one. An empty field counts as 0.
            Throw New InvalidDataException("WKN025", Me.inm_TKRFTsujoService)
        Else
            Me.inm_TKRFTsujoService.BackColor = Color.White
            Me.inm_TKRFSyokuhiKyojuhi.BackColor = Color.White
            Me.inm_TKRFTokuteiNyusyosya.BackColor = Color.White
        End If
        ' The duplicate check runs only when adding. While editing, the service combo is disabled
        ' and keeps the row's own code, which would always match itself.
        If editting = False Then
            For index As Integer = 0 To spr_ReductionInfoList.RowCount - 1
                ' Compares the selected service code with column 0 of each grid row. The first
                ' match marks the combo and throws WKN066, and rows checked before the match only
                ' reset the colour.
                If icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals(spr_ReductionInfoList.Rows.Item(index).Cells(0).Value.ToString()) Then
                    '登録済みのサービス種類が選択された場合エラーにする
                    icmb_Service.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN066")
                Else
                    icmb_Service.BackColor = Color.White
                End If
            Next
        End If
    End Sub

    'サービス種類情報をデータグリッドビューに追加する
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        Try
            Dim ReductionInfo As Business.Invoice.TO.ReductionInfo
            ' CheckData throws on the first rule broken, so nothing is sent to the aggregate
            ' unless every check passes.
            CheckData()
            ReductionInfo = AssembleReductionInfo()
            ' In update mode the existing row is replaced. Otherwise a new row is added, which
            ' CheckData has already kept from duplicating a service kind.
            If editting Then
                styleInvoice.UpdateReductionInfo(ReductionInfo)
            Else
                styleInvoice.AddReduction(ReductionInfo)
            End If
            ' The grid is rebuilt from the aggregate, and the inputs go back to an empty add form
            ' carrying the user's default insurer, rate and remarks.
            SetReductionInfo(styleInvoice.GetReductionList)
            Me.SetDefaultMode()
            Me.SetLabelColor()          '20100111追加
        Catch ex As Business.InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If

        Catch ex As Exception
            ' Any other exception, such as a failed conversion, is shown as an error dialog and
            ' changes nothing in the aggregate.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    'データグリッドビュー情報を選択し更新モードに移行する
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        ' In reference mode the selected row is only copied into the disabled inputs for viewing;
        ' no edit mode is entered.
        If currentMode = PageMode.Reference Then

            Me.SetReductionInfoData()
            Exit Sub
        End If

        ' Switching rows while already editing would discard the current edit, so the user must
        ' confirm (QKC002). Answering No keeps the current edit.
        If editting Then

            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                Me.SetUpdateMode()

            Else

                Exit Sub
            End If
        Else
            SetUpdateMode()
        End If

        ' Must run after SetUpdateMode, because SetUpdateMode calls ClearData and would otherwise
        ' wipe the values loaded from the row.
        Me.SetReductionInfoData()           '追加
        Me.SetLabelColor()          '20100111追加
    End Sub


    'データグリッドビュー情報を選択し削除する
    Private Sub btn_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Delete.Click

        If MessageBoxViewer.ShowDialog("QKC003") = Windows.Forms.DialogResult.Yes Then
            ' The selected row's ReductionInfo is stored in grid column 7, and its service kind
            ' code identifies the row to remove.
            styleInvoice.RemoveReduction(GetSelectedReductionInfo().GetServiceKindCode())

            SetReductionInfo(styleInvoice.GetReductionList)
            Me.SetDefaultMode()
        Else
            '削除しない
            Exit Sub

        End If
    End Sub
    'サービスが通常サービス以外は軽減額を入力褸にする
    Private Sub icmb_Service_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Service.SelectedIndexChanged
        '参照時以外に処理実行
        If icmb_Service.SelectedItem IsNot Nothing AndAlso Not currentMode = PageMode.Reference Then

            '通常サービスのサービス種類でなければ食費・居住費軽減額のみ入力できる
            '対象となるサービス種類の場合食費・居住費と特定入所者軽減額も入力可とする
            If icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("11") _
            OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("61") _
            OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("71") _
            OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("76") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A1") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A2") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A3") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A4") Then

                ' For the first group of service codes only the regular-service fields apply: the
                ' food/residence and specific-resident fields are disabled and forced to 0.
                ' Setting the text fires their TextChanged handlers, which recompute the matching
                ' reductions as 0.
                inm_TKRFSyokuhiKyojuhi.Enabled = False
                inm_TKRFTokuteiNyusyosya.Enabled = False
                inm_TKKSyokuhiKyojuhi.Enabled = False
                inm_TKKTokuteiNyusyosya.Enabled = False

                inm_TKRFSyokuhiKyojuhi.Text = "0"
                inm_TKRFTokuteiNyusyosya.Text = "0"
                inm_TKKSyokuhiKyojuhi.Text = "0"
                inm_TKKTokuteiNyusyosya.Text = "0"
            ElseIf icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("15") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("65") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("72") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("73") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("74") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("75") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("77") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("68") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("69") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("79") _
              OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("78") _
                    OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A5") _
                    OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A6") _
                    OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A7") _
                    OrElse icmb_Service.SubItems.Item(icmb_Service.SelectedIndex).Equals("A8") Then


                ' For the second group the food/residence pair stays editable, while the
                ' specific-resident pair is disabled and zeroed.
                inm_TKRFSyokuhiKyojuhi.Enabled = True
                inm_TKKSyokuhiKyojuhi.Enabled = True
                inm_TKRFTokuteiNyusyosya.Enabled = False
                inm_TKKTokuteiNyusyosya.Enabled = False
                inm_TKRFTokuteiNyusyosya.Text = "0"
                inm_TKKTokuteiNyusyosya.Text = "0"
            Else
                ' Any other service code enables all four optional fields. No values are reset, so
                ' anything typed earlier stays.
                inm_TKRFSyokuhiKyojuhi.Enabled = True
                inm_TKRFTokuteiNyusyosya.Enabled = True
                inm_TKKSyokuhiKyojuhi.Enabled = True
                inm_TKKTokuteiNyusyosya.Enabled = True
            End If
            ' Label highlighting follows the enabled state just changed above.
            SetLabelColor()
        End If
    End Sub
    ''' <summary>
    ''' Recomputes all three reductions as Int(burden × rate / 100), with an empty field read as 0.
    ''' Int truncates the fraction, for example burden 999 at rate 12.5 gives 124.875, shown as 124,
    ''' and burden 10000 at rate 25 gives 2500.
    ''' </summary>
    Private Sub inm_HKKeigenRitsu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_HKKeigenRitsu.TextChanged
        If CDec(IIf(String.IsNullOrEmpty(inm_HKKeigenRitsu.Text), "0", inm_HKKeigenRitsu.Text)) > 100 Then
            ' Setting the text to "0" raises this handler again, and that inner pass recomputes
            ' every reduction with a rate of 0.
            inm_HKKeigenRitsu.Text = "0"
        End If

        '通常サービス軽減額
        Me.inm_TKKTsujoService.Text = CStr(Int(CDec(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))

        '食費・居住費軽減額
        Me.inm_TKKSyokuhiKyojuhi.Text = CStr(Int(CDec(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))

        '特定入所者軽減額
        Me.inm_TKKTokuteiNyusyosya.Text = CStr(Int(CDec(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))

    End Sub
    ''' <summary>
    ''' Swallows the minus key so a negative rate cannot be typed; every other key passes through.
    ''' The five KeyPress handlers below do the same for the amount fields.
    ''' </summary>
    Private Sub inm_HKKeigenRitsu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HKKeigenRitsu.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Only the regular-service reduction depends on this burden, so only it is recomputed, using
    ''' the current rate.
    ''' </summary>
    Private Sub inm_TKRFTsujoService_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_TKRFTsujoService.TextChanged
        '通常サービス軽減額
        Me.inm_TKKTsujoService.Text = CStr(Int(CDec(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))
    End Sub
    Private Sub inm_TKRFTsujoService_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFTsujoService.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select

    End Sub
    Private Sub inm_TKKTsujoService_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKTsujoService.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    Private Sub inm_TKRFSyokuhiKyojuhi_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_TKRFSyokuhiKyojuhi.TextChanged
        '食費・居住費軽減額
        Me.inm_TKKSyokuhiKyojuhi.Text = CStr(Int(CDec(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))
    End Sub

    Private Sub inm_TKRFSyokuhiKyojuhi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFSyokuhiKyojuhi.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    Private Sub inm_TKKSyokuhiKyojuhi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKSyokuhiKyojuhi.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    Private Sub inm_TKRFTokuteiNyusyosya_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_TKRFTokuteiNyusyosya.TextChanged

        '特定入所者軽減額
        Me.inm_TKKTokuteiNyusyosya.Text = CStr(Int(CDec(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Text)) * (CDec(IIf(inm_HKKeigenRitsu.Text = "", Nothing, inm_HKKeigenRitsu.Text)) / 100)))

    End Sub

    Private Sub inm_TKRFTokuteiNyusyosya_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFTokuteiNyusyosya.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    Private Sub inm_TKKTokuteiNyusyosya_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKTokuteiNyusyosya.KeyPress
        Dim pressKey As String
        pressKey = e.KeyChar.ToString()
        Select Case pressKey
            Case "-"
                e.Handled = True
            Case Else

        End Select
    End Sub

    ''' <summary>
    ''' Copies the selected grid row into the inputs. The insurer, rate and remarks come from the
    ''' ReductionInfo in column 7, and the service code and amounts come from columns 0 to 6.
    ''' </summary>
    Private Sub SetReductionInfoData()

        Dim rowIndex As Integer
        Dim reductionInfo As Business.Invoice.TO.ReductionInfo
        ' Reads the first selected row, so at least one row must be selected before this is
        ' called.
        rowIndex = Me.spr_ReductionInfoList.SelectedRows(0).Index
        ' Column 7 holds the ReductionInfo object placed there by SetReductionInfo.
        reductionInfo = CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(7).Value, Business.Invoice.TO.ReductionInfo)

        '請求保険者に表示を渡す
        Dim InsuranceName As String
        ' Matches the stored claim insurance number against the combo sub-items, which hold the
        ' number prefixed by SetInsuranceData. If nothing matches, the selection is left
        ' unchanged.
        For i As Integer = 0 To icmb_HKSeikyuHokensyaIchiran.Items.Count - 1
            InsuranceName = CStr(icmb_HKSeikyuHokensyaIchiran.SubItems.Item(i))

            If reductionInfo.GetClaimInsuranceNo.Equals(InsuranceName) Then
                Me.icmb_HKSeikyuHokensyaIchiran.SelectedIndex = i
                Exit For
            End If

        Next

        '軽減率をセットする
        Me.inm_HKKeigenRitsu.Text = CStr(CDec(reductionInfo.GetReductionRate / 10))

        '備考をセットする
        Me.imsk_HKBiko.Text = reductionInfo.GetRemarks()


        ' Selecting the service raises SelectedIndexChanged, which may disable fields and zero
        ' them, so this step must come before the amounts are loaded.
        For i As Integer = 0 To icmb_Service.Items.Count - 1
            Dim ServiceKindCode As String
            ServiceKindCode = CStr(icmb_Service.SubItems.Item(i))

            If Me.spr_ReductionInfoList.Rows(rowIndex).Cells(0).Value.ToString.Equals(ServiceKindCode) Then
                Me.icmb_Service.SelectedIndex = i
                Exit For
            End If
        Next

        '軽減対象額
        Me.inm_TKRFTsujoService.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(1).Value, Decimal))
        ' The burden texts fire TextChanged and recompute each reduction from the current rate.
        ' The stored reductions from columns 4 to 6 are therefore written last, so the saved
        ' values win over the recomputed ones.
        Me.inm_TKRFSyokuhiKyojuhi.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(2).Value, Decimal))
        Me.inm_TKRFTokuteiNyusyosya.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(3).Value, Decimal))

        '軽減額
        Me.inm_TKKTsujoService.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(4).Value, Decimal))
        Me.inm_TKKSyokuhiKyojuhi.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(5).Value, Decimal))
        Me.inm_TKKTokuteiNyusyosya.Text = CStr(CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(6).Value, Decimal))

    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the aggregate's reduction list. Columns 0 to 6 hold code and amounts
    ''' for display, and column 7 holds the ReductionInfo itself for later lookup.
    ''' </summary>
    Private Sub SetReductionInfo(ByVal reductionList As System.Collections.IList)

        Spr_ReductionInfoList_ScrollBar_Load(Me.spr_ReductionInfoList)
        ' Setting RowCount to 0 before the real count discards every old row, so the loop below
        ' writes into fresh rows.
        Me.spr_ReductionInfoList.RowCount = 0
        '念のためコントロール内をクリアする

        Me.spr_ReductionInfoList.RowCount = reductionList.Count

        For index As Integer = 0 To reductionList.Count - 1

            Dim reductionInfo As Business.Invoice.TO.ReductionInfo

            reductionInfo = CType(reductionList.Item(index), Business.Invoice.TO.ReductionInfo)

            Me.spr_ReductionInfoList.Rows(index).Cells(0).Value = reductionInfo.GetServiceKindCode()
            Me.spr_ReductionInfoList.Rows(index).Cells(1).Value = reductionInfo.GetUserWeightedTotal()
            Me.spr_ReductionInfoList.Rows(index).Cells(2).Value = reductionInfo.GetFoodCostUserWeightedTotal()
            Me.spr_ReductionInfoList.Rows(index).Cells(3).Value = reductionInfo.GetSpecificUserWeightedTotal()
            Me.spr_ReductionInfoList.Rows(index).Cells(4).Value = reductionInfo.GetAmountReduction()
            Me.spr_ReductionInfoList.Rows(index).Cells(5).Value = reductionInfo.GetFoodCostAmountReduction()
            Me.spr_ReductionInfoList.Rows(index).Cells(6).Value = reductionInfo.GetSpecificAmountReduction()
            Me.spr_ReductionInfoList.Rows(index).Cells(7).Value = reductionInfo
        Next

        ' A non-empty list selects the first row, so the edit and delete buttons always have a row
        ' to work on; an empty list disables both.
        If Me.spr_ReductionInfoList.RowCount > 0 Then
            Me.SelectReductionInfoRow(0)
            '一覧に1件でも入っていれば行選択等有効にする
            Me.btn_Up.Enabled = True
            Me.btn_Delete.Enabled = True

        Else
            '一覧に1件も入っていなければ更新、削除は無効
            Me.btn_Up.Enabled = False
            Me.btn_Delete.Enabled = False
        End If

        ' Reference mode disables both buttons whatever the row count.
        If currentMode = PageMode.Reference Then
            Me.btn_Delete.Enabled = False
            Me.btn_Up.Enabled = False
        End If
    End Sub

    'TO変換したデータをReductionInfoに詰め直す
    Private Function AssembleReductionInfo() As Business.Invoice.TO.ReductionInfo
        ' Builds a new ReductionInfo from the inputs. SelectedIndex is used directly, so CheckData
        ' must have confirmed the combo selections first.
        Dim reductionInfo As New Business.Invoice.TO.ReductionInfo
        'TO変換を含む

        '保険者番号
        reductionInfo.SetClaimInsuranceNo(CType(icmb_HKSeikyuHokensyaIchiran.SubItems.Item(icmb_HKSeikyuHokensyaIchiran.SelectedIndex), String))
        '軽減率
        reductionInfo.SetReductionRate(CType((Convert.ToSingle(inm_HKKeigenRitsu.Value) * 10), Integer))
        '参照項目
        reductionInfo.SetRemarks(imsk_HKBiko.Text())

        'サービス種類をセットする
        reductionInfo.SetServiceKindCode(CType(icmb_Service.SubItems.Item(icmb_Service.SelectedIndex), String))
        ' An empty amount field converts through Nothing to 0, so blank amounts are stored as
        ' zero.
        reductionInfo.SetUserWeightedTotal(CType(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value), Long))
        reductionInfo.SetFoodCostUserWeightedTotal(CType(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value), Long))
        reductionInfo.SetSpecificUserWeightedTotal(CType(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value), Long))

        reductionInfo.SetAmountReduction(CType(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value), Long))

        reductionInfo.SetFoodCostAmountReduction(CType(IIf(inm_TKKSyokuhiKyojuhi.Text = "", Nothing, inm_TKKSyokuhiKyojuhi.Value), Long))

        reductionInfo.SetSpecificAmountReduction(CType(IIf(inm_TKKTokuteiNyusyosya.Text = "", Nothing, inm_TKKTokuteiNyusyosya.Value), Long))

        Dim userWeightedAfterReduces As Long = 0

        ' userWeightedAfterReduces = (通常サービス 利用者負担合計額（軽減後）
        userWeightedAfterReduces = CType(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value), Long) - CType(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value), Long)
        ' Only the regular-service amount after reduction is derived, as burden minus reduction;
        ' for example 10000 − 2500 gives 7500.
        reductionInfo.SetUserWeightedAmountAfterReduces(userWeightedAfterReduces)

        Return reductionInfo
    End Function


    ''' <summary>
    ''' Fills the insurer combo from DataController.GetRecentInsurances. Each item shows
    ''' "number:name", and its sub-item holds the number with "00" in front, which is the form
    ''' compared with claim insurance numbers.
    ''' </summary>
    Private Sub SetInsuranceData()
        '保険者情報読込

        Dim dataController As New Controller.Invoice.DataController
        Dim recentInsurances As System.Collections.IList = dataController.GetRecentInsurances
        Me.icmb_HKSeikyuHokensyaIchiran.Clear()
        ' The insurer to preselect is the user's social-welfare reduction record for the invoice's
        ' service month.
        Dim selectInsurance As String = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetClaimInsuranceNo
        For index As Integer = 0 To recentInsurances.Count - 1

            Dim insuranceData As Business.Ledger.MInsurance.TO.Insurance = CType(recentInsurances.Item(index), Business.Ledger.MInsurance.TO.Insurance)

            Dim insuranceName As String
            insuranceName = insuranceData.GetInsuranceNo() & ":" & insuranceData.GetInsuranceName()

            Dim id As Integer
            id = icmb_HKSeikyuHokensyaIchiran.Items.Add(insuranceName)
            icmb_HKSeikyuHokensyaIchiran.SubItems.Add(id, "00" & insuranceData.GetInsuranceNo())
            ' When several entries match, the last one matched stays selected.
            If selectInsurance.Equals(icmb_HKSeikyuHokensyaIchiran.SubItems.Item(id)) Then
                Me.icmb_HKSeikyuHokensyaIchiran.SelectedIndex = id
            End If
        Next

    End Sub
    ''' <summary>
    ''' Lists only service kinds that appear both in the office's reduction services for this
    ''' service month and style number and in the invoice's total info list; each item shows
    ''' "code:name" with the code as its sub-item.
    ''' </summary>
    Private Sub SetServiceKinds()

        'サービス種類の情報をコントロールに設定する
        Dim dataController As New Controller.Invoice.DataController
        Dim totalInfos As System.Collections.IList = styleInvoice.GetTotalInfoList()

        Dim officeServices As System.Collections.IList
        officeServices = styleInvoice.GetBasicInfo.GetOffice.GetSocialWelfareReductionServices(styleInvoice.GetServiceYmm, styleInvoice.GetBasicInfo.GetStyleNo)

        ' コンボボックスの内容を一度クリアする
        icmb_Service.Clear()
        For Each officeService As Business.Ledger.MOffice.TO.OfficeService In officeServices
            For Each totalInfo As Business.Invoice.TO.TotalInfo In totalInfos
                ' Checks every office service against every total info, which makes this a nested
                ' loop.
                If totalInfo.GetServiceKindCode.Equals(officeService.GetServiceKindCode) Then
                    Dim id As Integer
                    id = icmb_Service.Items.Add(totalInfo.GetServiceKindCode & ":" & dataController.GetServiceKind(totalInfo.GetServiceKindCode, styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName)
                    icmb_Service.SubItems.Add(id, totalInfo.GetServiceKindCode)
                End If
            Next
        Next
    End Sub
    ''' <summary>利用者負担額サブルーチン(通常、食費居住費、特定)</summary>
    Private Function UserCostTotal() As Long
        '社福軽減超過の計算用総額
        '利用者負担額(通常、食費、特定)
        Dim USyafuku As Long
        ' Sums the three user-burden fields, with empty text counted as 0. CheckData uses the sum
        ' to demand that at least one burden is positive.
        USyafuku = CType(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value), Long) + CType(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value), Long) + CType((IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value)), Long)
        Return USyafuku
    End Function

    ''' <summary>軽減額サブルーチン(通常、食費居住費、特定)</summary>
    Private Function ReductionTotal() As Long
        '社福軽減超過の計算用総額
        '軽減額(通常、食費、特定)
        Dim KSyafuku As Long
        ' Sums the three reduction fields in the same way, with empty text counted as 0.
        KSyafuku = CType(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value), Long) + CType(IIf(inm_TKKSyokuhiKyojuhi.Text = "", Nothing, inm_TKKSyokuhiKyojuhi.Value), Long) + CType((IIf(inm_TKKTokuteiNyusyosya.Text = "", Nothing, inm_TKKTokuteiNyusyosya.Value)), Long)
        Return KSyafuku
    End Function

    ''' <summary>
    ''' データグリッドビュー上の行を選択状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SelectReductionInfoRow(ByVal rowIndex As Integer)
        ' Clears the selection first so that exactly one cell ends up selected, in the given row.
        Me.spr_ReductionInfoList.ClearSelection()
        Me.spr_ReductionInfoList.Rows(rowIndex).Cells(0).Selected = True
    End Sub
    ''' <summary>
    ''' 選択されたサービス種類情報を取得する
    ''' </summary>
    ''' <returns></returns>
    Private Function GetSelectedReductionInfo() As Business.Invoice.TO.ReductionInfo
        Dim rowIndex As Integer
        Dim reductionInfo As Business.Invoice.TO.ReductionInfo
        ' Returns the ReductionInfo from column 7 of the first selected row, so a row must be
        ' selected.
        rowIndex = Me.spr_ReductionInfoList.SelectedRows(0).Index
        reductionInfo = CType(Me.spr_ReductionInfoList.Rows(rowIndex).Cells(7).Value, Business.Invoice.TO.ReductionInfo)

        Return reductionInfo
    End Function

    ''' <summary>
    ''' Returns the inputs to an empty add form: fields cleared, the user's default insurer, rate
    ''' and remarks loaded, colours reset, every field enabled, editting cleared.
    ''' </summary>
    Private Sub SetDefaultMode()
        Me.ClearData()
        ' Must follow ClearData, which blanks the insurer, rate and remarks that this call sets.
        Me.SetUserSocialWelfareReductionData()
        Me.SetAllControlBackColor(Color.White)

        Me.icmb_Service.Enabled = True
        inm_TKRFSyokuhiKyojuhi.Enabled = True
        inm_TKRFTokuteiNyusyosya.Enabled = True
        inm_TKKSyokuhiKyojuhi.Enabled = True
        inm_TKKTokuteiNyusyosya.Enabled = True

        ' Leaving edit mode also makes the grid reachable again by Tab.
        Me.editting = False
        'グリッドビューをタブ移動対象にする
        spr_ReductionInfoList.TabStop = True
    End Sub

    ''' <summary>
    ''' Enters edit mode for the selected row: fields cleared, service combo locked so the row's key
    ''' cannot change, delete disabled, and the grid taken out of the Tab order. The caller loads
    ''' the row values afterwards.
    ''' </summary>
    Private Sub SetUpdateMode()
        Me.ClearData()
        Me.SetAllControlBackColor(Color.White)
        '請求保険者にフォーカスをセット
        icmb_HKSeikyuHokensyaIchiran.Focus()

        Me.icmb_Service.Enabled = False
        SetComboBoxBackColor(Color.White, Me.icmb_Service)

        Me.btn_Delete.Enabled = False
        Me.editting = True

        'グリッドビューをタブ移動対象外にする
        spr_ReductionInfoList.TabStop = False
    End Sub

    ''' <summary>
    ''' Each text assignment fires its TextChanged handler. The burdens set to "0" recompute their
    ''' reductions as 0, and the reductions are then blanked last, so they end up empty.
    ''' </summary>
    Private Sub ClearData()
        Me.icmb_HKSeikyuHokensyaIchiran.Text = ""
        Me.inm_HKKeigenRitsu.Text = "0"
        Me.imsk_HKBiko.Text = ""
        ' An index of -1 makes SelectedItem Nothing, so the service handler skips its
        ' enable/disable logic.
        Me.icmb_Service.SelectedIndex = -1
        Me.inm_TKRFTsujoService.Text = "0"
        Me.inm_TKRFSyokuhiKyojuhi.Text = "0"
        Me.inm_TKRFTokuteiNyusyosya.Text = "0"
        Me.inm_TKKTsujoService.Text = Nothing
        Me.inm_TKKSyokuhiKyojuhi.Text = Nothing
        Me.inm_TKKTokuteiNyusyosya.Text = Nothing
End Sub

    Private Sub SetAllControlBackColor(ByVal color As Color)
        Me.icmb_HKSeikyuHokensyaIchiran.BackColor = color
        Me.inm_HKKeigenRitsu.BackColor = color
        Me.imsk_HKBiko.BackColor = color
        Me.icmb_Service.BackColor = color
        Me.inm_TKRFTsujoService.BackColor = color
        Me.inm_TKRFSyokuhiKyojuhi.BackColor = color
        Me.inm_TKRFTokuteiNyusyosya.BackColor = color
        Me.inm_TKKTsujoService.BackColor = color
        Me.inm_TKKSyokuhiKyojuhi.BackColor = color
        Me.inm_TKKTokuteiNyusyosya.BackColor = color
End Sub

    ''' <summary>
    ''' Enables or disables every input plus the add and delete buttons together, then recolours
    ''' both combos to match their new state. btn_Up is not part of this set.
    ''' </summary>
    Private Sub SetAllControlMode(ByVal mode As Boolean)
        Me.icmb_HKSeikyuHokensyaIchiran.Enabled = mode
        Me.inm_HKKeigenRitsu.Enabled = mode
        Me.imsk_HKBiko.Enabled = mode
        Me.icmb_Service.Enabled = mode
        Me.inm_TKRFTsujoService.Enabled = mode
        Me.inm_TKRFSyokuhiKyojuhi.Enabled = mode
        Me.inm_TKRFTokuteiNyusyosya.Enabled = mode
        Me.inm_TKKTsujoService.Enabled = mode
        Me.inm_TKKSyokuhiKyojuhi.Enabled = mode
        Me.inm_TKKTokuteiNyusyosya.Enabled = mode
        Me.btn_Delete.Enabled = mode
        Me.btn_Down.Enabled = mode

        SetComboBoxBackColor(Color.White, icmb_HKSeikyuHokensyaIchiran)
        SetComboBoxBackColor(Color.White, icmb_Service)

End Sub
    ''' <summary>
    ''' Loads the defaults from the user's social-welfare reduction record for the service month.
    ''' The stored rate is ten times the shown rate, so 155 is shown as 15.5.
    ''' </summary>
    Private Sub SetUserSocialWelfareReductionData()

        Dim InsuranceName As String = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetClaimInsuranceNo

        For i As Integer = 0 To icmb_HKSeikyuHokensyaIchiran.Items.Count - 1
            Dim name As String
            name = CStr(icmb_HKSeikyuHokensyaIchiran.SubItems.Item(i))

            If InsuranceName.Equals(name) Then
                Me.icmb_HKSeikyuHokensyaIchiran.SelectedIndex = i
                Exit For
            End If

        Next

        '軽減率をセットする
        Me.inm_HKKeigenRitsu.Text = CStr(CDec(styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetReductionRate() / 10))

        '備考をセットする
        Me.imsk_HKBiko.Text = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetReferenceColumn()

    End Sub
    ''' <summary>
    ''' Clicking a row outside reference mode leaves edit mode. A click on the header row (index −1)
    ''' selects nothing and moves focus to the add button instead.
    ''' </summary>
    Private Sub spr_ReductionInfoList_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ReductionInfoList.CellClick
        'データグリッドビューの行がクリックされた場合
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If
        If e.RowIndex = -1 Then
            '行が存在しない場合、クリックされた行を選択しない
            '保険者一覧以降へフォーカスを飛ばす
             Me.ActiveControl = Me.btn_Down
            Return
        End If

        'クリックされた行を選択する
        spr_ReductionInfoList.Rows(e.RowIndex).Cells(0).Selected = True

        ' If the user agrees to discard the edit, the grid is rebuilt, which reselects row 0, so
        ' the clicked row is selected again afterwards.
        If editting Then
            If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                SetDefaultMode()
                SetReductionInfo(styleInvoice.GetReductionList)
                '選択行再表示
                spr_ReductionInfoList.ClearSelection()
                spr_ReductionInfoList.Rows(e.RowIndex).Cells(0).Selected = True

                Exit Sub
            End If
        Else
            SetDefaultMode()
        End If
    End Sub
    ''' <summary>
    ''' Reacts only while the grid itself has focus outside reference mode, so rows changed by code
    ''' do not trigger the confirmation dialog.
    ''' </summary>
    Private Sub spr_ReductionInfoList_RowValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellCancelEventArgs) Handles spr_ReductionInfoList.RowValidating
        If Me.ActiveControl IsNot Nothing AndAlso _
            Me.ActiveControl.Name = spr_ReductionInfoList.Name AndAlso currentMode <> PageMode.Reference Then
            'データグリッドビュー上でフォーカスが他の行に移動する場合
            If e.RowIndex = -1 OrElse spr_ReductionInfoList.RowCount = 0 OrElse spr_ReductionInfoList.SelectedRows.Count = 0 Then
                '行が存在しない場合、クリックされた行を選択しない
                '保険者一覧以降へフォーカスを飛ばす
                Me.ActiveControl = Me.btn_Down
                Exit Sub
            End If
            ' Leaving the edited row asks for confirmation. Yes resets the form and keeps the row
            ' selected, while No cancels the row change so focus stays on the row being edited.
            If editting Then
                If MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes Then
                    SetDefaultMode()

                    If spr_ReductionInfoList.RowCount > 0 Then
                        SelectReductionInfoRow(0)
                        '一覧に1件でも入っていれば行選択等有効にする
                        btn_Up.Enabled = True
                        btn_Delete.Enabled = True

                    Else
                        '一覧に1件も入っていなければ更新、削除は無効
                        btn_Up.Enabled = False
                        btn_Delete.Enabled = False
                    End If
                    If currentMode = PageMode.Reference Then
                        btn_Delete.Enabled = False
                        btn_Up.Enabled = False
                    End If
                    ' The button states are set again here the same way SetReductionInfo sets
                    ' them, and the row being left is then reselected.
                    spr_ReductionInfoList.ClearSelection()

                    spr_ReductionInfoList.Rows(e.RowIndex).Cells(0).Selected = True
                Else
                    e.Cancel = True

                    Exit Sub
                End If
            Else
                ' Without an open edit, moving rows just resets the input area to the add form.
                SetDefaultMode()
            End If
            SetLabelColor() '20100111追加
        End If
    End Sub
    ''' <summary>
    ''' A double-click selects the row and reuses the edit button's path, including the confirmation
    ''' when an edit is already open.
    ''' </summary>
    Private Sub spr_ReductionInfoList_DoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_ReductionInfoList.CellDoubleClick
        'データグリッドビューの行がクリックされた場合
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If
        If e.RowIndex = -1 Then
            'クリックされた行を選択しない
            '保険者一覧以降へフォーカスを飛ばす
            Me.ActiveControl = Me.btn_Down
            Return
        End If
        'クリックされた行を選択する
        spr_ReductionInfoList.Rows(e.RowIndex).Cells(0).Selected = True
        btn_Up_Click(sender, e)
    End Sub


#Region "スクロールバー控除サービス一覧表"


    ''' <summary>
    ''' The grid's own vertical scrollbar, found by Spr_ReductionInfoList_ScrollBar_Load and kept
    ''' visible by the VisibleChanged handler.
    ''' </summary>
    Private spr_ReductionInfoListVsBar As VScrollBar

    ''' <summary>
    ''' Finds the first VScrollBar among the grid's child controls. The handler is removed before it
    ''' is added, so repeated calls leave at most one subscription on that scrollbar.
    ''' </summary>
    Public Sub Spr_ReductionInfoList_ScrollBar_Load(ByVal datagrid As DataGridView)
        'VScollBarのコントロールを探しイベントの登録を行う

        For Each cont As Control In datagrid.Controls
            If TypeOf cont Is VScrollBar Then
                spr_ReductionInfoListVsBar = CType(cont, VScrollBar)
                'VScrollBarの可視が変わった時にイベントが起きるようにする
                RemoveHandler spr_ReductionInfoListVsBar.VisibleChanged, AddressOf Spr_ReductionInfoList_VsBar_VisibleChanged
                AddHandler spr_ReductionInfoListVsBar.VisibleChanged, AddressOf Spr_ReductionInfoList_VsBar_VisibleChanged

                ' Making the bar visible raises VisibleChanged, and the handler above then keeps
                ' it showing from here on.
                spr_ReductionInfoListVsBar.Visible = True
                Exit For
            End If
        Next

    End Sub
    ''' <summary>
    ''' The handler unsubscribes itself first, because Show below raises VisibleChanged again and
    ''' would otherwise call this handler over and over.
    ''' </summary>
    Private Sub Spr_ReductionInfoList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs)
        '無限ループを防止するためにイベントを消す
        RemoveHandler spr_ReductionInfoListVsBar.VisibleChanged, AddressOf Spr_ReductionInfoList_VsBar_VisibleChanged

        If spr_ReductionInfoListVsBar.Visible = False Then

            '可視がFalseになっていてもスクロールバーは表示させる
            'スクロールバーの位置とサイズを設定する
            '2px目がタイトル
            Dim titleWidth As Integer = 2

            ' Pins the bar to the grid's right edge, starting 1px from the top and 2px shorter
            ' than the client area. For example, a 400×200 client area with a 17px bar gives
            ' location (382,1) and size 17×198.
            spr_ReductionInfoListVsBar.Location = New Point(spr_ReductionInfoList.ClientRectangle.Width - spr_ReductionInfoListVsBar.Width - 1, 1)
            spr_ReductionInfoListVsBar.Size = New Size(spr_ReductionInfoListVsBar.Width, spr_ReductionInfoList.ClientRectangle.Height - titleWidth)

            spr_ReductionInfoListVsBar.Show()
        End If

        ' Resubscribes so that the next time the grid hides the bar it is shown again.
        AddHandler spr_ReductionInfoListVsBar.VisibleChanged, AddressOf Spr_ReductionInfoList_VsBar_VisibleChanged

    End Sub
#End Region
    '---------------------------------------------------------------------------------------
    '   入力可能か不可能かで色を変える
    '---------------------------------------------------------------------------------------
    Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)

        ' A disabled combo gets the system control colour, and the requested colour is applied
        ' only when it is enabled.
        If ComboBox.Enabled = True Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = System.Drawing.SystemColors.Control
        End If
    End Sub
    '---------------------------------------------------------------------------------------
    '   ラベルの色と文字を変更する
    '---------------------------------------------------------------------------------------
    Private Sub SetLabelColor()


        ' An enabled input gets a lime, bold label. A disabled one gets a fixed ARGB background
        ' with the regular font.
        If icmb_HKSeikyuHokensyaIchiran.Enabled = True Then
            lbl_HKSeikyuHokensya.BackColor = System.Drawing.Color.Lime
            lbl_HKSeikyuHokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_HKSeikyuHokensya.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_HKSeikyuHokensya.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

        If inm_HKKeigenRitsu.Enabled = True Then
            lbl_HKKeigenRitsu.BackColor = System.Drawing.Color.Lime
            lbl_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_HKKeigenRitsu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_HKKeigenRitsu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If

        If icmb_Service.Enabled = True Then
            lbl_Service.BackColor = System.Drawing.Color.Lime
            lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
        Else
            lbl_Service.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_Service.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
        End If


        ' The user-burden label group is shown while any of the three burden fields is enabled.
        If (inm_TKRFTsujoService.Enabled = True OrElse inm_TKRFSyokuhiKyojuhi.Enabled = True OrElse inm_TKRFTokuteiNyusyosya.Enabled = True) Then
            lbl_RiyosyaFtnG.Visible = True
        Else
            lbl_RiyosyaFtnG.Visible = False
        End If

    End Sub

End Class
End Namespace
