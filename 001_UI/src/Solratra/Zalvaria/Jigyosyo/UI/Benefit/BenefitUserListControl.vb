Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Benefit
''' <summary>
''' 給付管理票の利用者一覧画面。作成（前月以前の送信済の給付管理票の明細を複写）・開く・削除・印刷を行う。
''' 入力は見出し（作成区分、担当介護支援専門員、委託先）と明細（サービス事業所、事業所区分、
''' サービス種類、給付計画単位数）で、登録時に合計と区分支給限度額を計算して保存する。
''' </summary>
Public Class BenefitUserListControl
    Inherits AbstractUserListControl

#Region "列"
    ' 見出しの列
    Private Const H_MAKING_DIVISION As Integer = 0
    ''' <summary>
    ''' The header column indexes follow the order of the labels given to SetHeader in ShowEditForm.
    ''' Columns 0 to 3 are editable. Columns 4 and 5, the care state and the plan creation type, are
    ''' display only.
    ''' </summary>
    Private Const H_CARE_MANAGER As Integer = 1
    Private Const H_CONSIGNMENT_OFFICE As Integer = 2
    Private Const H_CONSIGNMENT_CARE_MANAGER As Integer = 3
    Private Const H_CARE_STATE As Integer = 4
    Private Const H_CREATION_TYPE As Integer = 5

    ' 明細の列
    Private Const D_OFFICE_NO As Integer = 0
    ''' <summary>
    ''' The detail column indexes follow the labels given to SetDetail. Columns 4 and 5 are display
    ''' only and hold the office name and service kind name, taken from the loaded line or set again
    ''' after each calculation.
    ''' </summary>
    Private Const D_OFFICE_TYPE As Integer = 1
    Private Const D_SERVICE_KIND As Integer = 2
    Private Const D_UNITAGE As Integer = 3
    Private Const D_OFFICE_NAME As Integer = 4
    Private Const D_SERVICE_KIND_NAME As Integer = 5
#End Region

#Region "フィールド"
    ''' <summary>入力中の給付管理票</summary>
    Private editingStyle As IStyleBenefit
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
    ''' Only one style is offered, the benefit management form, given as a pair of display name and
    ''' style number.
    ''' </summary>
    Protected Overrides Function GetStyles(ByVal serviceYmm As String) As IList
        Dim styles As New ArrayList
        styles.Add(New String() {"給付管理票", BenefitController.STYLE_NO})
        Return styles
    End Function

    ''' <summary>
    ''' Each creation user of the month gives one row. The Created and Transmitted flags are copied
    ''' from the user's untransmitted and transmitted data, and the user object is kept as the row's
    ''' source.
    ''' </summary>
    Protected Overrides Function GetUserRows(ByVal serviceYmm As String, ByVal styleNo As String) As IList
        Dim controller As New BenefitController
        Dim rows As New ArrayList
        For Each user As CreationUser In controller.GetCreationUserList(serviceYmm)
            Dim row As New UserRow(user.GetName, user.GetInsuredNo, user.GetInsuranceNo, user)
            row.Created = user.GetUntransmissionData
            row.Transmitted = user.GetTransmittedData
            rows.Add(row)
        Next
        Return rows
    End Function

    Protected Overrides Sub DeleteUnnecessaryClaimYears()
        Dim controller As New BenefitController
        controller.DeleteUnnecessaryClaimYears()
    End Sub
#End Region

#Region "新規作成・開く・削除・印刷"
    ''' <summary>
    ''' The user is looked up again by insured and insurance number, and the controller builds a new
    ''' form for the month, which opens editable.
    ''' </summary>
    Protected Overrides Sub DoCreation(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New BenefitController
        Dim user As User = controller.GetUser(row.InsuredNo, row.InsuranceNo)
        ShowEditForm(controller.CreateStyle(serviceYmm, user), False)
    End Sub

    Protected Overrides Sub DoOpen(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New BenefitController
        Dim user As User = controller.GetUser(row.InsuredNo, row.InsuranceNo)
        ' GetCreationInfo gives Nothing when the user has no form for the month, and that case is
        ' reported as N089.
        Dim info As BenefitCreationInfo = controller.GetCreationInfo(user, serviceYmm)
        If info Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        ' A form whose transmission file is made can only be viewed.
        ShowEditForm(controller.GetStyle(info, user), Not controller.IsUntransmitted(info))
    End Sub

    Protected Overrides Sub DoDeletion(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New BenefitController
        Dim user As User = controller.GetUser(row.InsuredNo, row.InsuranceNo)
        Dim info As BenefitCreationInfo = controller.GetCreationInfo(user, serviceYmm)
        ' Only an untransmitted form can be deleted; a missing form and a transmitted form both
        ' give N089.
        If info Is Nothing OrElse Not controller.IsUntransmitted(info) Then
            Throw New InvalidDataException("N089")
        End If
        controller.DeleteStyle(info, user)
    End Sub

    Protected Overrides Sub DoPrint(ByVal serviceYmm As String, ByVal styleNo As String, ByVal row As UserRow)
        Dim controller As New BenefitController
        Dim user As User = controller.GetUser(row.InsuredNo, row.InsuranceNo)
        Dim info As BenefitCreationInfo = controller.GetCreationInfo(user, serviceYmm)
        If info Is Nothing Then
            Throw New InvalidDataException("N089")
        End If
        ' BenefitReportPrint.Print takes a list of forms, so the single form is wrapped in one.
        Dim styles As New ArrayList
        styles.Add(controller.GetStyle(info, user))
        Dim printer As New Print.BenefitReportPrint(Me)
        ' True prints at once from Benefit.xml and Benefit.csv, as the single-invoice print does.
        printer.Print(styles, True)
    End Sub
#End Region

#Region "入力画面"
    ''' <summary>
    ''' 給付管理票を入力画面に表示し、登録されたら保存する
    ''' </summary>
    Private Sub ShowEditForm(ByVal style As IStyleBenefit, ByVal referenceOnly As Boolean)
        ' editingStyle is the state shared with EditForm_Calculating and EditForm_Saving, which
        ' read and change it. It must be set before the dialog opens so that the handlers act on
        ' this form.
        editingStyle = style
        Dim basic As BenefitBasicInfo = style.GetBasicInfo()
        Dim form As New DetailEditForm
        form.Text = "給付管理票"
        form.SetTitle(basic.GetUser().GetName() & "（被保険者No. " & basic.GetInsuredNo() & "）" & vbCrLf & _
                      "サービス提供年月：" & DateUtil.ToJapaneseMonth(basic.GetServiceMonth()) & "　様式：給付管理票")
        ' Only the first four header cells are editable; the care state and creation type cells
        ' only show stored names.
        form.SetHeader(New String() {"作成区分" & vbCrLf & "(1新規2修正3取消)", "担当介護支援" & vbCrLf & "専門員番号", "委託先" & vbCrLf & "事業所番号", _
                                     "委託先担当介護" & vbCrLf & "支援専門員番号", "要介護状態", "居宅サービス" & vbCrLf & "計画作成区分"}, _
                       New Boolean() {True, True, True, True, False, False})
        form.SetHeaderValue(H_MAKING_DIVISION, basic.GetMakingDivisionCode())
        form.SetHeaderValue(H_CARE_MANAGER, basic.GetChargeCareManagerNumber())
        form.SetHeaderValue(H_CONSIGNMENT_OFFICE, basic.GetConsignmentOfficeNo())
        form.SetHeaderValue(H_CONSIGNMENT_CARE_MANAGER, basic.GetConsignmentChargeCareManagerNumber())
        form.SetHeaderValue(H_CARE_STATE, basic.GetCareStateName())
        form.SetHeaderValue(H_CREATION_TYPE, basic.GetCreationTypeName())

        ' The third argument, True, lets the user add and remove detail lines.
        form.SetDetail(New String() {"サービス" & vbCrLf & "事業所番号", "事業所区分" & vbCrLf & "(1指定2基準該当)", "サービス" & vbCrLf & "種類コード", _
                                     "給付計画" & vbCrLf & "単位数", "サービス事業所名", "サービス種類名"}, _
                       New Boolean() {True, True, True, True, False, False}, True)
        For Each detail As BenefitDetailInfo In style.GetDetailInfoList()
            ' The loaded detail becomes the row's tag so that EditForm_Calculating can carry its
            ' names over. Rows added with the add button get Nothing as their tag.
            Dim i As Integer = form.AddDetailRow(detail)
            form.SetDetailValue(i, D_OFFICE_NO, detail.GetServiceOfficeNo())
            form.SetDetailValue(i, D_OFFICE_TYPE, detail.GetBusinessOfficeType())
            form.SetDetailValue(i, D_SERVICE_KIND, detail.GetServiceKindCode())
            form.SetDetailValue(i, D_UNITAGE, detail.GetSupplyPlanUnitage())
            form.SetDetailValue(i, D_OFFICE_NAME, detail.GetServiceOfficeName())
            form.SetDetailValue(i, D_SERVICE_KIND_NAME, detail.GetServiceKindName())
        Next
        ' The stored totals are shown at once; SetTotal shows nothing when the terminal info is
        ' Nothing.
        SetTotal(form, style.GetTerminalInfo())

        ' A reference-only form gets no handlers, and its calculate and register buttons are
        ' disabled, so nothing can be changed or saved.
        If referenceOnly Then
            form.SetReferenceOnly()
        Else
            AddHandler form.Calculating, AddressOf EditForm_Calculating
            AddHandler form.Saving, AddressOf EditForm_Saving
        End If
        form.ShowDialog(Me)
    End Sub

    ''' <summary>
    ''' 入力内容を給付管理票に設定して合計を計算する
    ''' </summary>
    Private Sub EditForm_Calculating(ByVal sender As Object, ByVal e As EventArgs)
        ' This handler runs for both Calculate and Register. Any InvalidDataException thrown here
        ' is shown by the form, keeps the dialog open and stops Saving from being raised.
        Dim form As DetailEditForm = CType(sender, DetailEditForm)
        Dim controller As New BenefitController

        Dim basic As BenefitBasicInfo = editingStyle.GetBasicInfo()
        ' GetHeaderValue returns trimmed text, or an empty string for an empty cell, so an empty
        ' cell also gives N025.
        Dim makingDivision As String = form.GetHeaderValue(H_MAKING_DIVISION)
        If Not (makingDivision.Equals("1") OrElse makingDivision.Equals("2") OrElse makingDivision.Equals("3")) Then
            Throw New InvalidDataException("N025")
        End If
        ' The header values are written to editingStyle before the detail lines are checked, so an
        ' error in a detail still leaves these header values set.
        basic.SetMakingDivisionCode(makingDivision)
        basic.SetChargeCareManagerNumber(form.GetHeaderValue(H_CARE_MANAGER))
        basic.SetConsignmentOfficeNo(form.GetHeaderValue(H_CONSIGNMENT_OFFICE))
        basic.SetConsignmentChargeCareManagerNumber(form.GetHeaderValue(H_CONSIGNMENT_CARE_MANAGER))
        editingStyle.SetBasicInfo(basic)

        ' The detail list is rebuilt from the grid on every calculation, so pressing Calculate
        ' again does not add duplicate lines.
        editingStyle.RemoveAllDetailInfo()
        For i As Integer = 0 To form.GetDetailRowCount() - 1
            Dim officeNo As String = form.GetDetailValue(i, D_OFFICE_NO)
            Dim officeType As String = form.GetDetailValue(i, D_OFFICE_TYPE)
            Dim serviceKind As String = form.GetDetailValue(i, D_SERVICE_KIND)
            Dim unitage As String = form.GetDetailValue(i, D_UNITAGE)
            ' An empty row is left out.
            If officeNo.Length = 0 AndAlso serviceKind.Length = 0 AndAlso unitage.Length = 0 Then
                Continue For
            End If
            ' The office type is not part of the emptiness check, so a row that holds only an
            ' office type is skipped. A row with some, but not all, of office number, service kind
            ' and units gives N001.
            If officeNo.Length = 0 OrElse serviceKind.Length = 0 OrElse unitage.Length = 0 Then
                Throw New InvalidDataException("N001")
            End If
            ' Only the lengths are checked: the office number must have 10 characters and the
            ' service kind code 2, and digits are not required.
            If officeNo.Length <> 10 OrElse serviceKind.Length <> 2 Then
                Throw New InvalidDataException("N003")
            End If
            ' IsNumeric accepts decimals, so a value such as "12.5" passes here, and CInt below
            ' rounds it half to even, giving 12.
            If Not (officeType.Equals("1") OrElse officeType.Equals("2")) OrElse Not IsNumeric(unitage) Then
                Throw New InvalidDataException("N025")
            End If

            ' Lines are numbered again in the order shown; saving rewrites all of them.
            Dim detail As New BenefitDetailInfo
            ' Sequence numbers count only the rows that are kept. For example, if rows 0 and 2 are
            ' filled and row 1 is empty, they get sequence numbers 1 and 2.
            detail.SetDetailSeq(editingStyle.GetDetailCount() + 1)
            ' Names from a loaded line are copied first, then SetDetailNames is given the detail
            ' and the service month. The name cells are refreshed from whatever the detail holds
            ' afterwards.
            Dim loaded As BenefitDetailInfo = CType(form.GetDetailTag(i), BenefitDetailInfo)
            If loaded IsNot Nothing Then
                detail.SetServiceOfficeName(loaded.GetServiceOfficeName())
                detail.SetServiceKindName(loaded.GetServiceKindName())
            End If
            detail.SetServiceOfficeNo(officeNo)
            detail.SetBusinessOfficeType(officeType)
            detail.SetServiceKindCode(serviceKind)
            detail.SetSupplyPlanUnitage(CInt(unitage))
            controller.SetDetailNames(detail, basic.GetServiceMonth())
            editingStyle.AddDetailInfo(detail)

            form.SetDetailValue(i, D_OFFICE_NAME, detail.GetServiceOfficeName())
            form.SetDetailValue(i, D_SERVICE_KIND_NAME, detail.GetServiceKindName())
        Next
        ' A grid with no rows, or with only empty rows, gives N119.
        If editingStyle.GetDetailCount() = 0 Then
            Throw New InvalidDataException("N119")
        End If

        ' CalculateStyle returns the terminal info whose total units and limit amount are shown.
        ' If it returns Nothing, the previous total text stays.
        SetTotal(form, controller.CalculateStyle(editingStyle))
    End Sub

    ''' <summary>
    ''' 給付管理票を保存する
    ''' </summary>
    Private Sub EditForm_Saving(ByVal sender As Object, ByVal e As EventArgs)
        ' Saving is raised only after Calculating has succeeded in the same Register click, so
        ' editingStyle holds the details that were just checked.
        Dim controller As New BenefitController
        controller.SaveStyle(editingStyle)
    End Sub

    ''' <summary>
    ''' Both numbers are shown with thousands separators, so 12345 appears as "12,345".
    ''' </summary>
    Private Sub SetTotal(ByVal form As DetailEditForm, ByVal terminal As BenefitTerminalInfo)
        If terminal Is Nothing Then
            Return
        End If
        form.SetTotal("給付計画合計単位数：" & terminal.GetSupplyPlanTotalUnits().ToString("#,##0") & _
                      "　居宅サービス計画における支給限度額：" & terminal.GetAmountSuppliedLimit().ToString("#,##0"))
    End Sub
#End Region

End Class
End Namespace
