Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.UI.Ledger

Namespace LedgerUI

    ''' <summary>
    ''' The user and insurer ledger screens (010): UserLedgerControl with its insurance and care-state
    ''' tabs through UserLedgerController / UserLedgerDataController as they call them, the print
    ''' dialog UserPrintForm, InsuranceLedgerControl through InsuranceLedgerController.
    ''' </summary>
    <Collection("Database")>
    Public Class UserLedgerScreenTests

        Private Const Month As String = "202404"

        ''' <summary>
        ''' Two users, each with an insurance row (保険情報 tab) and a care-state row (要介護情報 tab),
        ''' are registered, found, modified (a second care-state row) and deleted.
        ''' </summary>
        <Fact>
        Public Sub RegistersFindsModifiesAndDeletesTwoUsers()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim controller As New UserLedgerController()
                controller.RegistUser(NewUser("0000030101", "00131001", "台帳 一郎", "要介護１"))
                controller.RegistUser(NewUser("0000030102", "00131001", "台帳 花子", "要支援２"))

                Dim first As User = controller.GetUser("0000030101", "00131001")
                Dim second As User = controller.GetUser("0000030102", "00131001")
                Assert.Equal("台帳 一郎", first.GetName())
                Assert.Equal(90S, CType(Assert.Single(first.GetUserInsurances()), UserInsurance).GetBenefitRate())
                Assert.Equal("要支援２", CType(Assert.Single(second.GetUserCareStates(Month)), UserCareState).GetCareStateName())

                first.AddUserCareState(New UserCareState("20250401", "20260331", CareStateCode("要介護２")))
                controller.ModifyUser(first)
                Dim modified As User = controller.GetUser("0000030101", "00131001")
                Assert.Equal(2, modified.GetUserCareStates().Count)
                Assert.Equal("要介護２", CType(modified.GetUserCareStateByEndOfMonth("202504"), UserCareState).GetCareStateName())

                Dim message As String = String.Empty
                Assert.False(controller.HasUntransmission(modified, message))
                controller.RemoveUser(modified)
                controller.RemoveUser(second)
                Assert.Equal(0, controller.GetUser("0000030101", "00131001").GetSeqNo())
                Assert.Equal(0, controller.GetUser("0000030102", "00131001").GetSeqNo())
            End Using
        End Sub

        ''' <summary>
        ''' UserPrintForm (tlb_Menu 印刷 on the selected user) prints the list of the month's users
        ''' (Users) and the selected user's sheet (User), dates in the Japanese era.
        ''' </summary>
        <Fact>
        Public Sub UserPrintFormPrintsTheListAndTheSheet()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim controller As New UserLedgerController()
                controller.RegistUser(NewUser("0000030201", "00131001", "印刷 一郎", "要介護１"))
                controller.RegistUser(NewUser("0000030202", "00131001", "印刷 花子", "要支援２"))
                ClearSpool()

                Using owner As New Form(), form As New UserPrintForm()
                    owner.Show()
                    Dim shown As List(Of String) = Answering(
                        Sub() form.ShowDialog(owner, "0000030202", "00131001"), form,
                        Sub()
                            FindControl(Of GrapeCity.Win.Editors.GcDateTime)(form, "idt_TaisyoNengetu").Value = New Date(2024, 4, 1)
                            FindControl(Of Button)(form, "btn_Print").PerformClick()
                            FindControl(Of RadioButton)(form, "rdo_KojinHyoInsatu").Checked = True
                            FindControl(Of Button)(form, "btn_Print").PerformClick()
                            FindControl(Of Button)(form, "btn_Return").PerformClick()
                        End Sub)
                    Assert.Empty(shown)
                End Using

                Dim list As String = Spooled("Users")
                Assert.Contains("""0000030201"",""00131001"",""印刷 一郎"",""令和06年04月01日"",""～"",""令和07年03月31日"",""要介護１""", list)
                Assert.Contains("""0000030202"",""00131001"",""印刷 花子""", list)
                Dim sheet As String = Spooled("User")
                Assert.Contains("""H2"",""0000030202"",""00131001"",""ﾀﾞｲﾁｮｳ"",""印刷 花子"",""昭和20年01月01日"",""男""", sheet)
                Assert.DoesNotContain("""0000030201""", sheet)
            End Using
        End Sub

        ''' <summary>
        ''' An insurer registered through InsuranceLedgerController (InsuranceLedgerControl) is
        ''' listed there and in the insurer choice of the user screen (UserLedgerDataController), and a
        ''' user who chose it ("00" and the number, as UserLedgerControl keys it) is insured by it.
        ''' </summary>
        <Fact>
        Public Sub AnInsurerRegisteredIsChosenForAUser()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim insurers As New InsuranceLedgerController()
                Dim insurer As New Insurance()
                insurer.SetInsuranceNo("139301")
                insurer.SetStartMonth(Month)
                insurer.SetEndMonth("999999")
                insurer.SetInsuranceName("台帳市")
                insurer.SetInsuranceType(CType(insurers.GetInsuranceTypes()(0), CodeName).GetCode())

                insurers.RegistInsurance(insurer)

                Assert.Contains("139301:台帳市", Numbers(insurers.GetInsurances()))
                Assert.Contains("139301:台帳市", Numbers(New UserLedgerDataController().GetSingleInsurances()))
                Dim users As New UserLedgerController()
                users.RegistUser(NewUser("0000030301", "00" & "139301", "保険 一郎", "要介護１"))
                Assert.Equal("台帳市", users.GetUser("0000030301", "00139301").GetInsurance(Month).GetInsuranceName())
            End Using
        End Sub

        ''' <summary>
        ''' A stored 負担限度額 row (サービス情報 tab) with its 新１ to 新３ limits keeps them when the user,
        ''' read back (GetUser), is saved again (ModifyUser deletes and reinserts the rows).
        ''' </summary>
        <Fact>
        Public Sub SavingAUserAgainKeepsTheShinLimitsOfItsCostRow()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim user As User = NewUser("0000030401", "00131001", "負担 一郎", "要介護３")
                Dim cost As New UserFoodResidenceCost()
                cost.SetStartMonth(Month)
                cost.SetEndMonth("202503")
                cost.SetShin1LimitCost(New UserLimitCost(True, 300))
                cost.SetShin2LimitCost(New UserLimitCost(True, 390))
                cost.SetShin3LimitCost(New UserLimitCost(False, 650))
                user.AddUserFoodResidenceCost(cost)
                Dim controller As New UserLedgerController()
                controller.RegistUser(user)

                Dim found As User = controller.GetUser("0000030401", "00131001")
                controller.ModifyUser(found)

                Assert.Equal("300|390|650|1|1|0", CStr(SavedDatabase.Scalar("SELECT DB_RES1FTNLMT_GAK & '|' & DB_RES2FTNLMT_GAK & '|' & DB_RES3FTNLMT_GAK & '|' & DB_RES1AUT_FLG & '|' & DB_RES2AUT_FLG & '|' & DB_RES3AUT_FLG FROM T2RYS06 WHERE DB_SEQ_BAN = ?", found.GetSeqNo())))
            End Using
        End Sub

        ''' <summary>
        ''' サービス情報 tab: opening a user with only 様式第二 after one with only the 給付管理票 keeps
        ''' the second user's support office (UserServiceInfoControl.SetUserService).
        ''' </summary>
        <Fact>
        Public Sub OpeningAUserKeepsItsSupportOffice()
            Dim first As New User()
            first.GetUserService().SetTargetForm(UserService.TargetForm.BenefitForm, True)
            Dim second As New User()
            second.GetUserService().SetTargetForm(UserService.TargetForm.No2Form, True)
            second.GetUserService().SetSupportOfficeNo("1310000001")
            Using control As New UserServiceInfoControl()
                Dim setUserService As MethodInfo = GetType(UserServiceInfoControl).GetMethod("SetUserService", BindingFlags.NonPublic Or BindingFlags.Instance)
                setUserService.Invoke(control, {first})
                setUserService.Invoke(control, {second})
            End Using
            Assert.Equal("1310000001", second.GetUserService().GetSupportOfficeNo())
        End Sub

#Region "Steps of the screens"

        ''' <summary>
        ''' A user as UserLedgerControl assembles one, with an insurance row from 2024/04 (給付率 90) and
        ''' a care-state row of the named state (UserLedgerDataController.GetCareStates) for one year.
        ''' </summary>
        Private Shared Function NewUser(ByVal insuredNo As String, ByVal insuranceNo As String, ByVal name As String,
                                        ByVal careState As String) As User
            Dim user As New User()
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo(insuranceNo)
            user.SetName(name)
            user.SetHurigana("ﾀﾞｲﾁｮｳ")
            user.SetBirthDay("19450101")
            user.SetGender(User.Gender.Man)
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth(Month)
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            insurance.SetBaseDailyAmount(0)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", CareStateCode(careState)))
            Return user
        End Function

        Private Shared Function CareStateCode(ByVal name As String) As String
            Return New UserLedgerDataController().GetCareStates().Cast(Of CodeName)().First(Function(c) c.GetName() = name).GetCode()
        End Function

        Private Shared Function Numbers(ByVal insurances As IList) As String()
            Return insurances.Cast(Of Insurance)().Select(Function(i) i.GetInsuranceNo() & ":" & i.GetInsuranceName()).ToArray()
        End Function

#End Region

    End Class

End Namespace
