Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Ledger

    ''' <summary>
    ''' The user ledger (J32) as UserLedgerController calls it: UserLedger (036) with UserLedgerDAO
    ''' (020) on T2RYS01 (user) and its child tables (T2RYS02 insurance, T2RYS03 care state ...).
    ''' </summary>
    <Collection("Database")>
    Public Class UserLedgerTests

        <Fact>
        Public Sub RegistModifyFindAndRemoveAUser()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim ledger As UserLedger = UserLedger.GetInstance()
                Dim count As Integer = ledger.GetUserCount()

                ledger.RegistUser(NewUser())

                Dim found As User = ledger.GetUser("0000012345", "00131001")
                Assert.NotEqual(0, found.GetSeqNo())
                Assert.Equal("介護 一郎", found.GetName())
                Assert.True(found.IsMan())
                Assert.Equal("千代田区千代田1-1", found.GetAddress().GetAddress1())
                Dim insurance As UserInsurance = CType(Assert.Single(found.GetUserInsurances()), UserInsurance)
                Assert.Equal(90S, insurance.GetBenefitRate())
                Dim careState As UserCareState = CType(Assert.Single(found.GetUserCareStates("202404")), UserCareState)
                Assert.Equal("要介護１", careState.GetCareStateName())
                Assert.Equal(count + 1, ledger.GetUserCount())

                found.SetName("介護 一朗")
                found.SetGender(User.Gender.Women)
                found.AddUserCareState(New UserCareState("20250401", "20260331", "22"))
                ledger.ModifyUser(found)

                Dim modified As User = ledger.GetUser("0000012345", "00131001")
                Assert.Equal("介護 一朗", modified.GetName())
                Assert.False(modified.IsMan())
                Assert.Equal(2, modified.GetUserCareStates().Count)
                Assert.Equal("要介護２", CType(modified.GetUserCareStateByEndOfMonth("202504"), UserCareState).GetCareStateName())

                ledger.RemoveUser(modified)

                Assert.Equal(0, ledger.GetUser("0000012345", "00131001").GetSeqNo())
                Assert.Equal(count, ledger.GetUserCount())
            End Using
        End Sub

        ''' <summary>A man insured by 131001 from 2024/04, care level 1 (code 21) for one year.</summary>
        Private Shared Function NewUser() As User
            Dim user As New User()
            user.SetInsuredNo("0000012345")
            user.SetInsuranceNo("00131001")
            user.SetName("介護 一郎")
            user.SetHurigana("ｶｲｺﾞ ｲﾁﾛｳ")
            user.SetBirthDay("3200101")
            user.SetGender(User.Gender.Man)
            user.GetAddress().SetZipCode("1000001")
            user.GetAddress().SetAddress1("千代田区千代田1-1")
            Dim insurance As New UserInsurance()
            insurance.SetStartMonth("202404")
            insurance.SetEndMonth("999999")
            insurance.SetBenefitRate(90)
            user.AddUserInsurance(insurance)
            user.AddUserCareState(New UserCareState("20240401", "20250331", "21"))
            Return user
        End Function

    End Class

End Namespace
