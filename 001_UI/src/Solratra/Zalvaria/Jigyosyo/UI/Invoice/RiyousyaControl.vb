' Screen for choosing a provision month and invoice style, listing the users an invoice can be
' made for, and starting creation, opening, deletion, printing and batch printing of their
' invoices. The screen moves through three states set by SetControl. The date is confirmed with
' btn_Settei, which fills the style combo; btn_Kakutei then loads the users through CreateUserList
' and SetSelectedList; after that the toolbar acts on the selected row, whose column 4 holds the
' CreationUser object. Creation and opening pass a PageMode, a CreationInfo and the loaded User to
' the registered observer through InvoiceObservable. The eventCtl flag blocks the combo and tab
' handlers while code rebuilds the list, and selectedRowNumber and keepedTopRow keep the selection
' and scroll position across reloads, including when Show is called again.
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' Implements IMenuClosingHandler so that DoHandle is asked before the menu closes.
''' </summary>
Public Class RiyousyaControl
    Inherits System.Windows.Forms.UserControl
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Sends mode notifications to the observer registered by the second constructor; the
    ''' parameterless constructor registers none itself.
    ''' </summary>
    Dim observable As New InvoiceObservable
    ''' <summary>
    ''' Read only by DoHandle, to decide whether closing asks for confirmation.
    ''' </summary>
    Dim editting As Boolean = False
    ''' <summary>
    ''' Re-entrancy guard, False while code reloads the list or changes selections, so the
    ''' icmb_Hyoji and gtab_AkasatanaSort change handlers return at once instead of reloading again;
    ''' it stays False until Load has filled the display combo.
    ''' </summary>
    Dim eventCtl As Boolean = False

    ''' <summary>
    ''' Raised by DoReturn just before the control disposes itself.
    ''' </summary>
    Public Event ClickReturn()
    ''' <summary>
    ''' Users for the current month, style and display choice, filled by CreateUserList; the kana
    ''' tab filter reads from it, and it becomes an empty list when loading fails.
    ''' </summary>
    Dim currentUsers As System.Collections.IList
    ''' <summary>
    ''' Row last acted on; -1 until a toolbar action records a row, and Show reloads and reselects
    ''' only when it is no longer -1.
    ''' </summary>
    Dim selectedRowNumber As Integer = -1
    ''' <summary>
    ''' Viewport top row restored by SetSheetViewAddSelection, so the list keeps its scroll position
    ''' after a reload.
    ''' </summary>
    Dim keepedTopRow As Integer = 0

    ''' <summary>
    ''' 基本部分の桁数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const BASICDETAILCNT As Integer = 14

    ''' <summary>
    ''' Residence rows subtracted in GetDetailPage before extra residence pages are counted.
    ''' </summary>
    Private Const BASICDETAILCNTJUSYO As Integer = 5

    Private Const DETAILCNTJUSYO As Integer = 9

    ''' <summary>
    ''' 詳細部分の桁数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DETAILCNT As Integer = 26

    ''' <summary>
    ''' 特定疾病の桁数
    ''' </summary>
    ''' <remarks></remarks>
    Private Const BASICSPECIFICCNT As Integer = 6


    ''' <summary>
    ''' Imprisoned-person rows per extra page in GetDetailPage, counted after the first
    ''' BASICSPECIFICCNT rows.
    ''' </summary>
    Private Const SSPECIFICCNT As Integer = 20


    ''' <summary>
    ''' GetINIFileKey checks only that this file exists in the application directory; the values
    ''' themselves come from ApplicationInfo.
    ''' </summary>
    Private Const INI_FILE_NANME As String = "kaigo_l.ini"

    ''' <summary>
    ''' Both dialogs are created once and reused by every DoCreation call; their GetSelectedButton
    ''' result decides whether creation goes on.
    ''' </summary>
    Private syaFukuKeigenmsg1Form As New SyaFukuKeigenmsg1
    Private syaFukuKeigenmsg2Form As New SyaFukuKeigenmsg2

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        tab_Info.SelectedIndex = 1    '作成情報タブ
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' Registers the observer that receives the Creation, Open and Reference notifications sent by
    ''' DoCreation and DoOpen.
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver)
        Me.New()
        Me.observable.SetObserver(observer)
    End Sub

    ''' <summary>
    ''' Puts the screen in its initial state and fills the display combo, showing each name with its
    ''' code as sub-item 1. Only then does it turn eventCtl on, so no change event during setup
    ''' reloads the list.
    ''' </summary>
    Private Sub RiyousyaControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SetGuide()                                                       'ガイドの設定

        Me.SetControl(0)                                                    '初期画面設定
        icmb_Hyoji.Clear()
        '表示コンボボックスへアイテムの追加
        Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController
        Dim usersSort As System.Collections.IList = _
                controller.GetUserListSorts()
        Dim i As Integer
        Dim cn As CodeName
        For Each cn In usersSort
            i = Me.icmb_Hyoji.Items.Add(cn.GetName)
            icmb_Hyoji.Items(i).SubItems.Add(cn.GetCode)
        Next
        eventCtl = True
        ' Presets the provision month and gives it focus, since the date is the first input in the
        ' flow.
        UIDateUtil.SetOfferMonth(Me.idt_Date)
        Me.ActiveControl = Me.idt_Date
    End Sub

    '「帳票一覧」「被保険者指定」「利用者選択」「計算結果確認」フォームの表示
    Public Overloads Sub Show()
        '一覧選択が行われている場合
        If selectedRowNumber.Equals(-1) = False Then
            '作成利用者を取得し、帳票一覧が持つ作成帳票一覧を作成する。
            CreateUserList()
            'タブに応じて、一覧に利用者をセットする（行を選択）
            SetTabControlSort()
        End If
        ' Reloading before MyBase.Show means a screen coming back from another form shows current
        ' creation marks, with the earlier row and scroll position restored.
        MyBase.Show()
    End Sub

    'ボタンが押された時の処理
    Private Sub tlb_Menu_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick

        ' Dispatches by button position. Only the even positions listed here act and any other
        ' index does nothing, so reordering the toolbar buttons changes which action runs.
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                Me.DoReturn()

            Case 2
                Me.DoCreation()

            Case 4
                Me.DoOpen()

            Case 6
                Me.DoDeletion()

            Case 8
                Me.DoPrint()

            Case 10
                Me.DoBatchPrint()
        End Select

    End Sub

    '入力のヒントの文章を設定する
    Private Sub SetGuide()
        ' The guide page path is built from the application's HTML directory.
        Me.WebBrowser.Navigate(ApplicationInfo.GetInstance().GetHtmlDirectory() _
            + "Invoice/Riyousya.html")
        ' Stops files dropped on the browser from navigating it away from the guide page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub

    ''' <summary>
    ''' 「戻る」ボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' Raised before Dispose so that handlers run while the control still exists.
        RaiseEvent ClickReturn()
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' 「新規作成」ボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoCreation()
        ' Checks run in order, and any check that stops creation returns before the observer is
        ' notified; only InvalidDataException and BusinessException are caught here.
        Try
            Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController
            selectedRowNumber = Me.spr_List_Sheet1.ActiveRowIndex                   '一覧で選択されている行番号
            keepedTopRow = spr_List.GetViewportTopRow(0)                            '表示されている画面の最上部の行番号

            'CreationInfoに作成情報をセット
            Dim creationInfoTo As New CreationInfo
            creationInfoTo.SetServiceYmd(DateUtil.ToDominicalMonth(CDate(idt_Date.Value)))               '提供年月
            creationInfoTo.SetStyleNo(icmb_Youshiki.SelectedItem.SubItems(1).Value)               '帳票様式番号

            Dim dcontroller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController
            ' When no service master exists for the style and month, N059 is thrown into the catch
            ' below, so the message shows and nothing is created.
            If dcontroller.IsExistServiceMaster(creationInfoTo.GetStyleNo(), creationInfoTo.GetServiceYmm()) = False Then
                Throw New InvalidDataException("N059")
            End If

            '作成対象利用者情報を取得する
            Dim creationUser As CreationUser = Me.spr_List_Sheet1.Cells(selectedRowNumber, 4).Value       '現在選択されている行内の作成情報を利用者オブジェクトにキャストする
            ' The full User is loaded from the row's CreationUser, and every later check works on
            ' this object.
            Dim icontroller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.InvoiceController
            Dim user As Business.Ledger.MUser.TO.User = icontroller.GetUser(creationUser.GetInsuredNo, creationUser.GetInsuranceNo)
            '作成判定
            If Me.IsCreateStyle(user.GetUserCareStateByEndOfMonth(creationInfoTo.GetServiceYmm).GetCareStateCode(), creationInfoTo.GetStyleNo(), creationInfoTo.GetServiceYmm, user.GetUserService().IsOldMeasure()) = False Then
                ' A False result from IsCreateStyle is only a warning: C032 asks the user, and
                ' only the answer No stops creation.
                Dim iex As New InvalidDataException("C032")
                If MessageBoxViewer.ShowDialog(iex.GetCode) = System.Windows.Forms.DialogResult.No Then
                    Return
                End If
            End If

            ' Any InvalidDataException or BusinessException from the service plan check ends
            ' creation through the catch blocks below.
            InvoiceDataValidator.CheckServicePlan(user, creationInfoTo.GetStyleNo())

            '社福軽減の確認メッセージ設定 <kaigo_l.ini>
            'まずkaigo_l.iniに項目があるか否かをチェック

            Dim iniSyaFukuKeigenmsg1 As String = Me.GetINIFileKey("SyaFukuKeigenmsg1")
            ' Only the value "0" turns a check off. GetINIFileKey returns String.Empty when the
            ' file is missing or cannot be read, so both checks then stay on.
            Dim iniSyaFukuKeigenmsg2 As String = Me.GetINIFileKey("SyaFukuKeigenmsg2")

            '対象利用者の適用公費の負担者番号3～4桁目と
            '利用者の保険者番号3～4桁目が異なっていた場合、C050を表示させる。
            'NOの場合は作成しない
            'YESの場合は以降の適用公費を確認しない
            Dim insuranceNoMaster As String = user.GetInsuranceNo().Substring(2)
            ' Compares digits 3–4 of each public expense defrayer number for the month with digits
            ' 3–4 of the insurance number. Example: insurance number 131234 gives 1234 and then
            ' 12; defrayer number 28120000 gives 12 and matches, while 28130000 gives 13 and asks
            ' C050. No cancels creation; Yes skips the remaining expenses.
            For Each userPublicExpense As UserPublicExpense In user.GetUserPublicExpenses(creationInfoTo.GetServiceYmm())
                If Not userPublicExpense.GetDefrayerNo().Substring(2, 2).Equals(insuranceNoMaster.Substring(0, 2)) Then
                    If MessageBoxViewer.ShowDialog("C050") = System.Windows.Forms.DialogResult.No Then
                        Return
                    Else
                        Exit For
                    End If
                End If
            Next

            ' From a fixed cut-off month onward, the social welfare reduction dialogs below may
            ' interrupt creation; earlier months skip them.
            Dim specialTreatment As UserPublicExpense
            '20110401以降
            If DateUtil.ToDate("20110401") <= DateUtil.ToDate(creationInfoTo.GetServiceYmm & "01") Then
                ' Set when any of the user's public expenses, taken without a month filter, has
                ' law number 12 or 25; it picks which of the two dialogs can appear.
                Dim flagTreatment As Boolean = False

                For Each specialTreatment In user.GetUserPublicExpenses()
                    If specialTreatment.GetPublicExpense().GetLawNo().Equals("12") OrElse specialTreatment.GetPublicExpense().GetLawNo().Equals("25") Then
                        flagTreatment = True
                        Exit For
                    End If
                Next

                ' With such an expense only SyaFukuKeigenmsg1 can appear, without one only
                ' SyaFukuKeigenmsg2, so never both.
                If flagTreatment Then
                    If Not iniSyaFukuKeigenmsg1.Equals("0") Then
                        'OFFICEサービス一覧から、社会福祉事業による利用者負担軽減実施
                        Dim officeService As OfficeService
                        ' Office services of the login office for the provision month.
                        Dim officeServices As System.Collections.IList = controller.GetLoginOffice().GetOfficeServices(creationInfoTo.GetServiceYmm)
                        ' Only the first office service whose service kind code pairs with the
                        ' chosen style in the list below is examined, and Exit For stops after it
                        ' whatever the outcome. Example: style 08 with kind 54 is examined, while
                        ' style 04 with kind 24 is skipped by Continue For.
                        For Each officeService In officeServices
                            If creationInfoTo.GetStyleNo().Equals("04") AndAlso officeService.GetServiceKind().GetServiceKindCode().Equals("21") Then
                                'Nothing
                            ElseIf creationInfoTo.GetStyleNo().Equals("15") AndAlso officeService.GetServiceKind().GetServiceKindCode().Equals("24") Then
                                'Nothing
                            ElseIf creationInfoTo.GetStyleNo().Equals("08") AndAlso officeService.GetServiceKind().GetServiceKindCode().Equals("51") Then
                                'Nothing
                            ElseIf creationInfoTo.GetStyleNo().Equals("08") AndAlso officeService.GetServiceKind().GetServiceKindCode().Equals("54") Then
                                'Nothing
                            Else
                                Continue For
                            End If

                            ' Only a service flagged for social welfare reduction can lead to the
                            ' dialog.
                            If officeService.IsSocialWelfareReduction() Then
                                'T_USER_SS有
                                If user.GetUserSocialWelfareReduction(creationInfoTo.GetServiceYmm) IsNot Nothing Then
                                    '減額率100%
                                    If Not user.GetUserSocialWelfareReduction(creationInfoTo.GetServiceYmm).GetReductionRate().Equals(1000) Then
                                        ' The dialog shows when the user has no reduction record
                                        ' for the month, or has one whose rate is not 1000; a rate
                                        ' of 1000 lets creation go on without asking.
                                        syaFukuKeigenmsg1Form.ShowDialog()
                                        ' A form closed with no button recorded (Nothing) counts
                                        ' as cancel.
                                        If syaFukuKeigenmsg1Form.GetSelectedButton() Is Nothing OrElse syaFukuKeigenmsg1Form.GetSelectedButton().Equals("btn_Cancel") Then
                                            Return
                                        End If
                                    End If
                                Else
                                    'T_USER_SS無
                                    syaFukuKeigenmsg1Form.ShowDialog()
                                    If syaFukuKeigenmsg1Form.GetSelectedButton() Is Nothing OrElse syaFukuKeigenmsg1Form.GetSelectedButton().Equals("btn_Cancel") Then
                                        Return
                                    End If
                                End If
                            End If
                            Exit For
                        Next
                    End If
                Else
                    ' Without a matching law number, the second dialog appears only when the
                    ' month's reduction record has a rate of exactly 280 or 530.
                    If Not iniSyaFukuKeigenmsg2.Equals("0") Then
                        If user.GetUserSocialWelfareReduction(creationInfoTo.GetServiceYmm) IsNot Nothing Then
                            If user.GetUserSocialWelfareReduction(creationInfoTo.GetServiceYmm).GetReductionRate().Equals(280) OrElse user.GetUserSocialWelfareReduction(creationInfoTo.GetServiceYmm).GetReductionRate().Equals(530) Then
                                syaFukuKeigenmsg2Form.ShowDialog()
                                If syaFukuKeigenmsg2Form.GetSelectedButton() Is Nothing OrElse syaFukuKeigenmsg2Form.GetSelectedButton().Equals("btn_Cancel") Then
                                    Return
                                End If
                            End If
                        End If
                    End If
                End If
            End If

            ' Reached only when every check has passed; the observer receives the creation info
            ' and the loaded User and acts on them.
            Me.observable.NotifyMode(PageMode.Creation, creationInfoTo, user)       '「帳票一覧」に対して命令を通知
        Catch ex As InvalidDataException
            ' Shows the message code carried by the exception, and focuses its control when it
            ' names one.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Solratra.Zalvaria.Jigyosyo.Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Reads one setting through ApplicationInfo, but only when the INI file exists in the
    ''' application directory. A missing file returns String.Empty, and any exception shows BSN068
    ''' as an error dialog and also returns String.Empty, so callers never receive an exception from
    ''' here.
    ''' </summary>
    Private Function GetINIFileKey(ByVal iniSyaFukuKeigenmsg As String) As String


        Dim info As ApplicationInfo = ApplicationInfo.GetInstance()
        Try
            If File.Exists(info.GetApplicationDirectory() + INI_FILE_NANME) = True Then
                Return info.GetSyaFukuKeigenmsg(iniSyaFukuKeigenmsg)
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN068"), New System.Exception))
            Return String.Empty
        End Try

    End Function

    ''' <summary>
    ''' 「開く」ボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoOpen()
        ' Records the row and scroll position so that Show can restore them later.
        selectedRowNumber = Me.spr_List_Sheet1.ActiveRowIndex                       '一覧で選択されている行番号
        keepedTopRow = spr_List.GetViewportTopRow(0)                                '表示されている画面の最上部の行番号
        Dim info As CreationInfo
        Dim user As CreationUser

        ' PrintForm is shown modally in open mode; its GetCreationInfo and GetPage results decide
        ' what is sent to the observer.
        Dim printformObj As New PrintForm()               '印刷ダイアログを表示
        printformObj.SetMode(True)                                                  '開くモードにする
        'PrintFormにデータを渡す
        user = CType(Me.spr_List_Sheet1.Cells(selectedRowNumber, 4).Value, CreationUser)                               '対象利用者 選択されている行の作成情報
        printformObj.SetCreationUser(user)                                          '選択されている作成情報の行をセットする
        Dim selectindex As Integer = icmb_Youshiki.SelectedIndex                    '様式選択コンボボックスの選択されている記号番号
        printformObj.SetStyleNo(icmb_Youshiki.Items(selectindex).SubItems(1).Value) '選択されている様式番号を設定する
        printformObj.SetServiceYmm(DateUtil.ToDominicalMonth(idt_Date.Text.Replace(" ", "")))               '提供年月を設定する
        printformObj.ShowDialog()                                                   '印刷ダイアログを表示
        ' When the dialog leaves GetCreationInfo as Nothing, no notification is sent.
        If printformObj.GetCreationInfo Is Nothing Then Exit Sub                    '作成情報オブジェクト

        info = printformObj.GetCreationInfo
        Dim icontroller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.InvoiceController
        ' Page 1 is sent as PageMode.Open and any other page as PageMode.Reference, both with a
        ' freshly loaded User.
        If printformObj.GetPage = 1 Then
            Me.observable.NotifyMode(PageMode.Open, info, _
                icontroller.GetUser(user.GetInsuredNo, user.GetInsuranceNo))       '「帳票一覧」に対して命令を通知（開く）
        Else
            Me.observable.NotifyMode(PageMode.Reference, info, _
                icontroller.GetUser(user.GetInsuredNo, user.GetInsuranceNo))       '「帳票一覧」に対して命令を通知（参照）
        End If
    End Sub

    ''' <summary>
    ''' 「削除」ボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoDeletion()
        ' Saved before deletion so the reload at the end reselects the same row position; if the
        ' list shrinks, SetSheetViewAddSelection clamps it to the last row.
        selectedRowNumber = Me.spr_List_Sheet1.ActiveRowIndex   '一覧で選択されている行番号
        keepedTopRow = spr_List.GetViewportTopRow(0)            '表示されている画面の最上部の行番号

        ' Nothing is deleted when C003 is answered No.
        If MessageBoxViewer.ShowDialog("C003") = System.Windows.Forms.DialogResult.No Then
            Return
        End If

        Dim icontroller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.InvoiceController
        Dim serviceYmm As String = DateUtil.ToDominicalMonth(CDate(idt_Date.Value))
        Dim styleNo As String = icmb_Youshiki.SelectedItem.SubItems(1).Value
        ' Reads the active row directly; it holds the same index just stored in selectedRowNumber.
        Dim creationUser As CreationUser = Me.spr_List_Sheet1.Cells(spr_List_Sheet1.ActiveRowIndex, 4).Value       '現在選択されている行内の作成利用者を利用者オブジェクトにキャストする
        Dim user As User = icontroller.GetUser(creationUser.GetInsuredNo, creationUser.GetInsuranceNo)
        ' Deletes the stored invoice of this style and month for the user.
        icontroller.DeleteStyle(serviceYmm, styleNo, user)
        '様式27が削除された場合は、削除済みリストに追加する
        If Not CType(Me.Parent, ScreenControl).deletedKihon.Contains(styleNo) AndAlso "27".Equals(styleNo) Then
            CType(Me.Parent, ScreenControl).deletedKihon.Add(styleNo)
        End If

        ' When a reload is already under way, the list is not rebuilt again here.
        If Not eventCtl Then
            Return
        End If
        eventCtl = False

        '一覧を再取得して再セットする
        Me.CreateUserList()
        Me.SetTabControlSort()

        eventCtl = True
    End Sub

    ''' <summary>
    ''' 「印刷」ボタンが押されたときの処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoPrint()
        ' Only the row is recorded; keepedTopRow is not updated by printing.
        selectedRowNumber = Me.spr_List_Sheet1.ActiveRowIndex                       '一覧で選択されている行番号

        Dim printformObj As New PrintForm()                                         '印刷ダイアログを表示
        ' False puts PrintForm in print mode, unlike DoOpen; the dialog is shown with this control
        ' as owner, and its result is not read.
        printformObj.SetMode(False)                                                 '印刷モードにする
        'PrintFormにデータを渡す
        Dim user As CreationUser = CType(Me.spr_List_Sheet1.Cells(selectedRowNumber, 4).Value, CreationUser)            '対象利用者 選択されている行の作成情報
        printformObj.SetCreationUser(user)                                          '選択されている作成情報の行をセットする
        Dim selectindex As Integer = icmb_Youshiki.SelectedIndex                    '様式選択コンボボックスの選択されている記号番号
        printformObj.SetStyleNo(icmb_Youshiki.Items(selectindex).SubItems(1).Value)  '選択されている様式番号を設定する
        printformObj.SetServiceYmm(DateUtil.ToDominicalMonth(idt_Date.Text.Replace(" ", "")))               '提供年月を設定する
        printformObj.ShowDialog(Me)                                                 '印刷ダイアログを表示
    End Sub

    ''' <summary>
    ''' Prints every untransmitted invoice of the chosen style and month as one job. For each
    ''' invoice the basic, detail, specific and recuperation printers run, and then the CSV files
    ''' found are joined with '|' and packed into Riyousyasentaku.xml. The first invoice creates
    ''' that file together with the template list and later invoices append to it, then DoPrintXcp
    ''' prints it with message I009. Every printer gets the same total page count: invoices plus the
    ''' extra pages from the Get...Page helpers.
    ''' </summary>
    Private Sub DoBatchPrint()
        Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.InvoiceController
        Dim selectindex As Integer = icmb_Youshiki.SelectedIndex                    '様式選択コンボボックスの選択されている記号番号
        Dim styleNo As String = icmb_Youshiki.Items(selectindex).SubItems(1).Value  '選択されている様式番号を設定する
        Dim servceYmm As String = DateUtil.ToDominicalMonth(CDate(idt_Date.Value))

        Dim list As System.Collections.IList = controller.GetInvoiceUntransmissionStyles(servceYmm, styleNo)   '一括印刷対象者の帳票を取得する
        ' An empty or missing list shows N089 and prints nothing.
        If list Is Nothing OrElse list.Count = 0 Then
            MessageBoxViewer.ShowDialog("N089")     '一括・データ対象のデータがない時、メッセージ表示
            Return
        End If
        '20120401以降の様式09
        If DateUtil.ToDate("20120401") <= DateUtil.ToDate(servceYmm & "01") And styleNo = "09" Then
            '一括印刷

            Dim styleOne As IStyleInvoice
            ' Style 09 from a fixed cut-off month onward takes this branch; every other case takes
            ' the Else branch.
            Dim inputList As System.Collections.IList
            Dim cnt As Integer = 0
            Dim detailCnt As Integer = 0
            Dim specificCnt As Integer = 0
            Dim recuprationSyoteiCnt As Integer = 0
            Dim totalCnt As Integer = 0
            Dim args As String
            Dim argFile As String
            Dim prnFiles As String = Nothing
            Dim basicPrint As Print.BasicReportPrint
            Dim detailPrint As Print.DetailReportPrint
            Dim recuperationPrint As Print.RecuperationSyoteiReportPrint
            Dim specificPrint As Print.SpecificReportPrint
            Dim flag As Boolean
            args = Nothing
            ' Example: 3 invoices with 1 extra detail page, 2 specific pages and 1 recuperation
            ' page give totalCnt 7.
            cnt = list.Count
            detailCnt = Me.GetDetailPage(list)
            specificCnt = Me.GetSpecificPage(list)
            ' This branch counts recuperation pages with GetRecuprationSyoteiPage, three entries
            ' per page, and uses the RecuperationSyotei template and printer.
            recuprationSyoteiCnt = Me.GetRecuprationSyoteiPage(list)
            totalCnt = cnt + detailCnt + specificCnt + recuprationSyoteiCnt

            prnFiles = Nothing
            argFile = Application.StartupPath & "\Report\Riyousyasentaku.xml"
            styleNo = icmb_Youshiki.SelectedItem.SubItems(1).Value

            ' Template list, separated by '|' and in the same order as the CSV files gathered per
            ' invoice; only the first ReportCapsule call uses it.
            args = Application.StartupPath & "\Report\Basic2.xml|" &
                                Application.StartupPath & "\Report\Detail.xml|" &
                                Application.StartupPath & "\Report\Specific.xml|" &
                                 Application.StartupPath & "\Report\RecuperationSyotei.xml"
            prnFiles = Nothing
            flag = True
            ' Each invoice is printed on its own so that its CSV files can be appended to the
            ' single capsule file in order.
            For Each styleOne In list
                inputList = New ArrayList()
                inputList.Add(styleOne)

                basicPrint = New Print.BasicReportPrint(Me)
                basicPrint.Print2(totalCnt, inputList)

                detailPrint = New Print.DetailReportPrint()
                detailPrint.Print(totalCnt, inputList)

                specificPrint = New Print.SpecificReportPrint()
                specificPrint.Print(totalCnt, inputList)

                recuperationPrint = New Print.RecuperationSyoteiReportPrint(Me)
                recuperationPrint.Print(totalCnt, inputList)


                ' The CSV list starts with Basic2.csv and adds each other file with a leading '|'
                ' only when it exists, so reports that wrote nothing are left out.
                If File.Exists(Application.StartupPath & "\Report\Basic2.csv") Then
                    prnFiles = prnFiles & Application.StartupPath & "\Report\Basic2.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
                    prnFiles = prnFiles & "|" & Application.StartupPath & "\Report\Detail.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\Specific.csv") Then
                    prnFiles = prnFiles & "|" & Application.StartupPath & "\Report\Specific.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\RecuperationSyotei.csv") Then
                    prnFiles = prnFiles & "|" & Application.StartupPath & "\Report\RecuperationSyotei.csv"
                End If


                ' The first invoice creates the capsule with the templates and every later one
                ' appends, which is why the flag is set before the loop.
                If flag = True Then
                    Print.PrintFileUnite.ReportCapsule(prnFiles, args, argFile)
                    flag = False
                Else
                    Print.PrintFileUnite.ReportCapsule_Append(prnFiles, argFile)
                End If

                ' Cleared so that the next invoice builds its own CSV list.
                prnFiles = String.Empty

            Next
            Dim pfu As New Print.PrintFileUnite(Me)


            ' The capsule is printed once, after every invoice has been appended.
            pfu.DoPrintXcp("I009", argFile)
        Else
            '一括印刷
            Dim styleOneSenkin As IStyleInvoice
            Dim inputListSenkin As System.Collections.IList
            Dim cntSenkin As Integer = 0
            Dim detailCntSenkin As Integer = 0
            Dim specificCntSenkin As Integer = 0
            Dim recuprationCntSenkin As Integer = 0
            Dim totalCntSenkin As Integer = 0
            Dim argsSenkin As String
            Dim argFileSenkin As String
            Dim prnFilesSenkin As String = Nothing
            Dim basicPrintSenkin As Print.BasicReportPrint
            Dim detailPrintSenkin As Print.DetailReportPrint
            Dim recuperationPrintSenkin As Print.RecuperationReportPrint
            Dim specificPrintSenkin As Print.SpecificReportPrint
            Dim flagSenkin As Boolean
            argsSenkin = Nothing
            cntSenkin = list.Count
            detailCntSenkin = Me.GetDetailPage(list)
            specificCntSenkin = Me.GetSpecificPage(list)
            ' Same flow as the branch above, except that recuperation pages come from
            ' GetRecuprationPage at four entries per page, with the Recuperation template and
            ' printer.
            recuprationCntSenkin = Me.GetRecuprationPage(list)
            totalCntSenkin = cntSenkin + detailCntSenkin + specificCntSenkin + recuprationCntSenkin
            argFileSenkin = Application.StartupPath & "\Report\Riyousyasentaku.xml"
            prnFilesSenkin = Nothing
            styleNo = icmb_Youshiki.SelectedItem.SubItems(1).Value

            argsSenkin = Application.StartupPath & "\Report\Basic2.xml|" & Application.StartupPath & "\Report\Detail.xml|" & Application.StartupPath & "\Report\Specific.xml|" &
                Application.StartupPath & "\Report\Recuperation.xml"
            flagSenkin = True
            For Each styleOneSenkin In list
                inputListSenkin = New ArrayList()
                inputListSenkin.Add(styleOneSenkin)
                basicPrintSenkin = New Print.BasicReportPrint(Me)
                basicPrintSenkin.Print2(totalCntSenkin, inputListSenkin)

                detailPrintSenkin = New Print.DetailReportPrint()
                detailPrintSenkin.Print(totalCntSenkin, inputListSenkin)

                specificPrintSenkin = New Print.SpecificReportPrint()
                specificPrintSenkin.Print(totalCntSenkin, inputListSenkin)

                recuperationPrintSenkin = New Print.RecuperationReportPrint(Me)
                recuperationPrintSenkin.Print(totalCntSenkin, inputListSenkin)


                If File.Exists(Application.StartupPath & "\Report\Basic2.csv") Then
                    prnFilesSenkin = prnFilesSenkin & Application.StartupPath & "\Report\Basic2.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
                    prnFilesSenkin = prnFilesSenkin & "|" & Application.StartupPath & "\Report\Detail.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\Specific.csv") Then
                    prnFilesSenkin = prnFilesSenkin & "|" & Application.StartupPath & "\Report\Specific.csv"
                End If
                If File.Exists(Application.StartupPath & "\Report\Recuperation.csv") Then
                    prnFilesSenkin = prnFilesSenkin & "|" & Application.StartupPath & "\Report\Recuperation.csv"
                End If


                If flagSenkin = True Then
                    Print.PrintFileUnite.ReportCapsule(prnFilesSenkin, argsSenkin, argFileSenkin)
                    flagSenkin = False
                Else
                    Print.PrintFileUnite.ReportCapsule_Append(prnFilesSenkin, argFileSenkin)
                End If

                prnFilesSenkin = String.Empty

            Next

            Dim pfuSenkin As New Print.PrintFileUnite(Me)
            pfuSenkin.DoPrintXcp("I009", argFileSenkin)

        End If
    End Sub

    'メニュー終了時に編集中かどうかのチェックを行う
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        'EditMode中はメニューを終了しようとした時点で処理を分岐
        If Me.editting Then
            ' Applies only while editting is set. A close for any reason other than
            ' ApplicationExitCall asks C004, and the answer No cancels the close; an application
            ' exit call is never asked.
            If e.CloseReason <> System.Windows.Forms.CloseReason.ApplicationExitCall AndAlso MessageBoxViewer.ShowDialog("C004") = System.Windows.Forms.DialogResult.No Then
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' 「作成」ボタンが押されたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        ' Requires a chosen style, loads the users, switches to the list state and selects the
        ' first row, with eventCtl off while the tab, list and selection are set.
        Try
            Dim serviceYmm As String = DateUtil.ToDominicalMonth(idt_Date.Text.Replace(" ", ""))    '提供年月
            Dim selectindex As Integer = icmb_Youshiki.SelectedIndex                '様式選択コンボボックスの選択されている記号番号
            ' A failed requirement check arrives as InvalidDataException and is handled below,
            ' which returns focus to the named control.
            UIDataValidator.CheckRequire(Me.icmb_Youshiki)

            Me.CreateUserList()                                                     '作成利用者を取得し、帳票一覧が持つ作成帳票一覧を作成する。

            eventCtl = False

            SetControl(2)                                                           '帳票一覧設定
            ' Setting the tab to "all" while eventCtl is False keeps the tab handler from
            ' reloading.
            gtab_AkasatanaSort.SelectedIndex = 0                                    '一覧（タブ）をすべて選択
            Me.SetSelectedList(currentUsers)                                        '一覧に利用者をセットする
            keepedTopRow = 0                                                        '画面の最上部の行番号を０

            ' Row 0 and top row 0 start the list at its beginning; this also sets the toolbar
            ' buttons through SelectRiyosya.
            SetSheetViewAddSelection(Me.spr_List_Sheet1, 0)                         '一覧の１行目を選択
            ' An empty display combo is set to its first item here; the list was already loaded
            ' with index 0 as the default in CreateUserList.
            If Me.icmb_Hyoji.Text.Equals(String.Empty) Then Me.icmb_Hyoji.SelectedIndex = 0
            eventCtl = True

            ' With no users, the list actions and filters are disabled so that nothing runs
            ' against an empty grid.
            If Me.spr_List_Sheet1.RowCount = 0 Then
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.gtab_AkasatanaSort.Enabled = False
                Me.icmb_Hyoji.Enabled = False
            End If

            Me.ActiveControl = Me.spr_List
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Solratra.Zalvaria.Jigyosyo.Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' 作成利用者を取得してcurrentUsersに保存する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CreateUserList()
        '作成利用者を取得し、帳票一覧の行数を設定する。
        Dim serviceYmm As String = DateUtil.ToDominicalMonth(idt_Date.Text.Replace(" ", ""))    '提供年月
        Dim selectindex As Integer = icmb_Youshiki.SelectedIndex                '様式選択コンボボックスの選択されている記号番号
        Dim styleNo As String = icmb_Youshiki.Items(selectindex).SubItems(1).Value  '選択されている様式番号を設定する
        Dim hyojiSelecectedIndex As Integer = icmb_Hyoji.SelectedIndex
        ' No display choice counts as the first entry; GetCreationUserList receives this index,
        ' not the code sub-item.
        If hyojiSelecectedIndex = -1 Then hyojiSelecectedIndex = 0
        Try
            Dim icontroller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.InvoiceController
            currentUsers = icontroller.GetCreationUserList(serviceYmm, styleNo, hyojiSelecectedIndex)  '作成対象者（作成状況・サービス状態で絞込み）

            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
            model = spr_List_Sheet1.Models.Data     '帳票一覧のモデルを取得

            '作成対象人数ラベルに人数を設定する
            Me.lbl_Count.Text = Me.currentUsers.Count.ToString("##0") & " 名"

            '帳票一覧の行数を初期化し、帳票数を設定
            model.RowCount = 0
            ' Setting RowCount to 0 first drops the old rows; this only sizes the grid, and
            ' SetSelectedList fills the cells later.
            model.RowCount = currentUsers.Count
        Catch ex As Solratra.Zalvaria.Jigyosyo.Business.BusinessException
                MessageBoxViewer.ShowErrorDialog(ex)
                ' On a business error the list becomes empty rather than Nothing, so later counts
                ' and filters still work.
                currentUsers = New ArrayList()
        End Try
    End Sub

    ''' <summary>
    ''' 「設定」ボタンが押されたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Settei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Settei.Click
        ' Validates the date, checks the login office's services for the month, fills the style
        ' combo with the styles available then, and moves to the style state.
        Try
            Dim styles As System.Collections.IList
            Dim i As Integer
            'ボタンが押されたとき
            '必須チェック
            UIDataValidator.CheckRequire(Me.idt_Date)
            ' The date checks run in this order; the first to fail throws and leaves the screen in
            ' its initial state.
            UIDataValidator.ChackDayOfFuture(Me.idt_Date)
            UIDataValidator.ChackDayOfMinYearsFormer(Me.idt_Date)

            ' The area check may throw W075, W076 or W077 before the style combo is touched.
            officeServiceAreaCheck()

            icmb_Youshiki.Items.Clear()                                             '様式選択コンボボックスの項目をクリアする
            Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController
            styles = controller.GetAvailableStyleInfo(DateUtil.ToDominicalMonth(CDate(idt_Date.Value))) '事業所台帳　サービス　作成日が条件
            '一覧を作る
            For Each idNo As IdentificationNo In styles
                ' The style name is shown, and the style number goes into sub-item 1, which every
                ' later action reads as the style.
                i = icmb_Youshiki.Items.Add(idNo.GetStyleName)
                icmb_Youshiki.Items(i).SubItems.Add(idNo.GetStyleNo)
            Next

            SetControl(1)                                                           '帳票一覧設定
            Me.icmb_Youshiki.Focus()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Solratra.Zalvaria.Jigyosyo.Business.BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 「リセット」ボタンが押されたときの処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reset.Click
        ' Returns to the initial state, which clears the list and the style combo; clearing
        ' icmb_Hyoji makes the next list load default to the first display choice.
        SetControl(0)                                                           '初期画面設定
        Me.ActiveControl = Me.idt_Date
        Me.icmb_Hyoji.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' 帳票一覧及び帳票の状態を設定する
    ''' </summary> 
    ''' <param name="value">値の状態</param>
    ''' <remarks>0:初期状態　1:設定状態　2:設定後</remarks>
    Private Sub SetControl(ByVal value As Integer)
        ' State 0 enables only the date and btn_Settei, state 1 only the style combo, btn_Kakutei
        ' and reset, and state 2 the list, tabs and display combo. States 0 and 1 disable the list
        ' toolbar buttons, while state 2 leaves them for SetSelectedList and SelectRiyosya to set.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_List_Sheet1.Models.Data
        Select Case value
            Case 0
                Me.tlb_btn_Return.Enabled = True
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.tlb_btn_BatchPrint.Enabled = False

                Me.idt_Date.Enabled = True                                    '提供年月
                Me.idt_Date.BackColor = Color.White                       'バックカラー変更処理（Ａ．８番目）
                Me.btn_Settei.Enabled = True                                    '設定
                Me.btn_Reset.Enabled = False                                    'リセット
                Me.ActiveControl = Me.tlb_Menu
                Me.icmb_Youshiki.Enabled = False                                    '作成様式
                Me.btn_Kakutei.Enabled = False                                    '作成

                Me.icmb_Hyoji.Enabled = False                                    '表示コンボ
                Me.gtab_AkasatanaSort.Enabled = False

                ' Clearing the rows and the style combo means the next btn_Settei run must rebuild
                ' both.
                model.RowCount = 0                                              '帳票一覧を初期化
                Me.icmb_Youshiki.BackColor = Color.White
                Me.spr_List.Enabled = False

                Me.lbl_Count.Text = "0 名"
                Me.icmb_Youshiki.Items.Clear()


            Case 1
                Me.tlb_btn_Return.Enabled = True
                Me.tlb_btn_New.Enabled = False
                Me.tlb_btn_Open.Enabled = False
                Me.tlb_btn_Delete.Enabled = False
                Me.tlb_btn_Print.Enabled = False
                Me.tlb_btn_BatchPrint.Enabled = False

                Me.idt_Date.Enabled = False                                    '提供年月
                Me.btn_Settei.Enabled = False                                    '設定
                Me.btn_Reset.Enabled = True                                    'リセット
                Me.icmb_Youshiki.Enabled = True                                    '作成様式
                Me.btn_Kakutei.Enabled = True                                    '作成
                Me.ActiveControl = Me.idt_Date
                Me.icmb_Hyoji.Enabled = False                                    '表示コンボ
                Me.gtab_AkasatanaSort.Enabled = False

            Case 2
                Me.idt_Date.Enabled = False                                    '提供年月
                Me.btn_Settei.Enabled = False                                    '設定
                Me.btn_Reset.Enabled = True                                    'リセット
                Me.ActiveControl = Me.idt_Date
                Me.icmb_Youshiki.Enabled = False                                    '作成様式
                Me.btn_Kakutei.Enabled = False                                    '作成
                Me.icmb_Hyoji.Enabled = True                                    '表示コンボ
                Me.gtab_AkasatanaSort.Enabled = True
                Me.spr_List.Enabled = True
        End Select

    End Sub
    ''' <summary>
    ''' Returns the users on the selected kana tab, judged by the first character of each half-width
    ''' katakana reading. Tabs 1 to 10 hold the kana rows in the order of the cases below, and tab
    ''' 11 holds everything else, including an empty reading. A voiced form such as ｶﾞ begins with
    ''' its base kana and so falls in that row. Tab 0 matches no case and would give an empty list,
    ''' so SetTabControlSort uses currentUsers for it instead.
    ''' </summary>
    Public Function GetAkasatanaLEdit() As System.Collections.ArrayList
        Dim akasatanaL As System.Collections.ArrayList = New System.Collections.ArrayList()
        Dim i As Integer
        Dim user As CreationUser
        For i = 0 To currentUsers.Count - 1
            user = currentUsers.Item(i)
            Dim kanaHead As String = ""
            If Not user.GetHurigana.Equals("") Then
                kanaHead = user.GetHurigana.Substring(0, 1)
            End If
            Select Case kanaHead
                Case "ｱ", "ｲ", "ｳ", "ｴ", "ｵ"
                    If gtab_AkasatanaSort.SelectedIndex = 1 Then
                        akasatanaL.Add(user)
                    End If
                Case "ｶ", "ｷ", "ｸ", "ｹ", "ｺ"
                    If gtab_AkasatanaSort.SelectedIndex = 2 Then
                        akasatanaL.Add(user)
                    End If
                Case "ｻ", "ｼ", "ｽ", "ｾ", "ｿ"
                    If gtab_AkasatanaSort.SelectedIndex = 3 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾀ", "ﾁ", "ﾂ", "ﾃ", "ﾄ"
                    If gtab_AkasatanaSort.SelectedIndex = 4 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾅ", "ﾆ", "ﾇ", "ﾈ", "ﾉ"
                    If gtab_AkasatanaSort.SelectedIndex = 5 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾊ", "ﾋ", "ﾌ", "ﾍ", "ﾎ"
                    If gtab_AkasatanaSort.SelectedIndex = 6 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾏ", "ﾐ", "ﾑ", "ﾒ", "ﾓ"
                    If gtab_AkasatanaSort.SelectedIndex = 7 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾔ", "ﾕ", "ﾖ"
                    If gtab_AkasatanaSort.SelectedIndex = 8 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾗ", "ﾘ", "ﾙ", "ﾚ", "ﾛ"
                    If gtab_AkasatanaSort.SelectedIndex = 9 Then
                        akasatanaL.Add(user)
                    End If
                Case "ﾜ", "ｦ", "ﾝ"
                    If gtab_AkasatanaSort.SelectedIndex = 10 Then
                        akasatanaL.Add(user)
                    End If
                Case Else
                    If gtab_AkasatanaSort.SelectedIndex = 11 Then
                        akasatanaL.Add(user)
                    End If
            End Select
        Next

        Return akasatanaL

    End Function
    ''' <summary>
    ''' 選択されたタブのListに該当する利用者があれば、帳票一覧に表示する
    ''' </summary>
    ''' <param name="list"></param>
    ''' <remarks></remarks>
    Public Sub SetSelectedList(ByVal list As ArrayList)

        ' Replaces the grid content with the given list: row count and count label first, then
        ' button state, then cells.
        Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
        model = spr_List_Sheet1.Models.Data
        '帳票一覧を初期化し、帳票数を設定
        model.RowCount = 0
        model.RowCount = list.Count
        '作成対象人数ラベルに人数を設定する
        lbl_Count.Text = list.Count.ToString("##0") + " 名"

        '行数が0の時、各ボタンを無効にする
        If model.RowCount = 0 Then
            ' An empty list disables every list action; a non-empty one re-enables only the
            ' display combo and leaves the toolbar to SelectRiyosya.
            tlb_btn_New.Enabled = False
            tlb_btn_Open.Enabled = False
            tlb_btn_Delete.Enabled = False
            tlb_btn_Print.Enabled = False
            tlb_btn_BatchPrint.Enabled = False
            icmb_Hyoji.Enabled = False
        Else
            icmb_Hyoji.Enabled = True
        End If

        '作成利用者を帳票一覧に設定する
        Dim row As Integer
        Dim user As CreationUser
        For row = 0 To list.Count - 1
            user = list.Item(row)
            ' Columns are 0 name, 1 insured number, 2 and 3 a ○ mark from GetUntransmissionData
            ' and GetTransmittedData, and 4 the CreationUser itself, which the toolbar actions
            ' read back.
            model.SetValue(row, 0, user.GetName)
            model.SetValue(row, 1, user.GetInsuredNo)

            If user.GetUntransmissionData = True Then
                model.SetValue(row, 2, "○")
            Else
                model.SetValue(row, 2, "")
            End If
            If user.GetTransmittedData = True Then
                model.SetValue(row, 3, "○")
            Else
                model.SetValue(row, 3, "")
            End If

            '非表示項目、作成利用者をセットする
            model.SetValue(row, 4, user)
        Next
    End Sub

    ''' <summary>
    ''' 表示コンボボックスの選択変更イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Hyoji_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Hyoji.SelectedIndexChanged
        ' Ignores a cleared selection, such as the -1 set by reset, and any change made while
        ' eventCtl is off; a change by the user reloads the list for the new choice starting at
        ' row 0 and the top.
        If Me.icmb_Hyoji.SelectedItem Is Nothing Then Return
        If Not eventCtl Then
            Return
        End If
        eventCtl = False

        '作成利用者を取得し、帳票一覧が持つ作成帳票一覧を作成する。
        CreateUserList()                                                        '作成情報リストを更新
        Me.selectedRowNumber = 0
        Me.keepedTopRow = 0
        'タブに応じて、一覧に利用者をセットする（行を選択）
        SetTabControlSort()

        eventCtl = True
    End Sub


    ''' <summary>
    ''' Fills the grid from currentUsers for the "all" tab or from the kana filter otherwise, then
    ''' reselects selectedRowNumber at the saved scroll position.
    ''' </summary>
    Private Sub SetTabControlSort()
        '「すべて」タブが選択されている場合
        If gtab_AkasatanaSort.SelectedIndex = 0 Then
            Me.SetSelectedList(currentUsers)
        Else
            Me.SetSelectedList(GetAkasatanaLEdit())
        End If
        '選択されていた行を選択状態にする
        Me.SetSheetViewAddSelection(Me.spr_List_Sheet1, selectedRowNumber)
    End Sub

    ''' <summary>
    ''' 選択されている利用者によりボタンの制御
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_List_SelectionChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_List.SelectionChanged
        ' An empty grid has no row marks to read, so the buttons keep their state.
        If Me.spr_List_Sheet1.RowCount > 0 Then
            SelectRiyosya(e.Range.Row)
        End If
    End Sub

    ''' <summary>
    ''' Sets the toolbar from the row's marks. A ○ in column 2 allows everything except new; a ○
    ''' only in column 3 allows everything except delete; no mark allows only new and batch print. A
    ''' ○ in column 2 takes the first case whatever column 3 holds.
    ''' </summary>
    Private Sub SelectRiyosya(ByVal sentakuRow As Integer)
        If Me.spr_List_Sheet1.Cells(sentakuRow, 2).Text = "○" Then
            'ケース①：明細書作成済列/選択中＝○の時
            '新規作成グレーアウト／削除有効／印刷有効／開く有効／一括印刷有効
            Me.tlb_btn_New.Enabled = False
            Me.tlb_btn_Delete.Enabled = True
            Me.tlb_btn_Print.Enabled = True
            Me.tlb_btn_Open.Enabled = True
            Me.tlb_btn_BatchPrint.Enabled = True
        ElseIf Me.spr_List_Sheet1.Cells(sentakuRow, 2).Text = "" And Me.spr_List_Sheet1.Cells(sentakuRow, 3).Text = "○" Then
            'ケース②：明細書作成済列/選択中＝空　送付ファイル作成済列/選択中＝○の時
            '新規作成有効／削除グレーアウト／印刷有効／開く有効／一括印刷有効
            Me.tlb_btn_New.Enabled = True
            Me.tlb_btn_Delete.Enabled = False
            Me.tlb_btn_Print.Enabled = True
            Me.tlb_btn_Open.Enabled = True
            Me.tlb_btn_BatchPrint.Enabled = True
        ElseIf Me.spr_List_Sheet1.Cells(sentakuRow, 2).Text = "" And Me.spr_List_Sheet1.Cells(sentakuRow, 3).Text = "" Then
            'ケース③：明細書作成済列/選択中＝空　送付ファイル作成済列/選択中＝空の時
            '新規作成有効／削除グレーアウト／印刷グレーアウト／開くグレーアウト／一括印刷有効        
            Me.tlb_btn_New.Enabled = True
            Me.tlb_btn_Delete.Enabled = False
            Me.tlb_btn_Print.Enabled = False
            Me.tlb_btn_Open.Enabled = False
            Me.tlb_btn_BatchPrint.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' 一覧の行を選択状態にする
    ''' </summary>
    ''' <param name="spread"></param>
    ''' <param name="row"></param>
    ''' <remarks></remarks>
    Private Sub SetSheetViewAddSelection(ByVal spread As FarPoint.Win.Spread.SheetView, ByVal row As Integer)
        ' An empty sheet is left alone. Example: selectedRowNumber 7 with 5 rows selects row 4,
        ' the last one, and the scroll position comes from keepedTopRow, not from the row.
        If Not spread.RowCount = 0 Then
            If row >= spread.RowCount Then row = spread.RowCount - 1
            spread.ActiveRowIndex = row
            spread.AddSelection(row, 0, 1, 1)
            Me.spr_List.SetViewportTopRow(0, keepedTopRow)
            SelectRiyosya(row)
        End If
    End Sub

    ''' <summary>
    ''' A tab change restarts the list at the first row and the top, guarded by eventCtl like the
    ''' display combo.
    ''' </summary>
    Private Sub gtab_AkasatanaSort_SelectedIndexChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles gtab_AkasatanaSort.SelectedIndexChanged

        If Not eventCtl Then
            Return
        End If
        eventCtl = False

        selectedRowNumber = 0
        keepedTopRow = 0
        SetTabControlSort()
        eventCtl = True

    End Sub

    ''' <summary>
    ''' 利用者一覧内のダブルクリックイベント（開く、新規作成）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        ' Double clicks on the column header do nothing.
        If e.ColumnHeader Then
            Exit Sub
        End If

        ' Open runs whenever the toolbar allows it, which reflects the row SelectRiyosya last
        ' handled.
        If tlb_btn_Open.Enabled.Equals(True) Then
            DoOpen()
        End If

        ' A clicked row with neither ○ mark goes to creation.
        If Not (Me.spr_List_Sheet1.Cells(e.Row, 2).Text = "○") And Not (Me.spr_List_Sheet1.Cells(e.Row, 3).Text = "○") Then
            'ケース③：明細書作成済列/選択中≠○　送付ファイル作成済列/選択中≠○の時
            DoCreation()
        End If
        ' Cancels the grid's own double-click handling once the action has run.
        e.Cancel = True
    End Sub

    ''' <summary>
    ''' 帳票様式別作成判定処理
    ''' </summary>
    ''' <param name="careStateCode"></param>
    ''' <param name="styleNo"></param>
    ''' <returns>作成可能な場合True　それ以外はFALSE</returns>
    ''' <remarks></remarks>
    Private Function IsCreateStyle(ByVal careStateCode As String _
            , ByVal styleNo As String, ByVal yyyyMM As String, ByVal IsOldMeasure As Boolean) As Boolean

        ' yyyyMM is compared as text, which follows month order for six-digit year-then-month
        ' values; the first table applies before the fixed month and the second from it onward.
        ' Example: style 08 with care state 11 from that month onward is not in 21–25, so the
        ' result is False and DoCreation asks C032.
        If yyyyMM < "200604" Then
            Select Case styleNo
                Case "03", "04", "05", "06", "07", "09", "10"
                    If careStateCode = "01" Then
                        Return False
                    Else
                        Return True
                    End If
                Case "08"
                    ' For style 08 before the fixed month, IsOldMeasure widens the refused care
                    ' states from 01 alone to 01, 11, 12 and 13.
                    If IsOldMeasure Then
                        Select Case careStateCode
                            Case "01", "11", "12", "13"
                                Return False
                            Case Else
                                Return True
                        End Select
                    Else
                        If careStateCode = "01" Then
                            Return False
                        Else
                            Return True
                        End If
                    End If
                Case Else
                    Return False
            End Select
        Else
            Select Case styleNo
                Case "18", "08", "09", "10", "22", "25"
                    Select Case careStateCode
                        Case "21", "22", "23", "24", "25"
                            Return True
                        Case Else
                            Return False
                    End Select
                Case "03", "04", "05", "06", "20"
                    Select Case careStateCode
                        Case "11", "21", "22", "23", "24", "25"
                            Return True
                        Case Else
                            Return False
                    End Select
                Case "14", "15", "16", "17", "21"
                    Select Case careStateCode
                        Case "12", "13"
                            Return True
                        Case Else
                            Return False
                    End Select
                Case "19", "23"
                    Select Case careStateCode
                        Case "13"
                            Return True
                        Case Else
                            Return False
                    End Select
                Case "27"
                    Select Case careStateCode
                        Case "12", "13", "06"
                            Return True
                        Case Else
                            Return False
                    End Select
                ' Any style not listed is refused in both periods.
                Case Else
                    Return False
            End Select
        End If
    End Function
    ''' <summary>
    ''' Counts extra specific-consultation pages over all invoices. Within each invoice a run of
    ''' equal wound names counts once, and an empty name neither counts nor ends a run; every four
    ''' groups make one page, rounded up. Example: names A, A, B, empty, C give 3 groups and so 1
    ''' page, while 5 groups give 2. An invoice with an empty list adds nothing.
    ''' </summary>
    Function GetSpecificPage(ByVal styleInvoices As System.Collections.IList) As Integer
        Dim cntFromBasic As Integer = 1
        Dim specificPageCnt As Integer = 0
        Dim invoice As IStyleInvoice
        Dim cnt As Integer

        Dim optionStyle As OptionStyleInvoice = Nothing             '基本情報TO
        Dim specificList As System.Collections.IList = Nothing      '特定疾病のリスト
        Dim prevSpecificDisease As String = String.Empty            '特定疾病を保持

        Dim specific As SpecificConsultation = Nothing

        For Each invoice In styleInvoices
            Try
                optionStyle = CType(invoice, OptionStyleInvoice)
                specificList = New ArrayList()                      '特定疾病
                ' A Nothing list, or any exception such as an invoice that is not an
                ' OptionStyleInvoice, makes the whole method return 0.
                If optionStyle.GetSpecificConsultationList Is Nothing Then Return 0                '特定疾病が空の時
                If optionStyle.GetSpecificConsultationList.Count() <> 0 Then
                    specificList = optionStyle.GetSpecificConsultationList()
                    prevSpecificDisease = String.Empty
                    For cnt = 0 To specificList.Count() - 1
                        specific = specificList(cnt)
                        ' cntFromBasic restarts at 1 on the first entry of each invoice.
                        If cnt = 0 Then
                            prevSpecificDisease = specific.GetWoundName        '次の特定疾病
                            cntFromBasic = 1
                        End If
                        If Not cnt = 0 And Not prevSpecificDisease.Equals(specific.GetWoundName()) And Not specific.GetWoundName().Equals(String.Empty) Then
                            cntFromBasic += 1
                            prevSpecificDisease = specific.GetWoundName
                        End If
                    Next

                    If cntFromBasic Mod 4 = 0 Then
                        specificPageCnt += cntFromBasic \ 4
                    Else
                        specificPageCnt += cntFromBasic \ 4 + 1
                    End If
                End If
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return specificPageCnt
    End Function

    ''' <summary>
    ''' Counts extra detail pages. For each invoice, the rows beyond those on the basic sheet are
    ''' split into pages for detail (26 per page after 14), imprisoned-person (20 after 6) and
    ''' residence (9 after 5), and the invoice adds the largest of the three. Example: 40 detail
    ''' rows leave 26, exactly 1 page; 8 imprisoned-person rows leave 2, 1 page; 5 residence rows
    ''' leave 0; so the invoice adds 1.
    ''' </summary>
    Function GetDetailPage(ByVal styleInvoiceList As System.Collections.IList) As Integer


        Dim total As Integer = 0
        Dim basicInfo As BasicInfo = Nothing
        Dim detailInfoList As System.Collections.IList = Nothing
        Dim recidenceInfoList As System.Collections.IList = Nothing
        Dim imprisonedPersonInfoList As System.Collections.IList = New ArrayList()
        Dim optionStyle As OptionStyleInvoice = Nothing
        Dim totalDetail As Integer
        Dim hisaisyaDai As Integer
        Dim cntDetail As Integer = 0
        Dim cntSpecific As Integer = 0
        Dim cntRecidence As Integer = 0
        For Each invoice As IStyleInvoice In styleInvoiceList
            basicInfo = invoice.GetBasicInfo()
            detailInfoList = invoice.GetPrintDetailInfoList()
            recidenceInfoList = invoice.GetResidenceDetailInfoList()

            ' An invoice that is not an OptionStyleInvoice counts as having no imprisoned-person
            ' rows.
            Try
                optionStyle = CType(invoice, OptionStyleInvoice)
                imprisonedPersonInfoList = optionStyle.GetImprisonedPersonDetailList()
            Catch ex As Exception
                imprisonedPersonInfoList = New ArrayList()
            End Try


            cntDetail = detailInfoList.Count - BASICDETAILCNT
            cntRecidence = recidenceInfoList.Count - BASICDETAILCNTJUSYO

            cntSpecific = imprisonedPersonInfoList.Count - BASICSPECIFICCNT

            ' An invoice with no overflow in any of the three lists adds nothing.
            If cntDetail > 0 Or cntSpecific > 0 Or cntRecidence > 0 Then


                If cntDetail Mod DETAILCNT = 0 Then
                    totalDetail = cntDetail \ DETAILCNT

                Else
                    totalDetail = cntDetail \ DETAILCNT + 1
                End If

                If cntSpecific Mod SSPECIFICCNT = 0 Then
                    hisaisyaDai = cntSpecific \ SSPECIFICCNT
                Else
                    hisaisyaDai = cntSpecific \ SSPECIFICCNT + 1
                End If

                If cntRecidence Mod 9 = 0 Then
                    cntRecidence = cntRecidence \ 9
                Else
                    cntRecidence = cntRecidence \ 9 + 1
                End If

                total += getMax(totalDetail, hisaisyaDai, cntRecidence)
            End If

        Next

        Return total


    End Function


    ''' <summary>
    ''' Counts recuperation sheets at four entries each, rounded up and summed over invoices; 9
    ''' entries give 3 sheets, 8 give 2 and 0 give 0. A Nothing list or any exception makes the
    ''' method return 0.
    ''' </summary>
    Function GetRecuprationPage(ByVal styleInvoices As System.Collections.IList) As Integer
        Dim sheetCnt As Integer = 0
        Dim specificPageCnt As Integer = 0
        Dim invoice As IStyleInvoice

        For Each invoice In styleInvoices
            Try
                Dim optionStyleTo As OptionStyleInvoice = CType(invoice, OptionStyleInvoice)       '基本情報TO
                Dim recuprationList As System.Collections.IList   '療養のリスト
                recuprationList = optionStyleTo.GetRecuperationEmergencyDetailList
                If recuprationList Is Nothing Then
                    Return 0
                Else
                    If recuprationList.Count Mod 4 = 0 Then
                        sheetCnt = recuprationList.Count \ 4
                    Else
                        sheetCnt = recuprationList.Count \ 4 + 1
                    End If

                End If
                specificPageCnt += sheetCnt
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return specificPageCnt
    End Function

    ''' <summary>
    ''' Works like GetRecuprationPage on the Syotei list at three entries per sheet: 9 entries give
    ''' 3 sheets, 10 give 4.
    ''' </summary>
    Function GetRecuprationSyoteiPage(ByVal styleInvoices As System.Collections.IList) As Integer
        Dim sheetCnt As Integer = 0
        Dim specificPageCnt As Integer = 0
        Dim invoice As IStyleInvoice

        For Each invoice In styleInvoices
            Try
                Dim optionStyleTo As OptionStyleInvoice = CType(invoice, OptionStyleInvoice)       '基本情報TO
                Dim recuprationList As System.Collections.IList   '療養（所定）のリスト
                recuprationList = optionStyleTo.GetRecuperationEmergencySyoteiDetailList
                If recuprationList Is Nothing Then
                    Return 0
                Else
                    If recuprationList.Count Mod 3 = 0 Then
                        sheetCnt = recuprationList.Count \ 3
                    Else
                        sheetCnt = recuprationList.Count \ 3 + 1
                    End If

                End If
                specificPageCnt += sheetCnt
            Catch ex As Exception
                Return 0
            End Try
        Next

        Return specificPageCnt
    End Function


    ''' <summary>
    ''' Checks each login office service for the provision month against the fixed month in the
    ''' comparisons. From that month onward, area types C and D throw W075; before it, area type E
    ''' throws W076 and a GetSyogukaizen value of 5 throws W077. The first service that matches
    ''' throws, so btn_Settei stops before the style combo is filled.
    ''' </summary>
    Private Sub officeServiceAreaCheck()
        Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Invoice.DataController

        Dim nendo As String = DateUtil.ToDominicalMonth(CDate(idt_Date.Value))    '提供年月
        Dim officeServices As System.Collections.IList

        officeServices = controller.GetLoginOffice.GetOfficeServices(nendo)

        Dim os As OfficeService
        For Each os In officeServices
            ' Months are compared as yyyyMM text, which keeps month order for six-digit values.
            If nendo.CompareTo("201504") >= 0 Then

                If os.GetAreaType = "C" OrElse os.GetAreaType = "D" Then
                    Throw New InvalidDataException("W075")
                End If

            ElseIf nendo.CompareTo("201504") < 0 Then

                If os.GetAreaType = "E" Then
                    Throw New InvalidDataException("W076")
                End If
            End If

            If nendo.CompareTo("201504") < 0 Then

                If os.GetSyogukaizen = "5" Then
                    Throw New InvalidDataException("W077")
                End If
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns the largest argument; at least one argument is needed, since scores(0) is read
    ''' first.
    ''' </summary>
    Function getMax(ByVal ParamArray scores() As Integer) As Integer
        Dim i As Integer
        Dim max As Integer
        max = scores(0)
        For i = 1 To UBound(scores)
            If max < scores(i) Then max = scores(i)
        Next i

        getMax = max
    End Function

End Class
End Namespace
