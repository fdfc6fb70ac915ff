Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
''' <summary>
''' 様式第七・七の二（居宅介護支援・介護予防支援の給付費明細書）の利用者一覧画面。
''' 作成・開く・削除・印刷を行う。入力はサービスコード（と回数・摘要）と担当介護支援専門員番号で、
''' 単位数・単位数単価・請求額はCalculationInvoiceSeven（2009年4月以降はCalculationInvoiceSeven2）で計算する。
''' </summary>
Public Class InvoiceSevenUserListControl
    Inherits AbstractUserListControl

#Region "列"
    ' 見出しの列
    Private Const H_CARE_MANAGER As Integer = 0
    ''' <summary>
    ''' Header columns 0 and 1 are used by both styles, and only style seven adds column 2, so these
    ''' indexes must follow the order of the captions that ShowEditForm passes to SetHeader.
    ''' </summary>
    Private Const H_CARE_STATE As Integer = 1
    ' 様式第七の見出しの摘要
    Private Const H_RECAPITULATION As Integer = 2

    ' 明細の列（様式第七の二）
    Private Const D_SERVICE_CODE As Integer = 0
    ''' <summary>
    ''' These indexes follow the five captions passed to SetDetail for style seven-two. Columns 3
    ''' and 4 are read-only and are written back from the row after CalculateRow.
    ''' </summary>
    Private Const D_TIMES As Integer = 1
    Private Const D_RECAPITULATION As Integer = 2
    Private Const D_UNITAGE As Integer = 3
    Private Const D_SERVICE_UNITAGE As Integer = 4

    ' 明細の列（様式第七）
    Private Const D1_UNITAGE As Integer = 1
    ''' <summary>
    ''' Style seven has one detail row whose column 0 is the service code, read through
    ''' D_SERVICE_CODE. Columns 1 and 2 are read-only results written after CalculateBasic.
    ''' </summary>
    Private Const D1_AMOUNT As Integer = 2
#End Region

#Region "フィールド"
    ''' <summary>入力中の請求書（IStyleInvoiceSeven または IStyleInvoiceSeven2）</summary>
    Private editingStyle As Object
    ''' <summary>入力中の請求書が新規作成ならTrue</summary>
    Private editingIsNew As Boolean
    ''' <summary>入力中の行（様式第七は基本情報１行）</summary>
    Private editingRows As IList
    ''' <summary>様式第七の二の新しい行の元にする行</summary>
    Private templateRow As InvoiceSevenBasicInfo2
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
    ''' Each entry is a two-element string array, display name first and style number second, in the
    ''' order the controller returns the style numbers for the month.
    ''' </summary>
    Protected Overrides Function GetStyles(ByVal serviceYmm As String) As IList
        Dim controller As New InvoiceSevenController
        Dim styles As New ArrayList
        For Each styleNo As String In controller.GetStyleNos(serviceYmm)
            styles.Add(New String() {GetStyleName(styleNo), styleNo})
        Next
        Return styles
    End Function

    ''' <summary>
    ''' Rows are built in three passes. Untransmitted and transmitted invoices are each indexed by
    ''' the insured-number and insurance-number key, then every creation-target user becomes a row
    ''' looked up by its own key. Lookups hit only when row.GetKey() produces the same string as
    ''' GetInvoiceKey.
    ''' </summary>
    Protected Overrides Function GetUserRows(ByVal serviceYmm As String, ByVal styleNo As String) As IList
        Dim controller As New InvoiceSevenController
        Dim created As New Hashtable
        For Each basic As Object In controller.GetInvoices(serviceYmm, styleNo, False)
            ' A later invoice with an equal key overwrites an earlier one, so each key keeps the
            ' last one returned.
            created(GetInvoiceKey(basic)) = basic
        Next
        Dim transmitted As New Hashtable
        For Each basic As Object In controller.GetInvoices(serviceYmm, styleNo, True)
            ' The newest claim month comes first; it is the one kept.
            If Not transmitted.ContainsKey(GetInvoiceKey(basic)) Then
                transmitted(GetInvoiceKey(basic)) = basic
            End If
        Next

        Dim rows As New ArrayList
        For Each user As InvoiceSevenCreationUser In controller.GetCreationUserList(serviceYmm, styleNo)
            Dim row As New UserRow(user.GetName, user.GetInsuredNo, user.GetInsuranceNo, user)
            ' Indexing a Hashtable with a missing key returns Nothing, so a user without an
            ' invoice gets Nothing for both keys and False for both flags.
            row.CreatedKey = created(row.GetKey())
            row.TransmittedKey = transmitted(row.GetKey())
            row.Created = row.CreatedKey IsNot Nothing
            row.Transmitted = row.TransmittedKey IsNot Nothing
            rows.Add(row)
        Next
        Return rows
    End Function

    ''' <summary>
    ''' Any style number other than STYLE_NURSING, including an unknown one, gets the style
    ''' seven-two name.
    ''' </summary>
    Private Shared Function GetStyleName(ByVal styleNo As String) As String
        If styleNo.Equals(InvoiceSevenController.STYLE_NURSING) Then
            Return "様式第七（居宅介護支援）"
        End If
        Return "様式第七の二（介護予防支援）"
    End Function

    ''' <summary>
    ''' The tab keeps the two numbers apart in the key. Anything that is not an
    ''' InvoiceSevenBasicInfo2 is cast to InvoiceSevenBasicInfo, and any other type throws an
    ''' InvalidCastException.
    ''' </summary>
    Private Shared Function GetInvoiceKey(ByVal basic As Object) As String
        If TypeOf basic Is InvoiceSevenBasicInfo2 Then
            Dim basic2 As InvoiceSevenBasicInfo2 = CType(basic, InvoiceSevenBasicInfo2)
            Return basic2.GetInsuredNo() & vbTab & basic2.GetInsuranceNo()
        End If
        Dim basic1 As InvoiceSevenBasicInfo = CType(basic, InvoiceSevenBasicInfo)
        Return basic1.GetInsuredNo() & vbTab & basic1.GetInsuranceNo()
    End Function
#End Region

#Region "新規作成・開く・削除・印刷"
    ''' <summary>
    ''' The created style is only shown here. It is stored only when the form raises Saving, which
    ''' calls SaveStyle with isNew True.
    ''' </summary>
    Protected Overrides Sub DoCreation(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenController
        Dim style As Object = controller.CreateStyle(serviceYmm, styleNo, CType(row.Source, InvoiceSevenCreationUser))
        ShowEditForm(style, styleNo, True, False)
    End Sub

    Protected Overrides Sub DoOpen(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenController
        ' An untransmitted invoice is opened for editing; a transmitted one only for viewing.
        If row.CreatedKey IsNot Nothing Then
            ShowEditForm(controller.GetStyle(row.CreatedKey), styleNo, False, False)
        ElseIf row.TransmittedKey IsNot Nothing Then
            ShowEditForm(controller.GetStyle(row.TransmittedKey), styleNo, False, True)
        Else
            ' This is reached when the row has neither key, so there is nothing to open.
            Throw New InvalidDataException("N089")
        End If
    End Sub

    ''' <summary>
    ''' Only an untransmitted invoice can be deleted. A row with only a transmitted invoice raises
    ''' N089, as a row with none does.
    ''' </summary>
    Protected Overrides Sub DoDeletion(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        If row.CreatedKey Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        Dim controller As New InvoiceSevenController
        controller.DeleteStyle(row.CreatedKey)
    End Sub

    ''' <summary>
    ''' The untransmitted invoice is printed in preference to the transmitted one. The printer class
    ''' is chosen by IsSeven2 on the service month, not by the row's style number.
    ''' </summary>
    Protected Overrides Sub DoPrint(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New InvoiceSevenController
        Dim key As Object = row.CreatedKey
        If key Is Nothing Then
            key = row.TransmittedKey
        End If
        If key Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        Dim styles As New ArrayList
        styles.Add(controller.GetStyle(key))
        If controller.IsSeven2(serviceYmm) Then
            Dim printer As New Print.InvoiceSeven2ReportPrint(Me)
            printer.Print(styles)
        Else
            Dim printer As New Print.InvoiceSevenReportPrint(Me)
            printer.Print(styles)
        End If
    End Sub
#End Region

#Region "入力画面"
    ''' <summary>
    ''' 請求書を入力画面に表示し、登録されたら保存する
    ''' </summary>
    Private Sub ShowEditForm(ByVal style As Object, ByVal styleNo As String, ByVal isNew As Boolean, ByVal referenceOnly As Boolean)
        ' These fields are read later by EditForm_Calculating and EditForm_Saving, so they must be
        ' set before the dialog opens. Each call replaces the values of the previous one.
        Dim controller As New InvoiceSevenController
        editingStyle = style
        editingIsNew = isNew
        editingRows = New ArrayList

        Dim form As New DetailEditForm
        form.Text = GetStyleName(styleNo)
        ' The runtime type of the style, not styleNo, decides which layout is built, and
        ' EditForm_Calculating repeats the same test on editingStyle.
        If TypeOf style Is IStyleInvoiceSeven2 Then
            Dim style2 As IStyleInvoiceSeven2 = CType(style, IStyleInvoiceSeven2)
            ' A new style starts with its single basic row. An existing one loads all its detail
            ' rows through the controller.
            If isNew Then
                editingRows.Add(style2.GetInvoiceSevenBasicInfo())
            Else
                editingRows = controller.GetRows(style2)
            End If
            ' The first row supplies the title, header and totals, and it later seeds any row
            ' typed into a blank grid line. An empty row list would fail here.
            templateRow = CType(editingRows(0), InvoiceSevenBasicInfo2)
            form.SetTitle(GetTitle(templateRow.GetUser().GetName(), templateRow.GetInsuredNo(), templateRow.GetServiceMonth(), styleNo))
            form.SetHeader(New String() {"担当介護支援" & vbCrLf & "専門員番号", "要介護状態"}, New Boolean() {True, False})
            form.SetHeaderValue(H_CARE_MANAGER, templateRow.GetChargeCareManagerNumber())
            form.SetHeaderValue(H_CARE_STATE, templateRow.GetCareStateName())
            ' Only service code, times and summary are editable. The unit columns are filled only
            ' by calculation.
            form.SetDetail(New String() {"サービスコード", "回数", "摘要", "単位数", "サービス単位数"}, _
                           New Boolean() {True, True, True, False, False}, True)
            For Each row As InvoiceSevenBasicInfo2 In editingRows
                ' The row object is kept as the grid line's tag, and EditForm_Calculating reads it
                ' back with GetDetailTag to update that same object.
                Dim i As Integer = form.AddDetailRow(row)
                form.SetDetailValue(i, D_SERVICE_CODE, row.GetServiceCode())
                form.SetDetailValue(i, D_TIMES, row.GetTimes())
                form.SetDetailValue(i, D_RECAPITULATION, row.GetRecapitulation())
                form.SetDetailValue(i, D_UNITAGE, row.GetUnitage())
                form.SetDetailValue(i, D_SERVICE_UNITAGE, row.GetServiceUnitage())
            Next
            SetTotal(form, templateRow)
        Else
            ' Style seven keeps exactly one basic row, and its summary is edited in the header
            ' instead of the detail grid.
            Dim basic As InvoiceSevenBasicInfo = CType(style, IStyleInvoiceSeven).GetInvoiceSevenBasicInfo()
            editingRows.Add(basic)
            form.SetTitle(GetTitle(basic.GetUser().GetName(), basic.GetInsuredNo(), basic.GetServiceMonth(), styleNo))
            form.SetHeader(New String() {"担当介護支援" & vbCrLf & "専門員番号", "要介護状態", "摘要"}, New Boolean() {True, False, True})
            form.SetHeaderValue(H_CARE_MANAGER, basic.GetChargeCareManagerNumber())
            form.SetHeaderValue(H_CARE_STATE, basic.GetCareStateName())
            form.SetHeaderValue(H_RECAPITULATION, basic.GetRecapitulation())
            form.SetDetail(New String() {"サービスコード", "単位数", "請求額"}, New Boolean() {True, False, False}, False)
            Dim i As Integer = form.AddDetailRow(basic)
            form.SetDetailValue(i, D_SERVICE_CODE, basic.GetServiceCode())
            form.SetDetailValue(i, D1_UNITAGE, basic.GetUnitage())
            form.SetDetailValue(i, D1_AMOUNT, basic.GetAmountClaimed())
            SetTotal(form, basic)
        End If

        ' In view-only mode no Calculating or Saving handlers are attached, so nothing here
        ' recalculates or saves.
        If referenceOnly Then
            form.SetReferenceOnly()
        Else
            AddHandler form.Calculating, AddressOf EditForm_Calculating
            AddHandler form.Saving, AddressOf EditForm_Saving
        End If
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' This produces two lines: the name with the insured number, then the service month in
    ''' Japanese-calendar form with the style name.
    ''' </summary>
    Private Shared Function GetTitle(ByVal name As String, ByVal insuredNo As String, ByVal serviceMonth As String, ByVal styleNo As String) As String
        Return name & "（被保険者No. " & insuredNo & "）" & vbCrLf & _
               "サービス提供年月：" & DateUtil.ToJapaneseMonth(serviceMonth) & "　様式：" & GetStyleName(styleNo)
    End Function

    ''' <summary>
    ''' 入力内容を請求書の行に設定して単位数・請求額を計算する
    ''' </summary>
    Private Sub EditForm_Calculating(ByVal sender As Object, ByVal e As EventArgs)
        Dim form As DetailEditForm = CType(sender, DetailEditForm)
        Dim controller As New InvoiceSevenController
        ' The care manager number is read once and copied into every row, or into the single basic
        ' row.
        Dim careManager As String = form.GetHeaderValue(H_CARE_MANAGER)

        If TypeOf editingStyle Is IStyleInvoiceSeven2 Then
            Dim rows As New ArrayList
            ' Grid lines are validated and calculated in order, and the first failure throws. Rows
            ' handled before the failure have already been changed and redisplayed, but
            ' editingRows is left as it was.
            For i As Integer = 0 To form.GetDetailRowCount() - 1
                Dim serviceCode As String = form.GetDetailValue(i, D_SERVICE_CODE)
                Dim times As String = form.GetDetailValue(i, D_TIMES)
                Dim recapitulation As String = form.GetDetailValue(i, D_RECAPITULATION)
                ' An empty row is left out.
                If serviceCode.Length = 0 AndAlso times.Length = 0 AndAlso recapitulation.Length = 0 Then
                    Continue For
                End If
                ' Times must be numeric and above zero, so "0" or "abc" raises N025. CInt rounds
                ' fractional text, so "0.4" becomes 0 and is rejected. A value beyond the Integer
                ' range makes CInt throw instead.
                If Not IsNumeric(times) OrElse CInt(times) <= 0 Then
                    Throw New InvalidDataException("N025")
                End If
                ' The summary may hold at most 20 characters, so 21 raises N153.
                If recapitulation.Length > 20 Then
                    Throw New InvalidDataException("N153")
                End If

                Dim row As InvoiceSevenBasicInfo2 = CType(form.GetDetailTag(i), InvoiceSevenBasicInfo2)
                ' A line typed into a blank grid row has no tag, so a new row is made from
                ' templateRow.
                If row Is Nothing Then
                    row = controller.NewRow(templateRow)
                End If
                row.SetServiceCode(serviceCode)
                row.SetTimes(CInt(times))
                row.SetRecapitulation(recapitulation)
                row.SetChargeCareManagerNumber(careManager)
                ' The setters above have already run, so a service code rejected by GetCareService
                ' is still left in the row object.
                controller.CalculateRow(row, GetCareService(controller, serviceCode, row.GetServiceMonth(), row.GetOffice()))
                rows.Add(row)

                form.SetDetailValue(i, D_UNITAGE, row.GetUnitage())
                form.SetDetailValue(i, D_SERVICE_UNITAGE, row.GetServiceUnitage())
            Next
            ' When every grid line is empty, N119 is raised before editingRows is touched.
            If rows.Count = 0 Then
                Throw New InvalidDataException("N119")
            End If
            controller.CalculateTotal(rows)
            ' Only lines still in the grid are collected, so rows removed from the grid drop out
            ' here. Saving stores the rows of the last successful calculation.
            editingRows = rows
            SetTotal(form, CType(rows(0), InvoiceSevenBasicInfo2))
        Else
            ' The single row is changed in place. If GetCareService throws, the service code, care
            ' manager and summary have already been copied into it.
            Dim basic As InvoiceSevenBasicInfo = CType(editingRows(0), InvoiceSevenBasicInfo)
            Dim serviceCode As String = form.GetDetailValue(0, D_SERVICE_CODE)
            Dim recapitulation As String = form.GetHeaderValue(H_RECAPITULATION)
            If recapitulation.Length > 20 Then
                Throw New InvalidDataException("N153")
            End If
            basic.SetServiceCode(serviceCode)
            basic.SetChargeCareManagerNumber(careManager)
            basic.SetRecapitulation(recapitulation)
            controller.CalculateBasic(basic, GetCareService(controller, serviceCode, basic.GetServiceMonth(), basic.GetOffice()))

            form.SetDetailValue(0, D1_UNITAGE, basic.GetUnitage())
            form.SetDetailValue(0, D1_AMOUNT, basic.GetAmountClaimed())
            SetTotal(form, basic)
        End If
    End Sub

    ''' <summary>
    ''' サービスコードを確認してサービスを取得する
    ''' </summary>
    Private Function GetCareService(ByVal controller As InvoiceSevenController, ByVal serviceCode As String, _
                                    ByVal serviceMonth As String, ByVal office As Office) As CareService
        ' The checks run in this order: empty code gives N001, and a length other than 6 gives
        ' N003. If the office has no service for the first two digits in that month, N041 is
        ' raised. An unknown code gives W071 with the code as argument. For example, a
        ' five-character code stops at N003.
        If serviceCode.Length = 0 Then
            Throw New InvalidDataException("N001")
        End If
        If serviceCode.Length <> 6 Then
            Throw New InvalidDataException("N003")
        End If
        ' The unit price comes from the office's service of this kind.
        If office.GetOfficeService(serviceCode.Substring(0, 2), serviceMonth) Is Nothing Then
            Throw New InvalidDataException("N041")
        End If
        Dim careService As CareService = controller.GetCareService(serviceCode, serviceMonth)
        If careService Is Nothing Then
            Throw New InvalidDataException("W071", New String() {serviceCode})
        End If
        Return careService
    End Function

    ''' <summary>
    ''' 請求書を保存する
    ''' </summary>
    Private Sub EditForm_Saving(ByVal sender As Object, ByVal e As EventArgs)
        ' This saves whatever editingRows holds at that moment: the rows from the last successful
        ' calculation, or the rows loaded when the form opened.
        Dim controller As New InvoiceSevenController
        controller.SaveStyle(editingStyle, editingRows, editingIsNew)
    End Sub

    ''' <summary>
    ''' Amounts are formatted with thousands separators, so 12345 appears as 12,345. The unit price
    ''' is joined as returned.
    ''' </summary>
    Private Sub SetTotal(ByVal form As DetailEditForm, ByVal totalRow As InvoiceSevenBasicInfo2)
        form.SetTotal("単位数単価：" & totalRow.GetUnitPricePoint() & "　サービス単位数合計：" & totalRow.GetServiceUnitageTotal().ToString("#,##0") & _
                      "　請求額：" & totalRow.GetAmountClaimed().ToString("#,##0"))
    End Sub

    ''' <summary>
    ''' Style seven shows its own unit count where style seven-two shows the service-unit total.
    ''' </summary>
    Private Sub SetTotal(ByVal form As DetailEditForm, ByVal basic As InvoiceSevenBasicInfo)
        form.SetTotal("単位数単価：" & basic.GetUnitPricePoint() & "　単位数：" & basic.GetUnitage().ToString("#,##0") & _
                      "　請求額：" & basic.GetAmountClaimed().ToString("#,##0"))
    End Sub
#End Region

End Class
End Namespace
