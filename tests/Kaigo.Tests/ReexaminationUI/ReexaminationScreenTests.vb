Imports System.IO
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Kaigo.Tests.PromotionUI
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Reexamination
Imports GrapeCity.Win.Editors

Namespace ReexaminationUI

    ''' <summary>
    ''' 再審査申立書 (019) as the menu opens it: SaishinsaControl over ReexaminationController, the
    ''' requests of the logged-in office (訪問介護) for service 11-1111 of 2024/04 entered with 新規
    ''' and printed. The rules of ReexaminationManager are in tests/Kaigo.Tests/Reexamination.
    ''' </summary>
    <Collection("Database")>
    Public Class ReexaminationScreenTests

        ''' <summary>
        ''' 新規, 確定 (insurer 131011, insured 0000041101, 令和06年04月), kind 11, item 1111, 450
        ''' units, target 10; 追加 without a reason is refused with N001 and nothing is kept; with the
        ''' reason the request is registered under the 71B1 claim number and listed; 削除 (C003 はい)
        ''' removes it.
        ''' </summary>
        <Fact>
        Public Sub RequestIsRegisteredFoundAndDeletedAndAnEmptyReasonIsRefused()
            Using saved As New SavedDatabase(), office As New RequestOffice("1300000411")
                Using screen As New Solratra.Zalvaria.Jigyosyo.UI.Reexamination.SaishinsaControl(), window As Form = Host(screen)
                    ClickToolbar(screen, 2)
                    FindControl(Of GcTextBox)(screen, "ied_InsuranceNo").Text = "131011"
                    FindControl(Of GcTextBox)(screen, "ied_InsuredNo").Text = "0000041101"
                    FindControl(Of GcDateTime)(screen, "idt_ServiceYM").Value = New Date(2024, 4, 1)
                    Assert.Empty(Answering(Sub() FindControl(Of Button)(screen, "btn_Fixation").PerformClick()))
                    Pick(screen, "icmb_ServiceKind", "11")
                    Pick(screen, "icmb_ServiceItem", "1111")
                    FindControl(Of GcNumber)(screen, "inm_RequestUnitage").Value = 450D
                    Pick(screen, "icmb_RequestTargetItem", "10")

                    Assert.Equal(New String() {ShownMessage("N001")}, Answering(Sub() FindControl(Of Button)(screen, "btn_Down").PerformClick()).ToArray())
                    Assert.Equal(Drawing.Color.Pink, FindControl(Of GcComboBox)(screen, "icmb_RequestReason").BackColor)
                    Assert.Equal(0L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T3SAI01")))

                    Pick(screen, "icmb_RequestReason", RequestOffice.Reason)
                    Assert.Empty(Answering(Sub() FindControl(Of Button)(screen, "btn_Down").PerformClick()))

                    Dim requests As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_Reexamination").ActiveSheet
                    Assert.Equal(1, requests.RowCount)
                    Dim found As ReexaminationRequest = CType(Assert.Single(New ReexaminationController().GetReexaminations()), ReexaminationRequest)
                    Assert.Equal("00131011", found.GetUnitageNotificationDetail().GetInsuranceNo())
                    Assert.Equal("0000041101", found.GetUnitageNotificationDetail().GetInsuredNo())
                    Assert.Equal("202404", found.GetUnitageNotificationDetail().GetServiceYM())
                    Assert.Equal("1111", found.GetUnitageNotificationDetail().GetServiceItemCode())
                    Assert.Equal(450, found.GetRequestUnitage())
                    Assert.Equal("10", found.GetRequestTargetItem())
                    Assert.Equal(RequestOffice.Reason, found.GetRequestReason())
                    Assert.Equal(CLng(found.GetInvoiceYmmSeqNo()), CLng(SavedDatabase.Scalar(
                        "SELECT DB_SKYYMMJUN_BAN FROM T3INF01 WHERE DB_JGS_BAN = ? AND DB_KKNJHOSKB_BAN = ? AND DB_SKY_YMM = ?", "1300000411", "71B1", "999999")))

                    Assert.Equal(New String() {ShownMessage("C003")}, Answering(Sub() FindControl(Of Button)(screen, "btn_Delete").PerformClick()).ToArray())
                    Assert.Equal(0, requests.RowCount)
                    Assert.Empty(New ReexaminationController().GetReexaminations())
                End Using
            End Using
        End Sub

        ''' <summary>
        ''' A request registered through ReexaminationController as 追加 does is listed by the
        ''' screen, and 印刷 (toolbar 4) prints the list.
        ''' </summary>
        <Fact>
        Public Sub RequestsOfTheListArePrinted()
            Using saved As New SavedDatabase(), office As New RequestOffice("1300000412")
                RegistRequest("1300000412", "0000041201")
                ClearSpool()

                Using screen As New Solratra.Zalvaria.Jigyosyo.UI.Reexamination.SaishinsaControl(), window As Form = Host(screen)
                    Assert.Equal(1, FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_Reexamination").ActiveSheet.RowCount)
                    Assert.Empty(Answering(Sub() ClickToolbar(screen, 4)))
                End Using

                Dim report As String = Spooled("ReexaminationReport")
                Assert.Contains("""1300000412""", report.Split(ControlChars.Lf)(0))
                Assert.Contains("""D1"",""00131011"",""0000041201"","""",""令和06年04月"",""11-1111"",""450"",""10" & RequestOffice.Reason & """", report)
            End Using
        End Sub

        ''' <summary>
        ''' With two own offices, each logged in office lists only its own requests (as 追加 keeps
        ''' them, with the office number), not the other office's.
        ''' </summary>
        <Fact>
        Public Sub EachOfficeListsOnlyItsOwnRequests()
            Using saved As New SavedDatabase(), first As New RequestOffice("1300000413")
                RegistRequest("1300000413", "0000041301")
                Using second As New RequestOffice("1300000414")
                    RegistRequest("1300000414", "0000041401")
                    Assert.Equal(New String() {"0000041401"}, ListedInsuredNos())

                    OfficeLedger.GetInstance().SetLoginOffice("1300000413")
                    Assert.Equal(New String() {"0000041301"}, ListedInsuredNos())
                End Using
            End Using
        End Sub

        ''' <summary>Registers, through ReexaminationController as 追加 does, a request of the logged-in office for service 11-1111 of 2024/04.</summary>
        Private Shared Sub RegistRequest(ByVal officeNo As String, ByVal insuredNo As String)
            Dim controller As New ReexaminationController()
            Dim detail As New UnitageNotificationDetail()
            detail.SetOfficeNo(officeNo)
            detail.SetInsuranceNo("00131011")
            detail.SetInsuredNo(insuredNo)
            detail.SetServiceYM("202404")
            detail.SetServiceKindCode("11")
            detail.SetServiceItemCode("1111")
            Dim request As New ReexaminationRequest()
            request.SetInvoiceYmmSeqNo(CInt(controller.GetPossibleRegisterClaimNo("202404").GetInvoiceYmmSeqNo()))
            request.SetStyleNo("11")
            request.SetUnitageNotificationDetail(detail)
            request.SetRequestUnitage(450)
            request.SetRequestTargetItem("10")
            request.SetRequestReason(RequestOffice.Reason)
            controller.RegistReexamination(request)
        End Sub

        ''' <summary>The insured numbers (column 1) of the requests the screen lists when it opens.</summary>
        Private Shared Function ListedInsuredNos() As String()
            Using screen As New Solratra.Zalvaria.Jigyosyo.UI.Reexamination.SaishinsaControl(), window As Form = Host(screen)
                Dim requests As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_Reexamination").ActiveSheet
                Return Enumerable.Range(0, requests.RowCount).Select(Function(row) CStr(requests.GetValue(row, 1))).ToArray()
            End Using
        End Function

        ''' <summary>Picks the combo item whose code (SubItems(1)) is given, as the person picks it.</summary>
        Private Shared Sub Pick(ByVal screen As Control, ByVal name As String, ByVal code As String)
            Dim combo As GcComboBox = FindControl(Of GcComboBox)(screen, name)
            combo.SelectedIndex = Enumerable.Range(0, combo.Items.Count).First(Function(i) CStr(combo.Items(i).SubItems(1).Value) = code)
        End Sub

        ''' <summary>
        ''' The office (logged in) offering 訪問介護, the unit-count master of 2024/04 and the request
        ''' code lists the screen offers (B002 申立対象, B003 申立事由): as they are read, or, where they
        ''' are empty, target 10 and reason 01 for the test. Logs out and takes the added codes away on Dispose.
        ''' </summary>
        Private NotInheritable Class RequestOffice
            Implements IDisposable

            Friend Shared ReadOnly Property Reason As String
                Get
                    Return CType(CodeNameMaster.GetInstance().GetMotionResons()(0), CodeName).GetCode()
                End Get
            End Property

            Private ReadOnly added As New List(Of KeyValuePair(Of IList, CodeName))

            Public Sub New(ByVal officeNo As String)
                Foundation.UseApplicationDirectory()
                ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(Application.StartupPath, _
                    "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))
                Dim office As New Office()
                office.SetOfficeNo(officeNo)
                office.SetOfficeName("再審査テスト事業所")
                office.SetOwnOffice(True)
                office.AddOfficeService(New OfficeService(ServiceType.CareService, "11", "202404"), Office.buttonModule.Create)
                OfficeLedger.GetInstance().RegistOffice(office)
                OfficeLedger.GetInstance().SetLoginOffice(officeNo)

                ' The code lists are kept once read; an empty one is the list kept (GetMotionTargets
                ' filters the kept list on every call).
                AddWhereEmpty(CodeNameMaster.GetInstance().GetMotionTargets("11", "202404"), New CodeName("10", "介護給付費明細書"))
                AddWhereEmpty(CodeNameMaster.GetInstance().GetMotionResons(), New CodeName("01", "算定誤り"))
            End Sub

            Private Sub AddWhereEmpty(ByVal codes As IList, ByVal code As CodeName)
                If codes.Count = 0 Then
                    codes.Add(code)
                    added.Add(New KeyValuePair(Of IList, CodeName)(codes, code))
                End If
            End Sub

            Public Sub Dispose() Implements IDisposable.Dispose
                OfficeLedger.GetInstance().SetLoginOffice(Nothing)
                For Each code As KeyValuePair(Of IList, CodeName) In added
                    code.Key.Remove(code.Value)
                Next
            End Sub
        End Class

    End Class

End Namespace
