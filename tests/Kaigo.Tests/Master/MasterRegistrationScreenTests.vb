Imports Xunit
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Master

Namespace Master

    ''' <summary>
    ''' The registration screens of the master menu and the tool menu, through the controllers
    ''' they call: 単位数マスタ登録 (ServiceMasterControl: T1MST01 and, for 総合事業, T1MST05),
    ''' 特定診療マスタ登録 (SpecificMasterControl: T1MST02) and 公費マスタ登録
    ''' (PublicExpenseMasterControl: T0KHI01/T0KHI02).
    ''' </summary>
    <Collection("Database")>
    Public Class MasterRegistrationScreenTests

        ''' <summary>
        ''' Runs a hand-entered benefit-service entry through ServiceMasterController: register,
        ''' modify, remove. After each step the full list of benefit services is read again and
        ''' searched by kind 78 and item 9001, so each check looks at what the controller returns
        ''' rather than at the object the test holds.
        ''' </summary>
        <Fact>
        Public Sub RegistersModifiesAndDeletesAHandEnteredUnitMasterEntry()
            Foundation.UseApplicationDirectory()
            ' Every write of the test happens inside this Using block, so SavedDatabase is
            ' disposed after the entry is removed, and also when an assertion fails part way.
            Using New Business.SavedDatabase()
                Dim controller As New ServiceMasterController()
                Dim service As New CareService()
                service.SetServiceType(ServiceType.BENEFIT_SERVICE)
                service.SetServiceKindCode("78")
                service.SetServiceItemCode("9001")
                service.SetStartDate("20240401")
                service.SetEndDate("99999999")
                service.SetServiceName("地域通所介護（手入力）")
                service.SetUnitage(500)

                ' The registered object is not used again; the entry is found afresh in the list
                ' below, so the assertions cover what was stored and read back.
                controller.RegistCareService(service)

                ' FindService returns the first entry with this kind and item code. The test
                ' therefore relies on 78/9001 appearing only once among the benefit services.
                Dim listed As CareService = FindService(controller.GetCareServices(ServiceType.BENEFIT_SERVICE), "78", "9001")
                Assert.Equal("地域通所介護（手入力）", listed.GetServiceName())
                Assert.Equal(500, listed.GetUnitage())

                ' The object read back from the list is changed and passed back. Whatever
                ' identifying fields the controller filled in on reading are what
                ' ModifyCareService receives.
                listed.SetServiceName("地域通所介護（変更）")
                listed.SetUnitage(510)
                controller.ModifyCareService(listed)

                Dim modified As CareService = FindService(controller.GetCareServices(ServiceType.BENEFIT_SERVICE), "78", "9001")
                Assert.Equal("地域通所介護（変更）", modified.GetServiceName())
                Assert.Equal(510, modified.GetUnitage())

                ' The object read after the modification is the one removed, so removal sees the
                ' changed name and unitage.
                controller.RemoveCareService(modified)

                ' FindService returns Nothing when no entry matches, which is what shows the
                ' removal.
                Assert.Null(FindService(controller.GetCareServices(ServiceType.BENEFIT_SERVICE), "78", "9001"))
            End Using
        End Sub

        ''' <summary>A modified entry keeps its scale division apart from its office division.</summary>
        <Fact>
        Public Sub ModifyingAnEntryKeepsItsScaleDivision()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim controller As New ServiceMasterController()
                Dim service As New CareService()
                service.SetServiceType(ServiceType.BENEFIT_SERVICE)
                service.SetServiceKindCode("78")
                service.SetServiceItemCode("9001")
                service.SetStartDate("20240401")
                service.SetEndDate("99999999")
                service.SetServiceName("地域通所介護（手入力）")
                service.SetUnitage(500)
                controller.RegistCareService(service)
                ' Both division columns are written straight into T1MST01 with different values,
                ' '2' and '0'. If the modification copied one division onto the other, or reset
                ' the scale division, DB_SJGSSCLKSN_KBN would no longer read '0'.
                Business.SavedDatabase.Execute("UPDATE T1MST01 SET DB_SJGSARAKSN_KBN = '2', DB_SJGSSCLKSN_KBN = '0' WHERE DB_SVSSYU_COD = '78' AND DB_SVSKMK_COD = '9001'")

                Dim listed As CareService = FindService(controller.GetCareServices(ServiceType.BENEFIT_SERVICE), "78", "9001")
                ' Only the unitage is changed, so any change to the scale division can only come
                ' from ModifyCareService itself.
                listed.SetUnitage(510)
                controller.ModifyCareService(listed)

                ' The column is read from the table rather than through the controller, because
                ' the listed CareService may not expose it.
                Assert.Equal("0", Business.SavedDatabase.Scalar("SELECT DB_SJGSSCLKSN_KBN FROM T1MST01 WHERE DB_SVSSYU_COD = '78' AND DB_SVSKMK_COD = '9001'"))
            End Using
        End Sub

        ''' <summary>A clone of an entry has search, control and constraint settings of its own.</summary>
        <Fact>
        Public Sub ACloneOfAnEntryKeepsItsOwnSettings()
            ' No database is opened, since cloning works on the objects alone.
            Dim service As New CareService()
            ' The constraint is set before cloning, so the clone starts with "1". It is then
            ' changed to "0" on the clone only.
            service.GetCalcConstraint().SetSeriousSystem("1")
            Dim copy As CareService = DirectCast(service.Clone(), CareService)

            copy.GetSearchConfiguration().SetFacilityType("2")
            copy.GetControlConfiguration().SetServiceDayType("1")
            copy.GetCalcConstraint().SetSeriousSystem("0")

            ' The original still reads what it had before the clone was changed. If the clone
            ' shared its search, control or constraint object with the original, these would read
            ' "2", "1" and "0".
            Assert.Equal("", service.GetSearchConfiguration().GetFacilityType())
            Assert.Equal("", service.GetControlConfiguration().GetServiceDayType())
            Assert.Equal("1", service.GetCalcConstraint().GetSeriousSystem())
        End Sub

        ''' <summary>
        ''' Hand-entered entries of a kind are listed for a month among the loaded ones, in code
        ''' order (ServiceMaster.GetCareServiceMaster, as the invoices' service search reads it).
        ''' </summary>
        <Fact>
        Public Sub ListsHandEnteredEntriesAmongTheLoadedOnes()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim controller As New ServiceMasterController()
                ' Four entries are registered through the controller, all hand-entered at first.
                ' The UPDATE below then marks two of them as an import leaves them.
                For Each itemCode As String In New String() {"1111", "1150", "1211", "9001"}
                    Dim service As New CareService()
                    service.SetServiceType(ServiceType.BENEFIT_SERVICE)
                    service.SetServiceKindCode("78")
                    service.SetServiceItemCode(itemCode)
                    service.SetStartDate("20240401")
                    service.SetEndDate("99999999")
                    service.SetServiceName("地域通所介護" & itemCode)
                    service.SetUnitage(500)
                    controller.RegistCareService(service)
                Next
                ' 1111 and 1211 as the standard master's import leaves them.
                Business.SavedDatabase.Execute("UPDATE T1MST01 SET DB_MSTTNU_KBN = '0' WHERE DB_SVSSYU_COD = '78' AND DB_SVSKMK_COD IN ('1111', '1211')")

                Dim codes As New List(Of String)
                ' The list is read from the ServiceMaster singleton for month 202404 and kind 78,
                ' not from the controller, because the invoices' service search reads it that way.
                For Each listed As CareService In ServiceMaster.GetInstance().GetCareServiceMaster("202404", "78")
                    codes.Add(listed.GetServiceItemCode())
                Next
                ' The expected order mixes the two kinds of entry: 1111 and 1211 (set to '0') with
                ' 1150 and 9001 (hand-entered). This shows the listing is in code order and not
                ' grouped by DB_MSTTNU_KBN.
                Assert.Equal(New String() {"1111", "1150", "1211", "9001"}, codes.ToArray())
            End Using
        End Sub

        ''' <summary>
        ''' The same register, modify and remove cycle for an enterprise service, which also carries
        ''' an insurer number. GetEnterpriseServices is passed a new EnterpriseService with nothing
        ''' set.
        ''' </summary>
        <Fact>
        Public Sub RegistersModifiesAndDeletesAnEnterpriseServiceOfAnInsurer()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim controller As New ServiceMasterController()
                Dim service As New EnterpriseService()
                service.SetServiceType(ServiceType.EnterpriseService)
                service.SetInsuranceNo("131016")
                service.SetServiceKindCode("A2")
                service.SetServiceItemCode("9001")
                service.SetStartDate("20240401")
                service.SetEndDate("99999999")
                service.SetServiceName("訪問型独自（手入力）")
                service.SetUnitage(1100)

                controller.RegistEnterpriseService(service)

                ' FindService returns a Service, so the cast is needed to read the insurer number.
                Dim listed As EnterpriseService = DirectCast(FindService(controller.GetEnterpriseServices(New EnterpriseService()), "A2", "9001"), EnterpriseService)
                Assert.Equal("131016", listed.GetInsuranceNo())
                Assert.Equal(1100, listed.GetUnitage())

                listed.SetUnitage(1200)
                controller.ModifyEnterpriseService(listed)

                Assert.Equal(1200, FindService(controller.GetEnterpriseServices(New EnterpriseService()), "A2", "9001").GetUnitage())

                ' The object that was modified is also the one removed.
                controller.RemoveEnterpriseService(listed)

                Assert.Null(FindService(controller.GetEnterpriseServices(New EnterpriseService()), "A2", "9001"))
            End Using
        End Sub

        ''' <summary>
        ''' The same cycle for a specific medical-care entry, listed by kind code 23.
        ''' </summary>
        <Fact>
        Public Sub RegistersModifiesAndDeletesASpecialMedicalEntry()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim controller As New MedicalCareMasterController()
                Dim care As New MedicalCare()
                care.SetServiceType(ServiceType.MEDICALCARE)
                care.SetServiceKindCode("23")
                care.SetServiceItemCode("9001")
                care.SetStartDate("20240401")
                care.SetEndDate("99999999")
                care.SetServiceName("特定診療（手入力）")
                care.SetUnitage(12)

                controller.RegistMedicalCare(care)

                Dim listed As MedicalCare = DirectCast(FindService(controller.GetMedicalCares("23"), "23", "9001"), MedicalCare)
                Assert.Equal("特定診療（手入力）", listed.GetServiceName())
                Assert.Equal(12, listed.GetUnitage())

                listed.SetUnitage(15)
                controller.ModifyMedicalCare(listed)

                Assert.Equal(15, FindService(controller.GetMedicalCares("23"), "23", "9001").GetUnitage())

                controller.RemoveMedicalCare(listed)

                ' The list of kind 23 must be empty after removal. This relies on the saved
                ' database holding no other kind-23 entry.
                Assert.Equal(0, controller.GetMedicalCares("23").Count)
            End Using
        End Sub

        ''' <summary>
        ''' A public-expense law registered with its services is offered to the user's
        ''' public-expense tab (UserLedgerDataController.GetPublicExpenses reads
        ''' GetAllRecentPublicExpenses) and found for a service month with its services, as the
        ''' invoices read it; modified and deleted again.
        ''' </summary>
        <Fact>
        Public Sub RegistersAPublicExpenseLawThatTheUserLedgerOffers()
            Foundation.UseApplicationDirectory()
            Using New Business.SavedDatabase()
                Dim controller As New PublicExpenseMasterController()
                Dim law As New PublicExpense()
                law.SetLawNo("88")
                law.SetStartMonth("202404")
                law.SetEndMonth("999999")
                law.SetName("独自助成")
                law.SetFullName("市独自の介護助成")
                law.SetBenefitsRate(100)
                law.SetPriority(5)
                law.SetBurden(True)
                law.SetDeletable(True)
                Dim service As New PublicExpenseService()
                service.SetLawNo("88")
                service.SetServiceKindCode("15")
                service.SetStartMonth("202404")
                service.SetDetails(True)
                ' The service is attached to the law before registration, so the single
                ' RegistPublicExpense call stores the law together with its service kind.
                law.AddPublicExpenseService(service)

                controller.RegistPublicExpense(law)

                Dim offered As PublicExpense = Nothing
                ' The last law 88 among the recent ones is kept. If none is found, offered stays
                ' Nothing and the next line fails.
                For Each recent As PublicExpense In PublicExpenseMaster.GetInstance().GetAllRecentPublicExpenses()
                    If recent.GetLawNo().Equals("88") Then offered = recent
                Next
                Assert.Equal("独自助成", offered.GetName())
                ' Month 202405 lies after the start month 202404. Kind 15 was registered for the
                ' law and kind 11 was not, which is what the two checks tell apart.
                Dim used As PublicExpense = PublicExpenseMaster.GetInstance().GetPublicExpense("88", "202405")
                Assert.True(used.IsUsableServiceKind("15"))
                Assert.False(used.IsUsableServiceKind("11"))
                ' The S suffix makes the expected value a Short, matching the type of
                ' GetBenefitsRate so Assert.Equal compares like with like.
                Assert.Equal(100S, used.GetBenefitsRate())

                ' The law is fetched again through the controller by law number and start month
                ' before it is modified.
                Dim edited As PublicExpense = controller.GetPublicExpense("88", "202404")
                edited.SetBenefitsRate(90)
                controller.ModifyPublicExpense(edited)
                Assert.Equal(90S, controller.GetPublicExpense("88", "202404").GetBenefitsRate())

                controller.RemovePublicExpense(edited)

                ' After removal, no listed law may carry number 88. An empty list also passes this
                ' check.
                For Each listed As PublicExpense In controller.GetPublicExpenses()
                    Assert.NotEqual("88", listed.GetLawNo())
                Next
            End Using
        End Sub

        ''' <summary>The entry of a list with the given kind and item code (Nothing when none).</summary>
        Private Shared Function FindService(ByVal services As IList, ByVal kindCode As String, ByVal itemCode As String) As Service
            ' Each element is cast to Service by the For Each, so a list holding anything else
            ' throws InvalidCastException. A kind or item code of Nothing would throw on Equals.
            For Each service As Service In services
                If service.GetServiceKindCode().Equals(kindCode) AndAlso service.GetServiceItemCode().Equals(itemCode) Then
                    Return service
                End If
            Next
            ' Nothing tells callers that no entry matched, which the removal checks rely on.
            Return Nothing
        End Function

    End Class

End Namespace
