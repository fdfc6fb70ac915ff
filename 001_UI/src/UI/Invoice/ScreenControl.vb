' Runs a multi-step invoice editor. A user list control sits in slot 0 of a five-slot screen
' array, and the SetMode observer callback builds a style invoice and fills slots 1 to 4 with page
' controls picked by style number. SetPage moves between slots by adding the transition value to
' the current index, then hands each page the style invoice and a page count through
' IInvoiceDataOperation. Cancel and Done dispose slots 1 to 4 and return to the user list. Each
' menu handler disposes all shared reference forms before opening one, and closing deletes the
' claim years gathered in deletedKihon and notifies the menu observer.
Imports Business.Invoice.TO
Imports Business.Invoice
Imports Business.Invoice.Service
Imports Business
Imports Controller
Imports Controller.Invoice
Imports Util
Imports Util.MessageUtil
Imports UI
Imports UI.Ledger

Namespace UI.Invoice
Public Class ScreenControl : Inherits Form
Implements IMenuClosingHandler
    Implements IInvoiceObserver
    ''' <summary>
    ''' Receives observers from the constructor or from Show; NotifyMenu on it runs when the user
    ''' list returns or the form closes.
    ''' </summary>
    Private observable As New UIObservable
    Private WithEvents ctrl_Riyousya As RiyousyaControl
    ''' <summary>
    ''' Five slots, indexes 0 to 4: slot 0 is the user list, and slots 1 to 4 are the pages of the
    ''' chosen style.
    ''' </summary>
    Private screens(4) As UserControl
    Private currentIndex As Integer = 0
    Private currentMode As PageMode
    Private currentStyle As String
    Private StyleInvoice As IStyleInvoice

    ''' <summary>
    ''' Passed to DeleteUnnecessaryClaimYears on every close path; nothing in this class adds to it.
    ''' </summary>
    Public deletedKihon As New ArrayList

    ''' <summary>
    ''' Shared by the menu handlers, so values set by one handler stay for the next unless the
    ''' insurance ledger handler replaces the instance.
    ''' </summary>
    Private commonInfo As New CommonInfo

    ' 事業所台帳参照
    Public Shared officeLedgerControl As Ledger.OfficeLedgerControl
    ' 保険者台帳参照
    Public Shared insuranceLedgerControl As Ledger.InsuranceLedgerControl
    ' 利用者台帳参照
    Public Shared userLedgerControl As Ledger.UserLedgerControl
    ' 送付ファイル作製参照
    Public Shared senderPrepareControl As Sender.SenderPrepareControl
    ' 単位数マスタ登録参照
    Public Shared serviceMasterControl As SCR.ServiceMasterControl

#Region "コンストラクタ"
    ''' <summary>
    ''' 通常のコンストラクタ
    ''' </summary>
    Public Sub New()
        ' この呼び出しはデザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub

    ''' <summary>
    ''' Observerパターン使用の為のコンストラクタ
    ''' </summary>
    ''' <param name="observer"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As IUIObserver)
        Me.New()
        ' Registering here lets NotifyMenu reach the caller when the form closes.
        observable.AddObserver(observer)

    End Sub
#End Region

#Region "イベント"

    ''' <summary>
    ''' formのClosingイベント（IMenuClosingHandlerの実装）
    ''' </summary>
    ''' <param name="e">イベントデータ</param>
    ''' <remarks>本画面を閉じる時の処理をセット</remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' On an application exit call nothing happens, not even the claim-year cleanup; any other
        ' close asks for confirmation, and No cancels it.
        If Not e.CloseReason = CloseReason.ApplicationExitCall Then
            If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.No Then
                e.Cancel = True
                Return

            End If

            Dim ctrl As New InvoiceController
            ctrl.DeleteUnnecessaryClaimYears(deletedKihon)

        End If
    End Sub

    Private Sub ScreenControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        DisplayRiyousyaControl()

    End Sub

#End Region


    Private serviceYMflag As Boolean = True
    ''' <summary>
    ''' The flag is stored before MyBase.Show because the Load event raised by the first Show builds
    ''' the user list with it.
    ''' </summary>
    Public Shadows Sub Show(ByVal observer As IUIObserver, Optional ByVal serviceYMflag As Boolean = True)
        Me.serviceYMflag = serviceYMflag
        observable.AddObserver(observer)
        MyBase.Show()
    End Sub

    '-----------------------------------------------
    '  利用者一覧表示
    '-----------------------------------------------
    Private Sub DisplayRiyousyaControl()
        Me.Cursor = Cursors.WaitCursor

        commonInfo.IsReference = False
        commonInfo.GamenName = FormName.FormName_SKY
        Me.Text = Hlp.SetFormTitle.SetTitle(commonInfo)

        Hlp.SetFormHelp.SetFormHelp(Me, ToolStripMenuItem)

        ' Set so that closing while the user list is shown skips the confirmation in FormClosing.
        cancelFlag = True
        ctrl_Riyousya = New RiyousyaControl(Me, serviceYMflag)
        screens(0) = ctrl_Riyousya
        Me.Controls.Add(screens(0))

        Me.Cursor = Cursors.Default
    End Sub

    '-----------------------------------------------
    '  利用者一覧終了イベント
    '-----------------------------------------------
    Private Sub RiyousyaControl_ClickReturn() Handles ctrl_Riyousya.ClickReturn
        Dim ctrl As New InvoiceController

        ' Reference forms are disposed before cleanup and notification, then the form disposes
        ' itself.
        SanSyoFormClosed()
        ctrl.DeleteUnnecessaryClaimYears(deletedKihon)

        observable.NotifyMenu()
        MyBase.Dispose()
    End Sub

    ''' <summary>
    ''' Page count given to each page: 4 when the reduction page applies, else 3. It is 4 only if
    ''' the user has a social welfare reduction for the service month and some office service is
    ''' flagged for it while the style is 03, 14, 04, 15 or 08, or 27 with a month of 201804 or
    ''' later. The month test compares yyyymm strings, so style 27 in "201803" is excluded and gives
    ''' 3.
    ''' </summary>
    Private Function GetMaxPage() As Short
        Dim _dataControl As New DataController
        Dim _lstOfficeService As IList = _dataControl.GetOfficeServices(StyleInvoice.GetServiceYmm, StyleInvoice.GetBasicInfo.GetStyleNo)

        If StyleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(StyleInvoice.GetServiceYmm) Is Nothing Then
            Return 3
        Else
            For Each _service As Business.Ledger.MOffice.TO.OfficeService In _lstOfficeService
                If _service.IsSocialWelfareReduction _
                    And (StyleInvoice.GetBasicInfo.GetStyleNo = "03" Or StyleInvoice.GetBasicInfo.GetStyleNo = "14" _
                     Or StyleInvoice.GetBasicInfo.GetStyleNo = "04" Or StyleInvoice.GetBasicInfo.GetStyleNo = "15" _
                     Or StyleInvoice.GetBasicInfo.GetStyleNo = "08" _
                     Or (StyleInvoice.GetBasicInfo.GetStyleNo = "27" AndAlso Not StyleInvoice.GetServiceYmm < "201804")) _
                 Then
                    Return 4
                End If
            Next
        End If
        Return 3
    End Function

#Region "IInvoiceObserver メソッド実装 "
    Private cancelFlag As Boolean = False
    Public Sub SetMode(ByVal mode As PageMode, ByVal creationInfo As Business.Invoice.TO.CreationInfo, ByVal user As Business.Ledger.MUser.TO.User) Implements IInvoiceObserver.SetMode
        Me.Cursor = Cursors.WaitCursor

        Try
            currentMode = mode

            ' Leaving for the user list mode changes nothing else; the Finally block still
            ' restores the cursor.
            If currentMode = PageMode.Riyousya Then
                Return
            End If

            ' 作成モード、参照モード、様式選択前なら新規作成
            currentStyle = creationInfo.GetStyleNo

            Dim ctrl As New InvoiceController
            ' Creation mode builds a new style invoice for the month; every other mode loads the
            ' existing one from the creation info.
            If currentMode = PageMode.Creation Then
                StyleInvoice = ctrl.CreateStyle(creationInfo.GetServiceYmm, currentStyle, user)
            Else
                StyleInvoice = ctrl.GetStyle(creationInfo, user)
            End If

            ' Each group gets a basic-info page, the shared detail page and a summary page of its
            ' own. A style not listed assigns no slot.
            Select Case currentStyle
                Case "03", "14", "27"  '訪問介護、訪問入浴(公営保険)、通所リハビリ
                    screens(1) = New KihonHoumonTsuusyoControl(Me, currentMode)
                    screens(2) = New MeisaiControl(Me, currentMode)
                    screens(3) = New SyukeiHoumonTsuusyoControl(Me, currentMode)
                    screens(4) = New SyafukuKeigenControl(Me, currentMode)
                Case "04", "15", "05", "16", "06", "17", "22", "23", "25", "29", "30"  '短期入所生活介護 , 短期入所療養介護
                    screens(1) = New KihonTankiNyuusyoControl(Me, currentMode)
                    screens(2) = New MeisaiControl(Me, currentMode)
                    screens(3) = New SyukeiTankiNyuusyoControl(Me, currentMode)
                    screens(4) = New SyafukuKeigenControl(Me, currentMode)
                Case "07", "18", "19", "08", "09", "10", "31"  '特定施設入居者生活介護, 地域密着型特定施設入所者生活介護, 介護老人福祉施設, 地域密着型介護老人福祉施設, 介護老人保健施設, 介護療養型医療施設
                    screens(1) = New KihonShisetsuControl(Me, currentMode)
                    screens(2) = New MeisaiControl(Me, currentMode)
                    screens(3) = New SyukeiShisetsuControl(Me, currentMode)
                    screens(4) = New SyafukuKeigenControl(Me, currentMode)
                ' These styles get no reduction page, so slot 4 stays unset and navigation must
                ' stop at slot 3.
                Case "20", "21"  '認知症対応型共同生活介護, 地域密着型（予防）認知症対応型共同生活介護
                    screens(1) = New KihonShisetsuControl(Me, currentMode)
                    screens(2) = New MeisaiControl(Me, currentMode)
                    screens(3) = New SyukeiGaibuRiyouGataControl(Me, currentMode)
            End Select

            ' Leaves the user list for the first page of the style.
            SetPage(PageTransition.NextPage)

        Catch ex As BusinessException
            ' Messages tagged [WKB046], or containing WKB024, are shown as warnings and the form
            ' stays on its current screen; any other message, including an empty one, is rethrown.
            If ex.Message.StartsWith("[WKB046]") Then
                MessageBoxViewer.ShowWarningDialog(ex)
            ElseIf Not ex.Message.Equals("") Then
                If InStr(ex.Message, "WKB024") <> 0 Then
                    MessageBoxViewer.ShowWarningDialog(ex)
                Else
                    Throw ex
                End If
            Else
                Throw ex
            End If
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

    Public Sub SetPage(ByVal transition As PageTransition) Implements IInvoiceObserver.SetPage
        Me.Cursor = Cursors.WaitCursor

        Try
            ' Clearing the flag makes FormClosing ask for confirmation while a page is shown.
            cancelFlag = False
            screens(currentIndex).Hide()
            currentIndex += transition
            Me.Controls.Add(screens(currentIndex))
            screens(currentIndex).Show()
            ' Every page must implement IInvoiceDataOperation; the page count is recomputed on
            ' each move.
            CType(screens(currentIndex), IInvoiceDataOperation).SetData(StyleInvoice, GetMaxPage())

            ' When moving back to any page except slot 2, focus goes to the page's Next button; a
            ' page without that switch control raises an error that is ignored.
            If transition = PageTransition.PrePage AndAlso currentIndex <> 2 Then
                Try
                    CType(screens(currentIndex).Controls("ctrl_ScreenSwitchControl"), ScreenSwitchControl).btn_Next.Focus()
                Catch ex As Exception
                End Try
            End If

        Catch ex As BusinessException
            Throw ex
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Public Sub Cancel() Implements IInvoiceObserver.Cancel
        ' Resets to the user list in Creation mode so a later SetMode starts fresh.
        currentIndex = 0
        currentMode = PageMode.Creation
        currentStyle = Nothing

        For i As Integer = 1 To screens.Length - 1
            MyBase.Controls.Remove(screens(i))
            ' Slots 1 to 4 are disposed but keep their references until SetMode assigns new
            ' controls.
            If Not screens(i) Is Nothing Then screens(i).Dispose()
        Next

        screens(currentIndex).Show()
        cancelFlag = True
    End Sub

    ''' <summary>
    ''' Does the same as Cancel, except that it shows slot 0 through a cast to RiyousyaControl.
    ''' </summary>
    Public Sub Done() Implements IInvoiceObserver.Done
        currentIndex = 0
        currentMode = PageMode.Creation
        currentStyle = Nothing

        For i As Integer = 1 To screens.Length - 1
            MyBase.Controls.Remove(screens(i))
            If Not screens(i) Is Nothing Then screens(i).Dispose()
        Next

        CType(screens(currentIndex), RiyousyaControl).Show()
        cancelFlag = True
    End Sub

    Private officeNo As String
    Private InsuranceNo As String
    Private serviceYmm As String
    Private InsuredNo As String
    ''' <summary>
    ''' Stores the values the menu handlers pass to the reference forms. The office number always
    ''' comes from the login office, while a Nothing argument keeps the previous month or insurance
    ''' values.
    ''' </summary>
    Public Sub SetInfo(ByVal creationInfo As Business.Invoice.TO.CreationInfo, ByVal user As Business.Ledger.MUser.TO.User) Implements IInvoiceObserver.SetInfo
        officeNo = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeNo
        If Not IsNothing(creationInfo) Then
            serviceYmm = DateUtil.ToJapaneseMonth(creationInfo.GetServiceYmm)
        End If
        If Not IsNothing(user) Then
            InsuranceNo = user.GetInsuranceNo
            InsuredNo = user.GetInsuredNo
        End If

    End Sub

#End Region


    Private Sub mnu_OfficeLedgerControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_OfficeLedgerControl.Click

        SanSyoFormClosed()
        ToolStripMenuItem.DropDown.Close()
        officeLedgerControl = New Ledger.OfficeLedgerControl

        commonInfo.IsReference = True
        commonInfo.JigyoshoNo = officeNo

        officeLedgerControl.Show(Me.Owner, commonInfo, Me)
    End Sub


    Private Sub mnu_InsuranceLedgerForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_InsuranceLedgerForm.Click

        SanSyoFormClosed()
        ToolStripMenuItem.DropDown.Close()
        insuranceLedgerControl = New Ledger.InsuranceLedgerControl

        ' The new instance drops the office number set by the office ledger handler.
        commonInfo = New CommonInfo
        commonInfo.IsReference = True

        Dim InsuranceNo_wk As String = String.Empty
        If Not String.IsNullOrEmpty(InsuranceNo) Then
            InsuranceNo_wk = InsuranceNo
        End If
        ' An 8-character insurer number loses its first two characters, so "12345678" becomes
        ' "345678"; any other length is passed unchanged, and an empty value stays empty.
        If InsuranceNo_wk.Length = 8 Then
            commonInfo.InsuranceCode = InsuranceNo_wk.Substring(2)
        Else
            commonInfo.InsuranceCode = InsuranceNo_wk
        End If

        If Not String.IsNullOrEmpty(serviceYmm) Then
            commonInfo.KaisiNengetsu = serviceYmm
        End If

        insuranceLedgerControl.Show(Me.Owner, commonInfo, Me)

    End Sub

    Private Sub mnu_UserLedgerForm_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_UserLedgerForm.Click

        SanSyoFormClosed()
        ToolStripMenuItem.DropDown.Close()
        userLedgerControl = New Ledger.UserLedgerControl

        commonInfo.IsReference = True
        ' Unlike the insurance ledger handler, a Nothing insurer number is passed on as Nothing.
        If InsuranceNo IsNot Nothing AndAlso InsuranceNo.Length = 8 Then
            commonInfo.InsuranceCode = InsuranceNo.Substring(2)
        Else
            commonInfo.InsuranceCode = InsuranceNo
        End If
        commonInfo.RiyousyaCode = InsuredNo
        userLedgerControl.Show(Me.Owner, commonInfo, Me)
    End Sub

    Private Sub mnu_SenderPrepareControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_SenderPrepareControl.Click

        SanSyoFormClosed()
        ToolStripMenuItem.DropDown.Close()
        ' Disposes the service master form a second time after SanSyoFormClosed has already
        ' disposed it.
        If Not serviceMasterControl Is Nothing Then serviceMasterControl.Dispose()
        senderPrepareControl = New Sender.SenderPrepareControl

        commonInfo.IsReference = True
        senderPrepareControl.Show(Me.Owner, commonInfo, Me)

    End Sub

    Private Sub mnu_ServiceMasterControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_ServiceMasterControl.Click

        SanSyoFormClosed()
        ToolStripMenuItem.DropDown.Close()
        serviceMasterControl = New SCR.ServiceMasterControl

        commonInfo.IsReference = True
        serviceMasterControl.Show(Me.Owner, commonInfo, Me)
    End Sub

    ''' <summary>
    ''' Disposes every shared reference form that has been set; the shared fields keep their
    ''' references after disposal.
    ''' </summary>
    Private Sub SanSyoFormClosed()

        If Not officeLedgerControl Is Nothing Then officeLedgerControl.Dispose()
        If Not insuranceLedgerControl Is Nothing Then insuranceLedgerControl.Dispose()
        If Not userLedgerControl Is Nothing Then userLedgerControl.Dispose()
        If Not senderPrepareControl Is Nothing Then senderPrepareControl.Dispose()
        If Not serviceMasterControl Is Nothing Then serviceMasterControl.Dispose()

    End Sub

    ''' <summary>
    ''' Confirmation is asked only while a page is shown (cancelFlag False) in a mode other than
    ''' Reference or Riyousya; answering No cancels the close.
    ''' </summary>
    Private Sub ScreenControl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'キャンセル時または閲覧モードの場合、設定したサービス提供年月をもとにもどす必要あり
        If Not cancelFlag AndAlso currentMode <> PageMode.Reference AndAlso currentMode <> PageMode.Riyousya Then
            If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.No Then
                e.Cancel = True
                Return
            End If
        End If
        SanSyoFormClosed()
        Dim ctrl As New InvoiceController
        ' The cleanup and NotifyMenu run on every close that is not cancelled.
        ctrl.DeleteUnnecessaryClaimYears(deletedKihon)
        observable.NotifyMenu()
        MyBase.Dispose()
    End Sub

    Private Sub ToolStripMenuItem_DropDownOpening(sender As Object, e As EventArgs) Handles ToolStripMenuItem.DropDownOpening
        ' The manual submenu is refreshed each time the help menu opens.
        Hlp.SetFormHelp.SetSubItem(mnu_Manual)
    End Sub
End Class
End Namespace
