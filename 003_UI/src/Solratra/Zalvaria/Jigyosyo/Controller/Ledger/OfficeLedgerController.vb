' Gives the office ledger screens their business operations through two controller classes that
' hold no fields and forward every call to a shared business-layer object fetched with
' GetInstance. OfficeLedgerController reads and writes office records and answers two questions
' about an office by asking the user ledger and the claim-year information.
' OfficeLedgerDataController returns lookup lists from the code-name and service-kind masters. It
' also builds a food and residence base-cost object from service-master rows. Because neither
' class keeps state, the methods can be called in any order and on any instance.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Ledger
    ''' <summary>
    ''' 事業所台帳コントローラー
    ''' </summary>
    Public Class OfficeLedgerController

        ''' <summary>
        ''' 事業所リストを取得
        ''' </summary>
        ''' <returns>取得事業所リスト</returns>
        Public Function GetOffices() As IList
            ' GetInstance is called again on each call rather than cached, so this controller
            ' always uses whatever instance the ledger currently hands out.
            Return OfficeLedger.GetInstance().GetOffices()
        End Function

        ''' <summary>
        ''' 事業所を取得
        ''' </summary>
        ''' <param name="officeNo">事業所番号</param>
        ''' <remarks>取得事業所</remarks>
        Public Function GetOffice(ByVal officeNo As String) As Office
            ' The office number goes through unchanged, so any handling of unknown or empty
            ' numbers depends on the ledger.
            Return OfficeLedger.GetInstance().GetOffice(officeNo)
        End Function

        ''' <summary>
        ''' 事業所を登録
        ''' </summary>
        ''' <param name="office">事業所</param>
        Public Sub RegistOffice(ByVal office As Office)
            ' Registering, modifying and removing below forward the same Office object, so the
            ' caller builds or edits it fully before calling.
            OfficeLedger.GetInstance().RegistOffice(office)
        End Sub

        ''' <summary>
        ''' 事業所を更新
        ''' </summary>
        ''' <param name="office">事業所</param>
        Public Sub ModifyOffice(ByVal office As Office)
            OfficeLedger.GetInstance().ModifyOffice(office)
        End Sub

        ''' <summary>
        ''' 事業所を削除
        ''' </summary>
        ''' <param name="office">事業所</param>
        Public Sub RemoveOffice(ByVal office As Office)
            OfficeLedger.GetInstance().RemoveOffice(office)
        End Sub

        ''' <summary>
        ''' ログイン事業所を取得
        ''' </summary>
        ''' <returns>ログイン事業所</returns>
        Public Function GetLoginOffice() As Office
            Return OfficeLedger.GetInstance().GetLoginOffice()
        End Function

        ''' <summary>
        ''' 集合住宅用事業所か否か調べる
        ''' </summary>
        ''' <param name="office">調べる事業所</param>
        ''' <returns>集合住宅用事業所ならTrue</returns>
        Public Function IsApartmentOffice(ByVal office As Office) As Boolean
            ' The test is strictly greater than zero, so an office with a user count of 0 gives
            ' False and any positive count gives True.
            Return UserLedger.GetInstance().GetUserCount(office) > 0
        End Function

        ''' <summary>
        ''' 解除されていない送信情報を持つか
        ''' </summary>
        ''' <param name="office">事業所</param>
        ''' <returns>解除されていない送信情報のリスト</returns>
        Public Function HasUntransmissions(ByVal office As Business.Ledger.MOffice.TO.Office) As IList

            ' The result is a list rather than a Boolean, so callers judge the outcome by whether
            ' it is empty.
            Return ClaimYearInfo.GetInstance().HasUntransmissions(office)

        End Function

    End Class


    ''' <summary>
    ''' 事業所台帳データコントローラ
    ''' </summary>
    Public Class OfficeLedgerDataController

        ''' <summary>
        ''' 事業所区分を取得
        ''' </summary>
        ''' <returns>事業所区分リスト</returns>
        Public Function GetOfficeTypes() As IList
            ' Each lookup list comes straight from the master, so its order and contents are the
            ' master's.
            Return CodeNameMaster.GetInstance().GetOfficeTypes()
        End Function

        ''' <summary>
        ''' サービス種類を取得
        ''' </summary>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetServiceKindTypes() As IList
            Return CodeNameMaster.GetInstance().GetServiceKindTypes()
        End Function

        ''' <summary>
        ''' サービス種類を取得
        ''' </summary>
        ''' <param name="serviceType">種類</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetServiceKinds(serviceType)
        End Function

        ''' <summary>
        ''' Like the neighbouring ServiceKindMaster calls, this passes the ServiceType through and
        ''' returns the master's list unchanged.
        ''' </summary>
        Public Function GetAssignationServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetAssignationServiceKinds(serviceType)
        End Function

        ''' <summary>
        ''' サービス種類コードを取得
        ''' </summary>
        ''' <param name="serviceType">種類</param>
        ''' <returns>サービス種類コードリスト</returns>
        Public Function GetBasisServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetBasisServiceKinds(serviceType)
        End Function

        Public Function GetSuitabilityServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetSuitabilityServiceKinds(serviceType)
        End Function

        Public Function GetOtherServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetOtherServiceKinds(serviceType)
        End Function

        Public Function GetCommunityServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetCommunityServiceKinds(serviceType)
        End Function

        Public Function GetEnterpriseServiceKinds(ByVal serviceType As ServiceType) As IList
            Return ServiceKindMaster.GetInstance().GetEnterpriseServiceKinds(serviceType)
        End Function

        ''' <summary>
        ''' 地域区分を取得
        ''' </summary>
        ''' <returns>地域区分リスト</returns>
        Public Function GetAreaTypes() As IList
            ' The area types come from the code-name master, not the service-kind master.
            Return CodeNameMaster.GetInstance().GetAreaTypes()
        End Function

        ''' <summary>
        ''' 移行時に対応する特定事業所加算コードを取得
        ''' </summary>
        ''' <returns>特定事業所加算コードリスト</returns>
        Public Function GetTokuteiCode() As IList
            Return CodeNameMaster.GetInstance().GetTokuteiCode()
        End Function

        ''' <summary>
        ''' 移行時に対応する初期改善加算コードを取得
        ''' </summary>
        ''' <returns>初期改善加算コードリスト</returns>
        Public Function GetSyogukaizenCode() As IList
            Return CodeNameMaster.GetInstance().GetSyogukaizenCode()
        End Function

        ''' <summary>
        ''' サービス種類を取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービスコード</param>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetServiceKinds(ByVal serviceKindCode As String, ByVal serviceType As ServiceType) As IList
            ' This overload differs from the ServiceType-only one by a leading service-kind code,
            ' and Visual Basic picks between them by argument count.
            Return ServiceKindMaster.GetInstance().GetServiceKinds(serviceKindCode, serviceType)
        End Function

        ''' <summary>
        ''' 食費・居住費の基準費用額を取得
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="startDate">適用年月日(yyyymmdd)</param>
        ''' <returns>食費・居住費の基準費用額</returns>
        ''' <remarks>サービスマスタの特定入所者介護サービス費(種類59)の単位数を居室区分ごとに設定する</remarks>
        Public Function GetFoodResidentBaseCost(ByVal serviceKindCode As String, ByVal startDate As String) As OfficeServiceFoodResidentBaseCost
            ' A new object is created up front, so an empty row set still returns an object and
            ' never Nothing.
            Dim baseCost As New OfficeServiceFoodResidentBaseCost()
            ' Each row's room type decides which cost field its unitage fills.
            For Each service As CareService In ServiceMaster.GetInstance().GetFoodResidentCosts(serviceKindCode, startDate)
                ' Under Visual Basic string comparison, a room type of Nothing also matches the
                ' empty case below.
                Select Case service.GetControlConfiguration().GetServiceRoomType()
                    ' The empty room type marks the food row, not a room category.
                    Case ""
                        ' CShort narrows the unitage to a 16-bit integer, so a value outside
                        ' -32768 to 32767 raises an OverflowException. For example, a unitage of
                        ' 320 becomes the Short 320.
                        baseCost.SetFoodCost(CShort(service.GetUnitage()))
                    ' Codes "1" to "4" each call their own setter. For example, a row with room
                    ' type "3" and unitage 320 calls SetPrivateRoomCost(320). Any other code
                    ' matches no case and the row is skipped.
                    Case "1"
                        baseCost.SetUnitPrivateRoomCost(CShort(service.GetUnitage()))
                    Case "2"
                        baseCost.SetUnitSemiPrivateRoomCost(CShort(service.GetUnitage()))
                    Case "3"
                        baseCost.SetPrivateRoomCost(CShort(service.GetUnitage()))
                    Case "4"
                        baseCost.SetLargeRoomCost(CShort(service.GetUnitage()))
                End Select
            Next
            ' When two rows share a room type, the setter for that type runs once per row, in the
            ' order the rows arrive.
            Return baseCost
        End Function

    End Class
End Namespace
