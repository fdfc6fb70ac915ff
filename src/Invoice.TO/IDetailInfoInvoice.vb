Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

''' <summary>
''' 請求明細書の明細情報・集計情報を管理するインターフェース
''' </summary>
''' <remarks>明細情報（DetailInfo）、集計情報（TotalInfo）、減免情報の一覧を持ち、集計と計算を行う。</remarks>
Public Interface IDetailInfoInvoice

#Region "明細情報"
    ''' <summary>明細情報をチェックして追加する</summary>
    Sub AddDetail(ByVal detail As DetailInfo, ByVal basic As BasicInfo)
    ''' <summary>明細情報をチェックせずに追加する（読み込み・コピー時）</summary>
    Sub AddDetailNoCheck(ByVal detail As DetailInfo)
    ''' <summary>明細情報を更新する</summary>
    Sub UpdateDetail(ByVal detail As DetailInfo, ByVal basic As BasicInfo)
    ''' <summary>明細情報を削除する</summary>
    Sub RemoveDetail(ByVal detail As DetailInfo)
    ''' <summary>明細情報を全件削除する</summary>
    Sub RemoveAllDetail()
    ''' <summary>処遇改善加算等の明細情報を全件削除する</summary>
    Sub RemoveAllDetailForSyoguksn()
    ''' <summary>明細情報一覧を返す</summary>
    Function GetDetailList() As IList
    ''' <summary>集計情報の並びに対応する処遇改善加算等の明細一覧を返す（該当がなければNothing）</summary>
    Function GetDetailListForSyoguksn() As IList
    ''' <summary>集計情報の並びに対応する、施設区分（1～3）ごとの処遇改善加算等の明細一覧を返す</summary>
    Function GetDetailListForSyoguksn(ByVal no As Integer) As IList
    ''' <summary>サービス種類の処遇改善加算等の明細を返す</summary>
    Function GetDetailForSyoguksn(ByVal serviceKindCode As String) As DetailInfo
    ''' <summary>サービス種類・施設区分の処遇改善加算等の明細を返す</summary>
    Function GetDetailForSyoguksn(ByVal serviceKindCode As String, ByVal no As Integer) As DetailInfo
    ''' <summary>緊急時治療管理の明細一覧を返す（ない場合Nothing）</summary>
    Function GetEmergencyTreatmentDetail() As IList
    ''' <summary>所定疾患施設療養費の明細一覧を返す（ない場合Nothing）</summary>
    Function GetEmergencyTreatmentDetailSyotei() As IList
    ''' <summary>居室区分のある（特定入所者の居住費の元になる）明細一覧を返す</summary>
    Function GetImprisonedPersonDetail() As IList
    ''' <summary>印刷用の明細一覧（住所地特例以外）を返す</summary>
    Function GetPrintDetailInfoList() As IList
    ''' <summary>印刷用の住所地特例の明細一覧を返す</summary>
    Function GetResidenceList() As IList
    ''' <summary>明細追加前のチェックを行う</summary>
    Sub CheckBeforeAdd(ByVal careService As CareService, ByVal basic As BasicInfo)
    ''' <summary>明細一覧のチェックを行う</summary>
    Sub CheckDetailList(ByVal basic As BasicInfo)
    ''' <summary>サービス種類ごとの単位数合計のチェックを行う</summary>
    Sub CheckTotalServiceUnitage(ByVal basic As BasicInfo)
    ''' <summary>公費の変更を明細の公費欄に反映する</summary>
    Sub UpdatePublicExpenseDetailInfo(ByVal basic As BasicInfo)
    ''' <summary>コピーした明細の摘要を提供月に合わせる</summary>
    Sub ModifyCopyRecapitulation(ByVal basic As BasicInfo, ByVal detail As DetailInfo)
    ''' <summary>サービスの単位数（明細追加時の初期値・上限）を返す</summary>
    Function GetSyntheticUnit(ByVal careService As CareService, ByVal basic As BasicInfo) As Integer
    ''' <summary>サービスの上限回数を返す（上限なしは99）</summary>
    Function GetLimitCount(ByVal careService As CareService, ByVal basic As BasicInfo) As Integer
    ''' <summary>緊急時治療管理の明細があればTrueを返す</summary>
    Function ExistsEmergencyDetail() As Boolean
    ''' <summary>外部サービス利用型の明細があればTrueを返す</summary>
    Function ExistsExternalServiceDetail(ByVal basic As BasicInfo) As Boolean
    ''' <summary>施設区分ごとに処遇改善加算を持つ明細があればTrueを返す</summary>
    Function ExistsFacilityTypeSyoguksnDetail() As Boolean
    ''' <summary>基本情報の公費に対するサービス種類の公費サービス情報を返す</summary>
    Function GetPublicExpenseService(ByVal publicExpense As BasicPublicExpense, ByVal basic As BasicInfo, ByVal serviceKindCode As String) As PublicExpenseService
#End Region

#Region "集計情報"
    ''' <summary>明細情報からサービス種類ごとの集計情報を作成する</summary>
    Function CalcDetail(ByVal basic As BasicInfo) As IList
    ''' <summary>集計情報の請求額等を計算し、一覧に反映する</summary>
    Function CalcTotal(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal calcMode As Short, _
                       ByVal recuperation As IRecuperationEmergencyInvoice, ByVal consultation As ISpecificConsultationInvoice, _
                       ByVal recuperationSyotei As IRecuperationEmergencySyoteiInvoice, ByVal syoguksn As DetailInfo) As TotalInfo
    ''' <summary>集計情報から処遇改善加算等の明細の単位数を計算する</summary>
    Function CalcDetailInfoForSyoguksn(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo) As DetailInfo
    ''' <summary>計画単位数を上限として処遇改善加算等の明細の単位数を計算する</summary>
    Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
    ''' <summary>計画単位数を上限として処遇改善加算等の明細の単位数を計算する（短期入所）</summary>
    Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
    ''' <summary>外部利用型の給付上限単位数を上限として処遇改善加算等の明細の単位数を計算する</summary>
    Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As TotalInfo, ByVal basic As BasicInfo, ByVal syoguksn As DetailInfo)
    ''' <summary>集計情報を追加する（読み込み時）</summary>
    Sub AddTotal(ByVal total As TotalInfo)
    ''' <summary>集計情報を追加または更新する</summary>
    Sub UpdateTotal(ByVal total As TotalInfo)
    ''' <summary>総合事業の集計情報を更新する</summary>
    Sub UpdateSOTotal(ByVal total As TotalInfo)
    ''' <summary>総合事業の集計情報を追加または更新する</summary>
    Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList)
    ''' <summary>集計情報を全件削除する</summary>
    Sub RemoveAllTotal()
    ''' <summary>サービス種類の集計情報を返す</summary>
    Function GetTotal(ByVal serviceKindCode As String) As TotalInfo
    ''' <summary>総合事業のサービス種類の集計情報を返す</summary>
    Function GetNewSOTotal(ByVal serviceKindCode As String, ByVal syoguksn As DetailInfo) As TotalInfo
    ''' <summary>集計情報一覧を返す</summary>
    Function GetTotalList() As IList
    ''' <summary>集計情報の計算を行うクラスを返す</summary>
    Function GetTotalInfoInvoice() As ITotalInfoInvoice
#End Region

#Region "減免情報"
    ''' <summary>減免情報の一覧を管理するクラスを返す</summary>
    Function GetReductionInfoInvoice() As IReductionInfoInvoice
#End Region

End Interface
