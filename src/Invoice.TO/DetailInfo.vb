Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

''' <summary>
''' 請求明細書の明細情報クラス（T3MEI01 の１行）
''' </summary>
''' <remarks>
''' サービスコード、単位数、日数・回数、公費１～３の対象日数・回数とサービス単位数、
''' 摘要の各項目、給付率、単位数単価、利用者負担額、住所地特例の保険者番号を保持する。
''' </remarks>
Public Class DetailInfo

    ''' <summary>公費の最大件数</summary>
    Public Const PublicExpenseMaxCount As Short = 3

    ''' <summary>住所地特例でない場合の保険者番号</summary>
    Private Const NO_USER_ADDRESS As String = "000000"

#Region "フィールド"
    ''' <summary>
    ''' careService can stay Nothing. IsSyoguKsn then returns False, and
    ''' IsFacilityTypeSyoguksnByServiceKindCode falls back to the service kind code instead of
    ''' calling into it.
    ''' </summary>
    Private careService As CareService = Nothing
    Private enterpriseService As EnterpriseService = Nothing
    Private detailSeq As Integer = 0
    Private serviceKindCode As String = String.Empty
    Private serviceItemCode As String = String.Empty
    Private unitage As Integer = 0
    Private serviceCount As Short = 0
    ''' <summary>
    ''' In VB the array bound is the highest index, so this array has elements 0 to 3. The loops in
    ''' this file and in DetailInfoInvoice only read and write slots 1 to PublicExpenseMaxCount.
    ''' </summary>
    Private publicExpenseCount(PublicExpenseMaxCount) As Short
    Private serviceUnitage As Integer = 0
    ''' <summary>
    ''' Uses the same 0 to 3 layout as publicExpenseCount. Slot n holds the service units charged to
    ''' public expense n.
    ''' </summary>
    Private publicExpenseServiceUnitage(PublicExpenseMaxCount) As Integer
    Private recapitulationTime As String = String.Empty
    Private recapitulationDate As String = String.Empty
    Private recapitulationWelfareTools As String = String.Empty
    Private recapitulationSatellite As String = String.Empty
    Private recapitulationDiscountRate As String = String.Empty
    Private recapitulationMultiFloorRoom As String = String.Empty
    Private benefitRate As Integer = 0
    Private unitPrice As Integer = 0
    Private userCost As Integer = 0
    ''' <summary>
    ''' Defaults to "000000". GetCSVData and DetailInfoInvoice.IsResidence read that value as not
    ''' being a special-residence line, so a new detail counts as an ordinary line until
    ''' SetUserAddress gives it another insurer number.
    ''' </summary>
    Private userAddress As String = NO_USER_ADDRESS
#End Region

#Region "参照メソッド"
    ''' <summary>
    ''' 介護サービスを返す
    ''' </summary>
    Public Function GetCareService() As CareService
        Return careService
    End Function

    ''' <summary>
    ''' 地域支援事業サービスを返す
    ''' </summary>
    Public Function GetEnterpriseService() As EnterpriseService
        Return enterpriseService
    End Function

    ''' <summary>
    ''' 明細情報順番号を返す
    ''' </summary>
    Public Function GetDetailSeq() As Integer
        Return detailSeq
    End Function

    ''' <summary>
    ''' サービス種類コードを返す
    ''' </summary>
    Public Function GetServiceKindCode() As String
        Return serviceKindCode
    End Function

    ''' <summary>
    ''' サービス項目コードを返す
    ''' </summary>
    Public Function GetServiceItemCode() As String
        Return serviceItemCode
    End Function

    ''' <summary>
    ''' サービスコード（種類コード＋項目コード）を返す
    ''' </summary>
    Public Function GetServiceCode() As String
        ' Plain concatenation with no padding. A kind code "AB" and an item code "1234" give
        ' "AB1234", and an empty part leaves only the other.
        Return serviceKindCode & serviceItemCode
    End Function

    ''' <summary>
    ''' 単位数を返す
    ''' </summary>
    Public Function GetUnitage() As Integer
        Return unitage
    End Function

    ''' <summary>
    ''' 帳票用の単位数を返す（単位数が0の明細、例えば福祉用具は空欄）
    ''' </summary>
    Public Function GetCSVUnitage() As String
        ' A zero unit count prints as a blank cell and any other value prints as its digits. For
        ' example, 0 gives "" and 250 gives "250".
        If unitage = 0 Then
            Return String.Empty
        End If
        Return unitage.ToString()
    End Function

    ''' <summary>
    ''' 日数・回数を返す
    ''' </summary>
    Public Function GetServiceCount() As Short
        Return serviceCount
    End Function

    ''' <summary>
    ''' 公費（1～3）の対象日数・回数を返す
    ''' </summary>
    Public Function GetPublicExpenseCount(ByVal no As Short) As Short
        ' The number is used directly as the array index. Valid values are 0 to 3, and anything
        ' else throws IndexOutOfRangeException.
        Return publicExpenseCount(no)
    End Function

    ''' <summary>
    ''' サービス単位数を返す
    ''' </summary>
    Public Function GetServiceUnitage() As Integer
        Return serviceUnitage
    End Function

    ''' <summary>
    ''' 公費（1～3）の対象サービス単位数を返す
    ''' </summary>
    Public Function GetPublicExpenseServiceUnitage(ByVal no As Short) As Integer
        Return publicExpenseServiceUnitage(no)
    End Function

    ''' <summary>
    ''' 摘要（時間）を返す
    ''' </summary>
    Public Function GetRecapitulationTime() As String
        Return recapitulationTime
    End Function

    ''' <summary>
    ''' 摘要（日付）を返す
    ''' </summary>
    Public Function GetRecapitulationDate() As String
        Return recapitulationDate
    End Function

    ''' <summary>
    ''' 摘要（福祉用具コード）を返す
    ''' </summary>
    Public Function GetRecapitulationWelfareTools() As String
        Return recapitulationWelfareTools
    End Function

    ''' <summary>
    ''' 摘要（サテライト "1":あり）を返す
    ''' </summary>
    Public Function GetRecapitulationSatellite() As String
        Return recapitulationSatellite
    End Function

    ''' <summary>
    ''' 摘要（割引率）を返す
    ''' </summary>
    Public Function GetRecapitulationDiscountRate() As String
        Return recapitulationDiscountRate
    End Function

    ''' <summary>
    ''' 摘要（多床室理由コード）を返す
    ''' </summary>
    Public Function GetRecapitulationMultiFloorRoom() As String
        Return recapitulationMultiFloorRoom
    End Function

    ''' <summary>
    ''' 摘要を返す
    ''' </summary>
    ''' <remarks>摘要の各項目のうち、値のあるものを並べたもの</remarks>
    Public Function GetRecapitulation() As String
        Dim sb As New StringBuilder()
        ' Parts are joined in a fixed order (time, date, welfare tools, satellite, discount rate,
        ' multi-floor room) with no separator. If only the date "12" and the discount rate "10"
        ' are set, the result is "1210".
        For Each part As String In New String() {recapitulationTime, recapitulationDate, recapitulationWelfareTools, _
                                                 recapitulationSatellite, recapitulationDiscountRate, recapitulationMultiFloorRoom}
            ' Both Nothing and empty parts are skipped, so an entry with no recapitulation values
            ' returns an empty string.
            If Not String.IsNullOrEmpty(part) Then
                sb.Append(part)
            End If
        Next
        Return sb.ToString()
    End Function

    ''' <summary>
    ''' 給付率を返す
    ''' </summary>
    Public Function GetBenefitRate() As Integer
        Return benefitRate
    End Function

    ''' <summary>
    ''' 単位数単価（円の100倍）を返す
    ''' </summary>
    Public Function GetUnitPrice() As Integer
        Return unitPrice
    End Function

    ''' <summary>
    ''' 利用者負担額を返す
    ''' </summary>
    Public Function GetUserCost() As Integer
        Return userCost
    End Function

    ''' <summary>
    ''' 住所地特例の保険者番号を返す（特例でない場合"000000"）
    ''' </summary>
    Public Function GetUserAddress() As String
        Return userAddress
    End Function

    ''' <summary>
    ''' レコード種別コード（明細情報）を返す
    ''' </summary>
    Public Function GetRecordKindCode() As String
        Return "02"
    End Function

    ''' <summary>
    ''' 処遇改善加算等（単位数を他の明細から算出する明細）の場合Trueを返す
    ''' </summary>
    Public Function IsSyoguKsn() As Boolean
        ' Without a care service a line can never be a treatment-improvement line.
        ' DetailInfoInvoice therefore sums it as an ordinary line.
        If careService Is Nothing Then
            Return False
        End If
        Return careService.IsSyoguksn()
    End Function

    ''' <summary>
    ''' 施設区分ごとに処遇改善加算を持つサービス種類の場合Trueを返す
    ''' </summary>
    Public Function IsFacilityTypeSyoguksnByServiceKindCode() As Boolean
        ' A care service, when present, decides the answer on its own. Only without one does the
        ' fallback apply: kind codes "23", "26" and "53" give True and every other code gives
        ' False.
        If careService IsNot Nothing Then
            Return careService.IsFacilityTypeSyoguksnByServiceKindCode()
        End If
        Select Case serviceKindCode
            Case "23", "26", "53"
                Return True
        End Select
        Return False
    End Function

    ''' <summary>
    ''' 明細情報レコードのCSV項目を返す
    ''' </summary>
    ''' <param name="serviceYmm">サービス提供年月</param>
    ''' <param name="identificationNo">様式番号または交換情報識別番号</param>
    ''' <remarks>住所地特例の明細は最後に施設所在保険者番号を付ける</remarks>
    Public Function GetCSVData(ByVal serviceYmm As String, ByVal identificationNo As String) As String
        ' Record fields are written in this order: kind code, item code, unit count, day or visit
        ' count, public counts 1 to 3, service units, public units 1 to 3, recapitulation, and
        ' finally the insurer number when the line is special-residence.
        Dim sb As New StringBuilder()
        sb.Append(CSVUtil.ToCSV(serviceKindCode))
        sb.Append(CSVUtil.ToCSV(serviceItemCode))
        sb.Append(CSVUtil.ToCSVSpace(unitage))
        sb.Append(CSVUtil.ToCSVZero(serviceCount))
        ' The loops start at 1, so slot 0 of each public expense array never reaches the CSV
        ' output.
        For no As Short = 1 To PublicExpenseMaxCount
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseCount(no)))
        Next
        sb.Append(CSVUtil.ToCSVZero(serviceUnitage))
        For no As Short = 1 To PublicExpenseMaxCount
            sb.Append(CSVUtil.ToCSVSpace(publicExpenseServiceUnitage(no)))
        Next
        ' Applies the same test as DetailInfoInvoice.IsResidence. An empty value, or one ending in
        ' "000000", makes the recapitulation the closing field. Any other value such as "123456"
        ' adds the insurer number as an extra closing field, so residence records carry one more
        ' column.
        If userAddress.Equals(String.Empty) OrElse userAddress.EndsWith(NO_USER_ADDRESS) Then
            sb.Append(CSVUtil.ToEndCSV(GetRecapitulation()))
        Else
            sb.Append(CSVUtil.ToCSV(GetRecapitulation()))
            sb.Append(CSVUtil.ToEndCSV(userAddress))
        End If
        Return sb.ToString()
    End Function
#End Region

#Region "設定メソッド"
    Public Sub SetCareService(ByVal careService As CareService)
        Me.careService = careService
    End Sub

    Public Sub SetEnterpriseService(ByVal enterpriseService As EnterpriseService)
        Me.enterpriseService = enterpriseService
    End Sub

    Public Sub SetDetailSeq(ByVal detailSeq As Integer)
        Me.detailSeq = detailSeq
    End Sub

    Public Sub SetServiceKindCode(ByVal serviceKindCode As String)
        Me.serviceKindCode = serviceKindCode
    End Sub

    Public Sub SetServiceItemCode(ByVal serviceItemCode As String)
        Me.serviceItemCode = serviceItemCode
    End Sub

    Public Sub SetUnitage(ByVal unitage As Integer)
        Me.unitage = unitage
    End Sub

    Public Sub SetServiceCount(ByVal serviceCount As Short)
        Me.serviceCount = serviceCount
    End Sub

    ''' <summary>
    ''' The count comes first and the slot number second. The slot number indexes the array
    ''' directly, so it must be 0 to 3 or the write throws.
    ''' </summary>
    Public Sub SetPublicExpenseCount(ByVal count As Short, ByVal no As Short)
        publicExpenseCount(no) = count
    End Sub

    Public Sub SetServiceUnitage(ByVal serviceUnitage As Integer)
        Me.serviceUnitage = serviceUnitage
    End Sub

    ''' <summary>
    ''' Uses the same argument order and slot range as SetPublicExpenseCount.
    ''' </summary>
    Public Sub SetPublicExpenseServiceUnitage(ByVal unitage As Integer, ByVal no As Short)
        publicExpenseServiceUnitage(no) = unitage
    End Sub

    Public Sub SetRecapitulationTime(ByVal recapitulationTime As String)
        Me.recapitulationTime = recapitulationTime
    End Sub

    Public Sub SetRecapitulationDate(ByVal recapitulationDate As String)
        Me.recapitulationDate = recapitulationDate
    End Sub

    Public Sub SetRecapitulationWelfareTools(ByVal recapitulationWelfareTools As String)
        Me.recapitulationWelfareTools = recapitulationWelfareTools
    End Sub

    Public Sub SetRecapitulationSatellite(ByVal recapitulationSatellite As String)
        Me.recapitulationSatellite = recapitulationSatellite
    End Sub

    Public Sub SetRecapitulationDiscountRate(ByVal recapitulationDiscountRate As String)
        Me.recapitulationDiscountRate = recapitulationDiscountRate
    End Sub

    Public Sub SetrecapitulationMultiFloorRoom(ByVal recapitulationMultiFloorRoom As String)
        Me.recapitulationMultiFloorRoom = recapitulationMultiFloorRoom
    End Sub

    Public Sub SetBenefitRate(ByVal benefitRate As Integer)
        Me.benefitRate = benefitRate
    End Sub

    Public Sub SetUnitPrice(ByVal unitPrice As Integer)
        Me.unitPrice = unitPrice
    End Sub

    Public Sub SetUserCost(ByVal userCost As Integer)
        Me.userCost = userCost
    End Sub

    ''' <summary>
    ''' Passing "000000" or an empty string puts the line back among the ordinary lines for
    ''' printing, CSV output and subtotals.
    ''' </summary>
    Public Sub SetUserAddress(ByVal userAddress As String)
        Me.userAddress = userAddress
    End Sub
#End Region

End Class
