' Supplies three invoice styles that plug into the shared invoice base classes by overriding their
' save, delete, calculation, option, CSV and public-expense hooks. Style02Invoice and
' StyleExternalUseInvoice leave nearly all of these hooks empty and report public expense as
' unusable with a zero weighted amount. They differ only in how they build the reduction list.
' StyleFacilitiesInvoice, built on OptionStyleInvoice, creates the extra sub-invoices its style
' number needs in its constructors. It then builds resident food and room cost detail rows from
' the login office's cost settings, the user's limit records and the day counts held in
' basicInvoice. Its day limits are hospitalization days, widened by overnight-out days for
' room-type rows, and the same rule is shared by add, update, check and GetBasicDays.
Imports System.Data
Imports Business.Ledger.MUser.TO
Imports Business.Master.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Invoice.TO
Imports Business.Invoice.DAO

Namespace Business.Invoice
    ''' <summary>
    ''' 行政への請求書（01）
    ''' </summary>
    ''' <remarks></remarks>
    Public Class Style02Invoice
        Inherits AbstractStyleInvoice

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">サービス年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月シーケンス</param>
        ''' <param name="styleNo">請求書の種類</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' Passes every argument unchanged to AbstractStyleInvoice; this style adds no
            ' construction logic of its own.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="info">作成情報</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            MyBase.New(info, user)
        End Sub

        ''' <summary>
        ''' 請求書を保存する際の処理を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub SaveStyleType(ByVal tx As IDbTransaction)
        End Sub

        ''' <summary>
        ''' 請求書を削除する際の処理を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub DeleteStyleType(ByVal tx As IDbTransaction)
        End Sub

        ''' <summary>
        ''' 請求書の計算を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcStyleType()
        End Sub

        ''' <summary>
        ''' オプション情報を総合計額情報に設定します
        ''' </summary>
        ''' <param name="total">総合計額情報</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetOptionInTotalCollection(ByRef total As TotalCollection)
        End Sub

        ''' <summary>
        ''' 取引量記録情報をCSVデータとして設定します
        ''' </summary>
        ''' <param name="list">出力リスト</param>
        ''' <param name="no">№</param>
        ''' <param name="header">CSVヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetTradingVolumeCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)
        End Sub

        ''' <summary>
        ''' 入所者情報をCSVデータとして設定します
        ''' </summary>
        ''' <param name="list">出力リスト</param>
        ''' <param name="no">№</param>
        ''' <param name="header">CSVヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)
        End Sub

        ''' <summary>
        ''' 公費を使用できるかどうかを検査します
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>true:使用できる、false:使用できない</returns>
        ''' <remarks></remarks>
        Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean
            ' Public expense is never usable for this style, whatever law number is passed, so the
            ' base class gets no public-expense share from here.
            Return False
        End Function

        ''' <summary>
        ''' 公費加重額を取得します
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>公費加重額</returns>
        ''' <remarks></remarks>
        Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long
            ' Returns zero for every law number, which matches the False returned by
            ' CheckOptionUsePublicExpense.
            Return 0
        End Function

        ''' <summary>
        ''' 減免連携情報リストへの追加対象を作成します
        ''' </summary>
        ''' <returns>減免連携情報リストへの追加対象</returns>
        ''' <remarks></remarks>
        Public Overrides Function CreateReductionInfo() As IList
            ' Delegates to the total info of the detail invoice, passing the basic invoice and
            ' Nothing as the second argument, so the reduction targets come entirely from the
            ' totals.
            Return detailInvoice.GetTotalInfoInvoice.CreateReduction(basicInvoice, Nothing)
        End Function

        ''' <summary>
        ''' オプション情報を削除します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub RemoveOption()
        End Sub

        ''' <summary>
        ''' オプション対象自己負担額を計算します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)
        End Sub

    End Class


    ''' <summary>
    ''' 対外取引様式（03）
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleExternalUseInvoice
        Inherits AbstractStyleInvoice

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">サービス年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月シーケンス</param>
        ''' <param name="styleNo">請求書の種類</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' Passes every argument unchanged to AbstractStyleInvoice; this style adds no
            ' construction logic of its own.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="info">作成情報</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            MyBase.New(info, user)
        End Sub

        ''' <summary>
        ''' 請求書を保存する際の処理を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub SaveStyleType(ByVal tx As IDbTransaction)
        End Sub

        ''' <summary>
        ''' 請求書を削除する際の処理を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub DeleteStyleType(ByVal tx As IDbTransaction)
        End Sub

        ''' <summary>
        ''' 請求書の計算を行います
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcStyleType()
        End Sub

        ''' <summary>
        ''' オプション情報を総合計額情報に設定します
        ''' </summary>
        ''' <param name="total">総合計額情報</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetOptionInTotalCollection(ByRef total As TotalCollection)
        End Sub

        ''' <summary>
        ''' 取引量記録情報をCSVデータとして設定します
        ''' </summary>
        ''' <param name="list">出力リスト</param>
        ''' <param name="no">№</param>
        ''' <param name="header">CSVヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetTradingVolumeCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)
        End Sub

        ''' <summary>
        ''' 入所者情報をCSVデータとして設定します
        ''' </summary>
        ''' <param name="list">出力リスト</param>
        ''' <param name="no">№</param>
        ''' <param name="header">CSVヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)
        End Sub

        ''' <summary>
        ''' 公費を使用できるかどうかを検査します
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>true:使用できる、false:使用できない</returns>
        ''' <remarks></remarks>
        Protected Overrides Function CheckOptionUsePublicExpense(ByVal lawNo As Short) As Boolean
            ' Public expense is never usable for this style, whatever law number is passed.
            Return False
        End Function

        ''' <summary>
        ''' 公費加重額を取得します
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>公費加重額</returns>
        ''' <remarks></remarks>
        Protected Overrides Function GetPublicExpenseWeightedAmount(ByVal lawNo As Short) As Long
            ' Returns zero for every law number, which matches the False returned by
            ' CheckOptionUsePublicExpense.
            Return 0
        End Function

        ''' <summary>
        ''' 減免連携情報リストへの追加対象を作成します
        ''' </summary>
        ''' <returns>減免連携情報リストへの追加対象</returns>
        ''' <remarks></remarks>
        Public Overrides Function CreateReductionInfo() As IList
            ' Returns Nothing rather than an empty list, so any caller that adds these targets to
            ' the reduction list has to handle a missing result.
            Return Nothing
        End Function

        ''' <summary>
        ''' オプション情報を削除します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub RemoveOption()
        End Sub

        ''' <summary>
        ''' オプション対象自己負担額を計算します
        ''' </summary>
        ''' <remarks></remarks>
        Protected Overrides Sub CalcOptionAmountClaimed(ByRef totalData As TotalCollection)
        End Sub

    End Class

    ''' <summary>
    ''' 施設等への請求（10）様式
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleFacilitiesInvoice
        Inherits OptionStyleInvoice

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="serviceYmm">サービス年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月シーケンス</param>
        ''' <param name="styleNo">請求書の種類</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            ' The base constructor runs first, and the sub-invoices below are then created
            ' according to the style number.
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)
            ' Style numbers 08, 09, 31 and 10 carry resident cost details, so they get a
            ' SpecificImprisonedPersonInvoice. Any other style leaves imprisonedPerson as the base
            ' constructor left it.
            If styleNo.Equals("08") OrElse styleNo.Equals("09") OrElse styleNo.Equals("31") OrElse styleNo.Equals("10") Then
                Me.imprisonedPerson = New SpecificImprisonedPersonInvoice
            End If
            ' Further parts depend on the style: 09 gets the Syotei emergency and consultation
            ' parts, 10 gets only consultation, and 31 gets the emergency and consultation parts.
            ' Unlike the CreationInfo constructor, these assignments are unconditional and replace
            ' any instance the base set.
            Select Case styleNo
                Case "09"
                    Me.recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice
                    Me.consulation = New SpecificConsultationInvoice
                Case "10"
                    Me.consulation = New SpecificConsultationInvoice
                Case "31"
                    Me.recuperationEmergency = New RecuperationEmergencyInvoice
                    Me.consulation = New SpecificConsultationInvoice
            End Select
        End Sub

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="info">作成情報</param>
        ''' <param name="user">利用者</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            MyBase.New(info, user)
            ' The style number is read from the creation info, and the mapping matches the other
            ' constructor.
            If info.GetStyleNo.Equals("08") OrElse info.GetStyleNo.Equals("09") OrElse info.GetStyleNo.Equals("31") OrElse info.GetStyleNo.Equals("10") Then
                ' The part is only created when the base constructor, which also received the
                ' creation info, left it Nothing, so instances already set there are kept.
                If Me.imprisonedPerson Is Nothing Then
                    Me.imprisonedPerson = New SpecificImprisonedPersonInvoice
                End If
            End If
            ' Uses the same style-to-part mapping as the other constructor, with each part guarded
            ' by its own Nothing check.
            Select Case info.GetStyleNo
                Case "09"
                    If Me.recuperationEmergencySyotei Is Nothing Then
                        Me.recuperationEmergencySyotei = New RecuperationEmergencySyoteiInvoice
                    End If
                    If Me.consulation Is Nothing Then
                        Me.consulation = New SpecificConsultationInvoice
                    End If
                Case "10"
                    If Me.consulation Is Nothing Then
                        Me.consulation = New SpecificConsultationInvoice
                    End If
                Case "31"
                    If Me.recuperationEmergency Is Nothing Then
                        Me.recuperationEmergency = New RecuperationEmergencyInvoice
                    End If
                    If Me.consulation Is Nothing Then
                        Me.consulation = New SpecificConsultationInvoice
                    End If
            End Select
        End Sub

        ''' <summary>
        ''' 入所者情報を作成します
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CreateImprisonedPersonDetail()
            ' A BusinessException raised anywhere below is rethrown from the Catch block, and
            ' other exceptions propagate unchanged.
            Try
                Dim pc As UserFoodResidenceCost = Nothing
                ' Nothing is built until the service master is loaded, because
                ' AssembleImprisonedPersonDetail looks up care services in it.
                If Not Business.Master.ServiceMaster.GetInstance().IsLoaded() Then
                    Return
                End If
                ' When basicInvoice reports IsMorePublicAssistances, no automatic resident rows
                ' are added at all.
                If basicInvoice.IsMorePublicAssistances() Then
                    Return
                End If
                ' Fetches the login office's services for this service month and style. With none
                ' there is no price source, so the method returns.
                Dim trueOfficeServices As IList = Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(GetServiceYmm, basicInvoice.GetStyleNo)
                If trueOfficeServices.Count = 0 Then
                    Return
                End If
                Dim officeService As OfficeService = Nothing
                ' The matching loop needs exactly one total record, so zero or several totals
                ' leave the resident details unchanged.
                Dim totals As IList = detailInvoice.GetTotalList
                If totals.Count <> 1 Then
                    Return
                End If
                ' Picks the office service whose kind code equals the single total's kind code. If
                ' none matches, officeService is left as the last entry of the list, and that
                ' entry's prices are used.
                For index As Integer = 0 To trueOfficeServices.Count - 1
                    officeService = DirectCast(trueOfficeServices(index), OfficeService)
                    If (DirectCast(totals(0), TotalInfo).GetServiceKindCode = officeService.GetServiceKindCode()) Then
                        '選択された事業所のサービス種類コードが施設等への請求の合計レコードのサービス種類コードと等しい、つまり事業所の種類と施設等への請求の種類が同じならを現す
                        Exit For
                    End If
                Next

                'ここはそのサービスがLife保険関連ならば入らない
                If basicInvoice.GetUser.IsLifeInsurance = False Then
                    ' Users outside life insurance need a food and residence limit record for the
                    ' month. Without one, the method returns before any food or room row is added.
                    pc = basicInvoice.GetUser.GetUserFoodResidenceCost(GetServiceYmm)
                    If pc Is Nothing Then
                        Return
                    End If

                    Dim fc As UserLimitCost = Nothing

                    ' Year-month strings of equal length order correctly as text. Months up to the
                    ' cutoff use the older food limit, and later months use the facility food
                    ' limit.
                    If GetServiceYmm <= "202107" Then
                        fc = pc.GetFoodLimitCost()
                    Else
                        fc = pc.GetFoodShisetsuLimitCost()
                    End If
                    ' The food row is added only when the limit applies to the user and there is
                    ' at least one hospitalization day. Its room type is empty, which
                    ' AssembleImprisonedPersonDetail turns into the 11 suffix.
                    If fc.IsTarget AndAlso basicInvoice.GetHospitalizationDays > 0 Then
                        imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(officeService.GetServiceKindCode, officeService.GetFoodResidentCost.GetFoodCost(), basicInvoice.GetHospitalizationDays, fc, String.Empty))
                    End If
                Else
                    ' Life-insurance users get the food row with no limit record, so its load
                    ' limit becomes zero.
                    If basicInvoice.GetHospitalizationDays > 0 Then
                        imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(officeService.GetServiceKindCode, officeService.GetFoodResidentCost.GetFoodCost(), basicInvoice.GetHospitalizationDays, Nothing, String.Empty))
                    End If
                End If

                ' Sums service counts per room type over the detail invoice's resident rows,
                ' skipping services whose combination type is 3. For example, room-type 1 rows of
                ' 10 and 5 days plus a room-type 4 row of 3 days give {1: 15, 4: 3}.
                Dim filteredImpList As IList = detailInvoice.GetImprisonedPersonDetail
                Dim h As Hashtable = New Hashtable
                For Each total As DetailInfo In filteredImpList
                    If Not DirectCast(total.GetCareService, Service).GetCombType = "3" Then
                        If Not h.ContainsKey(total.GetCareService.GetControlConfiguration.GetServiceRoomType) Then
                            h.Add(total.GetCareService.GetControlConfiguration.GetServiceRoomType, total.GetServiceCount)
                        Else
                            ' The stored total is read back as Short before the next count is
                            ' added, so each running total must fit in a Short.
                            Dim dDays As Short = CShort(h(total.GetCareService.GetControlConfiguration.GetServiceRoomType))
                            h.Item(total.GetCareService.GetControlConfiguration.GetServiceRoomType) = dDays + total.GetServiceCount
                        End If
                    End If

                Next

                If basicInvoice.GetUser.IsLifeInsurance = False Then

                    ' Each room type is matched to its user limit and its office price. Keys other
                    ' than 1 to 4 leave fc as Nothing and are skipped.
                    For Each key As String In h.Keys
                        Dim fc As UserLimitCost = Nothing
                        Dim fcPrice As Integer = 0
                        Select Case key
                            Case "1"
                                fc = pc.GetUnitPrivateRoomLimitCost()
                                fcPrice = officeService.GetFoodResidentCost.GetUnitPrivateRoomCost()
                            Case "2"
                                fc = pc.GetUnitSemiprivateRoomLimitCost()
                                fcPrice = officeService.GetFoodResidentCost.GetUnitSemiPrivateRoomCost()
                            Case "3"
                                ' For private rooms, the kind code of the first office service,
                                ' not of the matched officeService, chooses between the two
                                ' private-room limits.
                                If DirectCast(trueOfficeServices(0), OfficeService).GetServiceKindCode.Equals("51") OrElse DirectCast(trueOfficeServices(0), OfficeService).GetServiceKindCode.Equals("54") Then
                                    fc = pc.GetPrivateTokuyouLimitCost()
                                Else
                                    fc = pc.GetPrivateRoukenLimitCost
                                End If
                                fcPrice = officeService.GetFoodResidentCost.GetPrivateRoomCost
                            Case "4"
                                Dim serviceKind As String() = {"21", "24", "51", "54"}
                                ' For large rooms, months up to the cutoff use the single
                                ' large-room limit. Later months use the first or the third
                                ' large-room limit, depending on whether the first office
                                ' service's kind code is in serviceKind.
                                If GetServiceYmm <= "202607" Then
                                    fc = pc.GetLargeRoomLimitCost()
                                ElseIf serviceKind.Contains(DirectCast(trueOfficeServices(0), OfficeService).GetServiceKindCode) Then
                                    fc = pc.GetLargeRoomLimitCost1()
                                Else
                                    fc = pc.GetLargeRoomLimitCost3()
                                End If
                                fcPrice = officeService.GetFoodResidentCost.GetLargeRoomCost
                        End Select
                        ' A room row is added only when a limit exists and applies to the user,
                        ' and it uses the summed days for that room type.
                        If Not fc Is Nothing Then
                            If fc.IsTarget Then
                                imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(officeService.GetServiceKindCode, fcPrice, CShort(h(key)), fc, key))
                            End If
                        End If
                    Next
                Else
                    ' Life-insurance users only get a large-room row (key 4), priced at the office
                    ' large-room cost with no limit record.
                    For Each key As String In h.Keys
                        If key.Equals("4") Then
                            imprisonedPerson.AddNoCheckImprisonedPersonDetail(AssembleImprisonedPersonDetail(officeService.GetServiceKindCode, officeService.GetFoodResidentCost.GetLargeRoomCost(), CShort(h(key)), Nothing, key))
                        End If
                    Next
                End If

            Catch ex As BusinessException
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' 最大入所者対応日数を取得します
        ''' </summary>
        ''' <param name="care">サービス</param>
        ''' <returns>最大入所者対応日数</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetMaxImprisonedPersonDetailDays(ByVal care As CareService) As Integer

            ' Rows whose service has a room type may also count overnight-out days. For example,
            ' 20 hospitalization days and 3 overnight days give 20 for an empty room type and 23
            ' for a room service.
            Dim days As Short = basicInvoice.GetHospitalizationDays
            If Not care.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) Then
                days += basicInvoice.GetStayingOutOvernightDays
            End If
            Return days
        End Function

        ''' <summary>
        ''' 入所者情報を追加します
        ''' </summary>
        ''' <param name="detail">入所者対応情報</param>
        ''' <remarks></remarks>
        Public Overrides Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

            ' Applies the same day limit as GetMaxImprisonedPersonDetailDays and passes it to the
            ' sub-invoice as the maximum for this detail.
            Dim maximumDays As Short = basicInvoice.GetHospitalizationDays
            If Not detail.GetCareService.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) Then
                maximumDays += basicInvoice.GetStayingOutOvernightDays
            End If

            imprisonedPerson.AddImprisonedPersonDetail(detail, maximumDays)

        End Sub

        ''' <summary>
        ''' 入所者情報を更新します
        ''' </summary>
        ''' <param name="detail">入所者対応情報</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

            ' Uses the same limit rule as adding, which keeps inserts and updates of a detail on
            ' the same bound.
            Dim maximumDays As Short = basicInvoice.GetHospitalizationDays
            If Not detail.GetCareService.GetControlConfiguration.GetServiceRoomType.Equals(String.Empty) Then
                maximumDays += basicInvoice.GetStayingOutOvernightDays
            End If

            imprisonedPerson.UpdateImprisonedPersonDetail(detail, maximumDays)

        End Sub

        ''' <summary>
        ''' 入所者情報を検査します
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CheckImprisonedPersonDetail()
            ' Passes both limits used by add and update: hospitalization days alone, and
            ' hospitalization plus overnight-out days.
            imprisonedPerson.CheckImprisonedPersonDetail(basicInvoice.GetHospitalizationDays, basicInvoice.GetHospitalizationDays + basicInvoice.GetStayingOutOvernightDays)
        End Sub

        ''' <summary>
        ''' 入所者情報を作成します
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeCost">事業所毎の食費・滞在費</param>
        ''' <param name="days">入所者対応日数</param>
        ''' <param name="foodCost">食費・滞在費区分額</param>
        ''' <returns>入所者対応情報</returns>
        ''' <remarks></remarks>
        Protected Function AssembleImprisonedPersonDetail(ByVal serviceKindCode As String, ByVal officeCost As Integer, ByVal days As Short, ByVal foodCost As UserLimitCost, ByVal serviceRoomType As String) As SpecificImprisonedPersonDetail
            ' Builds one resident cost detail and computes its amounts; the caller is responsible
            ' for adding the result to imprisonedPerson.
            Dim detail As SpecificImprisonedPersonDetail = New SpecificImprisonedPersonDetail
            ' 特定入所者介護サービス費のサービス種類コード
            detail.SetServiceKindCode("59")
            ' The combination name is the given kind code plus 11 when there is no room type, or
            ' plus 2 and the room type otherwise. For example, kind code XX with room type 3 gives
            ' XX23.
            Dim invoiceCombTypeName As String = serviceKindCode
            If serviceRoomType.Equals(String.Empty) Then
                invoiceCombTypeName &= "11"
            Else
                invoiceCombTypeName = invoiceCombTypeName & "2" & serviceRoomType
            End If
            Try
                Dim careService As CareService
                ' The care service is looked up under the detail's kind code set above, the name
                ' just built and the current service month.
                careService = Business.Master.ServiceMaster.GetInstance().GetInvoiceCareService(detail.GetServiceKindCode, invoiceCombTypeName, GetServiceYmm)


                detail.SetCareService(careService)

                ' The item code is taken from the looked-up service, so the returned CareService
                ' must also be a Service.
                detail.SetServiceItemCode(DirectCast(careService, Service).GetServiceItemCode)

                detail.SetCostUnitPrice(officeCost)
                ' With no limit record, as for life-insurance users, the load limit is zero.
                If foodCost Is Nothing Then
                    detail.SetAmountLoadLimit(0)
                Else
                    detail.SetAmountLoadLimit(foodCost.GetCost)
                End If


                ' The per-day burden is the office price capped at the load limit.
                Dim costUnitPrice As Integer = detail.GetCostUnitPrice
                If costUnitPrice > detail.GetAmountLoadLimit Then
                    costUnitPrice = detail.GetAmountLoadLimit
                End If

                detail.SetDays(days)

                ' Worked case: a price of 1000, a limit of 600 and 10 days give a burden of 600, a
                ' cost of 10000 and an insurance claim of (1000 - 600) x 10 = 4000.
                detail.SetAmountCost(officeCost * days)
                'ここはそのサービスがLife保険関連ならば入らない
                If basicInvoice.GetUser.IsLifeInsurance = False Then
                    ' Life-insurance users get no insurance claim set here.
                    detail.SetInsuranceAmountClaimed((officeCost - costUnitPrice) * days)
                End If
                ' Only the first public-expense entry marked IsSpecificEntrance receives days and
                ' a weighted amount, because both branches exit the loop after it. The list is
                ' read at every index up to PublicExpenseMaxCount, so it must be at least that
                ' long.
                Dim list As IList = GetUsePublicExpenseServiceList(serviceKindCode)
                For index As Short = 1 To DetailInfo.PublicExpenseMaxCount Step 1
                    If DirectCast(list(index - 1), PublicExpenseService).IsSpecificEntrance Then
                        detail.SetPublicExpenseDays(days, index)

                        'ここはそのサービスがLife保険関連ならば入らない
                        If basicInvoice.GetUser.IsLifeInsurance = False Then
                            ' The weighted amount is the burden times the days, which is 10 x 600
                            ' = 6000 in the worked case.
                            detail.SetPublicExpenseWeightedAmount(days * CInt(costUnitPrice), index)
                            Exit For
                        Else
                            ' Life-insurance users have a zero cap, so the full office price per
                            ' day goes to public expense, for example 10 x 1000 = 10000.
                            detail.SetPublicExpenseWeightedAmount(days * detail.GetCostUnitPrice, index)
                            Exit For
                        End If
                    End If
                Next

                ' The user's share is the cost minus the insurance claim minus every
                ' public-expense share. In the worked case this is 10000 - 4000 - 6000 = 0, or
                ' 6000 when no public expense applies.
                Dim userWeightedAmount As Long = detail.GetAmountCost - detail.GetInsuranceAmountClaimed
                For index As Short = 1 To DetailInfo.PublicExpenseMaxCount Step 1
                    userWeightedAmount -= detail.GetPublicExpenseWeightedAmount(index)
                Next
                detail.SetUserWeightedAmount(userWeightedAmount)

                Return detail
            Catch ex As BusinessException
                Throw ex
            End Try

        End Function

        ''' <summary>
        ''' 入所者情報をCSVデータとして設定します
        ''' </summary>
        ''' <param name="list">出力リスト</param>
        ''' <param name="no">№</param>
        ''' <param name="header">CSVヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As IList, ByVal no As String, ByVal header As String)

            ' Writes one CSV line per resident detail, each prefixed by the number, the record
            ' type 11 and the header.
            Try
                ' Styles without the resident sub-invoice write no lines.
                If Not imprisonedPerson Is Nothing Then
                    Dim count As Integer = 1
                    Dim filteredImpList As IList = imprisonedPerson.GetImprisonedPersonDetailList
                    Dim data As SpecificImprisonedPerson = imprisonedPerson.GetImprisonedPerson
                    For Each detail As SpecificImprisonedPersonDetail In filteredImpList
                        ' Only the last detail is rendered through the SpecificImprisonedPerson
                        ' record, which receives that detail as its argument. For example, with
                        ' three details the first two use their own CSV and the third uses the
                        ' combined one.
                        If count = filteredImpList.Count Then
                            list.Add(no & Util.CSVUtil.ToCSV("11") & header & data.GetCSVData(detail))
                        Else
                            list.Add(no & Util.CSVUtil.ToCSV("11") & header & detail.GetCSVData)
                        End If
                        count += 1
                    Next
                End If
            Catch ex As BusinessException
                Throw ex
            End Try

        End Sub

        ''' <summary>
        ''' 基本情報で指定されている日数を返します
        ''' </summary>
        ''' <returns>基本情報で指定されている日数</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetBasicDays() As Short
            ' Basic days are hospitalization plus overnight-out days, which is the wider of the
            ' two limits used for resident rows.
            Return basicInvoice.GetHospitalizationDays + basicInvoice.GetStayingOutOvernightDays
        End Function

    End Class

End Namespace
