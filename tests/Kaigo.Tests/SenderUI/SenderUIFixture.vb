Imports System.IO
Imports System.Text
Imports System.Windows.Forms
Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Info

Namespace SenderUI

    ''' <summary>
    ''' What the send screens (030) need: the login office with 訪問介護 (kind 11, 様式 03) from 2024/04
    ''' (also the last login number, which names the work folder), the unit-count master of 2024/04,
    ''' saved invoices, the spool of the stand-in printer and a person at a modal dialog.
    ''' Offices and users get numbers of their own, because the ledgers keep what they have read.
    ''' </summary>
    Friend NotInheritable Class SenderUIFixture
        Implements IDisposable

        Friend Const Month As String = "202404"
        Friend Const ClaimMonth As String = "202405"

        Private ReadOnly kind As ServiceKind
        Private ReadOnly lastLoginNo As String = ApplicationInfo.GetInstance().GetLastLoginNo()

        Public Sub New(ByVal officeNo As String)
            Foundation.UseApplicationDirectory()
            ServiceMaster.GetInstance().LoadCareServiceMaster(Path.GetFullPath(Path.Combine(Application.StartupPath, _
                "..", "..", "tests", "Kaigo.Tests", "Business", "Data", "KM240401.csv")))
            kind = ServiceKindMaster.GetInstance().GetServiceKind(ServiceType.CareService, "11", Month)
            kind.SetIdentificationNo("03")

            Dim office As New Office()
            office.SetOfficeNo(officeNo)
            office.SetOfficeName("送付テスト事業所")
            office.SetOwnOffice(True)
            office.AddOfficeService(New OfficeService(ServiceType.CareService, "11", Month), Office.buttonModule.Create)
            OfficeLedger.GetInstance().RegistOffice(office)
            OfficeLedger.GetInstance().SetLoginOffice(officeNo)
            ApplicationInfo.GetInstance().SetLastLoginNo(officeNo)
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            If Directory.Exists(SenderApplicationInfo.GetWorkOfficeDirectory()) Then
                SenderApplicationInfo.DeleteWorkOfficeDirectory()
            End If
            ApplicationInfo.GetInstance().SetLastLoginNo(lastLoginNo)
            OfficeLedger.GetInstance().SetLoginOffice(Nothing)
            kind.SetIdentificationNo(String.Empty)
        End Sub

        ''' <summary>
        ''' A style-03 invoice of 4 visits of 11-1111 (163 units, 10.00 yen) for a new user insured by
        ''' 131001 at 90 %, saved under the claim number ClaimYearInfo gives, as InvoiceController,
        ''' MeisaiControl and SyukeiHoumonTsuusyoControl save it.
        ''' </summary>
        Friend Shared Sub SaveInvoice(ByVal insuredNo As String, ByVal name As String, ByVal hurigana As String)
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo("00131001")
            user.SetName(name)
            user.SetHurigana(hurigana)
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            UserLedger.GetInstance().RegistUser(user)
            user = UserLedger.GetInstance().GetUser(insuredNo, "00131001")

            Dim claim As ClaimYear = ClaimYearInfo.GetInstance().GetPossibleRegisterClaimNo("7111", Month, OfficeLedger.GetInstance().GetLoginOffice())
            Dim style As IStyleInvoice = StyleInvoiceFactory.GetBasicInfoInvoice(Month, claim.GetInvoiceYmmSeqNo(), "03", user)
            Dim service As CareService = ServiceMaster.GetInstance().GetInvoiceCareService("11", "1111", Month)
            style.CheckBeforeAdd(service)
            Dim detail As New DetailInfo()
            detail.SetCareService(service)
            detail.SetServiceKindCode("11")
            detail.SetServiceItemCode("1111")
            detail.SetUnitage(style.GetSyntheticUnit(service))
            detail.SetServiceCount(4)
            detail.SetServiceUnitage(detail.GetUnitage() * 4)
            style.AddDetailInfo(detail)
            Dim total As TotalInfo = CType(Assert.Single(style.CreateTotalInfo()), TotalInfo)
            total.SetServiceDays(4)
            total.SetPlanUnits(2000)
            total.SetUnitPrice(1000)
            style.UpdateTotalInfo(style.CalcTotalInfo(total, Nothing))
            style.SaveStyle()
        End Sub

#Region "Spool"

        ''' <summary>The stand-in printer spools each job to &lt;root&gt;\Spool: emptied before a print.</summary>
        Friend Shared Sub ClearSpool()
            If Directory.Exists(SpoolFolder()) Then
                For Each file As String In Directory.GetFiles(SpoolFolder())
                    System.IO.File.Delete(file)
                Next
            End If
        End Sub

        ''' <summary>The one CSV spooled for the layout (Shift-JIS).</summary>
        Friend Shared Function Spooled(ByVal layout As String) As String
            Dim file As String = Assert.Single(Directory.GetFiles(SpoolFolder(), "*-" & layout & ".csv"))
            Return System.IO.File.ReadAllText(file, Encoding.GetEncoding(932))
        End Function

        Private Shared Function SpoolFolder() As String
            Return Path.Combine(Path.GetDirectoryName(Application.StartupPath), "Spool")
        End Function

#End Region

#Region "Dialog"

        Friend Shared Function FindControl(Of T As Control)(ByVal form As Form, ByVal name As String) As T
            Return DirectCast(form.Controls.Find(name, True)(0), T)
        End Function

        ''' <summary>
        ''' Opens the dialog modally over a menu window; once it shows, runs the person's steps and
        ''' closes it. Every message box that comes up meanwhile is answered with its first button
        ''' (はい / OK) and its text noted (Mono's message box keeps it in msgbox_text). Steps that
        ''' fail, or a dialog still open after a minute, fail the test.
        ''' </summary>
        Friend Shared Function RunDialog(Of T As Form)(ByVal form As T, ByVal open As Action(Of T, Form), _
                                                       ByVal steps As Action(Of T)) As List(Of String)
            Dim messages As New List(Of String)
            Dim failure As Exception = Nothing
            Dim clock As Stopwatch = Stopwatch.StartNew()
            ' Two timers: a tick handler that waits in a message box is not entered again, so the
            ' message boxes that the steps bring up are answered by the other timer.
            Using owner As New Form(), person As New Timer(), answerer As New Timer()
                person.Interval = 100
                AddHandler person.Tick, _
                    Sub()
                        If Not form.Visible Then Return
                        person.Stop()
                        Try
                            steps(form)
                        Catch ex As Exception
                            failure = ex
                        End Try
                        form.Close()
                    End Sub
                answerer.Interval = 100
                AddHandler answerer.Tick, _
                    Sub()
                        For Each box As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToArray()
                            messages.Add(CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box)))
                            box.Controls.OfType(Of Button)().OrderBy(Function(b) b.Left).First().PerformClick()
                        Next
                        If clock.Elapsed > TimeSpan.FromMinutes(1) AndAlso failure Is Nothing Then
                            failure = New TimeoutException("The dialog did not close; message boxes: " & String.Join(", ", messages))
                            form.Close()
                        End If
                    End Sub
                owner.Show()
                person.Start()
                answerer.Start()
                open(form, owner)
                person.Stop()
                answerer.Stop()
                form.Dispose()
            End Using
            If failure IsNot Nothing Then
                Throw New Exception("Steps at the dialog failed", failure)
            End If
            Return messages
        End Function

#End Region

    End Class

End Namespace
