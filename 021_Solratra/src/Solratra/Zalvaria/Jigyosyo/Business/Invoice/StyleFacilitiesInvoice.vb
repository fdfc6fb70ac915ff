' Builds the resident detail lines for food and room costs on facility-style invoices, and works
' out each line's days, cost, insurance claim, public-expense share and user share. The
' constructors add helper objects based on the style number and the service month. For styles 08,
' 09 and 10 that includes the SpecificImprisonedPersonInvoice that every detail method below
' writes through. CreateImprisonedPersonDetail reads the office services, the user's cost limits
' and the existing detail lines, totals service counts per room type and calls
' AssembleImprisonedPersonDetail once per generated line. The add, update and check methods then
' cap days at hospitalization days, plus staying-out days for room lines, and the CSV method
' writes one row per stored line.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice

    ''' <summary>
    ''' ŽÀÑî•ñì¬ƒXƒ^ƒCƒ‹ŽOˆ”îƒNƒ‰ƒX
    '''   8Ši”@j¬‹L‹’nˆæ•Pœ‰ƒOƒ‹[ƒv‚ÆA
    '''    AŠ@”\Œˆ‘Ö³–±gÌŒˆƒOƒ‹[ƒv‚ğŠÜ‚Ş
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleFacilitiesInvoice
        Inherits OptionStyleInvoice

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            ' The parameterless form only runs the base constructor, so none of the
            ' style-dependent helpers below are created.
            MyBase.New()
        End Sub

        ''' <summary>
        ''' ƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="serviceYmm">ƒT[ƒrƒXÝ’èN“x</param>
        ''' <param name="invoiceYmmSeqNo">ŽÀÑ“üŒÉ”ÔžË</param>
        ''' <param name="styleNo">ƒXƒ^ƒCƒ‹”Ô†</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' The base constructor runs first; the style-specific helpers are then added on top of
            ' whatever it set up.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)

            ''@ŽÀÑ“üŒÉó‰îî•ñƒCƒ“ƒXƒ^ƒ“ƒX¶¬
            If styleNo.Equals("08") OrElse styleNo.Equals("09") OrElse styleNo.Equals("10") Then
                Me.imprisonedPerson = New SpecificImprisonedPersonInvoice
            End If
            ' The month test builds a first-of-month date from the service month. For example,
            ' "201203" becomes "20120301", which is earlier than 20120401, so style 09 gets
            ' RecuperationEmergencyInvoice for that month and RecuperationEmergencySyoteiInvoice
            ' from "201204" onward.
            Select Case styleNo
                Case "09"
                    '''@‹}‹’ó‘Ô‰Á”Z‹@”\”ïTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    If DateUtil.ToDate("20120401") <= DateUtil.ToDate(serviceYmm & "01") Then
                        recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice
                    Else
                        recuperationEmergency = New RecuperationEmergencyInvoice
                    End If
                    '''@ŽÀÑ“üŒÉŒˆ•ˆî•ñTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    If DateUtil.ToDate("20080501") <= DateUtil.ToDate(serviceYmm & "01") Then
                        consulation = New SpecificConsultationInvoice
                    End If
                ' Style 10 gets the consultation helper for every service month.
                Case "10"
                    '''@ŽÀÑ“üŒÉŒˆ•ˆî•ñTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    consulation = New SpecificConsultationInvoice
            End Select

        End Sub

        ''' <summary>
        ''' ŽÀÑî•ñì¬î•ñƒRƒ“ƒXƒgƒ‰ƒNƒ^
        ''' </summary>
        ''' <param name="info">ŽÀÑî•ñì¬î•ñ</param>
        ''' <param name="user">ƒ†[ƒU[TO</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            ' Applies the same style and month rules as the other constructor, but each field is
            ' created only when it is still Nothing, so anything the base constructor built from
            ' the CreationInfo is kept.
            MyBase.New(info, user)
            ''@ŽÀÑ“üŒÉó‰îî•ñƒCƒ“ƒXƒ^ƒ“ƒX¶¬
            If info.GetStyleNo.Equals("08") OrElse info.GetStyleNo.Equals("09") OrElse info.GetStyleNo.Equals("10") Then
                If Me.imprisonedPerson Is Nothing Then
                    Me.imprisonedPerson = New SpecificImprisonedPersonInvoice
                End If
            End If
            Select Case info.GetStyleNo
                Case "09"
                    '''@‹}‹’ó‘Ô‰Á”Z‹@”\”ïTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    If DateUtil.ToDate("20120401") <= DateUtil.ToDate(info.GetServiceYmm & "01") Then
                        If Me.recuperationEmergencySyotei Is Nothing Then
                            recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice
                        End If
                    Else
                        If Me.recuperationEmergency Is Nothing Then
                            recuperationEmergency = New RecuperationEmergencyInvoice
                        End If
                    End If
                    '''@ŽÀÑ“üŒÉŒˆ•ˆî•ñTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    If DateUtil.ToDate("20080501") <= DateUtil.ToDate(info.GetServiceYmm & "01") Then
                        If Me.consulation Is Nothing Then
                            consulation = New SpecificConsultationInvoice
                        End If
                    End If
                Case "10"
                    '''@ŽÀÑ“üŒÉŒˆ•ˆî•ñTOƒCƒ“ƒXƒ^ƒ“ƒX¶¬
                    If Me.consulation Is Nothing Then
                        consulation = New SpecificConsultationInvoice
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' “üŒÉŽÒÚ×ı•ñ‚ğì¬‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CreateImprisonedPersonDetail()

            ' Stays Nothing for life-insurance users, and the room-type loop below reads it only
            ' in the branch for other users.
            Dim foodCost As UserFoodResidenceCost = Nothing

            '''@Ši”@·ˆøŒãŠz‚Í”ñ‘ÎÛj
            ''@‚Ü‚½‚Í¬‰ÆŒvæês‚ÆXV‚·‚ê‚ÎOKj
            '@‘2‚J‹LŒ^E‹@”\Œˆ‘ÖìŠ‚ÉŒŽŠÔÒ‚­Š¦ÎÛ
            '@‘2‚Q‚P‹LŒ^E‚Q‚R‹LŒ^E¬‹L‹’‚Å‚うİ_‹Æ‘Ô¬™iSj100•ª‚Ì€‚P‚OOˆÈã
            Try
                '‰îî•ñ‚ÌÝ’èüŒé‚ªòoÏ‚İˆÈŠO‚Ìê‡‚±‚Ì‚Ü‚Ü”²‚¯‚é
                If Master.ServiceMaster.GetInstance.IsLoaded = False Then
                    Exit Sub
                End If

                ' Users flagged with more public assistances get no generated resident details at
                ' all.
                If Me.basicInvoice.IsMorePublicAssistances Then
                    Exit Sub
                End If

                ' The office services for the login office, the service month and this style. An
                ' empty list means nothing is configured, so no lines are made.
                Dim listService As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(Me.GetServiceYmm, Me.basicInvoice.GetStyleNo)
                If listService.Count = 0 Then
                    '–¢Ý’è‚Ånull
                    Exit Sub
                End If

                Dim service As OfficeService = Nothing

                '''@•ÛŒ¯‚Ì‘ÎÛŽ–‹Æ‚𑌟‚·‚é
                Dim totalInfoList As IList = Me.detailInvoice.GetTotalList
                ' Generation needs exactly one total entry, because its service kind code selects
                ' the office service below. Zero or several totals mean no lines are made.
                If totalInfoList.Count <> 1 Then
                    Exit Sub
                End If

                ' Finds the office service whose kind code matches the single total's kind code;
                ' its costs price the new lines.
                For cnt As Integer = 0 To listService.Count - 1
                    service = DirectCast(listService(cnt), OfficeService)
                    If DirectCast(totalInfoList(0), TotalInfo).GetServiceKindCode = service.GetServiceKindCode Then
                        Exit For
                    End If
                Next

                ' For users without life insurance, the food line is added only when the user's
                ' food limit is marked as target and there is at least one hospitalization day. An
                ' empty room type makes the detail code end in "11".
                If Me.basicInvoice.GetUser.IsLifeInsurance = False Then
                    foodCost = Me.basicInvoice.GetUser.GetUserFoodResidenceCost(Me.GetServiceYmm)
                    '‚P^D	@‚·‚İ‚â‚©‚És‚Ì€–Ú
                    '‘Î‰ž‚·‚éƒRƒ“ƒgƒ[ƒ‹ƒ}ƒXƒ^.”ï—p–¢gp‚ª‚P‚ÅA“üŒÉİ’èŽÒî•ñ.“üŒÉŽÒî•ñîŒÉ“ú”‚P‚O
                    If foodCost Is Nothing Then Exit Sub
                    Dim foodLimitCost As UserLimitCost = foodCost.GetFoodLimitCost
                    If foodLimitCost.IsTarget AndAlso Me.basicInvoice.GetHospitalizationDays > 0 Then
                        'Ši”@—¿‹àŽsŒß“]ÔÃÞ×Ä°¬
                        Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(service.GetServiceKindCode, service.GetFoodResidentCost.GetFoodCost, Me.basicInvoice.GetHospitalizationDays, foodLimitCost, String.Empty))
                    End If
                Else
                    ' For life-insurance users the food line is built with no limit, so its limit
                    ' becomes 0 and its insurance claim is not set.
                    If Me.basicInvoice.GetHospitalizationDays > 0 Then
                        'Ši”@—¿‹àŽsŒß“]ÔÃÞ×Ä°¬
                        Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(service.GetServiceKindCode, service.GetFoodResidentCost.GetFoodCost, Me.basicInvoice.GetHospitalizationDays, Nothing, String.Empty))
                    End If
                End If

                ' Totals the service counts of the existing detail lines per room type. For
                ' example, two lines of room type "2" with counts 10 and 5 give a key "2" with the
                ' value 15. Room type codes, including the empty one, become keys as they stand.
                Dim detailList As IList = Me.detailInvoice.GetImprisonedPersonDetail
                Dim serviceCountdic As Hashtable = New Hashtable

                For Each info As DetailInfo In detailList
                    '‘2‚J‹LŒ^E‹@”\Œˆ‘Ö‚Ì×ı•ñ‚Ìî•ñ‚²‚Æ‚Ì“ü—ÍŒŒ”ãŒv‚±‚±‚Å‹à…æ‚éˆ—í
                    If serviceCountdic.ContainsKey(info.GetCareService.GetControlConfiguration.GetServiceRoomType) = False Then
                        serviceCountdic.Add(info.GetCareService.GetControlConfiguration.GetServiceRoomType, info.GetServiceCount)
                    Else
                        Dim frontcount As Short = CShort(serviceCountdic(info.GetCareService.GetControlConfiguration.GetServiceRoomType))
                        '•Û‘¶
                        serviceCountdic(info.GetCareService.GetControlConfiguration.GetServiceRoomType()) = CShort(frontcount + info.GetServiceCount)
                    End If
                Next

                ''Ä¼Ø°¼®İü°˜AŠ û “™‚Å“üŒÉŽÒîŒÉî•ñ‚ÌŠ|‚©‚é“üŒÉŠÂŠˆƒTƒ“ƒvƒ‹‚ÌÚ×ı•ñ‚ğî‰ñ¬‚·‚é
                If Me.basicInvoice.GetUser.IsLifeInsurance = False Then
                    Dim frontTypeserviceRoom As String
                    For Each frontTypeserviceRoom In serviceCountdic.Keys
                        Dim userLimit As UserLimitCost = Nothing
                        Dim amountCost As Integer = 0

                        Select Case frontTypeserviceRoom
                            Case "1"
                                userLimit = foodCost.GetUnitPrivateRoomLimitCost
                                amountCost = service.GetFoodResidentCost.GetUnitPrivateRoomCost()
                            Case "2"
                                userLimit = foodCost.GetUnitSemiprivateRoomLimitCost
                                amountCost = service.GetFoodResidentCost.GetUnitSemiPrivateRoomCost
                            Case "3"
                                '''@’b‚µ‚½‚¢ŽÒŽ¡İ‚Ânod003A‚»‚êˆÈŠO‚Ânod004O”@‚ğ“Ç‚Ş
                                If CType(listService(0), OfficeService).GetServiceKindCode().Equals("51") OrElse CType(listService(0), OfficeService).GetServiceKindCode().Equals("54") Then

                                    userLimit = foodCost.GetPrivateTokuyouLimitCost
                                Else
                                    userLimit = foodCost.GetPrivateRoukenLimitCost
                                End If
                                amountCost = service.GetFoodResidentCost.GetPrivateRoomCost()
                            Case "4"
                                userLimit = foodCost.GetLargeRoomLimitCost
                                amountCost = service.GetFoodResidentCost.GetLargeRoomCost()
                        End Select
                        '«İÌ§¨³‚Ìê‡‚Ìó‰î”Æ‹æ•ªÚ×¶¬
                        If userLimit IsNot Nothing Then
                            '‚P^D@‚·‚İ‚â‚©‚És‚Ì€–Ú
                            '‘Î‰ž‚·‚éƒRƒ“ƒgƒ[ƒ‹ƒ}ƒXƒ^.”ï—p–¢gp‚ª‚P‚ÅA“üŒÉİ’èŽÒî•ñ.“üŒÉŽÒî•ñîŒÉ“ú”‚P‚O
                            If userLimit.IsTarget Then
                                ' The day count of the new line is the summed service count for
                                ' that room type, not the hospitalization days.
                                Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(service.GetServiceKindCode(), amountCost, CType(serviceCountdic(frontTypeserviceRoom), Short), userLimit, frontTypeserviceRoom))
                            End If
                        End If
                    Next
                Else
                    ' Life-insurance users get a generated room line only for room type "4",
                    ' priced at the office large-room cost with no limit.
                    Dim frontTypeserviceRoom As String
                    For Each frontTypeserviceRoom In serviceCountdic.Keys
                        If frontTypeserviceRoom.Equals("4") Then
                            Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(service.GetServiceKindCode, service.GetFoodResidentCost.GetLargeRoomCost(), CType(serviceCountdic(frontTypeserviceRoom), Short), Nothing, frontTypeserviceRoom))
                        End If
                    Next
                End If

            Catch ex As BusinessException
                ' Business exceptions are passed on to the caller unchanged. No handler here
                ' covers other exception types, so they propagate as well.
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' Returns the maximum number of days for a resident detail of the given service.
        ''' </summary>
        ''' <param name="care">Care service</param>
        ''' <returns>Maximum days</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetMaxImprisonedPersonDetailDays(ByVal care As CareService) As Integer

            ' Lines with a room type may count staying-out nights as well. For example, 20
            ' hospitalization days and 3 staying-out days give 23 for a room line and 20 for a
            ' food line, whose room type is empty.
            Dim days As Short = Me.basicInvoice.GetHospitalizationDays
            If care.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) = False Then
                days += Me.basicInvoice.GetStayingOutOvernightDays
            End If
            Return days
        End Function

        ''' <summary>
        ''' Šù‘¶‚Ì“üŒÉƒIƒvƒVƒ‡ƒ“×ı•ñ‚ğ‘‚â‚·
        '''   @ƒIƒvƒVƒ‡ƒ“”ŒÄñ‚Í‘Ñ—Áo”Œ‚ÌØ‚èô‚ÄŽg—p
        ''' </summary>
        ''' <param name="detail">“üŒÉŽÒÚ×ı•ñTO</param>
        ''' <remarks></remarks>
        Public Overrides Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

            ' Uses the same day rule as GetMaxImprisonedPersonDetailDays, so a manually added line
            ' gets the same cap as a generated one.
            Dim days As Short = Me.basicInvoice.GetHospitalizationDays
            If detail.GetCareService.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) = False Then
                days += Me.basicInvoice.GetStayingOutOvernightDays
            End If
            ' The resident detail holder receives the line together with its day cap.
            Me.imprisonedPerson.AddImprisonedPersonDetail(detail, days)
        End Sub

        ''' <summary>
        ''' Šù‘¶‚Ì“üŒÉŽÒ×ı•ñ‚ğXV‚·‚é
        ''' </summary>
        ''' <param name="detail">“üŒÉŽÒÚ×TO</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)
            'Š¦ægpƒRƒ“ƒgƒ[ƒ‹ƒ}ƒXƒ^.30¦’Y‰ï•Û°Œ±‘Î‰ž‚©”»’f‚·‚é
            Dim days As Short = Me.basicInvoice.GetHospitalizationDays
            ' Uses the same day cap as adding, so an update cannot allow more days than an insert
            ' would.
            If detail.GetCareService.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) = False Then
                days += Me.basicInvoice.GetStayingOutOvernightDays
            End If
            Me.imprisonedPerson.UpdateImprisonedPersonDetail(detail, days)
        End Sub


        ''' <summary>
        ''' ì¬‚³‚ê‚½“üŒÉŽÒÚ×ı•ñ‚ğ”»’fî•ñ‚ğ—p‚¢‚Ä”»’f‚·‚éB
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CheckImprisonedPersonDetail()
            ''''      ‘Î‰ž‚·‚éƒRƒ“ƒgƒ[ƒ‹ƒ}ƒXƒ^.30¦’Y‰ï•Û°Œ±‘Î‰ž‚©”»’f‚·‚é
            '''@‰îî•ñ‚Ì×ı‚ª‚ ‚éê‡@Ši”@•ª”»’f‚ğs‚¤

            Me.imprisonedPerson.CheckImprisonedPersonDetail(Me.basicInvoice.GetHospitalizationDays, CType(Me.basicInvoice.GetHospitalizationDays + Me.basicInvoice.GetStayingOutOvernightDays, Short))

        End Sub

        ''' <summary>
        ''' “üŒÉŽÒÚ×ı•ñTO‚ğì¬‚·‚é
        ''' </summary>
        ''' <param name="serviceKindCode">ƒT[ƒrƒXí—ÞƒR[ƒh</param>
        ''' <param name="officeCost">Ši”@</param>
        ''' <param name="days">“ú”</param>
        ''' <param name="foodCost">‚o‚sigDK‚Ì‚İj</param>
        ''' <param name="serviceRoomType">ii‚h(”@@@‚ª‚Ì‚İ‚Ågxtype)×ıTYPE</param>
        ''' <returns>‚¶‚£‚¤‚ğÚ×̕TO</returns>
        ''' <remarks></remarks>
        Protected Function AssembleImprisonedPersonDetail(ByVal serviceKindCode As String, ByVal officeCost As Integer, _
       ByVal days As Short, ByVal foodCost As UserLimitCost, ByVal serviceRoomType As String) As SpecificImprisonedPersonDetail

            ' Every generated line carries service kind code "59". The office kind code passed in
            ' only shapes the detail code used for the master lookup.
            Dim detail As SpecificImprisonedPersonDetail = New SpecificImprisonedPersonDetail
            ' 特定入所者介護サービス費のサービス種類コード
            detail.SetServiceKindCode("59")

            ' The detail code is the office kind code plus "11" for a food line, or plus "2" and
            ' the room type for a room line. For example, kind "52" with room type "3" gives
            ' "5223".
            Dim serviceKindDetailCode As String = serviceKindCode
            '”‚©””‚©‚ğ”»’f
            If serviceRoomType.Equals(String.Empty) Then
                serviceKindDetailCode = serviceKindDetailCode & "11"
            Else
                serviceKindDetailCode = serviceKindDetailCode & "2" & serviceRoomType
            End If

            Try
                ' The care service is looked up by "59", the detail code and the service month,
                ' and its item code is copied onto the line.
                Dim careService As CareService = Master.ServiceMaster.GetInstance.GetInvoiceCareService(detail.GetServiceKindCode, serviceKindDetailCode, Me.GetServiceYmm)
                detail.SetCareService(careService)
                detail.SetServiceItemCode(careService.GetServiceItemCode)

                ' Without a user limit the load limit is 0. Because the insurance claim is set
                ' only for users without life insurance, a zero limit never reduces a
                ' life-insurance user's public-expense amount.
                detail.SetCostUnitPrice(officeCost)
                If foodCost Is Nothing Then
                    detail.SetAmountLoadLimit(0)
                Else
                    detail.SetAmountLoadLimit(CInt(foodCost.GetCost))
                End If
                ' costUint is the smaller of the unit price and the limit. For example, a price of
                ' 1392 with a limit of 820 gives 820, while a price of 650 with the same limit
                ' gives 650.
                Dim costUint As Integer = detail.GetCostUnitPrice

                If costUint > detail.GetAmountLoadLimit Then
                    costUint = detail.GetAmountLoadLimit
                End If
                detail.SetDays(days)

                ' The full cost is price times days. For example, 1392 × 10 = 13920.
                detail.SetAmountCost(officeCost * days)

                ' The insurance part is the price above the limit for each day, so (1392 − 820) ×
                ' 10 = 5720. For life-insurance users it is left unset.
                If Me.basicInvoice.GetUser.IsLifeInsurance = False Then
                    detail.SetInsuranceAmountClaimed((officeCost - costUint) * days)

                End If

                ' The public-expense slots are read by index 1 up to PublicExpenseMaxCount, so
                ' this list must hold at least that many entries.
                Dim listPublicExpenseService As IList = Me.GetUsePublicExpenseServiceList(serviceKindCode)

                ' Only the first slot flagged as specific entrance gets the days and an amount.
                ' For users without life insurance the amount is days times the capped price (10 ×
                ' 820 = 8200); for life-insurance users it is days times the full price.
                Dim index As Short
                For index = 1 To DetailInfo.PublicExpenseMaxCount
                    Dim serv As PublicExpenseService = DirectCast(listPublicExpenseService(index - 1), PublicExpenseService)
                    If serv.IsSpecificEntrance Then
                        detail.SetPublicExpenseDays(days, index)
                        If Me.basicInvoice.GetUser.IsLifeInsurance = False Then
                            detail.SetPublicExpenseWeightedAmount(days * costUint, index)
                        Else
                            detail.SetPublicExpenseWeightedAmount(days * detail.GetCostUnitPrice, index)
                        End If
                        Exit For
                    End If
                Next

                ' ‘ÎÛŠz
                Dim totalcost As Long = detail.GetAmountCost - detail.GetInsuranceAmountClaimed

                ' The user's share is the full cost minus the insurance part minus every slot's
                ' public-expense amount. For example, 13920 − 5720 − 8200 = 0, and with no
                ' matching slot it would be 13920 − 5720 = 8200.
                For index = 1 To DetailInfo.PublicExpenseMaxCount
                    totalcost = totalcost - detail.GetPublicExpenseWeightedAmount(index)
                Next
                detail.SetUserWeightedAmount(totalcost)
                Return detail

            Catch ex As BusinessException
                ' Business exceptions from the lookup or the setters go back to the caller
                ' unchanged.
                Throw ex
            End Try
        End Function


        ''' <summary>
        ''' ŽÀÑî•ñì¬ƒtƒ@ƒCƒ‹CSVì¬ -“üŒÉŒv‰æ•”•ªAˆ{@“üŒÉŽÒîŒÉî•ñ‚Ìİ’èƒeƒL‚Æ‚­Ÿ°¼®İŽÒÚ×”ñ‘Î‰ž
        ''' </summary>
        ''' <param name="list">CSV—p¶¬ƒŠƒXƒgi•ÔˆøÚjio—Íj</param>
        ''' <param name="no">ŒŒ‚P‚T</param>
        ''' <param name="header">E®Ž®•W€“üŒÉƒwƒbƒ_‚pŽæ“¾</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

            Try
                ' With no resident detail holder, no CSV rows are written.
                If Me.imprisonedPerson IsNot Nothing Then
                    ' 1-based row counter, so the row is the last one when the counter equals
                    ' Count.
                    Dim outdayNo As Integer = 1
                    Dim detailList As IList = Me.imprisonedPerson.GetImprisonedPersonDetailList
                    Dim imprisons As SpecificImprisonedPerson = Me.imprisonedPerson.GetImprisonedPerson
                    ' Each stored line becomes one row made of the number, a "11" field, the
                    ' header and the line data. The last row's data comes from the parent resident
                    ' record given that line, and every other row's data comes from the line
                    ' itself.
                    For Each detail As SpecificImprisonedPersonDetail In detailList
                        If outdayNo = detailList.Count Then
                            list.Add(String.Concat(no, CSVUtil.ToCSV("11"), header, imprisons.GetCSVData(detail)))
                        Else
                            list.Add(String.Concat(no, CSVUtil.ToCSV("11"), header, detail.GetCSVData))
                        End If
                        outdayNo += 1
                    Next
                End If

            Catch ex As BusinessException
                ' Business exceptions during CSV building go back to the caller unchanged.
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' “üŒÉŒÂƒJƒƒ“—p‚É“üŒÉŒvæŠJn“ú‘O¨ü“ú‚ğ‰Á‚¦‚ÄŽæ“¾‚·‚é 
        ''' </summary>
        ''' <returns>“ú”</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetBasicDays() As Short

            ' ŽÀÑ“üŒÉi—¦“üŒÉj—a‰Æ“ú”+’Ê‰@“ú”
            Return Me.basicInvoice.GetHospitalizationDays + Me.basicInvoice.GetStayingOutOvernightDays

        End Function

    End Class

End Namespace
