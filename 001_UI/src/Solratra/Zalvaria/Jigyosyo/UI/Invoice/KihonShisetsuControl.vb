' Drives one page of a multi-page invoice entry screen: it shows a facility stay period (start and
' end dates, actual and overnight-away days, and before/after situation combos) for the invoice's
' basic info, and writes that info back. SetData must run first. It stores the IStyleInvoice,
' fills the combos from DataController, loads the saved values and locks inputs by page mode. The
' Next handler validates the inputs, copies them into BasicInfo and hands that back to the
' invoice. Every page move or cancel is reported to the observer through the shared
' InvoiceObservable.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' ModuleName: 請求入力 - [基本][施設](サービスなし)、[施設].
''' </summary>
''' <remarks></remarks>
Public Class KihonShisetsuControl
    Implements IInvoiceDataOperation

#Region " Windows フォーム デザイナで生成されたコード "

    ''' <summary>
    ''' Holds the observer passed to the second constructor; every page transition and cancel in
    ''' this control goes out through it.
    ''' </summary>
    Private observable As New InvoiceObservable

    ''' <summary>
    ''' Designer constructor; the second constructor chains to it so InitializeComponent runs before
    ''' the observer and mode are set.
    ''' </summary>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        tab_Info.SelectedIndex = 1

    End Sub

#End Region

    ''' <summary>
    ''' Stays Nothing until SetData assigns it, so the Next handler depends on SetData having been
    ''' called.
    ''' </summary>
    Private StyleInvoice As IStyleInvoice
    Private currentMode As PageMode

    ''' <summary>
    ''' Registers the observer, fixes the page mode for the control's lifetime and loads the guide
    ''' page into the embedded browser.
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        Me.New()
        observable.SetObserver(observer)
        currentMode = mode
        SetGuide()
    End Sub

    ''' <summary>
    ''' 初期設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGuide()
        '表示設定
        Dim CurrentDirectory As String = Info.ApplicationInfo.GetInstance.GetHtmlDirectory() & "Invoice/KihonShisetsu.html"
        ' The guide path is the application's HTML directory with the relative page appended.
        WebBrowser.Navigate(CurrentDirectory)
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 次へクリック時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' Validation and saving run only in Creation and Open modes; in other modes a click just
        ' notifies the next page.
        Try

            '■登録時 チェック処理
            If (currentMode = PageMode.Creation OrElse currentMode = PageMode.Open) Then

                Dim basic As BasicInfo = StyleInvoice.GetBasicInfo()
                ' For such a user, if none of law numbers 1 to 3 equals "12", dialog N040 is
                ' shown, and OK cancels the move; any other answer continues.
                If basic.GetUser.IsLifeInsurance Then
                    If StyleInvoice.GetBasicInfo.GetLawNo(1) = "12" _
                    Or StyleInvoice.GetBasicInfo.GetLawNo(2) = "12" _
                    Or StyleInvoice.GetBasicInfo.GetLawNo(3) = "12" Then
                    ElseIf MessageBoxViewer.ShowDialog("N040") = DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                ' When all three law numbers equal "12", dialog N080 is shown, and OK cancels the
                ' move.
                If basic.GetLawNo(1) = "12" And _
                    basic.GetLawNo(2) = "12" And _
                    basic.GetLawNo(3) = "12" Then
                    If MessageBoxViewer.ShowDialog("N080") = DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                ' Each period input is set back to a white background before the checks, so every
                ' attempt starts from the same colors.
                idt_PFrom.BackColor = Color.White
                idt_PTo.BackColor = Color.White
                inm_PJituDays.BackColor = Color.White
                inm_PGaiDays.BackColor = Color.White
                icmb_PTaisyo.BackColor = Color.White
                icmb_PNyuusyo.BackColor = Color.White

                '利用期間（開始）のチェック
                UIDataValidator.CheckRequire(idt_PFrom)                             '必須入力チェック
                ' Start-date checks need the basic info's service year-month, which the validators
                ' compare the date against.
                InvoiceDataValidator.CheckFutureDaysStart(idt_PFrom, basic.GetServiceYmm())     '入力値チェック（将来年月日チェック）
                InvoiceDataValidator.CheckSyowa(idt_PFrom)                          '入力値チェック（昭和日付チェック）

                '利用期間（終了日）のチェック
                If idt_PTo.Value.HasValue() Then
                    ' End-date checks, and the requirement that the after-stay situation be
                    ' chosen, apply only when an end date is entered.
                    UIDataValidator.CheckRange(idt_PFrom, idt_PTo)                      '範囲指定チェック
                    InvoiceDataValidator.CheckFutureDaysEnd(idt_PTo, basic.GetServiceYmm())         '入力値チェック（将来年月日チェック）
                    UIDataValidator.CheckRequire(icmb_PTaisyo)                     '必須入力チェック
                End If

                ' The before-stay combo is disabled by SetData when the service value is below
                ' 200904, and then it is not required.
                If icmb_PNyuusyo.Enabled() Then
                    UIDataValidator.CheckRequire(icmb_PNyuusyo)                     '必須入力チェック
                End If

                '利用日数は開始日・終了日とのチェック
                If basic.GetStyleNo.Equals("08") And CInt(IIf(inm_PJituDays.Text = "", 0, inm_PJituDays.Text)) > 0 And CInt(IIf(inm_PGaiDays.Text = "", 0, inm_PGaiDays.Text)) > 0 Then
                    InvoiceDataValidator.CheckDayRange2(idt_PFrom, idt_PTo, inm_PJituDays, inm_PGaiDays, basic.GetServiceYmm())        '入力値チェック（利用期間と利用実日数・外泊日数のチェック）
                Else
                    InvoiceDataValidator.CheckDayRange(idt_PFrom, idt_PTo, inm_PJituDays, inm_PGaiDays, basic.GetServiceYmm())        '入力値チェック（利用期間と利用実日数のチェック）
                End If

                '入所日
                basic.SetHospitalizationYmd(DateUtil.ToDominicalDate(idt_PFrom.Text))
                '退所日
                If idt_PTo.Value.HasValue() Then
                    ' Without an end date, an empty string is stored, clearing any earlier leaving
                    ' date.
                    basic.SetLeavingHospitalYmd(DateUtil.ToDominicalDate(idt_PTo.Text))
                Else
                    basic.SetLeavingHospitalYmd("")
                End If

                '入所実日数
                basic.SetHospitalizationDays(CShort(IIf(inm_PJituDays.Text = "", Nothing, inm_PJituDays.Value)))

                '外泊日数
                If Not inm_PGaiDays.Text.Equals(String.Empty) Then
                    ' An empty overnight field is saved as 0, which SetData later shows as a blank
                    ' field.
                    basic.SetStayingOutOvernightDays(CShort(IIf(inm_PGaiDays.Text = "", Nothing, inm_PGaiDays.Value)))
                Else
                    basic.SetStayingOutOvernightDays(CShort(0))
                End If


                ' SelectedIndex -1 (nothing chosen, or cleared with Delete) saves an empty code;
                ' otherwise the code kept in the item's second sub-item by SetData is saved.
                If icmb_PNyuusyo.SelectedIndex < 0 Then
                    basic.SetComingHospital("")
                Else
                    basic.SetComingHospital(CStr(icmb_PNyuusyo.SelectedItem.SubItems(1).Value))
                End If

                '退所後の状況
                If icmb_PTaisyo.SelectedIndex < 0 Then
                    basic.SetLeavingHospital("")
                Else
                    basic.SetLeavingHospital(CStr(icmb_PTaisyo.SelectedItem.SubItems(1).Value))
                End If

                ' Writes the updated BasicInfo back before any further step, so later pages read
                ' the new values.
                StyleInvoice.SetBasicInfo(basic)
            End If

            '■作成時の登録処理
            If currentMode = PageMode.Creation Then
                ' Public expense details are refreshed only when creating, not when opening an
                ' existing invoice.
                StyleInvoice.UpdatePublicExpenseDetailInfo()
            End If


            ' Reached only when no check threw; any exception below leaves the user on this page.
            observable.NotifyNextPage(PageTransition.NextPage)

        Catch ex As InvalidDataException
            ' Shows the message code and parameters carried by the exception, then moves focus to
            ' the offending control when one is attached.
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
            Return

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
            Return

        End Try
    End Sub

    ''' <summary>
    ''' 前へクリック時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack

        ' Goes back without validating or saving this page's inputs.
        observable.NotifyNextPage(PageTransition.PrePage)

    End Sub

    ''' <summary>
    ''' 利用者選択へ戻るボタンのクリック時
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Outside Reference mode the user must confirm leaving with dialog C031; answering No
        ' keeps the page open.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"}) = DialogResult.No Then
                Exit Sub
            End If
        End If

        observable.NotifyCancel()
    End Sub

    ''' <summary>
    ''' Swallows the minus key in both day fields so a negative sign cannot be typed.
    ''' </summary>
    Private Sub inm_Days_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_PJituDays.KeyPress, inm_PGaiDays.KeyPress
        Select Case e.KeyChar.ToString
            Case "-"
                e.Handled = True
        End Select
    End Sub

    ''' <summary>
    ''' Delete clears the selection, letting the user empty the combo, which then saves an empty
    ''' code.
    ''' </summary>
    Private Sub icmb_PTaisyo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_PTaisyo.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_PTaisyo.SelectedIndex = -1
        End If
    End Sub

    Private Sub icmb_PNyuusyo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_PNyuusyo.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_PNyuusyo.SelectedIndex = -1
        End If
    End Sub

    ''' <summary>
    ''' 画面の活性・非活性を設定します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub ModeEdit()
        ' Open and Reference modes drop the public expense control from the tab order; other modes
        ' keep it.
        If currentMode = PageMode.Open OrElse currentMode = PageMode.Reference Then
            PublicExpenseControl.TabStop = False
        Else
            PublicExpenseControl.TabStop = True
        End If
    End Sub

    ''' <summary>
    ''' 入力項目を初期設定します。
    ''' </summary>
    ''' <param name="StyleInvoice"></param>
    ''' <remarks>初期設定処理内容 </remarks>
    Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        ' Only a BusinessException is caught; the user sees it and the control stays as far as it
        ' was filled.
        Try
            ' The public expense control gets the same invoice object, so both parts of the page
            ' work on shared data.
            PublicExpenseControl.SetStyleInvoice(StyleInvoice)
            Me.StyleInvoice = StyleInvoice
            Dim basic As BasicInfo = Me.StyleInvoice.GetBasicInfo()

            'コンボボックス初期化
            icmb_PTaisyo.Items.Clear()
            ' Each combo item shows the name as its text and keeps the code in its second
            ' sub-item, where the save and reselect loops read it.
            Dim manager As New DataController()

            '退所コンボ
            Dim objListT As System.Collections.IList = manager.GetAfterSituations(basic.GetServiceYmm)
            Dim dTo As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName, index As Integer

            For index = 0 To objListT.Count - 1
                dTo = DirectCast(objListT(index), Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName)
                Dim listitem As Integer = icmb_PTaisyo.Items.Add(dTo.GetName)
                icmb_PTaisyo.Items.Item(listitem).SubItems.Add(dTo.GetCode)
            Next

            ' The service value is converted to an integer and compared with 200904; below it, the
            ' before-stay combo stays empty and disabled.
            If CInt(basic.GetServiceYmm()) >= 200904 Then
                '入所コンボ
                icmb_PNyuusyo.Items.Clear()
                Dim objListN As System.Collections.IList = manager.GetBeforeSituations()
                Dim dFrom As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName, index2 As Integer
                For index2 = 0 To objListN.Count - 1
                    dFrom = DirectCast(objListN(index2), Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.CodeName)
                    Dim listitem As Integer = icmb_PNyuusyo.Items.Add(dFrom.GetName)
                    icmb_PNyuusyo.Items.Item(listitem).SubItems.Add(dFrom.GetCode)
                Next
            Else
                icmb_PNyuusyo.Enabled = False
            End If

            'タイトル
            ctrl_Title.SetProvisionMonth(basic.GetServiceYmm())
            ctrl_Title.SetUserName(basic.GetName())
            ctrl_Title.SetStyleName(Me.StyleInvoice.GetIdentificationNo.GetStyleName)

            '被保険者情報を設定します。
            lbl_HHIBirth.Text = DateUtil.ToJapaneseDate(basic.GetBirthDay())
            lbl_HHIYK.Text = basic.GetCareStateName()
            lbl_HHIMaleFemale.Text = basic.GetSexName()
            lbl_HHIStartYMD.Text = DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd())
            lbl_HHIEndYMD.Text = DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd())

            ' Style "08" shows the special-case label with the opposite of the stored old-measure
            ' value ("2" shows "1", anything else shows "2"); other styles hide both labels.
            If basic.GetStyleNo.Equals("08") Then
                ' Only style 08 with old-measure "2" keeps the designer's fields on 入所年月日, matching
                ' the 昭和/平成 guide. Every other case resets them to the era of the date and blanks
                ' the era guide labels.
                If basic.GetOldMeasure.Equals("2") Then
                    lbl_HHIKSNT.Text = StringConverter.ToOldMeasure("1")
                Else
                    lbl_HHIKSNT.Text = StringConverter.ToOldMeasure("2")
                    idt_PFrom.DisplayFields.Clear()
                    idt_PFrom.DisplayFields.AddRange("gggee年MM月dd日")
                    idt_PFrom.Fields.Clear()
                    idt_PFrom.Fields.AddRange("gggee年MM月dd日")
                    lbl_EraTitle.Text = ""
                    lbl_EraGuide.Text = ""
                End If
            Else
                lbl_HHIKSNTokurei.Visible = False
                lbl_HHIKSNT.Visible = False
                idt_PFrom.DisplayFields.Clear()
                idt_PFrom.DisplayFields.AddRange("gggee年MM月dd日")
                idt_PFrom.Fields.Clear()
                idt_PFrom.Fields.AddRange("gggee年MM月dd日")
                lbl_EraTitle.Text = ""
                lbl_EraGuide.Text = ""
            End If
            ' Styles "07", "18" to "21" and "10" get their own heading texts; any other style
            ' keeps the designer's texts.
            Select Case basic.GetStyleNo
                Case "07", "18", "19", "20", "21"
                    '施設入居期間
                    lbl_PeriodHeader1.Text = "入居年月日"
                    lbl_PeriodHeader2.Text = "退居年月日"
                    lbl_PeriodHeader3.Text = "入居実日数"
                    lbl_PeriodHeader5.Text = "退居後の状況"
                    lbl_PeriodHeader6.Text = "入居前の状況"
                    grp_Houmon.Text = "施設入居期間"
                Case "10"
                    '施設入院期間
                    lbl_PeriodHeader1.Text = "入院年月日"
                    lbl_PeriodHeader2.Text = "退院年月日"
                    lbl_PeriodHeader3.Text = "入院実日数"
                    lbl_PeriodHeader5.Text = "退院後の状況"
                    lbl_PeriodHeader6.Text = "入院前の状況"
                    grp_Houmon.Text = "施設入院期間"
            End Select
            '施設入所期間
            idt_PFrom.Text = DateUtil.ToJapaneseDate(basic.GetHospitalizationYmd)
            '施設退所期間
            idt_PTo.Text = DateUtil.ToJapaneseDate(basic.GetLeavingHospitalYmd)
            '入所実日数
            If CStr(CInt(basic.GetHospitalizationDays())) = "0" Then
                inm_PJituDays.Text = ""
            Else
                inm_PJituDays.Text = CStr(CInt(basic.GetHospitalizationDays))
            End If

            '外泊日数
            If CStr(CInt(basic.GetStayingOutOvernightDays)) = "0" Then
                inm_PGaiDays.Text = ""
            Else
                inm_PGaiDays.Text = CStr(CInt(basic.GetStayingOutOvernightDays))
            End If

            'コンボ退居先（これまで指定されれている退居先を検索するための値）
            Dim strOutPutCode As String = basic.GetLeavingHospital

            ' Selects the first item whose code equals the saved code; if none matches, the
            ' selection is left unchanged.
            For intI As Integer = 0 To icmb_PTaisyo.Items.Count - 1
                Dim strItemcode As String = CStr(icmb_PTaisyo.Items.Item(intI).SubItems.Item(1).Value)

                'もし、選択された退院先のCodeと,ItemsListに格納された一覧のCodeを比較する。
                If strOutPutCode = strItemcode Then
                    icmb_PTaisyo.SelectedIndex = intI
                    Exit For
                End If
            Next


            '入所前の状況
            Dim strOut As String = basic.GetComingHospital()

            ' Restores the before-stay choice the same way; when the combo was left empty for an
            ' older service value, nothing is selected.
            For intI As Integer = 0 To icmb_PNyuusyo.Items.Count - 1
                Dim strItemcode As String = CStr(icmb_PNyuusyo.Items.Item(intI).SubItems.Item(1).Value)

                'もし、選択された入所先のCodeと,ItemsListに格納された一覧のCodeを比較する。
                If strOut = strItemcode Then
                    icmb_PNyuusyo.SelectedIndex = intI
                    Exit For
                End If
            Next

            ' Sets the public expense tab stop from the page mode.
            ModeEdit()

            ' The public expense register button is disabled when the user has no public expense
            ' entries, or in Open mode.
            Dim objList As IList = Me.StyleInvoice.GetUserPublicExpenseList
            If objList.Count = 0 Then
                PublicExpenseControl.btn_UKToroku.Enabled = False
            Else
                If currentMode = PageMode.Open Then
                    PublicExpenseControl.btn_UKToroku.Enabled = False
                End If
            End If
            PublicExpenseControl.UseKohi()
            '■参照処理
            If currentMode = PageMode.Reference Then

                ' Reference mode makes every period input read-only and also disables the public
                ' expense register button.
                idt_PFrom.Enabled = False
                idt_PTo.Enabled = False
                inm_PJituDays.Enabled = False
                inm_PGaiDays.Enabled = False
                icmb_PTaisyo.Enabled = False
                icmb_PNyuusyo.Enabled = False
                '公費情報
                PublicExpenseControl.btn_UKToroku.Enabled = False
            End If

            'スクリーンスイッチコントロールの設定
            ctrl_ScreenSwitchControl.CurrentMode = currentMode
            ' Passes the mode and page count to the navigation control so it can present its
            ' buttons for this page.
            ctrl_ScreenSwitchControl.MaxPage = maxPage

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
            Return
        End Try
    End Sub
End Class
End Namespace
