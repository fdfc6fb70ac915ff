' Lets the user enter a resident's facility stay period for one invoice page and passes navigation
' to a page observer. The stay period covers start and end dates, actual days, overnight-away
' days, and the situations before entry and after leaving. SetData fills the combos from
' DataController and loads the values from the IStyleInvoice's BasicInfo. It also holds the three
' public-expense records in publicExpenseHT. The Next handler checks the inputs, writes them back
' to BasicInfo, pushes the public-expense records, then asks the observer for the next page. The
' mode passed to the constructor decides whether any of this is editable, and SetData must run
' before Next because the Next handler reads StyleInvoice and publicExpenseHT.
Imports Business.ControlMaster.TO
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Controller.Invoice
Imports Controller

Namespace UI.Invoice
Public Class KihonShisetsuControl
    Implements IInvoiceDataOperation

    ''' <summary>InvoiceObservable</summary>
    Private observable As InvoiceObservable = New InvoiceObservable
    ''' <summary>
    ''' Assigned only in SetData; ClickNext dereferences it, so SetData has to be called before the
    ''' Next button can work.
    ''' </summary>
    Private StyleInvoice As IStyleInvoice

    ''' <summary>公費情報用のHashtable</summary>
    Private publicExpenseHT As Hashtable = New Hashtable()


    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        'フォーム上にコントロールを追加する作業を行う場合
        '最後に InitializeComponent の呼び出しより後に記述してください。
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer">observer</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        ' Chaining to the parameterless constructor runs InitializeComponent, so every control
        ' exists before the mode is stored.
        Me.New()
        Me.observable.SetObserver(observer)
        ' The mode is only ever set here; it decides validation in ClickNext, the confirm on
        ' return, and which inputs SetData disables.
        Me.currentMode = mode
    End Sub

#Region "クリック前チェック処理"
    ''' <summary>
    ''' クリック前チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' A validator's InvalidDataException jumps to the handler below, so the write-back and
        ' NotifyNextPage are skipped and the page stays put.
        Try
            ' Only Creation and Open validate and write back; any other mode goes straight to the
            ' public-expense update and navigation.
            If currentMode = PageMode.Creation OrElse currentMode = PageMode.Open Then
                'データバリデート
                Dim basicInfo As BasicInfo = Me.StyleInvoice.GetBasicInfo()
                'チェック処理は単項目毎に行う
                'チェック処理がある場合は下記クラスチェック処理へ
                If basicInfo.GetStyleNo.Equals("31") OrElse basicInfo.GetStyleNo.Equals("10") Then
                    If basicInfo.GetUser.IsLifeInsurance Then
                        ' If some slot holds "12" or "54" but none holds "12", QK0004 is asked and
                        ' No aborts; if neither appears, WK0031 is shown and OK aborts. Example:
                        ' slots "54", "", "" lead to QK0004.
                        If Me.StyleInvoice.GetBasicInfo.GetLawNo(1) = "12" OrElse Me.StyleInvoice.GetBasicInfo.GetLawNo(1) = "54" _
                            OrElse Me.StyleInvoice.GetBasicInfo.GetLawNo(2) = "12" OrElse Me.StyleInvoice.GetBasicInfo.GetLawNo(2) = "54" _
                            OrElse Me.StyleInvoice.GetBasicInfo.GetLawNo(3) = "12" OrElse Me.StyleInvoice.GetBasicInfo.GetLawNo(3) = "54" Then
                            If Me.StyleInvoice.GetBasicInfo.GetLawNo(1) <> "12" AndAlso Me.StyleInvoice.GetBasicInfo.GetLawNo(2) <> "12" AndAlso Me.StyleInvoice.GetBasicInfo.GetLawNo(3) <> "12" Then
                                If MessageBoxViewer.ShowDialog("QK0004") = DialogResult.No Then
                                    Exit Sub
                                End If
                            End If
                        Else
                            If MessageBoxViewer.ShowDialog("WK0031") = DialogResult.OK Then
                                Exit Sub
                            End If
                        End If
                    End If
                Else
                    ' For every other style, a life-insurance user with no slot equal to "12" gets
                    ' WKN040, and OK aborts the move.
                    If basicInfo.GetUser.IsLifeInsurance AndAlso Me.StyleInvoice.GetBasicInfo.GetLawNo(1) <> "12" _
                        AndAlso Me.StyleInvoice.GetBasicInfo.GetLawNo(2) <> "12" _
                        AndAlso Me.StyleInvoice.GetBasicInfo.GetLawNo(3) <> "12" Then
                        If MessageBoxViewer.ShowDialog("WKN040") = DialogResult.OK Then
                            Exit Sub
                        End If
                    End If
                End If
                ' All three slots being "12" raises WKN080 regardless of style; OK aborts.
                If basicInfo.GetLawNo(1) = "12" And basicInfo.GetLawNo(2) = "12" And basicInfo.GetLawNo(3) = "12" Then
                    If MessageBoxViewer.ShowDialog("WKN080") = DialogResult.OK Then
                        Exit Sub
                    End If
                End If
                ' Each attempt starts the six inputs from a white background before the checks
                ' below run.
                Me.idt_PFrom.ComboColor = Color.White
                Me.idt_PTo.ComboColor = Color.White
                Me.inm_PJituDays.BackColor = Color.White
                Me.inm_PGaiDays.BackColor = Color.White
                Me.icmb_PTaisyo.BackColor = Color.White
                Me.icmb_PNyuusyo.BackColor = Color.White

                '開始年月日　必須チェック
                UIDataValidator.CheckRequire(Me.idt_PFrom)

                '開始年月日　将来日チェック
                InvoiceDataValidator.CheckFutureDaysStart(Me.idt_PFrom, basicInfo.GetServiceYmm)

                '開始年月日　、和暦以外の時に表示された場合のチェック
                InvoiceDataValidator.CheckSyowa(Me.idt_PFrom)

                '終了年月日　非空時のみチェック
                If Not String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) Then

                    '終了年月日　、開始年月日＜終了年月日
                    UIDataValidator.CheckRange(Me.idt_PFrom, Me.idt_PTo, _
                            New String() {"退所年月日", "入所年月日"})

                    '終了年月日　、未来日チェック
                    InvoiceDataValidator.CheckFutureDaysEnd(Me.idt_PTo, basicInfo.GetServiceYmm)

                    '対象者の状況　必須チェック
                    '開始年月日・終了年月日が両方入って必須
                    UIDataValidator.CheckFirstSpeceRequire(Me.icmb_PTaisyo)
                End If

                '入所前の状況　必須チェック
                If Me.icmb_PNyuusyo.Enabled Then
                    ' Checked only while enabled; SetData disables this combo just in Reference
                    ' mode, which never reaches this block.
                    UIDataValidator.CheckRequire(Me.icmb_PNyuusyo)
                End If
                ' Picks the day-count check: CheckDayRange2 for style "08", or for styles "07",
                ' "18" and "19" from service month 201804 on, when both day fields are above zero
                ' (blank counts as 0); otherwise CheckDayRange. Example: style "18", month
                ' "201903", 20 and 3 days uses CheckDayRange2; a blank away field falls back to
                ' CheckDayRange.
                If basicInfo.GetStyleNo.Equals("08") And CInt(IIf(Me.inm_PJituDays.Text = "", 0, Me.inm_PJituDays.Value)) > 0 And CInt(IIf(Me.inm_PGaiDays.Text = "", 0, Me.inm_PGaiDays.Value)) > 0 Then
                    InvoiceDataValidator.CheckDayRange2(Me.idt_PFrom, Me.idt_PTo, Me.inm_PJituDays, Me.inm_PGaiDays, basicInfo.GetServiceYmm())
                ElseIf basicInfo.GetServiceYmm().CompareTo("201804") >= 0 And (basicInfo.GetStyleNo.Equals("07") OrElse basicInfo.GetStyleNo.Equals("18") OrElse basicInfo.GetStyleNo.Equals("19")) And (CInt(IIf(Me.inm_PJituDays.Text = "", 0, Me.inm_PJituDays.Value)) > 0 And CInt(IIf(Me.inm_PGaiDays.Text = "", 0, Me.inm_PGaiDays.Value)) > 0) Then
                    InvoiceDataValidator.CheckDayRange2(Me.idt_PFrom, Me.idt_PTo, Me.inm_PJituDays, Me.inm_PGaiDays, basicInfo.GetServiceYmm())
                Else
                    InvoiceDataValidator.CheckDayRange(Me.idt_PFrom, Me.idt_PTo, Me.inm_PJituDays, Me.inm_PGaiDays, basicInfo.GetServiceYmm())
                End If

                '入院開始年月日
                basicInfo.SetHospitalizationYmd(Util.DateUtil.ToDominicalDate(Me.idt_PFrom.JapaneseDate))
                '入院終了年月日
                If Not String.IsNullOrEmpty(Me.idt_PTo.DominicalDate) Then
                    basicInfo.SetLeavingHospitalYmd(Util.DateUtil.ToDominicalDate(Me.idt_PTo.JapaneseDate))
                Else
                    basicInfo.SetLeavingHospitalYmd("")
                End If
                '入院実日数
                basicInfo.SetHospitalizationDays(IIf(Me.inm_PJituDays.Text = "", Nothing, Me.inm_PJituDays.Value))

                '外泊日数
                If Not Me.inm_PGaiDays.Text.Equals(String.Empty) Then
                    basicInfo.SetStayingOutOvernightDays(IIf(Me.inm_PGaiDays.Text = "", Nothing, Me.inm_PGaiDays.Value))
                Else
                    basicInfo.SetStayingOutOvernightDays(0)
                End If

                '入所前の状況
                If Me.icmb_PNyuusyo.SelectedIndex < 0 Then
                    basicInfo.SetComingHospital("")
                Else
                    Dim index As Integer = Me.icmb_PNyuusyo.SelectedIndex
                    basicInfo.SetComingHospital(CType(Me.icmb_PNyuusyo.SubItems.Item(index), String))
                End If
                '対象者の状況
                If Me.icmb_PTaisyo.SelectedIndex < 1 Then
                    basicInfo.SetLeavingHospital("")
                Else
                    Dim index As Integer = Me.icmb_PTaisyo.SelectedIndex
                    basicInfo.SetLeavingHospital(CType(Me.icmb_PTaisyo.SubItems.Item(index), String))
                End If

                Me.StyleInvoice.SetBasicInfo(basicInfo)
            End If

            '請求画面を開いたのが参照時
            If currentMode <> PageMode.Reference Then
                Dim isCreateMode As Boolean = False
                If currentMode = PageMode.Creation Then
                    isCreateMode = True
                End If
                Me.StyleInvoice.UpdatePublicExpenseDetailInfo(Me.publicExpenseHT, isCreateMode)
            End If

            ' Reached only when no check threw and no dialog aborted.
            Me.observable.NotifyNextPage(PageTransition.NextPage)
        Catch ex As InvalidDataException
            'バリデートエラー
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            ' Puts focus on the control the validator reported, when it named one.
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' クリック前チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' Going back neither validates nor writes anything to BasicInfo, so edits on this page are
        ' not saved to it.
        Me.observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    ''' <summary>
    ''' クリック前チェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        '請求画面を開いたのが参照時
        If currentMode <> PageMode.Reference Then
            ' Editable modes ask for confirmation before cancelling, and No keeps the page open;
            ' Reference cancels at once.
            If MessageBoxViewer.ShowDialog("QKC031", New String() _
                {"利用者選択画面"}) = DialogResult.No Then
                Exit Sub
            End If
        End If
        Me.observable.NotifyCancel()
    End Sub
#End Region

    Private Sub inm_Days_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_PGaiDays.KeyPress, inm_PJituDays.KeyPress

        ' Swallowing the minus key keeps negative day counts from being typed into either day
        ' field.
        Select Case e.KeyChar.ToString()
            Case "-"
                e.Handled = True
        End Select

    End Sub

    Private Sub icmb_PTaisyo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_PTaisyo.KeyDown

        ' Delete resets the after-leaving choice to -1, which ClickNext saves as an empty
        ' situation.
        If e.KeyCode = Keys.Delete Then
            Me.icmb_PTaisyo.SelectedIndex = -1
        End If

    End Sub

#Region "データセットメソッド"

    Private currentMode As PageMode


    ''' <summary>
    ''' ModeEdit
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModeEdit()

        '請求画面を開いたのが参照時
        If currentMode = PageMode.Reference Then
            ' In Reference mode the public-expense control is skipped by Tab; other modes include
            ' it.
            Me.PublicExpenseControl.TabStop = False
        Else
            Me.PublicExpenseControl.TabStop = True
        End If
    End Sub

    ''' <summary>
    ''' SetData
    ''' </summary>
    ''' <param name="StyleInvoice">StyleInvoice</param>
    ''' <param name="maxPage">総画面数</param>
    ''' <remarks></remarks>
    Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData

        ' Only BusinessException is caught here; any other exception reaches the caller.
        Try
            '公費情報設定
            Me.PublicExpenseControl.SetStyleInvoice(StyleInvoice)
            Me.StyleInvoice = StyleInvoice
            Dim basicInfo As BasicInfo = Me.StyleInvoice.GetBasicInfo()

            '1-3位ある公費情報全てを保持し、何かチェックした時に、basicinfoにセットする
            Me.publicExpenseHT.Clear()
            Dim publicExpense1 As BasicPublicExpense = basicInfo.GetBasicPublicExpense(1)
            Dim publicExpense2 As BasicPublicExpense = basicInfo.GetBasicPublicExpense(2)
            Dim publicExpense3 As BasicPublicExpense = basicInfo.GetBasicPublicExpense(3)
            Me.publicExpenseHT.Add(1, publicExpense1)
            Me.publicExpenseHT.Add(2, publicExpense2)
            Me.publicExpenseHT.Add(3, publicExpense3)

            ' The after-leaving list gets a blank item at index 0 with an empty code, then one
            ' item per code/name for the service month; each code is keyed by the index Items.Add
            ' returns, so the SubItems index always matches the item index.
            Me.icmb_PTaisyo.Clear()
            Dim dataCntr As DataController = New DataController()
            Dim afters As IList = dataCntr.GetAfterSituations(basicInfo.GetServiceYmm())
            Me.icmb_PTaisyo.Items.Add(String.Empty) '先頭スペース追加
            Me.icmb_PTaisyo.SubItems.Add(0, String.Empty)

            Dim cnt As Integer
            For cnt = 0 To afters.Count - 1
                Dim after As CodeName = CType(afters.Item(cnt), CodeName)
                Dim num As Integer = Me.icmb_PTaisyo.Items.Add(after.GetName)
                Me.icmb_PTaisyo.SubItems.Add(num, after.GetCode)
            Next

            ' The before-entry list has no blank item, so its indexes start at the first real
            ' situation.
            Me.icmb_PNyuusyo.Clear()
            Dim befores As IList = dataCntr.GetBeforeSituations(basicInfo.GetServiceYmm())
            For cnt = 0 To befores.Count - 1

                Dim before As CodeName = CType(befores.Item(cnt), CodeName)
                Dim num As Integer = Me.icmb_PNyuusyo.Items.Add(before.GetName)
                Me.icmb_PNyuusyo.SubItems.Add(num, before.GetCode)

            Next

            Me.ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm()) '提供年月（サービス年月）の表示
            Me.ctrl_Title.SetUserName(basicInfo.GetName())
            Me.ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo().GetStyleName())
            Me.ctrl_Title.SetYkgjtikbn(basicInfo.GetCareStateName())
            ' 要介護状態有効期間
            Me.ctrl_Title.SetYkgjtiYmd(basicInfo.GetUserInsuranceStartYmd(), basicInfo.GetUserInsuranceEndYmd())

            '生年月日
            Me.lbl_HHIBirth.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetBirthDay())
            '要介護状態
            Me.lbl_HHIYK.Text = basicInfo.GetCareStateName()
            '性別
            Me.lbl_HHIMaleFemale.Text = basicInfo.GetSexName()
            ' 要介護状態有効期間
            Me.lbl_HHIStartYMD.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetUserInsuranceStartYmd())
            Me.lbl_HHIEndYMD.Text = Util.DateUtil.ToJapaneseDate(basicInfo.GetUserInsuranceEndYmd())
            '２：内部向け：旧措置入所者特例-ok 
            If basicInfo.GetStyleNo.Equals("08") Then
                If basicInfo.GetOldMeasure.Equals("2") Then
                    Me.lbl_HHIKSNT.Text = Util.StringConverter.ToOldMeasure("1")
                    Me.idt_PFrom.DominicalDate = String.Empty
                    Me.idt_PFrom.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.Heisei
                    Me.idt_PFrom.SetGengouToSystemTime(basicInfo.GetServiceYmm)
                Else
                    Me.lbl_HHIKSNT.Text = Util.StringConverter.ToOldMeasure("2")
                    Me.idt_PFrom.DominicalDate = String.Empty
                    Me.idt_PFrom.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.Reiwa
                    Me.idt_PFrom.SetGengouToSystemTime(basicInfo.GetServiceYmm)
                End If
            Else
                Me.lbl_HHIKSNTokurei.Visible = False
                Me.lbl_HHIKSNT.Visible = False
                Me.idt_PFrom.DominicalDate = String.Empty
                Me.idt_PFrom.CalendarType = CustomControl.JapaneseCalendarInfo.JapaneseCalendarGetType.Reiwa
                Me.idt_PFrom.SetGengouToSystemTime(basicInfo.GetServiceYmm)
            End If

            ' Only these styles relabel the period headers and group box; any other style keeps
            ' the designer's text.
            Select Case basicInfo.GetStyleNo
                Case "07", "18", "19", "20", "21"
                    Me.lbl_PeriodHeader1.Text = "入居年月日"
                    Me.lbl_PeriodHeader2.Text = "退居年月日"
                    Me.lbl_PeriodHeader3.Text = "入居実日数"
                    Me.lbl_PeriodHeader5.Text = "退居後の状況"
                    Me.lbl_PeriodHeader6.Text = "入居前の状況"
                    Me.grp_Houmon.Text = "施設入居期間"
                Case "10"
                    Me.lbl_PeriodHeader1.Text = "入院年月日"
                    Me.lbl_PeriodHeader2.Text = "退院年月日"
                    Me.lbl_PeriodHeader3.Text = "入院実日数"
                    Me.lbl_PeriodHeader5.Text = "退院後の状況"
                    Me.lbl_PeriodHeader6.Text = "入院前の状況"
                    Me.grp_Houmon.Text = "施設入院期間"
            End Select

            '入院開始年月日
            If String.IsNullOrEmpty(basicInfo.GetHospitalizationYmd()) Then
                Me.idt_PFrom.DominicalDate = String.Empty
                Me.idt_PFrom.SetGengouToSystemTime(basicInfo.GetServiceYmm())
            Else
                Me.idt_PFrom.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicInfo.GetHospitalizationYmd())
            End If
            '入院終了年月日
            If String.IsNullOrEmpty(basicInfo.GetLeavingHospitalYmd()) Then
                Me.idt_PTo.DominicalDate = String.Empty
                Me.idt_PTo.SetGengouToSystemTime(basicInfo.GetServiceYmm())
            Else
                Me.idt_PTo.JapaneseDate = Util.DateUtil.ToJapaneseDate(basicInfo.GetLeavingHospitalYmd())
            End If
            '入院実日数
            If CType(basicInfo.GetHospitalizationDays(), String) = "0" Then
                Me.inm_PJituDays.Text = ""
            Else
                Me.inm_PJituDays.Text = CType(basicInfo.GetHospitalizationDays(), String)
            End If
            '外泊日数
            If CType(basicInfo.GetStayingOutOvernightDays(), String) = "0" Then
                Me.inm_PGaiDays.Text = ""
            Else
                Me.inm_PGaiDays.Text = CType(basicInfo.GetStayingOutOvernightDays(), String)
            End If

            '対象者の状況
            Dim getLeavingHospital As String = basicInfo.GetLeavingHospital()
            ' Starts at 1 to skip the blank entry, and selects the first item whose code equals
            ' the stored after-leaving code.
            For cnt = 1 To Me.icmb_PTaisyo.Items.Count - 1
                Dim Temp As String = CType(Me.icmb_PTaisyo.SubItems.Item(cnt), String)
                If getLeavingHospital = Temp Then
                    Me.icmb_PTaisyo.SelectedIndex = cnt
                    Exit For
                End If
            Next

            '入所前の状況
            Dim getComingHospital As String = basicInfo.GetComingHospital()
            ' Starts at 0 because this list has no blank entry.
            For cnt = 0 To Me.icmb_PNyuusyo.Items.Count - 1
                Dim Temp As String = CType(Me.icmb_PNyuusyo.SubItems.Item(cnt), String)
                If getComingHospital = Temp Then
                    Me.icmb_PNyuusyo.SelectedIndex = cnt
                    Exit For
                End If
            Next

            ModeEdit()

            ' The register button is disabled when the user has no public-expense entries.
            If Me.StyleInvoice.GetUserPublicExpenseList.Count = 0 Then
                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            End If

            Me.PublicExpenseControl.UseKohi()
            '請求画面を開いたのが参照時
            If currentMode = PageMode.Reference Then
                Me.idt_PFrom.Enabled = False
                Me.idt_PTo.Enabled = False

                Me.inm_PJituDays.Enabled = False
                Me.inm_PGaiDays.Enabled = False
                Me.icmb_PTaisyo.Enabled = False
                Me.icmb_PNyuusyo.Enabled = False

                Me.PublicExpenseControl.btn_UKToroku.Enabled = False
            End If

            Me.ctrl_ScreenSwitchControl.StyleNo = basicInfo.GetStyleNo()
            Me.ctrl_ScreenSwitchControl.CurrentMode = currentMode
            Me.ctrl_ScreenSwitchControl.MaxPage = maxPage

            ' Runs after all Enabled states are final, because the header colours are derived from
            ' them.
            SetPTaisyoColor()
        Catch ex As Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "日付変更時の再設定関連"

    ''' <summary>
    ''' The after-leaving header depends on whether an end date exists, so its colour is refreshed
    ''' whenever that date changes.
    ''' </summary>
    Private Sub idt_PTo_DateChanged() Handles idt_PTo.DateChanged
        ' アクセスレベル制御
        SetPTaisyoColor()
    End Sub

    ' アクセスレベル制御
    Private Sub SetPTaisyoColor()
        '請求画面を開いたのが参照時
        If currentMode <> PageMode.Reference Then
            If idt_PFrom.Enabled Then
                Me.lbl_PeriodHeader1.BackColor = System.Drawing.Color.Lime
                Me.lbl_PeriodHeader1.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                Me.lbl_PeriodHeader1.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                Me.lbl_PeriodHeader1.Font = New Font("ＭＳ ゴシック", 9.75)
            End If

            '入所前の状況
            If icmb_PNyuusyo.Enabled Then
                Me.lbl_PeriodHeader6.BackColor = System.Drawing.Color.Lime
                Me.lbl_PeriodHeader6.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                Me.lbl_PeriodHeader6.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                Me.lbl_PeriodHeader6.Font = New Font("ＭＳ ゴシック", 9.75)
            End If

            ' Uses the same condition as ClickNext's required check on the after-leaving combo:
            ' highlighted only when an end date is present.
            If Not String.IsNullOrEmpty(idt_PTo.DominicalDate) Then
                Me.lbl_PeriodHeader5.BackColor = System.Drawing.Color.Lime
                Me.lbl_PeriodHeader5.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            Else
                Me.lbl_PeriodHeader5.BackColor = System.Drawing.Color.FromArgb(192, 255, 255)
                Me.lbl_PeriodHeader5.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End If

    End Sub

#End Region

End Class
End Namespace
