Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Business

    ''' <summary>
    ''' The office ledger (J29) as OfficeLedgerController calls it: OfficeLedger (034) with
    ''' OfficeLedgerDAO (035) on T2JGY01 (office), T2JGY02 (services) and T2JGY03 (care managers).
    ''' Each test uses its own office number, because OfficeLedger keeps the offices it has read.
    ''' </summary>
    <Collection("Database")>
    Public Class OfficeLedgerTests

        <Fact>
        Public Sub RegistModifyFindAndRemoveAnOffice()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim ledger As OfficeLedger = OfficeLedger.GetInstance()
                Dim count As Integer = ledger.GetOfficeCount()

                ledger.RegistOffice(NewOffice("1300000001", "中央ケアセンター"))

                Dim found As Office = ledger.GetOffice("1300000001")
                Assert.Equal("中央ケアセンター", found.GetOfficeName())
                Assert.Equal("1000001", found.GetOfficeAddress().GetZipCode())
                Assert.Equal("千代田区千代田1-1", found.GetOfficeAddress().GetAddress1())
                Assert.Equal("03-0000-0001", found.GetOfficeAddress().GetPhoneNumber())
                Assert.True(found.IsOwnOffice())
                Dim service As OfficeService = CType(Assert.Single(ledger.GetOfficeServices("1300000001", "202404")), OfficeService)
                Assert.Equal("43", service.GetServiceKindCode())
                Assert.Single(found.GetCareManagers())
                Assert.Equal(count + 1, ledger.GetOfficeCount())

                found.SetOfficeName("中央ケアセンター本館")
                found.GetOfficeAddress().SetAddress2("2階")
                Dim manager As New CareManager("22222222")
                manager.SetCareManagerName("介護 花子")
                found.AddCareManager(manager)
                ledger.ModifyOffice(found)

                Dim stored As Office = Nothing
                For Each office As Office In ledger.GetOffices()
                    If office.GetOfficeNo().Equals("1300000001") Then stored = office
                Next
                Assert.Equal("中央ケアセンター本館", stored.GetOfficeName())
                Assert.Equal("2階", stored.GetOfficeAddress().GetAddress2())
                Assert.Equal(2L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY03 WHERE DB_JGS_BAN = '1300000001'")))

                ledger.RemoveOffice(found)

                Assert.Throws(Of BusinessException)(Sub() ledger.GetOffice("1300000001"))
                Assert.Equal(count, ledger.GetOfficeCount())
                Assert.Equal(0L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY02 WHERE DB_JGS_BAN = '1300000001'")))
            End Using
        End Sub

        ''' <summary>
        ''' An office whose service row is already stored in T2JGY02 (left by an office of the same
        ''' number): the duplicate key (SQLState 3022) of the service insert comes back as the
        ''' message W081 that MenuManager shows, and the registration is rolled back.
        ''' </summary>
        <Fact>
        Public Sub RegistOfficeWithAStoredServiceGivesW081()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim ledger As OfficeLedger = OfficeLedger.GetInstance()
                Dim count As Integer = ledger.GetOfficeCount()
                SavedDatabase.Execute("INSERT INTO T2JGY02 (DB_JGS_BAN, DB_SVSSYU_COD, DB_TKYSTA_YMM, DB_TKYEND_YMM) VALUES ('1300000002', '43', '202404', '999999')")

                Dim ex As DAOException = Assert.Throws(Of DAOException)(
                    Sub() ledger.RegistOffice(NewOffice("1300000002", "北ケアセンター")))

                Assert.Equal("W081", ex.Message)
                Assert.Equal(count, ledger.GetOfficeCount())
            End Using
        End Sub

        ''' <summary>An own office with one care-support service (kind 43) from 2024/04 and one care manager.</summary>
        Private Shared Function NewOffice(ByVal officeNo As String, ByVal name As String) As Office
            Dim office As New Office()
            office.SetOfficeNo(officeNo)
            office.SetOfficeName(name)
            Dim address As New OfficeAddress()
            address.SetZipCode("1000001")
            address.SetAddress1("千代田区千代田1-1")
            address.SetPhoneNumber("03-0000-0001")
            address.SetFaxNumber("03-0000-0002")
            office.SetOfficeAddress(address)
            office.SetOwnOffice(True)
            office.AddOfficeService(New OfficeService(ServiceType.CareService, "43", "202404"), Office.buttonModule.Create)
            Dim manager As New CareManager("11111111")
            manager.SetCareManagerName("介護 太郎")
            office.AddCareManager(manager)
            Return office
        End Function

    End Class

End Namespace
