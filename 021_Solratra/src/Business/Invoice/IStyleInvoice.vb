Imports System.Collections.Generic
Imports Business.Ledger
Imports Business.Ledger.MUser
Imports Business.ControlMaster
Imports Business.Master


Namespace Business.Invoice

    ''' <summary>
    ''' 介護給付費請求書を管理するクラスのインターフェースです。
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IStyleInvoice

        ''' <summary>
        ''' 識別番号を取得します。
        ''' </summary>
        Function GetIdentificationNo() As ControlMaster.TO.IdentificationNo

        ''' <summary>
        ''' サービス提供年月を取得します。
        ''' </summary>
        Function GetServiceYmm() As String

        ''' <summary>
        ''' 介護給付費請求書を保存します。
        ''' </summary>
        Sub SaveStyle()

        ''' <summary>
        ''' 介護給付費請求書を削除します。
        ''' </summary>
        ''' <param name="info">削除情報</param>
        ''' <param name="user">ログインユーザー</param>
        Sub DeleteStyle(ByVal info As Invoice.TO.CreationInfo, ByVal user As Ledger.MUser.TO.User)

        ''' <summary>
        ''' 利用者種別による公費情報を設定します。
        ''' </summary>
        Function GetUserPublicExpenseList() As IList

        ''' <summary>
        ''' サービス種類コード、サービス事業所、サービス提供年月、連番に適用可能な公費情報一覧を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>公費情報一覧</returns>
        Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList


#Region "<<基本情報>>"

        ''' <summary>
        ''' 基本情報を取得します。
        ''' </summary>
        ''' <returns>基本情報</returns>
        Function GetBasicInfo() As Invoice.TO.BasicInfo

        ''' <summary>
        ''' 基本情報を設定します。
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <remarks>利用者情報が存在しない場合、例外発生</remarks>
        Sub SetBasicInfo(ByVal basic As Invoice.TO.BasicInfo)

#End Region

#Region "<<明細情報>>"

        ''' <summary>
        ''' 明細情報を新規追加します。
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Sub AddDetailInfo(ByVal detail As [TO].DetailInfo, Optional ByVal checkFlag As Boolean = True)

        ''' <summary>
        ''' 明細情報を更新します。
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Sub UpdateDetailInfo(ByVal detail As [TO].DetailInfo)

        ''' <summary>
        ''' 日割明細情報を更新します。
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Sub UpdateSpreadDetailInfo(ByVal detail As [TO].DetailInfo)

        ''' <summary>
        ''' 明細情報を削除します。
        ''' </summary>
        ''' <param name="detail">明細情報</param>
        Sub RemoveDetailInfo(ByVal detail As [TO].DetailInfo)

        ''' <summary>
        ''' 明細情報一覧を取得します。
        ''' </summary>
        ''' <returns>明細情報</returns>
        Function GetDetailInfoList() As IList

        ''' <summary>
        ''' 身体介護等の明細一覧を取得します。
        ''' </summary>
        ''' <returns>身体介護等の明細一覧</returns>
        Function GetDetailInfoListForSyoguksn() As IList

        ''' <summary>
        ''' 特定施設の中重度者等の明細一覧を取得します。
        ''' </summary>
        ''' <returns>特定施設の中重度者等の明細一覧</returns>
        Function GetDetailInfoListForTokuteiSyoguksn() As IList

        ''' <summary>
        ''' 基本報酬の明細一覧を取得します。
        ''' </summary>
        ''' <returns>基本報酬の明細一覧</returns>
        Function GetDetailInfoListForBaseUpksn() As IList

        ''' <summary>
        ''' 身体介護等の明細を連番で絞り込み一覧を取得します。
        ''' </summary>
        ''' <param name="no">連番</param>
        ''' <returns>身体介護等の明細一覧</returns>
        Function GetDetailInfoListForSyoguksn(ByVal no As Integer) As IList

        ''' <summary>
        ''' 特定施設の中重度者等の明細を連番で絞り込み一覧を取得します。
        ''' </summary>
        ''' <param name="no">連番</param>
        ''' <returns>特定施設の中重度者等の明細一覧</returns>
        Function GetDetailInfoListForTktSyoguksn(ByVal no As Integer) As IList

        ''' <summary>
        ''' 基本報酬の明細を連番で絞り込み一覧を取得します。
        ''' </summary>
        ''' <param name="no">連番</param>
        ''' <returns>基本報酬の明細一覧</returns>
        Function GetDetailInfoListForSisetuBaseUpksn(ByVal no As Integer) As IList

        ''' <summary>
        ''' 明細情報を全て削除します。
        ''' </summary>
        Sub RemoveAllDetailInfo()

        ''' <summary>
        ''' 身体介護の明細情報を全て削除します。
        ''' </summary>
        Sub RemoveAllDetailInfoForSyoguksn()

        ''' <summary>
        ''' 特定施設の中重度者等の明細情報を全て削除します。
        ''' </summary>
        Sub RemoveAllDetailInfoForTktSyoguksn()

        ''' <summary>
        ''' 基本報酬の明細情報を全て削除します。
        ''' </summary>
        Sub RemoveAllDetailInfoForBaseUpksn()

#End Region

#Region "<<項目チェック>>"

        ''' <summary>
        ''' 明細情報追加チェックを行います。
        ''' </summary>
        ''' <param name="careService">サービス提供事業所</param>
        Sub CheckBeforeAdd(ByVal careService As Master.TO.CareService)

        ''' <summary>
        ''' 明細情報チェックを行います。
        ''' </summary>
        Sub CheckDetailList()

        ''' <summary>
        ''' 公費適応行の計算項目のチェックを行い、変更されている項目があれば更新します。
        ''' </summary>
        ''' <param name="publicExpenseHT">公費情報</param>
        ''' <param name="Creation">新規作成フラグ</param>
        Sub UpdatePublicExpenseDetailInfo(ByVal publicExpenseHT As Hashtable, ByVal Creation As Boolean)

#End Region

        ''' <summary>
        ''' 合計情報を再計算する。
        ''' </summary>
        ''' <returns></returns>
        Function CreateTotalInfo() As IList

        ''' <summary>
        ''' 限度単位数を取得します。
        ''' </summary>
        ''' <param name="careService">サービス提供事業所</param>
        ''' <returns>限度単位数</returns>
        Function GetSyntheticUnit(ByVal careService As Master.TO.CareService) As Integer

        ''' <summary>
        ''' 事業所の限度単位数を取得します。
        ''' </summary>
        ''' <param name="careService">サービス提供事業所</param>
        ''' <returns>限度単位数</returns>
        Function GetLimitCount(ByVal careService As Master.TO.CareService) As Integer

        ''' <summary>
        ''' サービス種類区分（緊急）の明細があるかを判断します。
        ''' </summary>
        Function ExistsEmergencyDetail() As Boolean

        ''' <summary>
        ''' サービス種類区分（居宅介護支援費）があるかを判断します。
        ''' </summary>
        Function ExistsExternalServiceDetail() As Boolean

        ''' <summary>
        ''' 特定施設の中重度者等があるかを判断します。
        ''' </summary>
        Function ExistsFacilityTypeSyoguksnDetail() As Boolean

        ''' <summary>
        ''' 地域密着特定施設の中重度者等があるかを判断します。
        ''' </summary>
        Function ExistsFacilityTypeTktSyoguksnDetail() As Boolean

        ''' <summary>
        ''' 施設口の基本報酬があるかを判断します。
        ''' </summary>
        Function ExistsFacilityTypeBaseUpksnDetail() As Boolean

#Region "<<合計情報>>"

        ''' <summary>
        ''' サービス種類コードをキーとした合計情報を取得します。
        ''' </summary>
        ''' <param name="serviceCode">サービス種類コード</param>
        ''' <returns>合計情報</returns>
        Function GetTotalInfo(ByVal serviceCode As String) As [TO].TotalInfo

        ''' <summary>
        ''' 保持している合計情報一覧を取得します。
        ''' </summary>
        ''' <returns>合計情報一覧</returns>
        Function GetTotalInfoList() As IList

        ''' <summary>
        ''' 合計情報を更新します。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        Sub UpdateTotalInfo(ByVal total As [TO].TotalInfo)

        ''' <summary>
        ''' 計算し直した合計情報を更新します。
        ''' </summary>
        ''' <param name="total"></param>
        ''' <param name="totalList"></param>
        Sub UpdateNewTotalInfo(ByVal total As [TO].TotalInfo, ByVal totalList As IList)

        ''' <summary>
        ''' 合計情報を全て削除します。
        ''' </summary>
        Sub RemoveAllTotalInfo()


#End Region

#Region "<<詳細情報作成>>"

        ''' <summary>
        ''' 身体介護等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForSyoguksn(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal syoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 身体介護等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForSyoguksnPtn1(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal syoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 身体介護等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForSyoguksnPtn2(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal syoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 身体介護等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForSyoguksnPtn3(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal syoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 特定施設等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForTktSyoguksnPtn1(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal syoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 特定施設等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="TktSyoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForTktSyoguksnPtn2(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal TktSyoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 特定施設等の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="TktSyoguksn">身体介護の明細情報</param>
        Sub CalcDetailInfoForTktSyoguksnPtn3(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal TktSyoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 基本報酬の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="baseUpsyoguksn">基本報酬の明細情報</param>
        Sub CalcDetailInfoFoBaseUpksnPtn1(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal baseUpsyoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 基本報酬の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="baseUpsyoguksn">基本報酬の明細情報</param>
        Sub CalcDetailInfoFoBaseUpksnPtn2(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal baseUpsyoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' 基本報酬の詳細情報作成処理を行います。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <param name="baseUpsyoguksn">基本報酬の明細情報</param>
        Sub CalcDetailInfoFoBaseUpksnPtn3(ByVal total As [TO].TotalInfo, ByVal basic As [TO].BasicInfo, ByVal baseUpsyoguksn As [TO].DetailInfo)

        ''' <summary>
        ''' Checks how the first, second and third public funding amounts combine for this claim,
        ''' given the basic data, the total units and the units charged to each funding slot.
        ''' </summary>
        Sub CheckPublicExpenseCombination(ByVal basic As [TO].BasicInfo, ByVal totalUnitage As Long, ByVal pe1Unitage As Long, ByVal pe2Unitage As Long, ByVal pe3Unitage As Long, ByVal calcMode As Short)

#End Region

#Region "<<詳細情報作成中計算>>"

        ''' <summary>
        ''' 身体介護等の詳細情報作成処理で使用するための計算を行い、合計情報一覧に追加します。
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="syoguksn">身体介護の明細情報</param>
        ''' <returns>身体介護等の計算を行った合計情報</returns>
        ''' <remarks></remarks>
        Function CalcTotalInfo(ByVal total As [TO].TotalInfo, _
                               ByVal syoguksn As [TO].DetailInfo, _
                               ByVal tktSyoguksn As [TO].DetailInfo, _
                               ByVal baseUpksn As [TO].DetailInfo) As [TO].TotalInfo

#End Region

        ''' <summary>
        ''' 減額情報一覧を作成します。
        ''' </summary>
        ''' <returns>減額情報一覧</returns>
        Function CreateReductionInfo() As IList

#Region "<<<請求<源泉徴収税額>"

        ''' <summary>
        ''' 減額情報を追加します。
        ''' </summary>
        ''' <param name="reduction">減額情報</param>
        Sub AddReduction(ByVal reduction As [TO].ReductionInfo)

        ''' <summary>
        ''' 減額情報を更新します。
        ''' </summary>
        ''' <param name="reduction">減額情報</param>
        Sub UpdateReductionInfo(ByVal reduction As [TO].ReductionInfo)

#End Region

        ''' <summary>
        ''' 引数に当てはまる減額情報を削除します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Sub RemoveReduction(ByVal serviceKindCode As String)

        ''' <summary>
        ''' 引数に合致する減額情報を返します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        Function GetReductionInfo(ByVal serviceKindCode As String) As [TO].ReductionInfo

        ''' <summary>
        ''' 減額情報一覧を返します。
        ''' </summary>
        ''' <returns>減額情報一覧</returns>
        Function GetReductionList() As IList

        ''' <summary>
        ''' 全ての減額情報を削除します。
        ''' </summary>
        Sub RemoveAllReductionInfo()


        ''' <summary>
        ''' 詳細情報の公費を計算します。
        ''' </summary>
        Sub CheckUsePublicExpense()

        ''' <summary>
        ''' 請求情報の加重金額と公費総単位数を比較し、異常がないことをチェックします。
        ''' </summary>
        Sub ComparePublicExpenseWeightedAmount()

        ''' <summary>
        ''' 請求書集計情報を取得します。
        ''' </summary>
        ''' <returns>請求書集計情報</returns>
        ''' <remarks>要素に一つでもNullがあればNullを返します。</remarks>
        Function GetTotalCollection() As [TO].TotalCollection

        ''' <summary>
        ''' 地域支援事業を除く合計単位数の整合性をチェックします。
        ''' </summary>
        ''' <remarks></remarks>
        Sub CheckTotalServiceUnitage()

        ''' <summary>
        ''' Returns the CSV export data as an untyped IList, so callers must cast each element to
        ''' the type they expect.
        ''' </summary>
        Function GetCSVData() As IList

#Region "<<印刷>>"

        ''' <summary>
        ''' 介護給付費明細書「記」　提供情報　印刷用情報一覧を取得します。
        ''' 残分の場合は次回情報を表示します。
        ''' </summary>
        ''' <returns>IList（CShokanRegistrationInfoTO）</returns>
        ''' <remarks></remarks>
        Function GetPrintDetailInfoList() As IList

        ''' <summary>
        ''' 居宅（介護予防）支援費　提供情報　印刷用情報一覧を取得します。
        ''' </summary>
        ''' <returns>IList（CShokanRegistrationInfoTO）</returns>
        ''' <remarks></remarks>
        Function GetResidenceDetailInfoList() As IList

#End Region

        '<summary>
        '所定回数超過分の明細情報を更新します。(金額計算なし)
        '</summary>
        '<param name="total">合計情報</param>
        Sub UpdateSOTotalInfo(ByVal total As [TO].TotalInfo)

        ''' <summary>
        ''' 合計情報を再計算する(金額のみ計算)。
        ''' </summary>
        ''' <returns></returns>
        Function CalcTotalInfoFixed(ByVal total As [TO].TotalInfo, _
                               ByVal syoguksn As [TO].DetailInfo) As [TO].TotalInfo

#Region "<<請求書基本集計追加情報>>"

        ''' <summary>
        ''' 請求書基本集計追加情報を取得します。
        ''' </summary>
        ''' <returns>請求書基本集計追加情報</returns>
        Function GetBasicAbstractInfo() As [TO].BasicAbstractInfo

        ''' <summary>
        ''' 請求書基本集計追加情報を設定します。
        ''' </summary>
        ''' <param name="basicAbstract">請求書基本集計追加情報</param>
        Sub SetBasicAbstractInfo(ByVal basicAbstract As [TO].BasicAbstractInfo)

        ''' <summary>
        ''' 請求書基本集計追加情報を削除します
        ''' </summary>
        Sub RemoveBasicAbstractInfo()

#End Region
        ''' <summary>
        ''' 2回目フラグをセットします
        ''' </summary>
        ''' <param name="secondTimeFlag"></param>
        ''' <remarks></remarks>
        Sub SetSecondTimeFlag(ByVal secondTimeFlag As Boolean)

    End Interface

End Namespace
