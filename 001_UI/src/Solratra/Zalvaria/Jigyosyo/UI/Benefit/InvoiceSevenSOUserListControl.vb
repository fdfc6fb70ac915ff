Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
''' <summary>
''' 様式第七の三（介護予防ケアマネジメント費の請求書）の利用者一覧画面。作成・開く・削除・印刷を行う。
''' 作成では提供年月の介護予防ケアマネジメントのサービスごとに回数と摘要を入力し、StyleInvoiceSevenSOで
''' 集計を計算して保存する。作成済の請求書で変更できるのは明細の摘要。
''' </summary>
Public Class InvoiceSevenSOUserListControl
    Inherits AbstractUserListControl

#Region "列"
    ''' <summary>
    ''' These are the detail column indexes. On creation only the count and remarks columns are
    ''' editable; on open only the remarks column is. The unit columns are filled in by calculation.
    ''' </summary>
    Private Const D_SERVICE_CODE As Integer = 0
    Private Const D_SERVICE_NAME As Integer = 1
    Private Const D_COUNT As Integer = 2
    Private Const D_UNITAGE As Integer = 3
    Private Const D_SERVICE_UNITAGE As Integer = 4
    Private Const D_RECAPITULATION As Integer = 5

    ''' <summary>基本部分の明細の行数</summary>
    Private Const BASICDETAILCNT As Integer = 14
    ''' <summary>続きのページの明細の行数</summary>
    Private Const DETAILCNT As Integer = 26
#End Region

#Region "フィールド"
    ''' <summary>作成中の請求書の提供年月</summary>
    Private editingServiceYmm As String
    ''' <summary>作成中の請求書の作成対象者</summary>
    Private editingUser As InvoiceSevenSOCreationUser
    ''' <summary>作成中の請求書（計算後）</summary>
    Private editingStyle As IStyleInvoiceSevenSO
    ''' <summary>開いた請求書の明細（InvoiceSevenSOConsult）</summary>
    Private editingConsults As IList
#End Region

#Region "コンストラクタ"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal observer As IUIObserver)
        MyBase.New(observer)
    End Sub
#End Region

#Region "一覧"
    ''' <summary>
    ''' The service month is checked with UIDataValidator.ChackSODayOfMinYearsFormer, which replaces
    ''' the base class's check.
    ''' </summary>
    Protected Overrides Sub CheckServiceMonth(ByVal dateBox As GrapeCity.Win.Editors.GcDateTime)
        UIDataValidator.ChackSODayOfMinYearsFormer(dateBox)
    End Sub

    Protected Overrides Function GetStyles(ByVal serviceYmm As String) As IList
        Dim controller As New InvoiceSevenSOController
        Dim styles As New ArrayList
        ' When HasOfficeService is false for the month, no style is offered and the list is empty.
        If controller.HasOfficeService(serviceYmm) Then
            styles.Add(New String() {"様式第七の三（介護予防ケアマネジメント）", InvoiceSevenSOController.STYLE_NO})
        End If
        Return styles
    End Function

    Protected Overrides Function GetUserRows(ByVal serviceYmm As String, ByVal styleNo As String) As IList
        Dim controller As New InvoiceSevenSOController
        ' The key is the insured number and insurance number joined by a tab. row.GetKey() must
        ' give the same form for the lookups below to match.
        Dim created As New Hashtable
        For Each info As InvoiceSevenSOResult In controller.GetInvoices(serviceYmm, False)
            ' For untransmitted invoices, a later invoice with the same key overwrites an earlier
            ' one.
            created(info.GetInsuredNo() & vbTab & info.GetInsuranceNo()) = info
        Next
        Dim transmitted As New Hashtable
        ' Unlike the untransmitted table, this one keeps the first invoice met for a key and
        ' ignores later ones.
        For Each info As InvoiceSevenSOResult In controller.GetInvoices(serviceYmm, True)
            ' The newest claim month comes first; it is the one kept.
            If Not transmitted.ContainsKey(info.GetInsuredNo() & vbTab & info.GetInsuranceNo()) Then
                transmitted(info.GetInsuredNo() & vbTab & info.GetInsuranceNo()) = info
            End If
        Next

        Dim rows As New ArrayList
        For Each user As InvoiceSevenSOCreationUser In controller.GetCreationUserList(serviceYmm)
            Dim row As New UserRow(user.GetName, user.GetInsuredNo, user.GetInsuranceNo, user)
            ' The Hashtable indexer gives Nothing for a missing key, which leaves Created or
            ' Transmitted false.
            row.CreatedKey = created(row.GetKey())
            row.TransmittedKey = transmitted(row.GetKey())
            row.Created = row.CreatedKey IsNot Nothing
            row.Transmitted = row.TransmittedKey IsNot Nothing
            rows.Add(row)
        Next
        Return rows
    End Function
#End Region

#Region "新規作成・開く・削除・印刷"
    Protected Overrides Sub DoCreation(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenSOController
        Dim conditions As IList = controller.GetConditions(serviceYmm)
        ' Without the services of the month in the master nothing can be entered.
        If conditions.Count = 0 Then
            Throw New InvalidDataException("N059")
        End If
        ' These fields are the state shared with the creation handlers. editingStyle is reset so
        ' that a style from an earlier dialog is not saved; CreationForm_Calculating sets it
        ' before Saving can run.
        editingServiceYmm = serviceYmm
        editingUser = CType(row.Source, InvoiceSevenSOCreationUser)
        editingStyle = Nothing

        Dim form As DetailEditForm = NewEditForm(row, serviceYmm)
        ' The third argument, False, fixes the rows to the month's services; only the count and
        ' remarks can be typed.
        form.SetDetail(New String() {"サービスコード", "サービス名", "回数", "単位数", "サービス単位数", "摘要"}, _
                       New Boolean() {False, False, True, False, False, True}, False)
        For Each condition As InvoiceSevenSOConditions In conditions
            ' Each condition is kept as the row's tag so that CreationForm_Calculating can read
            ' its service kind and item codes.
            Dim i As Integer = form.AddDetailRow(condition)
            form.SetDetailValue(i, D_SERVICE_CODE, condition.GetServiceCode())
            form.SetDetailValue(i, D_SERVICE_NAME, condition.GetServiceName())
        Next
        AddHandler form.Calculating, AddressOf CreationForm_Calculating
        AddHandler form.Saving, AddressOf CreationForm_Saving
        form.ShowDialog(Me)
    End Sub

    Protected Overrides Sub DoOpen(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenSOController
        ' An untransmitted invoice can have its remarks changed; a transmitted one is only shown.
        Dim info As InvoiceSevenSOResult = CType(row.CreatedKey, InvoiceSevenSOResult)
        Dim referenceOnly As Boolean = info Is Nothing
        If referenceOnly Then
            info = CType(row.TransmittedKey, InvoiceSevenSOResult)
        End If
        If info Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        ' editingConsults holds the same objects that become the row tags. OpenForm_Calculating
        ' sets memos on them, and OpenForm_Saving writes this list.
        editingConsults = controller.GetConsults(info)

        Dim form As DetailEditForm = NewEditForm(row, serviceYmm)
        form.SetDetail(New String() {"サービスコード", "サービス名", "回数", "単位数", "サービス単位数", "摘要"}, _
                       New Boolean() {False, False, False, False, False, True}, False)
        For Each consult As InvoiceSevenSOConsult In editingConsults
            Dim i As Integer = form.AddDetailRow(consult)
            form.SetDetailValue(i, D_SERVICE_CODE, consult.GetServiceCode())
            form.SetDetailValue(i, D_SERVICE_NAME, consult.GetServiceName())
            form.SetDetailValue(i, D_COUNT, consult.GetTimes())
            form.SetDetailValue(i, D_UNITAGE, consult.GetUnitage())
            form.SetDetailValue(i, D_SERVICE_UNITAGE, consult.GetServiceUnitage())
            form.SetDetailValue(i, D_RECAPITULATION, consult.GetMemo())
        Next

        ' The totals are summed over all benefit rate records of the invoice. For example, records
        ' of 300 and 200 units show "500".
        Dim unitage As Long = 0
        Dim amount As Long = 0
        Dim publicAmount As Long = 0
        For Each rate As InvoiceSevenSOResult In controller.GetBenefitRates(info)
            unitage += rate.GetJigyoServiceUnitCount()
            amount += rate.GetJigyoRequest()
            publicAmount += rate.GetPublicRequest()
        Next
        form.SetTotal("単位数合計：" & unitage.ToString("#,##0") & "　請求額：" & amount.ToString("#,##0") & _
                      "　公費請求額：" & publicAmount.ToString("#,##0"))

        If referenceOnly Then
            form.SetReferenceOnly()
        Else
            AddHandler form.Calculating, AddressOf OpenForm_Calculating
            AddHandler form.Saving, AddressOf OpenForm_Saving
        End If
        form.ShowDialog(Me)
    End Sub

    Protected Overrides Sub DoDeletion(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        ' Only an untransmitted invoice, found through CreatedKey, can be deleted; a row with only
        ' a transmitted invoice gives N089.
        If row.CreatedKey Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        Dim controller As New InvoiceSevenSOController
        controller.DeleteStyle(CType(row.CreatedKey, InvoiceSevenSOResult), CType(row.Source, InvoiceSevenSOCreationUser).GetUser())
    End Sub

    Protected Overrides Sub DoPrint(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenSOController
        Dim info As InvoiceSevenSOResult = CType(row.CreatedKey, InvoiceSevenSOResult)
        If info Is Nothing Then
            info = CType(row.TransmittedKey, InvoiceSevenSOResult)
        End If
        If info Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        ' The untransmitted invoice is printed when there is one; otherwise the transmitted
        ' invoice is printed.
        Dim style As IStyleInvoiceSevenSO = controller.GetStyle(info, CType(row.Source, InvoiceSevenSOCreationUser).GetUser())
        Dim styles As New ArrayList
        styles.Add(style)

        ' One basic page, plus continuation pages for the details beyond the basic page.
        Dim printPage As Integer = 1
        ' The basic page holds 14 detail lines and each continuation page 26. For example, 50
        ' lines leave 36 over, (36 + 25) \ 26 = 2 continuation pages, so 3 pages in all. With 14
        ' or fewer lines only one page is printed.
        Dim overDetails As Integer = style.GetPrintDetailInfoList().Count - BASICDETAILCNT
        If overDetails > 0 Then
            printPage += (overDetails + DETAILCNT - 1) \ DETAILCNT
        End If

        ' Both printers get the same page count and the same one-item list.
        Dim printerBasic As New Print.InvoiceSevenSOReportPrint(Me)
        printerBasic.Print2(printPage, styles)
        Dim printerDetail As New Print.DetailSOReportPrint()
        printerDetail.Print(printPage, styles)

        ' Both parts are merged into one capsule and printed, as PrintForm prints one invoice.
        Dim reportXml As String = Application.StartupPath & "\Report\Basic2.xml|" & _
                                  Application.StartupPath & "\Report\Detail.xml"
        ' reportCsv starts as Nothing, which VB concatenation treats as an empty string. With both
        ' files present the result is "Basic2.csv|Detail.csv" with full paths. With only
        ' Detail.csv present it begins with "|".
        Dim reportCsv As String = Nothing
        If File.Exists(Application.StartupPath & "\Report\Basic2.csv") Then
            reportCsv += Application.StartupPath & "\Report\Basic2.csv"
        End If
        If File.Exists(Application.StartupPath & "\Report\Detail.csv") Then
            reportCsv += "|" & Application.StartupPath & "\Report\Detail.csv"
        End If
        ' The merged capsule is written to this file, which is then printed.
        Dim reportXcpPart As String = Application.StartupPath & "\Report\Riyousyasentaku.xml"
        Print.PrintFileUnite.ReportCapsule(reportCsv, reportXml, reportXcpPart)
        Print.PrintFileUnite.DoReportPrintXcp(reportXcpPart, 1, "1")
    End Sub
#End Region

#Region "入力画面"
    ''' <summary>
    ''' An empty label array hides the header grid, because this invoice has no header inputs.
    ''' </summary>
    Private Function NewEditForm(ByVal row As UserRow, ByVal serviceYmm As String) As DetailEditForm
        Dim form As New DetailEditForm
        form.Text = "様式第七の三"
        form.SetTitle(row.Name & "（被保険者No. " & row.InsuredNo & "）" & vbCrLf & _
                      "サービス提供年月：" & DateUtil.ToJapaneseMonth(serviceYmm) & "　様式：様式第七の三（介護予防ケアマネジメント）")
        form.SetHeader(New String() {}, New Boolean() {})
        Return form
    End Function

    ''' <summary>
    ''' 回数が入力されたサービスの明細を作り、請求書の集計を計算する
    ''' </summary>
    Private Sub CreationForm_Calculating(ByVal sender As Object, ByVal e As EventArgs)
        ' A new detail list is built on every calculation, and rows without a count have their
        ' unit cells cleared. editingStyle is replaced only when the whole grid passes the checks.
        Dim form As DetailEditForm = CType(sender, DetailEditForm)
        Dim controller As New InvoiceSevenSOController
        Dim details As New ArrayList
        For i As Integer = 0 To form.GetDetailRowCount() - 1
            Dim count As String = form.GetDetailValue(i, D_COUNT)
            Dim recapitulation As String = form.GetDetailValue(i, D_RECAPITULATION)
            ' A service without a count is not provided.
            If count.Length = 0 Then
                form.SetDetailValue(i, D_UNITAGE, Nothing)
                form.SetDetailValue(i, D_SERVICE_UNITAGE, Nothing)
                Continue For
            End If
            ' The count must be numeric and greater than zero; CShort later converts it for the
            ' detail.
            If Not IsNumeric(count) OrElse CInt(count) <= 0 Then
                Throw New InvalidDataException("N025")
            End If
            ' The 20-character remarks limit is checked only for rows with a count, because rows
            ' without one are skipped above.
            If recapitulation.Length > 20 Then
                Throw New InvalidDataException("N153")
            End If
            Dim condition As InvoiceSevenSOConditions = CType(form.GetDetailTag(i), InvoiceSevenSOConditions)
            ' The service is looked up by kind and item code for the month and user. When none is
            ' found, W071 is raised with the service code as its parameter.
            Dim service As EnterpriseService = controller.GetEnterpriseService(condition.GetServiceKindCode(), condition.GetServiceItemCode(), _
                                                                               editingServiceYmm, editingUser)
            If service Is Nothing Then
                Throw New InvalidDataException("W071", New String() {condition.GetServiceCode()})
            End If
            ' Sequence numbers run 1, 2, 3 over the counted rows only, whatever their position in
            ' the grid.
            Dim detail As InvoiceSevenDetailInfoSOConsult = controller.NewDetail(details.Count + 1, service, CShort(count), recapitulation, editingUser)
            details.Add(detail)
            form.SetDetailValue(i, D_UNITAGE, detail.GetUnitage())
            form.SetDetailValue(i, D_SERVICE_UNITAGE, detail.GetServiceUnitage())
        Next
        If details.Count = 0 Then
            Throw New InvalidDataException("N119")
        End If

        ' The units and insurance amount claimed are summed over every total record of the new
        ' style.
        editingStyle = controller.CreateStyle(editingServiceYmm, editingUser, details)
        Dim unitage As Long = 0
        Dim amount As Long = 0
        For Each total As TotalInfo In editingStyle.GetTotalInfoList()
            unitage += total.GetTotalUnitage()
            amount += total.GetInsuranceAmountClaimed()
        Next
        form.SetTotal("単位数合計：" & unitage.ToString("#,##0") & "　請求額：" & amount.ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' 作成した請求書を保存する
    ''' </summary>
    Private Sub CreationForm_Saving(ByVal sender As Object, ByVal e As EventArgs)
        Dim controller As New InvoiceSevenSOController
        ' editingStyle here is the style built by the successful calculation in the same Register
        ' click.
        controller.SaveStyle(editingStyle)
    End Sub

    ''' <summary>
    ''' 開いた請求書の明細の摘要を設定する
    ''' </summary>
    Private Sub OpenForm_Calculating(ByVal sender As Object, ByVal e As EventArgs)
        ' Memos are set on the row tags while looping, so an N153 on a later row still leaves
        ' earlier memos changed in memory, though not saved.
        Dim form As DetailEditForm = CType(sender, DetailEditForm)
        For i As Integer = 0 To form.GetDetailRowCount() - 1
            Dim recapitulation As String = form.GetDetailValue(i, D_RECAPITULATION)
            If recapitulation.Length > 20 Then
                Throw New InvalidDataException("N153")
            End If
            CType(form.GetDetailTag(i), InvoiceSevenSOConsult).SetMemo(recapitulation)
        Next
    End Sub

    ''' <summary>
    ''' 開いた請求書の明細の摘要を保存する
    ''' </summary>
    Private Sub OpenForm_Saving(ByVal sender As Object, ByVal e As EventArgs)
        Dim controller As New InvoiceSevenSOController
        ' The whole list of lines is passed back for update, not only the lines whose remarks
        ' changed.
        controller.UpdateConsults(editingConsults)
    End Sub

#End Region

End Class
End Namespace
