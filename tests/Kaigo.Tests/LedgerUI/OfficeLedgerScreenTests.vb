Imports System.Reflection
Imports System.Windows.Forms
Imports Xunit
Imports Kaigo.Tests.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.UI.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace LedgerUI

    ''' <summary>
    ''' The office ledger screens (003): OfficeLedgerControl and its service and care-manager parts
    ''' through OfficeLedgerController / OfficeLedgerDataController as they call them, the print
    ''' dialog OfficePrintForm. Each test has its own office numbers, because OfficeLedger keeps
    ''' the offices it has read.
    ''' </summary>
    <Collection("Database")>
    Public Class OfficeLedgerScreenTests

        Private Const Month As String = "202404"

        ''' <summary>
        ''' A new office (CreateNewOffice) with 居宅介護支援 and 訪問介護 picked from the service kinds
        ''' that the service part offers, and a care manager (CareManagerForm), is registered, found,
        ''' modified (a second care manager) and, after the checks RemoveOffice makes, deleted.
        ''' </summary>
        <Fact>
        Public Sub RegistersFindsModifiesAndDeletesAnOfficeWithTwoServices()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim controller As New OfficeLedgerController()

                controller.RegistOffice(NewOffice("1300000301", "台帳ケアセンター"))

                Dim found As Office = controller.GetOffice("1300000301")
                Assert.Equal("台帳ケアセンター", found.GetOfficeName())
                Assert.Equal(New String() {"11", "43"}, Codes(found.GetOfficeServices(Month)))
                Assert.Equal("介護 太郎", CType(Assert.Single(found.GetCareManagers()), CareManager).GetCareManagerName())

                found.SetOfficeName("台帳ケアセンター本館")
                Dim manager As New CareManager("22222222")
                manager.SetCareManagerName("介護 花子")
                found.AddCareManager(manager)
                controller.ModifyOffice(found)
                Assert.Equal("台帳ケアセンター本館", Listed(controller, "1300000301").GetOfficeName())
                Assert.Equal(2L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY03 WHERE DB_JGS_BAN = ?", "1300000301")))

                Assert.False(controller.IsApartmentOffice(found))
                Assert.Empty(controller.HasUntransmissions(found))
                controller.RemoveOffice(found)
                Assert.Null(Listed(controller, "1300000301"))
                Assert.Equal(0L, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY02 WHERE DB_JGS_BAN = ?", "1300000301")))
            End Using
        End Sub

        ''' <summary>
        ''' OfficePrintForm (tlb_Menu 印刷 on the selected office) prints the office ledger
        ''' (Office, with the own-office mark ○) and the office's care managers (CareManager).
        ''' </summary>
        <Fact>
        Public Sub OfficePrintFormPrintsTheOfficeLedgerAndTheCareManagers()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Call New OfficeLedgerController().RegistOffice(NewOffice("1300000302", "印刷ケア台帳"))
                ClearSpool()

                Using owner As New Form(), form As New OfficePrintForm()
                    owner.Show()
                    Dim shown As List(Of String) = Answering(
                        Sub() form.ShowDialog(owner, "1300000302"), form,
                        Sub()
                            FindControl(Of Button)(form, "btn_Print").PerformClick()
                            FindControl(Of RadioButton)(form, "rdo_JigyosyoCareManagerDaityo").Checked = True
                            FindControl(Of Button)(form, "btn_Print").PerformClick()
                            FindControl(Of Button)(form, "btn_Return").PerformClick()
                        End Sub)
                    Assert.Empty(shown)
                End Using

                Assert.Matches("""1300000302"",""印刷ケア台帳"",""[^""]*"",""○""", Spooled("Office"))
                Assert.Contains("介護 太郎", Spooled("CareManager"))
            End Using
        End Sub

        ''' <summary>
        ''' A required field left empty: 登録 on a new office without an office number is refused with
        ''' N001 (必須項目が入力されていません。), the number box turns pink and nothing is registered.
        ''' </summary>
        <Fact>
        Public Sub RegisterWithoutAnOfficeNumberIsRefusedWithN001()
            Foundation.UseApplicationDirectory()
            Using saved As New SavedDatabase(), host As New Form(), screen As New OfficeLedgerControl()
                Dim count As Long = CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY01"))
                host.Controls.Add(screen)
                host.Show()
                Dim toolbar As ToolBar = FindControl(Of ToolBar)(screen, "tlb_Menu")
                ' tlb_Menu 新規 (button 2)
                GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(
                    toolbar, New Object() {New ToolBarButtonClickEventArgs(toolbar.Buttons(2))})
                FindControl(Of GrapeCity.Win.Editors.GcTextBox)(screen, "ied_JigyosyoName").Text = "番号なしケアセンター"

                Dim shown As List(Of String) = Answering(Sub() FindControl(Of Button)(screen, "btn_Left").PerformClick())

                Dim n001 As UIMessage = UIMessageResource.GetInstance().GetUIMessage("N001")
                Assert.Equal(New String() {n001.GetTitle() & ":" & n001.GetMessage()}, shown.ToArray())
                Assert.Equal(Drawing.Color.Pink, FindControl(Of GrapeCity.Win.Editors.GcTextBox)(screen, "ied_JigyosyoNo").BackColor)
                Assert.Equal(count, CLng(SavedDatabase.Scalar("SELECT COUNT(*) FROM T2JGY01")))
            End Using
        End Sub

        ''' <summary>
        ''' A duplicate office number that the screen's list does not show (its service rows are stored,
        ''' its office row is not): the duplicate key of the service insert comes back through
        ''' OfficeLedgerController as W081, the message MenuManager shows (同じ事業所サービスが既に登録されています。),
        ''' and the office row inserted before it is rolled back (the list reads T2JGY01).
        ''' </summary>
        <Fact>
        Public Sub DuplicateOfficeNumberGivesW081()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim controller As New OfficeLedgerController()
                SavedDatabase.Execute("INSERT INTO T2JGY02 (DB_JGS_BAN, DB_SVSSYU_COD, DB_TKYSTA_YMM, DB_TKYEND_YMM) VALUES (?, ?, ?, ?)", "1300000303", "43", Month, "999999")
                Assert.Null(Listed(controller, "1300000303"))

                Dim ex As DAOException = Assert.Throws(Of DAOException)(Sub() controller.RegistOffice(NewOffice("1300000303", "重複ケアセンター")))

                Assert.Equal("W081", ex.Message)
                Assert.Equal("同じ事業所サービスが既に登録されています。", UIMessageResource.GetInstance().GetUIMessage(ex.Message).GetMessage())
                Assert.Null(Listed(controller, "1300000303"))
            End Using
        End Sub

        ''' <summary>
        ''' A stored 短期入所生活介護 (21) with its own meal cost, opened (btn_Right), moved up (btn_Up) and
        ''' put back (btn_Down) without the cost dialog, is saved (btn_Left) with that cost, not the master's.
        ''' </summary>
        <Fact>
        Public Sub SavingAnOpenedServiceKeepsItsMealCost()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim office As Office = NewOffice("1310000304", "費用ケアセンター")
                Dim service As New OfficeService(ServiceType.Kaigo, "21", Month)
                service.SetEndMonth("999999")
                service.SetAreaType("1")
                Dim cost As New OfficeServiceFoodResidentBaseCost()
                cost.SetFoodCost(1234)
                service.SetFoodResidentCost(cost)
                office.AddOfficeService(service, Office.buttonModule.Update)
                Call New OfficeLedgerController().RegistOffice(office)

                Using host As New Form(), screen As New OfficeLedgerControl()
                    host.Controls.Add(screen)
                    host.Show()
                    Dim shown As List(Of String) = Answering(
                        Sub()
                            Dim offices As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_Jigyosyo").ActiveSheet
                            offices.ActiveRowIndex = Enumerable.Range(0, offices.RowCount).First(Function(i) offices.Cells(i, 0).Text = "1310000304")
                            FindControl(Of Button)(screen, "btn_Right").PerformClick()
                            Dim services As FarPoint.Win.Spread.SheetView = FindControl(Of FarPoint.Win.Spread.FpSpread)(screen, "spr_ServiceList").ActiveSheet
                            services.ActiveRowIndex = Enumerable.Range(0, services.RowCount).First(Function(i) CStr(services.GetValue(i, 0)) = "21")
                            FindControl(Of Button)(screen, "btn_Up").PerformClick()
                            FindControl(Of Button)(screen, "btn_Down").PerformClick()
                            FindControl(Of Button)(screen, "btn_Left").PerformClick()
                        End Sub)
                    Assert.Single(shown)
                End Using

                Assert.Equal(1234L, CLng(SavedDatabase.Scalar("SELECT DB_SKHKJNHIY_GAK FROM T2JGY02 WHERE DB_JGS_BAN = ? AND DB_SVSSYU_COD = ?", "1310000304", "21")))
            End Using
        End Sub

        ''' <summary>
        ''' A stored 介護福祉施設サービス (51) with its three shin amounts keeps them when the office, read
        ''' back (GetOffice), is saved again (ModifyOffice deletes and reinserts its services).
        ''' </summary>
        <Fact>
        Public Sub SavingAnOfficeAgainKeepsItsServicesShinAmounts()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim office As Office = NewOffice("1310000307", "新段階ケアセンター")
                Dim service As New OfficeService(ServiceType.Kaigo, "51", Month)
                service.SetEndMonth("999999")
                service.SetAreaType("1")
                Dim cost As New OfficeServiceFoodResidentBaseCost()
                cost.SetHiyou_shin1(300)
                cost.SetHiyou_shin2(390)
                cost.SetHiyou_shin3(650)
                service.SetFoodResidentCost(cost)
                office.AddOfficeService(service, Office.buttonModule.Update)
                Dim controller As New OfficeLedgerController()
                controller.RegistOffice(office)

                controller.ModifyOffice(controller.GetOffice("1310000307"))

                Assert.Equal("300|390|650", CStr(SavedDatabase.Scalar("SELECT DB_Shin1 & '|' & DB_Shin2 & '|' & DB_Shin3 FROM T2JGY02 WHERE DB_JGS_BAN = ? AND DB_SVSSYU_COD = ?", "1310000307", "51")))
            End Using
        End Sub

        ''' <summary>
        ''' In CareManagerForm a manager with a commitment office is moved up (btn_Up) and put back
        ''' (btn_Down); a manager added after it is the office's own, with no commitment office.
        ''' </summary>
        <Fact>
        Public Sub AManagerAddedAfterACommittedOneHasNoCommitmentOffice()
            Foundation.UseApplicationDirectory()
            Dim office As New Office()
            Dim committed As New CareManager("11111111")
            committed.SetCareManagerName("介護 太郎")
            committed.SetCommitmentOfficeNo("1310000305")
            office.AddCareManager(committed)

            Using owner As New Form(), form As New CareManagerForm()
                owner.Show()
                Answering(Sub() form.ShowDialog(owner, office), form,
                    Sub()
                        FindControl(Of Button)(form, "btn_Up").PerformClick()
                        FindControl(Of Button)(form, "btn_Down").PerformClick()
                        FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_CareManagerNo").Text = "22222222"
                        FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_CareManagerName").Text = "介護 花子"
                        FindControl(Of Button)(form, "btn_Down").PerformClick()
                        FindControl(Of Button)(form, "btn_Kakutei").PerformClick()
                    End Sub)
            End Using

            Dim added As CareManager = office.GetCareManagers().Cast(Of CareManager)().Single(Function(m) m.GetCareManagerNo() = "22222222")
            Assert.Equal(String.Empty, added.GetCommitmentOfficeNo())
        End Sub

        ''' <summary>
        ''' After 登録 of an opened office (OfficeLedgerController.ModifyOffice), a change the
        ''' screen makes to that office and does not save stays out of what GetOffice reads.
        ''' </summary>
        <Fact>
        Public Sub AnUnsavedChangeAfterAModifyIsNotRead()
            Foundation.UseApplicationDirectory()
            Using New SavedDatabase()
                Dim controller As New OfficeLedgerController()
                controller.RegistOffice(NewOffice("1300000306", "保存ケアセンター"))
                Dim found As Office = controller.GetOffice("1300000306")
                controller.ModifyOffice(found)
                found.SetOfficeName("未保存ケアセンター")
                Assert.Equal("保存ケアセンター", controller.GetOffice("1300000306").GetOfficeName())
            End Using
        End Sub

        ''' <summary>
        ''' OfficeLedgerAddressForm opened with no address (as after ClearAddress): 確定 of an address
        ''' typed in hands it back through the ByRef argument.
        ''' </summary>
        <Fact>
        Public Sub TheAddressDialogOpenedWithoutAnAddressHandsBackTheOneEntered()
            Foundation.UseApplicationDirectory()
            Using owner As New Form(), form As New OfficeLedgerAddressForm()
                owner.Show()
                Dim address As OfficeAddress = Nothing
                Dim shown As List(Of String) = Answering(
                    Sub() form.ShowDialog(owner, address), form,
                    Sub()
                        FindControl(Of GrapeCity.Win.Editors.GcTextBox)(form, "ied_Shozaichi1").Text = "千代田区霞が関"
                        FindControl(Of Button)(form, "btn_Kakutei").PerformClick()
                    End Sub)
                Assert.Empty(shown)
                Assert.Equal("千代田区霞が関", address.GetAddress1())
            End Using
        End Sub

#Region "Steps of the screens"

        ''' <summary>
        ''' As the screens build it: the office (number, name, the first office type of
        ''' OfficeLedgerDataController.GetOfficeTypes, own office), the services 43 and 11 from
        ''' OfficeLedgerDataController.GetServiceKinds (介護) from 2024/04 as OfficeServiceInfoControl
        ''' adds them, one care manager as CareManagerForm adds it.
        ''' </summary>
        Private Shared Function NewOffice(ByVal officeNo As String, ByVal name As String) As Office
            Dim data As New OfficeLedgerDataController()
            Dim office As New Office()
            office.SetOfficeNo(officeNo)
            office.SetOfficeName(name)
            office.SetBusinessOfficeType(CType(data.GetOfficeTypes()(0), CodeName).GetCode())
            office.SetOwnOffice(True)
            For Each kind As ServiceKind In data.GetServiceKinds(ServiceType.Kaigo)
                If kind.GetServiceKindCode() = "43" OrElse kind.GetServiceKindCode() = "11" Then
                    Dim service As New OfficeService(ServiceType.Kaigo, kind.GetServiceKindCode(), Month)
                    service.SetEndMonth(kind.GetEndMonth())
                    office.AddOfficeService(service, Office.buttonModule.Update)
                End If
            Next
            Dim manager As New CareManager("11111111")
            manager.SetCareManagerName("介護 太郎")
            office.AddCareManager(manager)
            Return office
        End Function

        ''' <summary>The office of the number in the screen's list (OfficeLedgerController.GetOffices), or Nothing.</summary>
        Private Shared Function Listed(ByVal controller As OfficeLedgerController, ByVal officeNo As String) As Office
            For Each office As Office In controller.GetOffices()
                If office.GetOfficeNo().Equals(officeNo) Then Return office
            Next
            Return Nothing
        End Function

        Private Shared Function Codes(ByVal services As IList) As String()
            Return services.Cast(Of OfficeService)().Select(Function(s) s.GetServiceKindCode()).OrderBy(Function(c) c).ToArray()
        End Function

#End Region

    End Class

End Namespace
