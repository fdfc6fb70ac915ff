Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

''' <summary>
''' 請求明細書の明細情報・集計情報を管理するクラス
''' </summary>
''' <remarks>
''' 明細情報から集計情報（サービス種類ごと）を作り、請求額を計算する。
''' 処遇改善加算等の明細（IsSyoguKsn）は集計情報の単位数に含めず、計算時に別に加える。
''' 限度額管理の対象は、支給限度額対象区分が"1"で特別地域加算・中山間地域等の加算でない明細とする。
''' </remarks>
Public Class DetailInfoInvoice
    Implements IDetailInfoInvoice

    ''' <summary>住所地特例でない明細の保険者番号</summary>
    Private Const NO_USER_ADDRESS As String = "000000"
    ''' <summary>単位数単価が取得できない場合の単価（10.00円）</summary>
    Private Const DEFAULT_UNIT_PRICE As Integer = 1000

#Region "フィールド"
    ''' <summary>明細情報一覧</summary>
    Private detailList As ArrayList = New ArrayList
    ''' <summary>集計情報一覧（サービス種類ごと）</summary>
    Private totalList As ArrayList = New ArrayList
    ''' <summary>減免情報</summary>
    Private reductionInvoice As ReductionInfoInvoice = New ReductionInfoInvoice
    ''' <summary>集計情報の計算</summary>
    Private totalInvoice As TotalInfoInvoice
#End Region

    ''' <summary>
    ''' The TotalInfoInvoice is built with a reference to this instance and lives as long as it
    ''' does. CalcTotal passes every amount calculation to it.
    ''' </summary>
    Public Sub New()
        totalInvoice = New TotalInfoInvoice(Me)
    End Sub

#Region "明細情報"
    ''' <summary>
    ''' 明細情報を末尾に追加し、明細情報順番号を振り直す
    ''' </summary>
    Public Sub AddDetail(ByVal detail As DetailInfo, ByVal basic As BasicInfo) Implements IDetailInfoInvoice.AddDetail
        ' After the add, the whole list is renumbered from 1. A new line appended to three
        ' existing lines gets sequence number 4, whatever number it carried before.
        detailList.Add(detail)
        RenumberDetails()
    End Sub

    ''' <summary>
    ''' 明細情報をそのまま末尾に追加する（明細情報順番号も変えない）
    ''' </summary>
    Public Sub AddDetailNoCheck(ByVal detail As DetailInfo) Implements IDetailInfoInvoice.AddDetailNoCheck
        ' Appends the line without renumbering, so it keeps whatever sequence number it already
        ' has. Any later AddDetail, RemoveDetail or RemoveAllDetailForSyoguksn call renumbers it
        ' together with the rest.
        detailList.Add(detail)
    End Sub

    ''' <summary>
    ''' 同じ明細情報（同じインスタンス、なければ同じ明細情報順番号）を置き換える。ない場合は追加する
    ''' </summary>
    Public Sub UpdateDetail(ByVal detail As DetailInfo, ByVal basic As BasicInfo) Implements IDetailInfoInvoice.UpdateDetail
        ' The lookup tries the same instance first and then a matching non-zero sequence number. A
        ' detail with sequence 0 that is not already in the list is therefore appended through
        ' AddDetail.
        Dim index As Integer = IndexOfDetail(detail)
        If index < 0 Then
            AddDetail(detail, basic)
        Else
            ' Replaces the line at the same position without renumbering. The incoming line
            ' already matched either by reference or by its sequence number, so the numbering
            ' stays consistent.
            detailList(index) = detail
        End If
    End Sub

    ''' <summary>
    ''' 明細情報を削除し、明細情報順番号を振り直す
    ''' </summary>
    Public Sub RemoveDetail(ByVal detail As DetailInfo) Implements IDetailInfoInvoice.RemoveDetail
        Dim index As Integer = IndexOfDetail(detail)
        If index >= 0 Then
            ' Removal shifts the later lines down. After removing sequence 2 of four lines, the
            ' old 3 and 4 are renumbered to 2 and 3.
            detailList.RemoveAt(index)
            RenumberDetails()
        End If
    End Sub

    Public Sub RemoveAllDetail() Implements IDetailInfoInvoice.RemoveAllDetail
        ' Only the details are cleared. Totals in totalList stay until CalcDetail rebuilds them or
        ' RemoveAllTotal is called.
        detailList.Clear()
    End Sub

    ''' <summary>
    ''' 処遇改善加算等の明細情報を全て削除する
    ''' </summary>
    Public Sub RemoveAllDetailForSyoguksn() Implements IDetailInfoInvoice.RemoveAllDetailForSyoguksn
        ' Walks backwards so that each RemoveAt cannot skip the line that would shift into the
        ' removed index.
        For index As Integer = detailList.Count - 1 To 0 Step -1
            If DirectCast(detailList(index), DetailInfo).IsSyoguKsn() Then
                detailList.RemoveAt(index)
            End If
        Next
        ' Renumbering runs even when nothing was removed. The sequence numbers are always
        ' contiguous from 1 afterwards.
        RenumberDetails()
    End Sub

    ''' <summary>
    ''' Returns the live list, not a copy. Adding or removing through the returned list bypasses
    ''' renumbering.
    ''' </summary>
    Public Function GetDetailList() As IList Implements IDetailInfoInvoice.GetDetailList
        Return detailList
    End Function

    ''' <summary>
    ''' 集計情報一覧の並びに対応する処遇改善加算等の明細の一覧を返す（該当のない位置はNothing）
    ''' </summary>
    Public Function GetDetailListForSyoguksn() As IList Implements IDetailInfoInvoice.GetDetailListForSyoguksn
        Dim result As New ArrayList
        ' The result has exactly one entry per total, in the same order as totalList, so index i
        ' here belongs to total i, and kinds without a treatment-improvement line hold Nothing.
        For Each total As TotalInfo In totalList
            result.Add(GetDetailForSyoguksn(total.GetServiceKindCode()))
        Next
        Return result
    End Function

    ''' <summary>
    ''' 集計情報一覧の並びに対応する、施設区分（1～3）の処遇改善加算等の明細の一覧を返す（該当のない位置はNothing）
    ''' </summary>
    Public Function GetDetailListForSyoguksn(ByVal no As Integer) As IList Implements IDetailInfoInvoice.GetDetailListForSyoguksn
        Dim result As New ArrayList
        For Each total As TotalInfo In totalList
            result.Add(GetDetailForSyoguksn(total.GetServiceKindCode(), no))
        Next
        Return result
    End Function

    ''' <summary>
    ''' サービス種類の処遇改善加算等の明細を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetDetailForSyoguksn(ByVal serviceKindCode As String) As DetailInfo Implements IDetailInfoInvoice.GetDetailForSyoguksn
        ' Returns the first match in list order. If a kind has several treatment-improvement
        ' lines, the later ones are never returned here.
        For Each detail As DetailInfo In detailList
            If detail.IsSyoguKsn() AndAlso detail.GetServiceKindCode().Equals(serviceKindCode) Then
                Return detail
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' サービス種類・施設区分（1～3）の処遇改善加算等の明細を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetDetailForSyoguksn(ByVal serviceKindCode As String, ByVal no As Integer) As DetailInfo Implements IDetailInfoInvoice.GetDetailForSyoguksn
        For Each detail As DetailInfo In detailList
            ' The facility type is compared as text with no.ToString(), so no = 2 matches "2".
            ' AndAlso stops at IsSyoguKsn, which is False when the care service is Nothing, so
            ' GetCareService is only called when a care service exists.
            If detail.IsSyoguKsn() AndAlso detail.GetServiceKindCode().Equals(serviceKindCode) AndAlso _
               detail.GetCareService().GetSearchConfiguration().GetFacilityType().Equals(no.ToString()) Then
                Return detail
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 緊急時治療管理（緊急時治療管理算定区分"1"）の明細一覧を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetEmergencyTreatmentDetail() As IList Implements IDetailInfoInvoice.GetEmergencyTreatmentDetail
        ' Returns Nothing rather than an empty list when nothing matches. ExistsEmergencyDetail
        ' depends on that.
        Return GetDetailsByEmergencyCalcType("1")
    End Function

    ''' <summary>
    ''' 所定疾患施設療養費（緊急時治療管理算定区分"2"）の明細一覧を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetEmergencyTreatmentDetailSyotei() As IList Implements IDetailInfoInvoice.GetEmergencyTreatmentDetailSyotei
        Return GetDetailsByEmergencyCalcType("2")
    End Function

    ''' <summary>
    ''' 居室区分のある明細（処遇改善加算等を除く）の一覧を返す
    ''' </summary>
    Public Function GetImprisonedPersonDetail() As IList Implements IDetailInfoInvoice.GetImprisonedPersonDetail
        Dim result As New ArrayList
        For Each detail As DetailInfo In detailList
            ' Excludes lines without a care service and treatment-improvement lines. A line counts
            ' when its control configuration gives a non-empty service room type.
            If detail.GetCareService() IsNot Nothing AndAlso Not detail.IsSyoguKsn() AndAlso _
               Not detail.GetCareService().GetControlConfiguration().GetServiceRoomType().Equals(String.Empty) Then
                result.Add(detail)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' 印刷用の明細一覧（住所地特例でない明細）を返す
    ''' </summary>
    Public Function GetPrintDetailInfoList() As IList Implements IDetailInfoInvoice.GetPrintDetailInfoList
        Dim result As New ArrayList
        For Each detail As DetailInfo In detailList
            ' Together with GetResidenceList this splits detailList in two, and each line appears
            ' in exactly one of the two lists according to IsResidence.
            If Not IsResidence(detail) Then
                result.Add(detail)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' 印刷用の住所地特例の明細一覧を返す
    ''' </summary>
    Public Function GetResidenceList() As IList Implements IDetailInfoInvoice.GetResidenceList
        Dim result As New ArrayList
        For Each detail As DetailInfo In detailList
            If IsResidence(detail) Then
                result.Add(detail)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' 明細を追加できるかチェックする（事業所がそのサービス種類を提供年月に提供していること）
    ''' </summary>
    Public Sub CheckBeforeAdd(ByVal careService As CareService, ByVal basic As BasicInfo) Implements IDetailInfoInvoice.CheckBeforeAdd
        ' Throws BusinessException with message BSN002 when the office has no office service for
        ' this kind in the basic service month. Callers that skip this check can add lines the
        ' office does not provide.
        If basic.GetOffice().GetOfficeService(careService.GetServiceKindCode(), basic.GetServiceYmm()) Is Nothing Then
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN002"), New Exception)
        End If
    End Sub

    ''' <summary>
    ''' サービス種類ごとの限度額管理対象単位数がマイナスでないかチェックする
    ''' </summary>
    Public Sub CheckDetailList(ByVal basic As BasicInfo) Implements IDetailInfoInvoice.CheckDetailList
        ' Only lines that are neither treatment-improvement lines nor outside limit management are
        ' summed per service kind code. For example, managed lines of 500 and -600 units in one
        ' kind total -100 and make CheckNotNegative throw with that kind code.
        Dim units As New Hashtable
        For Each detail As DetailInfo In detailList
            If Not detail.IsSyoguKsn() AndAlso IsLimitManaged(detail) Then
                AddUnits(units, detail.GetServiceKindCode(), detail.GetServiceUnitage())
            End If
        Next
        CheckNotNegative(units)
    End Sub

    ''' <summary>
    ''' サービス種類ごとの単位数合計がマイナスでないかチェックする
    ''' </summary>
    Public Sub CheckTotalServiceUnitage(ByVal basic As BasicInfo) Implements IDetailInfoInvoice.CheckTotalServiceUnitage
        ' Unlike CheckDetailList, every line is summed here, including treatment-improvement lines
        ' and lines outside limit management.
        Dim units As New Hashtable
        For Each detail As DetailInfo In detailList
            AddUnits(units, detail.GetServiceKindCode(), detail.GetServiceUnitage())
        Next
        CheckNotNegative(units)
    End Sub

    ''' <summary>
    ''' 基本情報で公費が設定されていない欄の、明細の公費対象回数・単位数を0にする
    ''' </summary>
    Public Sub UpdatePublicExpenseDetailInfo(ByVal basic As BasicInfo) Implements IDetailInfoInvoice.UpdatePublicExpenseDetailInfo
        For Each detail As DetailInfo In detailList
            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                ' A slot counts as unset when the basic info's law number for it is an empty
                ' string. Every line then has both its count and its units for that slot reset to
                ' 0, whatever was entered.
                If basic.GetLawNo(no).Equals(String.Empty) Then
                    detail.SetPublicExpenseCount(0, no)
                    detail.SetPublicExpenseServiceUnitage(0, no)
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' コピーした明細の摘要のうち、コピー元の月の日付を消す
    ''' </summary>
    Public Sub ModifyCopyRecapitulation(ByVal basic As BasicInfo, ByVal detail As DetailInfo) Implements IDetailInfoInvoice.ModifyCopyRecapitulation
        ' The entire date recapitulation is cleared; the other recapitulation parts of the copied
        ' line are kept.
        detail.SetRecapitulationDate(String.Empty)
    End Sub

    ''' <summary>
    ''' サービスの単位数（明細追加時の初期値で、入力できる上限）を返す
    ''' </summary>
    Public Function GetSyntheticUnit(ByVal careService As CareService, ByVal basic As BasicInfo) As Integer Implements IDetailInfoInvoice.GetSyntheticUnit
        ' Returns the care service's own unit count without any adjustment from the basic info.
        Return careService.GetUnitage()
    End Function

    ''' <summary>
    ''' サービスの上限回数を返す（上限なしは99）
    ''' </summary>
    Public Function GetLimitCount(ByVal careService As CareService, ByVal basic As BasicInfo) As Integer Implements IDetailInfoInvoice.GetLimitCount
        ' A limit of zero or below means no limit and is reported as 99. For example, 0 gives 99
        ' and 4 gives 4.
        If careService.GetLimitCount() <= 0 Then
            Return 99
        End If
        Return careService.GetLimitCount()
    End Function

    Public Function ExistsEmergencyDetail() As Boolean Implements IDetailInfoInvoice.ExistsEmergencyDetail
        ' True as soon as one line has emergency calculation type "1", because the helper returns
        ' Nothing only when the list would be empty.
        Return GetEmergencyTreatmentDetail() IsNot Nothing
    End Function

    ''' <summary>
    ''' 外部サービス利用型（外部サービス種類コードのある）明細があればTrueを返す
    ''' </summary>
    Public Function ExistsExternalServiceDetail(ByVal basic As BasicInfo) As Boolean Implements IDetailInfoInvoice.ExistsExternalServiceDetail
        For Each detail As DetailInfo In detailList
            ' Stops at the first line whose care service allows external service. Lines without a
            ' care service are skipped.
            If detail.GetCareService() IsNot Nothing AndAlso detail.GetCareService().CanUseExternalService() Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 施設区分ごとに処遇改善加算を持つサービス種類（23,26,53）で施設区分（1～3）のある明細があればTrueを返す
    ''' </summary>
    Public Function ExistsFacilityTypeSyoguksnDetail() As Boolean Implements IDetailInfoInvoice.ExistsFacilityTypeSyoguksnDetail
        For Each detail As DetailInfo In detailList
            ' A line needs both conditions: a kind that has per-facility treatment-improvement
            ' additions and a facility type that qualifies. Lines without a care service are
            ' skipped.
            If detail.GetCareService() IsNot Nothing AndAlso _
               detail.GetCareService().IsFacilityTypeSyoguksnByServiceKindCode() AndAlso _
               detail.GetCareService().IsFacilityTypeSyoguksnByFacilityType() Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' 公費マスタから、基本情報の公費の提供年月に有効な、サービス種類の公費サービス情報を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetPublicExpenseService(ByVal publicExpense As BasicPublicExpense, ByVal basic As BasicInfo, ByVal serviceKindCode As String) As PublicExpenseService Implements IDetailInfoInvoice.GetPublicExpenseService
        ' The master is looked up by law number and the basic service month. When it has no entry,
        ' no service is searched and Nothing is returned.
        Dim master As PublicExpense = PublicExpenseMaster.GetInstance().GetPublicExpense(publicExpense.GetLawNo(), basic.GetServiceYmm())
        If master Is Nothing Then
            Return Nothing
        End If
        Dim found As PublicExpenseService = Nothing
        For Each service As PublicExpenseService In master.GetPublicExpenseServices()
            ' Among entries of the requested kind whose start month is not after the service
            ' month, the one with the latest start wins. The YYYYMM strings are compared
            ' ordinally, which orders them correctly only when all have the same six-digit form.
            ' Entries starting after the service month are skipped, so if all of them do, Nothing
            ' is returned.
            If service.GetServiceKindCode().Equals(serviceKindCode) AndAlso _
               String.CompareOrdinal(service.GetStartMonth(), basic.GetServiceYmm()) <= 0 AndAlso _
               (found Is Nothing OrElse String.CompareOrdinal(service.GetStartMonth(), found.GetStartMonth()) > 0) Then
                found = service
            End If
        Next
        Return found
    End Function
#End Region

#Region "集計情報"
    ''' <summary>
    ''' 明細情報からサービス種類ごとの集計情報（単位数、限度額管理対象／対象外単位数、公費の単位数、単価）を作成する
    ''' </summary>
    ''' <returns>集計情報一覧（明細にないサービス種類の集計情報は除かれる。画面で入力した計画単位数・日数等は残る）</returns>
    ''' <remarks>住所地特例の保険者ごと、その下に単価ごとの下位の集計情報も作る</remarks>
    Public Function CalcDetail(ByVal basic As BasicInfo) As IList Implements IDetailInfoInvoice.CalcDetail
        ' Kinds are collected in first-appearance order, which fixes the order of the new
        ' totalList. A kind that appears only in treatment-improvement lines gets no total.
        Dim kinds As New ArrayList
        For Each detail As DetailInfo In detailList
            If Not detail.IsSyoguKsn() AndAlso Not kinds.Contains(detail.GetServiceKindCode()) Then
                kinds.Add(detail.GetServiceKindCode())
            End If
        Next

        Dim newList As New ArrayList
        For Each kind As String In kinds
            ' An existing total for the kind is reused, so values entered on screen such as plan
            ' units and service days carry over. New kinds start from an empty TotalInfo.
            Dim total As TotalInfo = GetTotal(kind)
            If total Is Nothing Then
                total = New TotalInfo
                total.SetServiceKindCode(kind)
            End If
            ' Nothing for the address and -1 for the price mean no filter, so this sums all
            ' ordinary lines of the kind.
            Dim details As IList = GetNormalDetails(kind, Nothing, -1)
            SumDetails(total, basic, details)

            ' 住所地特例の保険者ごと、その下に単価ごとの集計
            total.GetSubTotalInfoList().Clear()
            ' One address subtotal is made per distinct insurer number, including "000000", and
            ' inside it one subtotal per distinct unit price. Example: lines at address A with
            ' prices 1000 and 1050, plus a line at address B with price 1000, give two address
            ' subtotals, A with two price subtotals and B with one.
            For Each address As String In GetDistinctValues(details, True)
                Dim addressTotal As TotalInfo = NewTotal(total)
                Dim addressDetails As IList = GetNormalDetails(kind, address, -1)
                SumDetails(addressTotal, basic, addressDetails)
                For Each price As String In GetDistinctValues(addressDetails, False)
                    Dim priceTotal As TotalInfo = NewTotal(total)
                    ' The price comes back as a string from GetDistinctValues and is converted
                    ' back to an Integer for the filter.
                    SumDetails(priceTotal, basic, GetNormalDetails(kind, address, CInt(price)))
                    addressTotal.AddSubTotalInfo(priceTotal)
                Next
                total.AddSubTotalInfo(addressTotal)
            Next
            newList.Add(total)
        Next
        ' The old list is replaced, so totals for kinds that no longer have lines disappear. The
        ' return value is a copy, so changing it does not affect totalList.
        totalList = newList
        Return New ArrayList(totalList)
    End Function

    ''' <summary>
    ''' 集計情報の請求額等を計算し、一覧に反映して返す
    ''' </summary>
    ''' <param name="total">集計情報</param>
    ''' <param name="basic">基本情報</param>
    ''' <param name="calcMode">0以外なら出来高（緊急時施設療養費・特定診療費）も計算する</param>
    ''' <param name="recuperation">緊急時施設療養情報（出来高の単位数は呼び出し側で集計情報に設定済み）</param>
    ''' <param name="consultation">特定診療費情報（同上）</param>
    ''' <param name="recuperationSyotei">所定疾患施設療養費情報（同上）</param>
    ''' <param name="syoguksn">処遇改善加算等の明細（ない場合Nothing）</param>
    Public Function CalcTotal(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal calcMode As Short, _
                              ByVal recuperation As IRecuperationEmergencyInvoice, ByVal consultation As ISpecificConsultationInvoice, _
                              ByVal recuperationSyotei As IRecuperationEmergencySyoteiInvoice, ByVal syoguksn As DetailInfo) As TotalInfo Implements IDetailInfoInvoice.CalcTotal
        ' Only the top-level total is given the treatment-improvement line; subtotals are
        ' calculated with Nothing. Plan units and service days are copied down again before each
        ' subtotal, because they may have been edited after CalcDetail created the subtotals.
        totalInvoice.CalcAmounts(total, basic, syoguksn, True)
        For Each addressTotal As TotalInfo In total.GetSubTotalInfoList()
            CopyInput(total, addressTotal)
            totalInvoice.CalcAmounts(addressTotal, basic, Nothing, True)
            For Each priceTotal As TotalInfo In addressTotal.GetSubTotalInfoList()
                CopyInput(total, priceTotal)
                totalInvoice.CalcAmounts(priceTotal, basic, Nothing, True)
            Next
        Next
        ' The trading-volume amounts are calculated only on the top-level total and only when
        ' calcMode is not 0.
        If calcMode <> 0 Then
            totalInvoice.CalcTradingVolumeAmounts(total, basic)
        End If
        ' Stores the total in totalList, replacing the entry of the same kind or appending one. A
        ' total passed in from outside the list still ends up in it.
        UpdateTotal(total)
        Return total
    End Function

    ''' <summary>
    ''' 集計情報の限度額管理対象単位数（と出来高の単位数）に処遇改善加算等の率（千分率）を掛けて、明細の単位数を求める
    ''' </summary>
    ''' <returns>計算した明細（syoguksnがNothingならNothing）</returns>
    Public Function CalcDetailInfoForSyoguksn(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) As DetailInfo Implements IDetailInfoInvoice.CalcDetailInfoForSyoguksn
        ' Long.MaxValue means no cap, so the full managed unit count is used as the base.
        Return CalcSyoguksn(total, syoguksn, Long.MaxValue)
    End Function

    ''' <summary>
    ''' 計画単位数を上限として処遇改善加算等の明細の単位数を求める
    ''' </summary>
    Public Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IDetailInfoInvoice.CalcDetailInfoForSyoguksnPtn1
        ' A plan unit count of zero or below is treated as no cap, via GetUpperBound.
        CalcSyoguksn(total, syoguksn, GetUpperBound(total.GetPlanUnits()))
    End Sub

    ''' <summary>
    ''' 計画単位数を上限として処遇改善加算等の明細の単位数を求める（短期入所）
    ''' </summary>
    Public Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IDetailInfoInvoice.CalcDetailInfoForSyoguksnPtn2
        ' Calculated the same way as CalcDetailInfoForSyoguksnPtn1, with plan units as the cap.
        CalcSyoguksn(total, syoguksn, GetUpperBound(total.GetPlanUnits()))
    End Sub

    ''' <summary>
    ''' 外部利用型の給付上限単位数を上限として処遇改善加算等の明細の単位数を求める
    ''' </summary>
    Public Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) Implements IDetailInfoInvoice.CalcDetailInfoForSyoguksnPtn3
        ' The cap comes from the external supply upper bound instead of plan units. Zero or below
        ' again means no cap.
        CalcSyoguksn(total, syoguksn, GetUpperBound(total.GetExternalSupplyUpperBound()))
    End Sub

    ''' <summary>
    ''' 集計情報を末尾に追加する（読み込み時）
    ''' </summary>
    Public Sub AddTotal(ByVal total As TotalInfo) Implements IDetailInfoInvoice.AddTotal
        ' There is no duplicate check. If two totals share a kind, GetTotal and UpdateTotal only
        ' ever see the first of them.
        totalList.Add(total)
    End Sub

    ''' <summary>
    ''' 同じサービス種類の集計情報を置き換える。ない場合は追加する
    ''' </summary>
    Public Sub UpdateTotal(ByVal total As TotalInfo) Implements IDetailInfoInvoice.UpdateTotal
        Dim current As TotalInfo = GetTotal(total.GetServiceKindCode())
        If current Is Nothing Then
            totalList.Add(total)
        ElseIf current IsNot total Then
            totalList(totalList.IndexOf(current)) = total
        End If
    End Sub

    ''' <summary>
    ''' 総合事業の集計情報を更新する（同じサービス種類の集計情報を置き換える）
    ''' </summary>
    Public Sub UpdateSOTotal(ByVal total As TotalInfo) Implements IDetailInfoInvoice.UpdateSOTotal
        UpdateTotal(total)
    End Sub

    ''' <summary>
    ''' 総合事業の集計情報を一覧と、画面が持つ集計情報一覧の両方で置き換える（ない場合は追加する）
    ''' </summary>
    Public Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList) Implements IDetailInfoInvoice.UpdateNewSOTotal
        UpdateTotal(total)
        ' The second list is updated only when it is a different object. GetTotalList returns the
        ' live list, so passing it here would make UpdateTotal's change count twice; a copy from
        ' CalcDetail is a separate list.
        If totalList IsNot Nothing AndAlso totalList IsNot Me.totalList Then
            For index As Integer = 0 To totalList.Count - 1
                If DirectCast(totalList(index), TotalInfo).GetServiceKindCode().Equals(total.GetServiceKindCode()) Then
                    ' Only the first entry of the same kind in the caller's list is replaced, and
                    ' the method returns right after it.
                    If totalList(index) IsNot total Then totalList(index) = total
                    Return
                End If
            Next
            totalList.Add(total)
        End If
    End Sub

    Public Sub RemoveAllTotal() Implements IDetailInfoInvoice.RemoveAllTotal
        totalList.Clear()
    End Sub

    ''' <summary>
    ''' サービス種類の集計情報を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetTotal(ByVal serviceKindCode As String) As TotalInfo Implements IDetailInfoInvoice.GetTotal
        For Each total As TotalInfo In totalList
            ' Returns the first total whose kind code equals the argument. A total with a Nothing
            ' kind code would throw here.
            If total.GetServiceKindCode().Equals(serviceKindCode) Then
                Return total
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 総合事業のサービス種類の集計情報を返す（集計情報はサービス種類ごとに１件なので、処遇改善加算等の明細によらない）
    ''' </summary>
    Public Function GetNewSOTotal(ByVal serviceKindCode As String, ByVal syoguksn As DetailInfo) As TotalInfo Implements IDetailInfoInvoice.GetNewSOTotal
        ' The treatment-improvement argument is ignored, so this always returns the same result as
        ' GetTotal.
        Return GetTotal(serviceKindCode)
    End Function

    Public Function GetTotalList() As IList Implements IDetailInfoInvoice.GetTotalList
        ' Returns the live list, whereas CalcDetail returns a copy.
        Return totalList
    End Function

    Public Function GetTotalInfoInvoice() As ITotalInfoInvoice Implements IDetailInfoInvoice.GetTotalInfoInvoice
        Return totalInvoice
    End Function
#End Region

#Region "減免情報"
    Public Function GetReductionInfoInvoice() As IReductionInfoInvoice Implements IDetailInfoInvoice.GetReductionInfoInvoice
        Return reductionInvoice
    End Function
#End Region

#Region "内部処理"
    ''' <summary>
    ''' 明細情報順番号を1からの連番に振り直す
    ''' </summary>
    Private Sub RenumberDetails()
        For index As Integer = 0 To detailList.Count - 1
            ' The sequence number is the position plus one, so the first line is 1 and the last
            ' equals Count.
            DirectCast(detailList(index), DetailInfo).SetDetailSeq(index + 1)
        Next
    End Sub

    ''' <summary>
    ''' 明細情報の位置を返す（同じインスタンス、なければ同じ明細情報順番号。ない場合-1）
    ''' </summary>
    Private Function IndexOfDetail(ByVal detail As DetailInfo) As Integer
        Dim index As Integer = detailList.IndexOf(detail)
        ' A sequence number of 0 means the line has not been numbered. The search by number is
        ' skipped for it, so an unnumbered new line is never matched to an existing line and -1
        ' comes back from IndexOf.
        If index >= 0 OrElse detail.GetDetailSeq() = 0 Then
            Return index
        End If
        For index = 0 To detailList.Count - 1
            If DirectCast(detailList(index), DetailInfo).GetDetailSeq() = detail.GetDetailSeq() Then
                Return index
            End If
        Next
        Return -1
    End Function

    ''' <summary>
    ''' 住所地特例の明細ならTrueを返す
    ''' </summary>
    Private Shared Function IsResidence(ByVal detail As DetailInfo) As Boolean
        ' A line is special-residence unless its insurer number is empty or ends with "000000".
        ' The test uses EndsWith, so any longer value that ends in "000000" also counts as
        ' ordinary.
        Return Not (detail.GetUserAddress().Equals(String.Empty) OrElse detail.GetUserAddress().EndsWith(NO_USER_ADDRESS))
    End Function

    ''' <summary>
    ''' 区分支給限度額の管理対象の明細ならTrueを返す
    ''' </summary>
    ''' <remarks>支給限度額対象区分が"1"で、特別地域加算・中山間地域等の加算でないもの</remarks>
    Private Shared Function IsLimitManaged(ByVal detail As DetailInfo) As Boolean
        Dim service As CareService = detail.GetCareService()
        If service Is Nothing Then
            Return False
        End If
        ' Lines whose supply limit type is anything other than "1" fall outside limit management,
        ' and so do lines without a care service.
        If Not service.GetControlConfiguration().GetSupplyLimitType().Equals("1") Then
            Return False
        End If
        Dim search As ServiceSearchConfiguration = service.GetSearchConfiguration()
        ' Also excluded: special area adder "2", area division "2", or office division and scale
        ' division both "2".
        If search.GetSpecialAreaAdder().Equals("2") OrElse search.GetAreaivision().Equals("2") OrElse _
           (search.GetOfficedivision().Equals("2") AndAlso search.GetScaledivision().Equals("2")) Then
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' 緊急時治療管理算定区分の一致する明細の一覧を返す（ない場合Nothing）
    ''' </summary>
    Private Function GetDetailsByEmergencyCalcType(ByVal calcType As String) As IList
        Dim result As New ArrayList
        For Each detail As DetailInfo In detailList
            If detail.GetCareService() IsNot Nothing AndAlso _
               detail.GetCareService().GetControlConfiguration().GetEmergencyCalcType().Equals(calcType) Then
                result.Add(detail)
            End If
        Next
        ' An empty result becomes Nothing, which both emergency getters and ExistsEmergencyDetail
        ' rely on.
        If result.Count = 0 Then
            Return Nothing
        End If
        Return result
    End Function

    ''' <summary>
    ''' サービス種類の処遇改善加算等以外の明細を返す
    ''' </summary>
    ''' <param name="address">住所地特例の保険者番号（Nothingなら全て）</param>
    ''' <param name="unitPrice">単位数単価（-1なら全て）</param>
    Private Function GetNormalDetails(ByVal kind As String, ByVal address As String, ByVal unitPrice As Integer) As IList
        Dim result As New ArrayList
        For Each detail As DetailInfo In detailList
            ' Treatment-improvement lines are always left out, because their units are derived
            ' from these totals by CalcSyoguksn.
            If detail.IsSyoguKsn() OrElse Not detail.GetServiceKindCode().Equals(kind) Then
                Continue For
            End If
            If address IsNot Nothing AndAlso Not detail.GetUserAddress().Equals(address) Then
                Continue For
            End If
            ' Unit prices are never negative in this filter, so -1 serves as the value meaning any
            ' price.
            If unitPrice >= 0 AndAlso detail.GetUnitPrice() <> unitPrice Then
                Continue For
            End If
            result.Add(detail)
        Next
        Return result
    End Function

    ''' <summary>
    ''' 明細の住所地特例の保険者番号（または単位数単価）を出てきた順に重複なく返す
    ''' </summary>
    Private Shared Function GetDistinctValues(ByVal details As IList, ByVal byAddress As Boolean) As IList
        Dim values As New ArrayList
        For Each detail As DetailInfo In details
            Dim value As String
            ' Prices are turned into strings so that one list type serves both uses. CalcDetail
            ' converts them back with CInt.
            If byAddress Then
                value = detail.GetUserAddress()
            Else
                value = detail.GetUnitPrice().ToString()
            End If
            If Not values.Contains(value) Then
                values.Add(value)
            End If
        Next
        Return values
    End Function

    ''' <summary>
    ''' 下位の集計情報を作る（サービス種類と画面で入力する項目を引き継ぐ）
    ''' </summary>
    Private Shared Function NewTotal(ByVal parent As TotalInfo) As TotalInfo
        Dim child As New TotalInfo
        child.SetServiceKindCode(parent.GetServiceKindCode())
        ' Only the screen-entered values are copied. All unit counts and the unit price are filled
        ' in later by SumDetails.
        CopyInput(parent, child)
        Return child
    End Function

    ''' <summary>
    ''' 画面で入力する項目（計画単位数、サービス実日数）を下位の集計情報に写す
    ''' </summary>
    Private Shared Sub CopyInput(ByVal parent As TotalInfo, ByVal child As TotalInfo)
        child.SetPlanUnits(parent.GetPlanUnits())
        child.SetServiceDays(parent.GetServiceDays())
    End Sub

    ''' <summary>
    ''' 明細を足し上げて集計情報の単位数・公費の単位数・単価・サテライト・施設区分ごとの単位数を設定する
    ''' </summary>
    Private Sub SumDetails(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal details As IList)
        Dim limitUnits As Long = 0
        Dim offUnits As Long = 0
        ' The arrays have indices 0 to 3, and only 1 to 3 are used, matching DetailInfo's public
        ' expense slots.
        Dim peLimitUnits(DetailInfo.PublicExpenseMaxCount) As Long
        Dim peOffUnits(DetailInfo.PublicExpenseMaxCount) As Long
        Dim facilityUnits As New Hashtable
        Dim satellite As Boolean = False
        Dim unitPrice As Integer = 0

        For Each detail As DetailInfo In details
            Dim limitManaged As Boolean = IsLimitManaged(detail)
            ' IsLimitManaged is False when the care service is Nothing, so the facility-type
            ' lookup below only runs when a care service exists.
            If limitManaged Then
                limitUnits += detail.GetServiceUnitage()
                Dim facilityType As String = detail.GetCareService().GetSearchConfiguration().GetFacilityType()
                ' Starts from 0 the first time a facility type appears and adds to it after that.
                ' For example, managed lines of 300 and 200 units with facility type "1" store 500
                ' under "1".
                facilityUnits(facilityType) = CLng(IIf(facilityUnits.ContainsKey(facilityType), facilityUnits(facilityType), 0L)) + detail.GetServiceUnitage()
            Else
                offUnits += detail.GetServiceUnitage()
            End If
            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                If limitManaged Then
                    peLimitUnits(no) += detail.GetPublicExpenseServiceUnitage(no)
                Else
                    peOffUnits(no) += detail.GetPublicExpenseServiceUnitage(no)
                End If
            Next
            ' The satellite flag is set if any one line has "1".
            If "1".Equals(detail.GetRecapitulationSatellite()) Then
                satellite = True
            End If
            ' The first non-zero unit price among the lines wins. Within a price subtotal every
            ' line has the same price anyway.
            If unitPrice = 0 Then
                unitPrice = detail.GetUnitPrice()
            End If
        Next

        total.SetUnitsLimitAmountManagement(limitUnits)
        total.SetUnitsLimitAmountManagementOff(offUnits)
        ' The total is managed plus unmanaged units. For example, 800 managed and 120 unmanaged
        ' give 920.
        total.SetTotalUnitage(limitUnits + offUnits)
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total.SetPublicExpenseUnitsLimitAmountManagement(peLimitUnits(no), no)
            total.SetPublicExpenseUnitsLimitAmountManagementOff(peOffUnits(no), no)
            total.SetPublicExpenseUnitPrice(peLimitUnits(no) + peOffUnits(no), no)
        Next
        For Each facilityType As String In facilityUnits.Keys
            total.SetUnitsLimitAmountManagementFacilityType(facilityType, CLng(facilityUnits(facilityType)))
        Next
        total.SetSatellite(satellite)
        ' The fallback order is: first non-zero detail price, then the total's existing price,
        ' then the office's area price, then 1000.
        If unitPrice = 0 Then
            unitPrice = total.GetUnitPrice()
        End If
        If unitPrice = 0 Then
            unitPrice = GetAreaUnitPrice(basic, total.GetServiceKindCode())
        End If
        total.SetUnitPrice(unitPrice)
    End Sub

    ''' <summary>
    ''' 事業所の地域区分によるサービス種類の単位数単価を返す（取得できない場合10.00円）
    ''' </summary>
    Private Shared Function GetAreaUnitPrice(ByVal basic As BasicInfo, ByVal kind As String) As Integer
        Dim service As OfficeService = basic.GetOffice().GetOfficeService(kind, basic.GetServiceYmm())
        If service Is Nothing Then
            Return DEFAULT_UNIT_PRICE
        End If
        Try
            ' A NullReferenceException from the master lookup is taken to mean the area has no
            ' price, and 1000 is used instead.
            Return ServiceUnitPriceMaster.GetInstance().GetAreaUnitPrice(kind, service.GetAreaType(), basic.GetServiceYmm())
        Catch ex As NullReferenceException
            ' 単価マスタに地域区分の単価がない
            Return DEFAULT_UNIT_PRICE
        End Try
    End Function

    ''' <summary>
    ''' 上限の単位数（0以下なら上限なし）を返す
    ''' </summary>
    Private Shared Function GetUpperBound(ByVal units As Long) As Long
        ' Zero or below becomes Long.MaxValue, so Math.Min keeps the total's own units.
        If units <= 0 Then
            Return Long.MaxValue
        End If
        Return units
    End Function

    ''' <summary>
    ''' 処遇改善加算等の明細の単位数（保険・公費1～3）を、集計情報の単位数×明細のサービスの単位数（千分率）で求める（四捨五入）
    ''' </summary>
    ''' <param name="upperBound">元になる単位数の上限</param>
    Private Shared Function CalcSyoguksn(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo, ByVal upperBound As Long) As DetailInfo
        If syoguksn Is Nothing OrElse syoguksn.GetCareService() Is Nothing Then
            Return syoguksn
        End If
        ' The care service's unit count is used as a per-thousand rate, so 40 means 4 percent.
        Dim rate As Integer = syoguksn.GetCareService().GetUnitage()
        ' The managed units are capped first and the trading-volume units are added after the cap.
        ' Example: 12345 managed units, no cap, 0 trading units and rate 40 give 12345 × 40 / 1000
        ' = 493.8, which rounds half-up to 494. With a cap of 8000 the result is 320.
        Dim baseUnits As Long = Math.Min(total.GetUnitsLimitAmountManagement(), upperBound) + total.GetInsuranceTradingVolumeUnitPrice()
        Dim units As Integer = CInt(MathUtil.ToHalfAjust(baseUnits * rate / 1000, 0))
        syoguksn.SetUnitage(units)
        ' The line is always a single occurrence, so its service units equal its unit count.
        syoguksn.SetServiceCount(1)
        syoguksn.SetServiceUnitage(units)
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            ' Each public expense slot is computed the same way from its own managed units and
            ' trading-volume units, using the same cap.
            Dim peBase As Long = Math.Min(total.GetPublicExpenseUnitsLimitAmountManagement(no), upperBound) + total.GetPublicExpenseTradingVolumeUnitPrice(no)
            Dim peUnits As Integer = CInt(MathUtil.ToHalfAjust(peBase * rate / 1000, 0))
            syoguksn.SetPublicExpenseServiceUnitage(peUnits, no)
            ' A slot's count is 1 only when its computed units are positive. Zero or negative
            ' units leave the slot marked as unused.
            If peUnits > 0 Then
                syoguksn.SetPublicExpenseCount(1, no)
            Else
                syoguksn.SetPublicExpenseCount(0, no)
            End If
        Next
        Return syoguksn
    End Function

    ''' <summary>
    ''' Adds to the running Long sum for the kind, or starts it with the first value.
    ''' </summary>
    Private Shared Sub AddUnits(ByVal units As Hashtable, ByVal kind As String, ByVal value As Long)
        If units.ContainsKey(kind) Then
            units(kind) = CLng(units(kind)) + value
        Else
            units.Add(kind, value)
        End If
    End Sub

    ''' <summary>
    ''' サービス種類ごとの単位数がマイナスならInvoiceExceptionを投げる
    ''' </summary>
    Private Shared Sub CheckNotNegative(ByVal units As Hashtable)
        ' Throws on the first negative kind it finds. Hashtable order is not defined, so when
        ' several kinds are negative, which one is named in BSN017 is not fixed.
        For Each kind As String In units.Keys
            If CLng(units(kind)) < 0 Then
                Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN017", New String() {kind}), New Exception)
            End If
        Next
    End Sub
#End Region

End Class
