' Gives screens one entry point to the service kind master, the insurer ledger and the office
' ledger, each reached through its GetInstance accessor. The controller keeps no state of its own.
' It builds a municipality promotion object, lists insurers, keeps only the reduction service
' kinds that the logged-in office offers, and maps a claim insurer number to an insurer name.
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace Controller.Promotion

    Public Class PromotionController

        Public Function CreateMunicipalityPromotion(ByVal claimMonth As String, ByVal serviceKindCode As String) As IMunicipalityPromotion
            ' Takes the most recent definition for the code rather than the one for claimMonth;
            ' GetServiceKind below looks up by month instead.
            Dim recentKind As ServiceKind = ServiceKindMaster.GetInstance().GetRecentServiceKind(serviceKindCode)
            Return New MunicipalityPromotion(claimMonth, recentKind)
        End Function

        ''' <summary>
        '''  保険者の一覧を取得します。
        ''' </summary>
        ''' <returns>保険者一覧</returns>
        Public Function GetInsurances() As IList
            Return InsuranceLedger.GetInstance().GetRecentInsurances
        End Function

        ''' <summary>
        '''  サービス種類の一覧を取得します。
        ''' </summary>
        Public Function GetServiceKindList() As IList
            Dim kindList As IList = New ArrayList
            Dim serviceList As IList = ServiceKindMaster.GetInstance.GetReductionServiceKinds
            Dim officeKindList As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices
            Dim pre As ServiceKind = Nothing
            For Each kind As ServiceKind In serviceList
                ' pre is set only when a kind is added, so a kind whose code equals the last added
                ' code is skipped. For codes A, A, B with the office offering A: the first A is
                ' added, the second is skipped, and B is checked but not added.
                If pre Is Nothing OrElse pre.GetServiceKindCode <> kind.GetServiceKindCode Then
                    For Each officeKind As OfficeService In officeKindList
                        If officeKind.GetServiceKindCode.Equals(kind.GetServiceKindCode) Then
                            kindList.Add(kind)
                            pre = kind
                            Exit For
                        End If

                    Next
                End If
            Next
            Return kindList
        End Function

        ''' <summary>
        ''' 保険者番号から保険者名称を返します
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>保険者名称</returns>
        Public Function GetClaimInsuranceName(ByVal insuranceNo As String) As String
            ' Searches the full insurer list, not the recent list that GetInsurances returns.
            Dim tmpData As IList = InsuranceLedger.GetInstance.GetInsurances

            For Each data As Insurance In tmpData
                ' insuranceNo must have at least 8 characters; characters 3 to 8 are compared, so
                ' "12345678" matches insurer number "345678".
                If data.GetInsuranceNo.Equals(insuranceNo.Substring(2, 6)) Then
                    Return data.GetInsuranceName
                End If
            Next

            ' An empty string means no insurer matched.
            Return String.Empty

        End Function

        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            Return ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
        End Function

    End Class

End Namespace
