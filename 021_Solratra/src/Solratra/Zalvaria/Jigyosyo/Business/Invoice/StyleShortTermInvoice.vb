' Builds the specific-resident detail lines of a short-stay invoice style, plus their CSV rows.
' The day limits for those lines come from the basic invoice's service days. Both constructors
' attach sub-invoices that depend on the style number and service month, so the other methods can
' reach them. CreateImprisonedPersonDetail reads three sources: the office service for the month,
' the user's food and residence limit costs, and the room types of the existing detail lines. From
' these it adds up to one food line and one room line through AssembleImprisonedPersonDetail,
' which splits each line's cost between insurance and user.
Imports System.Collections
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice
    ''' <summary>
    ''' StyleShortTermInvoiceクラス。
    ''' </summary>
    ''' <remarks></remarks>
    Public Class StyleShortTermInvoice
        Inherits OptionStyleInvoice

        ''' <summary>
        ''' デフォルトコンストラクタ。
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub New()
            MyBase.New()
        End Sub
        ''' <summary>
        '''    コンストラクタ。
        ''' </summary>
        ''' <param name="serviceYmm">サービス提供年月</param>
        ''' <param name="invoiceYmmSeqNo">請求年月</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="user">利用者情報</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal serviceYmm As String, ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String, ByVal user As User)
            MyBase.New(serviceYmm, invoiceYmmSeqNo, styleNo, user)

            ' The imprisonedPerson sub-invoice is always created here, because the add, update,
            ' check and create methods below call it without a null check.
            Me.imprisonedPerson = New SpecificImprisonedPersonInvoice()

            ' 様式（05，16）、（06，17）において、07,18 は様式の一部なのでここで初期化
            Select Case styleNo
                ' For styles 05 and 16, recuperationEmergency is always created. Consulation is
                ' created only when the service month is not earlier than the fixed cutoff month
                ' compared on the next line.
                Case "05", "16"
                    Me.recuperationEmergency = New RecuperationEmergencyInvoice
                    ' 2008.05以降のデータは緊急ベッド確保の様式にて処理されるので削除。
                    If DateUtil.ToDate("20080501") <= DateUtil.ToDate(serviceYmm & "01") Then
                        Me.consulation = New SpecificConsultationInvoice
                    End If
                ' Styles 06 and 17 get consulation for any service month.
                Case "06", "17"
                    Me.consulation = New SpecificConsultationInvoice
            End Select
        End Sub
        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        ''' <param name="info">請求情報</param>
        ''' <param name="user">利用者情報</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal info As CreationInfo, ByVal user As User)
            MyBase.New(info, user)

            ' The base constructor may already have set these sub-invoices from the creation info,
            ' so each is created only when it is still Nothing; this keeps loaded data from being
            ' replaced.
            If Me.imprisonedPerson Is Nothing Then
                Me.imprisonedPerson = New SpecificImprisonedPersonInvoice()
            End If

            ' 様式（05，16）においては、07,18 は様式の一部なので継続データ作成時に初期化できるようにする
            Select Case info.GetStyleNo
                Case "05", "16"
                    If Me.recuperationEmergency Is Nothing Then
                        Me.recuperationEmergency = New RecuperationEmergencyInvoice
                    End If
                    ' 2008.05以降のデータは緊急ベッド確保の様式にて処理されるので削除。
                    If DateUtil.ToDate("20080501") <= DateUtil.ToDate(info.GetServiceYmm & "01") Then
                        If Me.consulation Is Nothing Then
                            Me.consulation = New SpecificConsultationInvoice
                        End If
                    End If
                Case "06", "17"
                    If Me.consulation Is Nothing Then
                        Me.consulation = New SpecificConsultationInvoice
                    End If

            End Select

        End Sub
        ''' <summary>
        ''' 日用品等雑費明細作成メソッド。
        ''' </summary>
        ''' <remarks>
        ''' 入院中の者の明細行を作成する。
        ''' </remarks>
        Public Overrides Sub CreateImprisonedPersonDetail()
            Try

                ' サービス情報マスタがロードされていない場合は、何もしない。
                If Not ServiceMaster.GetInstance.IsLoaded() Then
                    Return
                End If

                ' 事業所側サービス情報
                Dim serviceList As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices(Me.GetServiceYmm(), Me.basicInvoice.GetStyleNo)
                ' Lines are built only when exactly one office service matches the month and
                ' style; with zero or several, nothing is added.
                If serviceList.Count <> 1 Then
                    Return
                End If
                Dim offService As OfficeService = DirectCast(serviceList(0), OfficeService)

                ' 利用者食費明細
                Dim foodCost As UserFoodResidenceCost = Me.basicInvoice.GetUser.GetUserFoodResidenceCost(Me.GetServiceYmm())
                ' Without a food and residence cost record for the month, neither a food line nor
                ' a room line is added.
                If foodCost Is Nothing Then
                    Return
                End If
                Dim foodLimitCost As UserLimitCost = foodCost.GetFoodLimitCost

                ' The food line is added only when the food limit is a target and the service days
                ' are positive. Passing an empty room type makes the item code end in "11".
                If foodLimitCost.IsTarget AndAlso 0 < Me.basicInvoice.GetServiceDays Then
                    Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(Me.AssembleImprisonedPersonDetail(offService.GetServiceKindCode, offService.GetFoodResidentCost.GetFoodCost, Me.basicInvoice.GetServiceDays, foodLimitCost, String.Empty))
                End If

                Dim detailList As IList = Me.detailInvoice.GetImprisonedPersonDetail
                Dim roomTypes As New Hashtable
                Dim serviceRoomType As String = ""
                ' Service counts are summed per room type across the existing detail lines. For
                ' example, two type "2" lines with counts 3 and 4 give {"2": 7}.
                For Each info As DetailInfo In detailList
                    serviceRoomType = info.GetCareService.GetControlConfiguration.GetServiceRoomType
                    If Not roomTypes.ContainsKey(serviceRoomType) Then
                        roomTypes.Add(serviceRoomType, info.GetServiceCount)
                    Else
                        Dim val As Short = CType(roomTypes.Item(serviceRoomType), Short)
                        roomTypes.Item(serviceRoomType) = CType(val + info.GetServiceCount, Short)
                    End If
                Next
                ' 明細の居室区分が一つでない場合は何もしない。
                If Not roomTypes.Count = 1 Then
                    Return
                End If


                Dim roomCostLimit As UserLimitCost = Nothing
                Dim unitPrivateRoomCost As Integer = 0
                ' Because only one room type exists, serviceRoomType from the last loop pass is
                ' that type. A value outside "1" to "4" leaves roomCostLimit as Nothing, which
                ' ends the method below.
                Select Case serviceRoomType
                    Case "1"
                        roomCostLimit = foodCost.GetUnitPrivateRoomLimitCost
                        unitPrivateRoomCost = offService.GetFoodResidentCost.GetUnitPrivateRoomCost
                    Case "2"
                        roomCostLimit = foodCost.GetUnitSemiprivateRoomLimitCost
                        unitPrivateRoomCost = offService.GetFoodResidentCost.GetUnitSemiPrivateRoomCost
                    Case "3"
                        ' For room type "3", the limit depends on whether the service kind is "21"
                        ' or "24"; the office cost used is the same in both cases.
                        If CType(serviceList(0), OfficeService).GetServiceKindCode.Equals("21") OrElse CType(serviceList(0), OfficeService).GetServiceKindCode.Equals("24") Then
                            roomCostLimit = foodCost.GetPrivateTokuyouLimitCost
                        Else
                            roomCostLimit = foodCost.GetPrivateRoukenLimitCost
                        End If
                        unitPrivateRoomCost = offService.GetFoodResidentCost.GetPrivateRoomCost
                    Case "4"
                        roomCostLimit = foodCost.GetLargeRoomLimitCost
                        unitPrivateRoomCost = offService.GetFoodResidentCost.GetLargeRoomCost
                End Select

                If roomCostLimit Is Nothing OrElse (Not roomCostLimit.IsTarget) Then
                    Return
                End If

                ' The room line's day count is the summed service count for the single room type.
                Me.imprisonedPerson.AddNoCheckImprisonedPersonDetail(Me.AssembleImprisonedPersonDetail(offService.GetServiceKindCode, unitPrivateRoomCost, CType(roomTypes.Item(serviceRoomType), Short), roomCostLimit, serviceRoomType))

            Catch e As BusinessException
                Throw e
            End Try
        End Sub
        ''' <summary>
        ''' 日用品等雑費明細の日数上限を取得する。
        ''' </summary>
        ''' <param name="care">サービス情報</param>
        ''' <returns>日数上限</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetMaxImprisonedPersonDetailDays(ByVal care As CareService) As Integer
            ' The upper bound on detail days is the basic invoice's service days, whatever service
            ' is passed.
            Return Me.basicInvoice.GetServiceDays
        End Function
        ''' <summary>
        ''' 日用品等雑費明細を追加する。
        ''' </summary>
        ''' <param name="detail">追加する明細</param>
        ''' <remarks></remarks>
        Public Overrides Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)
            Me.imprisonedPerson.AddImprisonedPersonDetail(detail, Me.basicInvoice.GetServiceDays)
        End Sub
        ''' <summary>
        ''' 日用品等雑費明細を更新する。
        ''' </summary>
        ''' <param name="detail">更新する明細</param>
        ''' <remarks></remarks>
        Public Overrides Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail)

            Me.imprisonedPerson.UpdateImprisonedPersonDetail(detail, Me.basicInvoice.GetServiceDays)

        End Sub
        ''' <summary>
        ''' 日用品等雑費明細のチェックを行う。
        ''' </summary>
        ''' <remarks></remarks>
        Public Overrides Sub CheckImprisonedPersonDetail()
            ' The service days are passed for both day bounds of the check.
            Me.imprisonedPerson.CheckImprisonedPersonDetail(Me.basicInvoice.GetServiceDays, Me.basicInvoice.GetServiceDays)
        End Sub
        ''' <summary>
        ''' 日用品等雑費明細を生成する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="officeCost">事業所の一日あたり費用額</param>
        ''' <param name="days">日数</param>
        ''' <param name="cost">利用者負担限度額</param>
        ''' <param name="serviceRoomType">サービス居室区分</param>
        ''' <returns>生成した明細</returns>
        ''' <remarks></remarks>
        Protected Function AssembleImprisonedPersonDetail(ByVal serviceKindCode As String, ByVal officeCost As Integer, ByVal days As Short, ByVal cost As UserLimitCost, ByVal serviceRoomType As String) As SpecificImprisonedPersonDetail

            ' Every generated line uses service kind "59". The item code is the office's kind code
            ' plus "11" for food, or plus "2" and the room type for rooms; for example, "21" with
            ' room type "3" gives "2123".
            Dim detail As New SpecificImprisonedPersonDetail
            ' 特定入所者介護サービス費のサービス種類コード
            detail.SetServiceKindCode("59")
            Dim serviceCodeItem As String = serviceKindCode
            If serviceRoomType.Equals(String.Empty) Then
                serviceCodeItem += "11"
            Else
                serviceCodeItem += "2" & serviceRoomType
            End If

            Try

                ' サービス情報を設定
                Dim care As CareService = ServiceMaster.GetInstance.GetInvoiceCareService(detail.GetServiceKindCode, serviceCodeItem, Me.GetServiceYmm)
                detail.SetCareService(care)
                detail.SetServiceItemCode(CType(care, Service).GetServiceItemCode)
                detail.SetCostUnitPrice(officeCost)
                ' The user's limit cost is stored as an Integer and compared with the office's
                ' daily cost below.
                detail.SetAmountLoadLimit(CType(cost.GetCost(), Integer))

                ' 上限は各事業所に対して、利用者負担との比較チェックをここで行う。
                ' 低い方を負担上限として採用する
                Dim limit As Integer = detail.GetCostUnitPrice
                If detail.GetCostUnitPrice > detail.GetAmountLoadLimit Then
                    limit = detail.GetAmountLoadLimit
                End If
                detail.SetDays(days)
                detail.SetAmountCost(CLng(officeCost * days))
                detail.SetInsuranceAmountClaimed(CLng((officeCost - limit) * days))
                ' The user's share is whatever the insurance claim leaves of the total cost, so
                ' the two always add up to the amount.
                detail.SetUserWeightedAmount(detail.GetAmountCost - detail.GetInsuranceAmountClaimed)

                Return detail
            Catch e As BusinessException
                Throw e
            End Try

        End Function
        ''' <summary>
        ''' 日用品等雑費明細のCSVデータを設定する。
        ''' </summary>
        ''' <param name="list">CSVデータ</param>
        ''' <param name="no">様式情報の出力No</param>
        ''' <param name="header">様式番号情報ヘッダー</param>
        ''' <remarks></remarks>
        Protected Overrides Sub SetImprisonedPersonCSVData(ByRef list As System.Collections.IList, ByVal no As String, ByVal header As String)
            Try
                If Not Me.imprisonedPerson Is Nothing Then
                    Dim cnt As Integer = 1
                    Dim detailList As IList = Me.imprisonedPerson.GetImprisonedPersonDetailList
                    Dim total As SpecificImprisonedPerson = Me.imprisonedPerson.GetImprisonedPerson

                    ' Every row is prefixed with the output number, record type "11" and the
                    ' header. Only the last detail row is written through the total's CSV data, so
                    ' the totals appear on that final row; the other rows use the detail's own
                    ' data.
                    For Each detail As SpecificImprisonedPersonDetail In detailList
                        If cnt = detailList.Count Then
                            list.Add(no & CSVUtil.ToCSV("11") & header & total.GetCSVData(detail))
                        Else
                            list.Add(no & CSVUtil.ToCSV("11") & header & detail.GetCSVData)
                        End If
                        cnt = cnt + 1
                    Next
                End If
            Catch e As BusinessException
                Throw e
            End Try
        End Sub
        ''' <summary>
        ''' 基本情報の利用日数を取得する。
        ''' </summary>
        ''' <returns>利用日数</returns>
        ''' <remarks></remarks>
        Public Overrides Function GetBasicDays() As Short
            ' The basic days are the same service days that bound the detail lines.
            Return Me.basicInvoice.GetServiceDays
        End Function
    End Class
End Namespace
