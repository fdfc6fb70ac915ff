' Supplies the office ledger screen with master lookup lists. Office types, area types, addition
' codes and base-amount periods come from CodeNameMaster, service-kind lists come from
' ServiceKindMaster, and a service end month comes from OfficeLedger. Each method calls
' GetInstance on one singleton, makes a single query and returns the result unchanged, and the
' class keeps no state. The service-kind variants take the same ServiceType history object and
' differ only in which ServiceKindMaster query they run. The caller's choice of variant therefore
' decides which set of kinds, valid for that type's period, the screen offers.
Imports Business.ControlMaster
Imports Business.Ledger.MOffice
Imports Business.Master
Imports Business.Master.TO

Namespace Controller.Ledger
Public Class OfficeLedgerDataController

    ''' <summary>
    ''' 事業所種別を取得する
    ''' </summary>
    ''' <returns>事業所種別リスト</returns>
    Public Function GetOfficeTypes() As IList

        ' Office types and office kinds are separate code lists: GetOfficeTypes uses one
        ' CodeNameMaster query and GetOfficeKinds another.
        Return CodeNameMaster.GetInstance().GetOfficeTypes()

    End Function

    ''' <summary>
    ''' サービス種類種別を取得する
    ''' </summary>
    ''' <returns>サービス種別リスト</returns>
    Public Function GetServiceKindTypes() As IList

        Return CodeNameMaster.GetInstance().GetServiceKindTypes()

    End Function

    ''' <summary>
    ''' サービス種類を取得する
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This overload filters only by the service type history; the two-argument overload
        ' further down also narrows the list by a service kind code.
        Return ServiceKindMaster.GetInstance().GetServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' 指定サービス種別有効期限でサービス種類を取得する(割当用)
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetAssignationServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant feeds assignment choices, and its query is bound to the validity period
        ' carried by serviceType.
        Return ServiceKindMaster.GetInstance().GetAssignationServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' 指定サービス種別有効期限でサービス種類を取得する
    ''' (存在チェックに使用 サービスコードの表示は削除)
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetBasisServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant is used for existence checks, so callers should match on the kind rather
        ' than rely on a displayed service code.
        Return ServiceKindMaster.GetInstance().GetBasisServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' 指定サービス種別有効期限でサービス種類を取得する(適用用)
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetSuitabilityServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant feeds the choices used when a service is applied, again within the period
        ' carried by serviceType.
        Return ServiceKindMaster.GetInstance().GetSuitabilityServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' サービス種類を取得する(全て)
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetOtherServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant returns the full set of kinds for the type, unlike the assignment and
        ' application variants above.
        Return ServiceKindMaster.GetInstance().GetOtherServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' 総合事業のサービス種類を取得する
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetCommunityServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant is limited to comprehensive community-program service kinds.
        Return ServiceKindMaster.GetInstance().GetCommunityServiceKinds(serviceType)

    End Function
    ''' <summary>
    ''' 総合事業のサービス種類（地域区分　伊賀、名張、上野を選択した場合の主を含む）を取得する
    ''' </summary>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetEnterpriseServiceKinds(ByVal serviceType As ServiceType) As IList

        ' This variant also includes the main kind that GetCommunityServiceKinds leaves out when
        ' certain area classes are chosen; ServiceKindMaster decides the rule.
        Return ServiceKindMaster.GetInstance().GetEnterpriseServiceKinds(serviceType)

    End Function

    ''' <summary>
    ''' 地域区分コード種別を取得する
    ''' </summary>
    ''' <returns>地域区分来歴リスト</returns>
    Public Function GetAreaTypes() As IList

        ' The area types come back as history records, so each entry carries its own period.
        Return CodeNameMaster.GetInstance().GetAreaTypes()

    End Function

    ''' <summary>
    ''' 事業所特定事業所加算コード種別を取得する
    ''' </summary>
    ''' <returns>事業所特定事業所加算コード種別リスト</returns>
    ''' <remarks>令和3年度改正に伴い，該当コード体系全変更</remarks>
    Public Function GetTokuteiCode() As IList

        ' The public name stays the same, but the data comes from the GetTokuteiCode_R0304 query
        ' instead of a query of the same name. Callers therefore receive the revised code set
        ' without any change on their side.
        Return CodeNameMaster.GetInstance().GetTokuteiCode_R0304()

    End Function

    ''' <summary>
    ''' 加算コード種別を取得する
    ''' </summary>
    ''' <returns>事業所処遇改善加算コード種別リスト</returns>
    Public Function GetSyogukaizenCode() As IList

        ' The treatment-improvement, specific treatment-improvement and base-up support code lists
        ' are each separate CodeNameMaster queries. The screen fills a different combo from each
        ' one.
        Return CodeNameMaster.GetInstance().GetSyogukaizenCode()

    End Function

    ''' <summary>
    ''' 事業所特定処遇改善加算コード種別を取得する
    ''' </summary>
    ''' <returns>事業所特定処遇改善加算コード種別リスト</returns>
    Public Function GetTokuteiSyogukaizenCode() As IList

        Return CodeNameMaster.GetInstance().GetTokuteiSyogukaizenCode()

    End Function

    ''' <summary>
    ''' 事業所ベースアップ等支援加算コード種別を取得する
    ''' </summary>
    ''' <returns>事業所ベースアップ等支援加算コード種別リスト</returns>
    Public Function GetBaseupSienCode() As IList

        Return CodeNameMaster.GetInstance().GetBaseupSienCode()

    End Function

    ''' <summary>
    ''' サービス種類を取得する
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceType">サービス種別来歴オブジェ</param>
    ''' <returns>サービス種類リスト</returns>
    Public Function GetServiceKinds(ByVal serviceKindCode As String, ByVal serviceType As ServiceType) As IList

        ' The service kind code and the service type history are both passed, so the result is
        ' limited to that code within that period.
        Return ServiceKindMaster.GetInstance().GetServiceKinds(serviceKindCode, serviceType)

    End Function

    ''' <summary>
    ''' 事業所種別を取得する
    ''' </summary>
    ''' <returns>事業所種別リスト</returns>
    ''' <remarks>平成27年4月以降追加分</remarks>
    Public Function GetOfficeKinds() As IList


        Return CodeNameMaster.GetInstance().GetOfficeKinds()

    End Function


    ''' <summary>
    ''' 基準額期間コード種別を取得する
    ''' </summary>
    ''' <returns>基準額期間コード種別リスト</returns>
    ''' <remarks>平成27年4月以降追加分</remarks>
    Public Function GetKijungakuKikans() As IList

        ' The base-amount period codes are a separate code list, loaded on the same pattern as the
        ' office kinds.
        Return CodeNameMaster.GetInstance().GetKijungakuKikans()

    End Function


    ''' <summary>
    ''' サービス開始日をもとにサービス終了日を取得する
    ''' </summary>
    ''' <param name="code">サービスコード</param>
    ''' <returns>サービス終了年月</returns>
    Public Function GetTkyEndYm(ByVal code As String) As String

        ' OfficeLedger derives the end year-month from the given code and returns it as a string;
        ' this method adds no calculation of its own.
        Return OfficeLedger.GetInstance().GetTkyEndYm(code)

    End Function

End Class
End Namespace
