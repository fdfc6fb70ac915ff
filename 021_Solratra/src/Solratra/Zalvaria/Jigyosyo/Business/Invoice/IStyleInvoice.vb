Imports System.Collections
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice
    ''' <summary>
    ''' IStyleInvoiceインターフェース。
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IStyleInvoice

        Function GetIdentificationNo() As IdentificationNo

        ''' <summary>
        ''' In the short-term style, this month string is the key for the month's office services
        ''' and for the resident's food and residence cost.
        ''' </summary>
        Function GetServiceYmm() As String

        ''' <summary>
        ''' 様式情報を保存する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub SaveStyle()
        ''' <summary>
        ''' 請求を削除する。
        ''' </summary>
        ''' <param name="info">請求情報</param>
        ''' <param name="user">利用者情報</param>
        ''' <remarks></remarks>
        Sub DeleteStyle(ByVal info As CreationInfo, ByVal user As User)
        ''' <summary>
        ''' 利用者負担限度額を算出可能な公費情報のIDリストを取得する。
        ''' </summary>
        ''' <returns>利用者負担限度額を算出可能な公費情報のIDリスト</returns>
        ''' <remarks></remarks>
        Function GetUserPublicExpenseList() As IList
        ''' <summary>
        ''' サービス勘定区分、利用者負担限度額を算出可能な公費が利用されているサービス情報リストを取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス勘定区分、利用者負担限度額を算出可能な公費が利用されているサービス情報リスト</returns>
        ''' <remarks></remarks>
        Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList

        ''' <summary>
        ''' 基本情報を設定する。
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <remarks></remarks>
        Sub SetBasicInfo(ByVal basic As BasicInfo)

        ''' <summary>
        ''' 基本情報を取得する。
        ''' </summary>
        ''' <returns>基本情報</returns>
        ''' <remarks></remarks>
        Function GetBasicInfo() As BasicInfo

        ''' <summary>
        ''' 一覧情報を追加する。
        ''' </summary>
        ''' <param name="detail">一覧情報</param>
        ''' <remarks></remarks>
        Sub AddDetailInfo(ByVal detail As DetailInfo)
        ''' <summary>
        ''' 一覧情報を更新する。
        ''' </summary>
        ''' <param name="detail">一覧情報</param>
        ''' <remarks></remarks>
        Sub UpdateDetailInfo(ByVal detail As DetailInfo)
        ''' <summary>
        ''' 一覧情報を削除する。
        ''' </summary>
        ''' <param name="detail">一覧情報</param>
        ''' <remarks></remarks>
        Sub RemoveDetailInfo(ByVal detail As DetailInfo)

        ''' <summary>
        ''' 一覧情報を全件取得する。
        ''' </summary>
        ''' <returns>一覧情報リスト</returns>
        ''' <remarks></remarks>
        Function GetDetailInfoList() As IList
        ''' <summary>
        ''' 一覧情報を全件取得する。
        ''' </summary>
        ''' <returns>一覧情報リスト</returns>
        ''' <remarks></remarks>
        Function GetDetailInfoListForSyoguksn() As IList

        ''' <summary>
        ''' 一覧情報を全件取得する。
        ''' </summary>
        ''' <returns>施設以外の居宅、居住のみのリストを作成する</returns>
        ''' <remarks></remarks>
        Function GetDetailInfoListForSyoguksn(ByVal no As Integer) As IList

        ''' <summary>
        ''' 一覧情報を全件削除する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllDetailInfo()

        ''' <summary>
        ''' 一覧情報を全件削除する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllDetailInfoForSyoguksn()

        ''' <summary>
        ''' 一覧行追加可能かどうかのチェックを行う。
        ''' </summary>
        ''' <param name="careService">サービス情報</param>
        ''' <remarks></remarks>
        Sub CheckBeforeAdd(ByVal careService As CareService)

        ''' <summary>
        ''' 一覧情報のチェックを行う。
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckDetailList()

        ''' <summary>
        ''' 公費の一覧情報を更新する。
        ''' </summary>
        Sub UpdatePublicExpenseDetailInfo()


        ''' <summary>
        ''' 合計情報を生成する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>
        ''' 合計情報には
        ''' 日数、単位数の種類数毎の情報を保持するようにするため、合計情報のデータ数合計を
        ''' すべて取得する
        ''' </remarks>
        Function CreateTotalInfo() As IList


        ''' <summary>
        ''' 合計単位数を取得する。
        ''' </summary>
        ''' <param name="careService">サービス情報</param>
        ''' <returns>合計単位数</returns>
        ''' <remarks></remarks>
        Function GetSyntheticUnit(ByVal careService As CareService) As Integer

        ''' <summary>
        ''' 上限単位数を取得する。
        ''' </summary>
        ''' <param name="careService">サービス情報</param>
        ''' <returns>上限単位数</returns>
        ''' <remarks></remarks>
        Function GetLimitCount(ByVal careService As CareService) As Integer

        ''' <summary>
        ''' 緊急ベッド単位情報が存在するかを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ExistsEmergencyDetail() As Boolean
        ''' <summary>
        ''' 組み合わせサービス明細が存在するかを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ExistsExternalServiceDetail() As Boolean
        ''' <summary>
        ''' 施設区分の食費明細情報が存在するかを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function ExistsFacilityTypeSyoguksnDetail() As Boolean

        ''' <summary>
        ''' 合計情報を取得する。
        ''' </summary>
        ''' <param name="serviceCode">サービス種類コード</param>
        ''' <returns>合計情報</returns>
        ''' <remarks></remarks>
        Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo
        ''' <summary>
        ''' 合計情報を全件取得する。
        ''' </summary>
        ''' <returns>合計情報リスト</returns>
        ''' <remarks></remarks>
        Function GetTotalInfoList() As IList

        ''' <summary>
        ''' 合計情報を追加または更新する。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <remarks></remarks>
        Sub UpdateTotalInfo(ByVal total As TotalInfo)
        ''' <summary>
        ''' 合計情報を追加更新する
        ''' </summary>
        ''' <param name="total"></param>
        ''' <param name="totalList">既存のメモリ上の合計情報データ</param>
        ''' <remarks></remarks>
        Sub UpdateNewTotalInfo(ByVal total As TotalInfo, ByVal totalList As IList)
        ''' <summary>
        ''' 合計情報を全件削除する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllTotalInfo()

        ''' <summary>
        ''' Here syoguksn is the same kind of detail row that CalcTotalInfo documents as the food
        ''' detail. This method and the three pattern variants below take identical arguments.
        ''' </summary>
        Sub CalcDetailInfoForSyoguksn(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
        ''' <summary>
        ''' Ptn1 to Ptn3 share the signature of CalcDetailInfoForSyoguksn. Every implementing style
        ''' must supply all four.
        ''' </summary>
        Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
        Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
        Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)

        ''' <summary>
        ''' 公費の組み合わせをチェックする
        ''' </summary>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Sub CheckPublicExpenseCombination(ByVal basic As BasicInfo, ByVal totalUnitage As Long, ByVal pe1Unitage As Long, ByVal pe2Unitage As Long, ByVal pe3Unitage As Long, ByVal calcMode As Short)

        ''' <summary>
        ''' 保険請求額、利用者按分額を保持する。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="syoguksn">食費明細</param>
        ''' <returns>保険請求額、利用者按分額を保持した合計情報</returns>
        ''' <remarks></remarks>
        Function CalcTotalInfo(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo

        ''' <summary>
        ''' 減免情報の初期値リストを作成する。
        ''' </summary>
        ''' <returns>減免情報の初期値リスト</returns>
        ''' <remarks></remarks>
        Function CreateReductionInfo() As IList
        ''' <summary>
        ''' 減免情報を追加する。
        ''' </summary>
        ''' <param name="reduction">減免情報</param>
        ''' <remarks></remarks>
        Sub AddReduction(ByVal reduction As ReductionInfo)
        ''' <summary>
        ''' 減免情報を更新する。
        ''' </summary>
        ''' <param name="reduction">減免情報</param>
        ''' <remarks></remarks>
        Sub UpdateReductionInfo(ByVal reduction As ReductionInfo)
        ''' <summary>
        ''' 減免情報を削除する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <remarks></remarks>
        Sub RemoveReduction(ByVal serviceKindCode As String)
        ''' <summary>
        ''' 減免情報を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>減免情報</returns>
        ''' <remarks></remarks>
        Function GetReductionInfo(ByVal serviceKindCode As String) As ReductionInfo

        ''' <summary>
        ''' 減免情報を全件取得する。
        ''' </summary>
        ''' <returns>減免情報リスト</returns>
        ''' <remarks></remarks>
        Function GetReductionList() As IList
        ''' <summary>
        ''' 減免情報を全て削除する。
        ''' </summary>
        ''' <remarks></remarks>
        Sub RemoveAllReductionInfo()

        ''' <summary>
        ''' 基本情報の公費情報をチェックする。
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckUsePublicExpense()

        ''' <summary>
        ''' 一覧情報と公費負担額一覧の「利用者按分額」を比較する。
        ''' </summary>
        Sub ComparePublicExpenseWeightedAmount()

        ''' <summary>
        ''' 格納内訳情報を取得する。
        ''' </summary>
        ''' <returns>格納内訳情報</returns>
        ''' <remarks></remarks>
        Function GetTotalCollection() As TotalCollection


        ''' <summary>
        ''' CSV用データを生成する。
        ''' </summary>
        ''' <returns>CSV用データリスト</returns>
        ''' <remarks></remarks>
        Function GetCSVData() As IList
        ''' <summary>
        ''' 合計単位数が一様式内の単位数の上限を超えていないかチェックする
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckTotalServiceUnitage()

        ''' <summary>
        ''' 印刷情報  様式番号第八様式 の明細一覧を取得する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetPrintDetailInfoList() As IList
        ''' <summary>
        ''' 印刷情報  居住費または滞在費を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function GetResidenceDetailInfoList() As IList

        ''' <summary>
        ''' S/O転記時、サービス単位数、費用額、一単位数に保険マスタから取得した請求単位数、請求額を上書きする
        ''' </summary>
        ''' <param name="total"></param>
        ''' <remarks></remarks>
        Sub UpdateSOTotalInfo(ByVal total As TotalInfo)

        ''' <summary>
        ''' 控除なし限度額０と限度額なしの場合の計算を行う
        ''' </summary>
        ''' <param name="total"></param>
        ''' <param name="syoguksn"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Function CalcTotalInfoFixed(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo

    End Interface
End Namespace
