' Builds the short-term option invoice: the constructors set up sub-invoice holders according to
' style number and service month, and CreateImprisonedPersonDetail adds lines for food cost and
' for room cost, capped by the user's limit amounts. The room line depends on detailInvoice
' already holding detail lines, whose service counts are summed by room type, so those details
' have to exist before it runs. The add, update, check, maximum-day and basic-day overrides all
' work from the basic invoice's service days. SetImprisonedPersonCSVData writes the lines held in
' imprisonedPerson as CSV rows, one per detail.
Imports Business.Util
Imports Business.Util.Message
Imports U_Logger = Business.Util.Logger

Namespace Business.Invoice
    ''' <summary>
    ''' ShortTermオプション請求管理クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleShortTermInvoice
        Inherits OptionStyleInvoice

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()

        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">サービス年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月内連番</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As Business.Ledger.MUser.TO.User)
            ' The base constructor runs first, and this form then replaces imprisonedPerson with a
            ' new object whether or not the base set one.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            imprisonedPerson = New [TO].SpecificImprisonedPersonInvoice()
            Select Case styleNo
                Case "05", "16", "29", "30"
                    recuperationEmergency = New Business.Invoice.TO.RecuperationEmergencyInvoice()
                    ' Both sides are dates built from the first day of the service month:
                    ' serviceYmm "200804" gives 2008-04-01, which is before 2008-05-01, so no
                    ' consultation holder is made; "200805" gets one.
                    If Util.DateUtil.ToDate("20080501") <= Util.DateUtil.ToDate(serviceYmm & "01") Then
                        consulation = New Business.Invoice.TO.SpecificConsultationInvoice()
                    End If
                Case "06", "17"
                    'コンストラクタでは、コントロールマスターが利用できないタイミングがあるため、実際に算定するのは、明細生成時に対応
                    consulation = New Business.Invoice.TO.SpecificConsultationInvoice()
            End Select
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="info"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Sub New(ByVal info As [TO].CreationInfo, ByVal user As Business.Ledger.MUser.TO.User)
            ' Unlike the other constructor, this one creates a holder only when the base
            ' constructor left it Nothing, so holders already filled from the creation info are
            ' kept.
            MyBase.New(info, user)
            If imprisonedPerson Is Nothing Then
                imprisonedPerson = New [TO].SpecificImprisonedPersonInvoice()
            End If
            Select Case info.GetStyleNo
                Case "05", "16", "29", "30"
                    If recuperationEmergency Is Nothing Then
                        recuperationEmergency = New Business.Invoice.TO.RecuperationEmergencyInvoice()
                    End If
                    If Util.DateUtil.ToDate("20080501") <= Util.DateUtil.ToDate(info.GetServiceYmm() & "01") Then
                        If Not consulation Is Nothing Then
                            ' Return only ends the constructor early; nothing follows the Select,
                            ' so the effect is the same as skipping the assignment.
                            Return
                        End If
                        consulation = New Business.Invoice.TO.SpecificConsultationInvoice()
                    End If
                Case "06", "17"
                    If consulation Is Nothing Then
                        'コンストラクタでは、コントロールマスターが利用できないタイミングがあるため、実際に算定するのは、明細生成時に対応
                        consulation = New Business.Invoice.TO.SpecificConsultationInvoice()
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' 入所者明細を作成
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CreateImprisonedPersonDetail()
            ' Each early Return below leaves imprisonedPerson without new lines instead of
            ' raising: a master that is not loaded, zero or several matching office services, or a
            ' user with no food and residence cost data all quietly produce no detail.
            Try
                'マスタが読み込めなければ帰る(開発中対応)
                If Not Business.Master.ServiceMaster.GetInstance().IsLoaded() Then
                    Return
                End If

                'サービス事業所を事業所台帳から取得
                Dim ofs As IList = Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice().GetOfficeServices(GetServiceYmm(), basicInvoice.GetStyleNo())
                'サービス事業所を特定
                If ofs.Count <> 1 Then
                    Return
                End If
                Dim officeService As Business.Ledger.MOffice.TO.OfficeService = ofs.Item(0)

                Dim fcl As Business.Ledger.MUser.TO.UserFoodResidenceCost = basicInvoice.GetUser().GetUserFoodResidenceCost(GetServiceYmm)
                If (fcl Is Nothing) Then
                    Return
                End If

                Dim ulc As Business.Ledger.MUser.TO.UserLimitCost = Nothing
                ' Text comparison of yyyymm strings: "202107" and earlier use the food limit,
                ' "202108" onward the short-stay food limit; this holds only while both strings
                ' keep the six-digit form.
                If GetServiceYmm() <= "202107" Then
                    '利用者負担第3段階以上の食費の者
                    ulc = fcl.GetFoodLimitCost
                Else
                    '食費(単価)
                    ulc = fcl.GetFoodTankiLimitCost
                End If

                '条件にあてはまるか
                If ulc.IsTarget AndAlso 0 < basicInvoice.GetServiceDays Then
                    'サービス種類コードや要介護区分と支給限度額が個別なので仮のコードで検索
                    Dim scd As String = officeService.GetServiceKindCode()
                    ' The office's service kind code is rewritten before lookup, "2A" to "27" and
                    ' "2B" to "28"; any other code passes through unchanged.
                    If scd.Equals("2A") Then
                        scd = "27"
                    ElseIf scd.Equals("2B") Then
                        scd = "28"
                    End If

                    ' An empty room type makes AssembleImprisonedPersonDetail append "11" to the
                    ' kind code, and the day count is the basic invoice's service days, not a sum
                    ' over details.
                    imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(scd, officeService.GetFoodResidentCost.GetFoodCost(), basicInvoice.GetServiceDays, ulc, String.Empty))
                End If

                '入所者明細（IDいらない)
                Dim list As IList = detailInvoice.GetImprisonedPersonDetail()
                '居室部屋区分ごとに日数を合算する
                Dim hs As New Hashtable()
                Dim rtStr As String = ""
                ' Details whose care service has combination type "3" are left out of the totals.
                ' For example, two details of room type "4" with counts 5 and 3 give hs("4") = 8.
                For Each dc As Business.Invoice.TO.DetailInfo In list
                    'コントロールマスタの居室部屋区分コード
                    If CType(dc.GetCareService(), Master.TO.Service).GetCombType() <> "3" Then
                        rtStr = dc.GetCareService.GetControlConfiguration.GetServiceRoomType()
                        If Not hs.ContainsKey(rtStr) Then
                            '初回
                            hs.Add(rtStr, dc.GetServiceCount())
                        Else
                            Dim cnt As Int16 = hs(rtStr)
                            '2回目以降
                            hs.Item(rtStr) = cnt + dc.GetServiceCount()
                        End If
                    End If
                Next

                ' A room line is made only when every counted detail shares one room type; mixed
                ' types or no counted details give none. In the single-type case rtStr, which
                ' holds the last room type seen, is that one key.
                If hs.Count = 1 Then

                    Dim ula As Business.Ledger.MUser.TO.UserLimitCost = Nothing
                    Dim officeCost As Integer = 0
                    ' Room types other than "1" to "4" leave ula as Nothing, and the check below
                    ' then adds no line.
                    Select Case rtStr
                        Case "1"
                            'ユニットタイプの個室
                            ula = fcl.GetUnitPrivateRoomLimitCost
                            officeCost = officeService.GetFoodResidentCost.GetUnitPrivateRoomCost
                        Case "2"
                            'ユニットタイプの準個室
                            ula = fcl.GetUnitSemiprivateRoomLimitCost
                            officeCost = officeService.GetFoodResidentCost.GetUnitSemiPrivateRoomCost
                        Case "3"
                            '特例優良事業所の場合（サービス種類コードが「21」 OR 「24」の場合）
                            If CType(ofs.Item(0), Business.Ledger.MOffice.TO.OfficeService).GetServiceKindCode.Equals("21") OrElse CType(ofs.Item(0), Business.Ledger.MOffice.TO.OfficeService).GetServiceKindCode.Equals("24") Then
                                ula = fcl.GetPrivateTokuyouLimitCost
                            Else
                                ula = fcl.GetPrivateRoukenLimitCost
                            End If
                            officeCost = officeService.GetFoodResidentCost.GetPrivateRoomCost
                        Case "4"
                            '多床室
                            Dim sctcl As String() = New String() {"21", "24", "51", "54"}
                            ' Text comparison again: through "202607" every office uses
                            ' GetLargeRoomLimitCost; after that, kind codes "21", "24", "51" and
                            ' "54" take GetLargeRoomLimitCost1 and all others
                            ' GetLargeRoomLimitCost3.
                            If GetServiceYmm() <= "202607" Then
                                ula = fcl.GetLargeRoomLimitCost
                            ElseIf sctcl.Contains(CType(ofs.Item(0), Business.Ledger.MOffice.TO.OfficeService).GetServiceKindCode) Then
                                ula = fcl.GetLargeRoomLimitCost1
                            Else
                                ula = fcl.GetLargeRoomLimitCost3
                            End If

                            officeCost = officeService.GetFoodResidentCost.GetLargeRoomCost
                    End Select

                    '支給限度額
                    If Not ula Is Nothing AndAlso ula.IsTarget Then
                        'サービス種類コードや要介護区分と支給限度額が個別なので仮のコードで検索
                        '基本部分　旧サービス種類コードから新サービス種類コードに変換する
                        Dim scd As String = officeService.GetServiceKindCode()
                        If scd.Equals("2A") Then
                            scd = "27"
                        ElseIf scd.Equals("2B") Then
                            scd = "28"
                        End If
                        ' Here the room type is passed, so the code becomes kind, then "2", then
                        ' the type; for example "27", "2" and "4" give "2724". The days are the
                        ' summed counts from hs.
                        imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(scd, officeCost, hs(rtStr), ula, rtStr))
                    End If
                End If
            Catch ex As BusinessException
                ' BusinessException is rethrown as it is; other exception types are not caught
                ' here and pass up unchanged.
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' The cap on detail days does not depend on the care service; it is the basic invoice's
        ''' service days.
        ''' </summary>
        Public Overrides Function GetMaxImprisonedPersonDetailDays(ByVal care As Business.Master.TO.CareService) As Integer
            Return basicInvoice.GetServiceDays()
        End Function

        Public Overrides Sub AddImprisonedPersonDetail(ByVal detail As Business.Invoice.TO.SpecificImprisonedPersonDetail)
            imprisonedPerson.AddImprisonedPersonDetail(detail, basicInvoice.GetServiceDays())
        End Sub

        Public Overrides Sub UpdateImprisonedPersonDetail(ByVal detail As Business.Invoice.TO.SpecificImprisonedPersonDetail)
            imprisonedPerson.UpdateImprisonedPersonDetail(detail, basicInvoice.GetServiceDays())
        End Sub

        Public Overrides Sub CheckImprisonedPersonDetail()
            ' The service day count is passed for both arguments.
            imprisonedPerson.CheckImprisonedPersonDetail(basicInvoice.GetServiceDays(), basicInvoice.GetServiceDays())
        End Sub

        ''' <summary>
        ''' 入所者明細情報を組み立てる
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="officeCost"></param>
        ''' <param name="days"></param>
        ''' <param name="cost"></param>
        ''' <param name="serviceRoomType"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Protected Function AssembleImprisonedPersonDetail(ByVal serviceKindCode As String, _
                        ByVal officeCost As Integer, _
                        ByVal days As Int16, _
                        ByVal cost As Business.Ledger.MUser.TO.UserLimitCost, _
                        ByVal serviceRoomType As String) As [TO].SpecificImprisonedPersonDetail
            '入所者明細
            Dim sid As [TO].SpecificImprisonedPersonDetail = New [TO].SpecificImprisonedPersonDetail()

            'サービス種類コード
            Dim sckc As String = serviceKindCode
            '併設型ではない場合、居室部屋区分はないので、ゲタに１を入れる
            If serviceRoomType.Equals(String.Empty) Then
                sckc = sckc & "11"
            Else
                sckc = sckc & "2" & serviceRoomType
            End If

            Try
                Dim service As Master.TO.CareService = Master.ServiceMaster.GetInstance().GetInvoiceCareService(sid.GetServiceKindCode, sckc, GetServiceYmm)
                sid.SetCareService(service)
                '2019年10月以降は「サービスコード」でデータ保持をする
                sid.SetServiceItemCode(service.GetServiceItemCode)
                'ユニットタイプ（個室）
                sid.SetCostUnitPrice(officeCost)
                '支給限度額
                sid.SetAmountLoadLimit(cost.GetCost)
                'ユニットタイプ（個室）
                Dim limit As Integer = sid.GetCostUnitPrice
                '支給限度額より大きい時は支給限度額で切り捨て
                If limit > sid.GetAmountLoadLimit Then
                    limit = sid.GetAmountLoadLimit
                End If
                '日数
                sid.SetDays(days)
                'ユニットタイプ（個室）
                Dim amountCost As Long = officeCost * days
                sid.SetAmountCost(amountCost)

                'Ｃ.被保険者に係る保険請求額
                sid.SetInsuranceAmountClaimed((officeCost - limit) * days)
                'D.被保険者が支払うべき額
                'A - B - C
                sid.SetUserWeightedAmount(sid.GetAmountCost - sid.GetInsuranceAmountClaimed)

            Catch ex As BusinessException
                Throw ex
            End Try

            Return sid
        End Function

        ''' <summary>
        ''' ImprisonedPersonのCSVデータを設定する
        ''' </summary>
        ''' <param name="list"></param>
        ''' <param name="no"></param>
        ''' <param name="header"></param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)
            Try
                ' With no holder, no CSV rows are added.
                If imprisonedPerson Is Nothing Then
                    Return
                End If

                ' len is a 1-based position, so it equals the list count only on the last detail.
                ' That row is written by the SpecificImprisonedPerson's GetCSVData with the detail
                ' passed in, and every earlier row by the detail's own GetCSVData. Each row begins
                ' with no, then the CSV form of "11", then header.
                Dim len As Integer = 1
                Dim l As IList = imprisonedPerson.GetImprisonedPersonDetailList()
                Dim p As [TO].SpecificImprisonedPerson = imprisonedPerson.GetImprisonedPerson()
                For Each d As [TO].SpecificImprisonedPersonDetail In l
                    If len = l.Count() Then
                        '最後の場合
                        list.Add(no & Util.CSVUtil.ToCSV("11") & header & p.GetCSVData(d))
                    Else
                        list.Add(no & Util.CSVUtil.ToCSV("11") & header & d.GetCSVData())
                    End If
                    len += 1
                Next
            Catch ex As BusinessException
                Throw ex
            End Try
        End Sub

        ''' <summary>
        ''' Basic days are the basic invoice's service days, the same value used for the day checks
        ''' above.
        ''' </summary>
        Public Overrides Function GetBasicDays() As Short
            Return basicInvoice.GetServiceDays
        End Function

    End Class
End Namespace
