' Serves the municipal subsidy screens with master and ledger lookups. It builds the municipal
' subsidy contract for a claim month and a service kind code, lists insurers, resolves an insurer
' name from a claim insurer number, and narrows the reduction service kinds to those the logged-in
' office provides. Each method reaches the service kind master and the insurance and office
' ledgers through GetInstance. None keeps state of its own, so the methods may be called in any
' order.
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion

Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Promotion
    Public Class Promotion

        ''' <summary>
        ''' 市町村助成事務費コントラクトを生成します。
        ''' </summary>
        ''' <returns>市町村助成事務費コントラクト</returns>
        ''' <remarks></remarks>
        Public Function CreateMunicipalityPromotion(ByVal claimMonth As String, ByVal serviceKindCode As String) As IMunicipalityPromotion

            ' The service kind is looked up from the code alone through GetRecentServiceKind,
            ' while claimMonth goes only to the contract.
            Return New MunicipalityPromotion(claimMonth, ServiceKindMaster.GetInstance.GetRecentServiceKind(serviceKindCode))

        End Function

        ''' <summary>
        ''' 最新保険者マスタリストを取得します.
        ''' </summary>
        ''' <returns>最新保険者マスタのリスト</returns>
        ''' <remarks></remarks>
        Public Function GetInsurances() As IList
            Return InsuranceLedger.GetInstance.GetRecentInsurances
        End Function

        ''' <summary>
        ''' サービス種類マスタリストを取得します.
        ''' </summary>
        ''' <returns>当該事業所で処理が可能なサービス種類リスト</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKindList() As IList
            Dim serviceKindList As IList = New ArrayList()

            Dim serviceKinds As IList = ServiceKindMaster.GetInstance.GetReductionServiceKinds
            Dim officeService As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices
            ' before holds the last kind added to the result, and a kind whose code equals it is
            ' skipped. Repeated rows for one code therefore collapse into one entry when they
            ' follow each other, but a code that comes back after a different code was added is
            ' listed again.
            Dim before As ServiceKind = Nothing
            
            For Each serviceKind As ServiceKind In serviceKinds
                If before Is Nothing OrElse before.GetServiceKindCode <> serviceKind.GetServiceKindCode Then
                    ' A kind is kept on the first office service with the same code, and Exit For
                    ' ends the inner scan so that kind is added at most once here.
                    For Each office As OfficeService In officeService
                        If office.GetServiceKindCode.Equals(serviceKind.GetServiceKindCode) Then
                            serviceKindList.Add(serviceKind)
                            before = serviceKind
                            Exit For
                        End If
                    Next office
                End If
            Next serviceKind

            Return serviceKindList
        End Function

        ''' <summary>
        ''' 保険者番号から保険者名称を取得します。
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <returns>保険者名称</returns>
        ''' <remarks></remarks>
        Public Function GetClaimInsuranceName(ByVal insuranceNo As String) As String
            Dim insurances As IList = InsuranceLedger.GetInstance.GetInsurances

            For Each insurance As Insurance In insurances
                ' Substring(2, 6) takes characters 2 through 7 of the claim number, so "12345678"
                ' is compared as "345678". A number shorter than eight characters throws
                ' ArgumentOutOfRangeException. The full insurer list is searched, not the most
                ' recent one, and the first match wins.
                If insurance.GetInsuranceNo.Equals(insuranceNo.Substring(2, 6)) Then
                    Return insurance.GetInsuranceName
                End If
            Next

            ' When no insurer matches, the result is an empty string, not Nothing.
            Return String.Empty
        End Function

        ''' <summary>
        ''' サービス種類マスタコントラクトを取得します.
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">対象年月(YYYYMM)</param>
        ''' <returns>サービス種類マスタコントラクト</returns>
        ''' <remarks></remarks>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As ServiceKind
            Return ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
        End Function

    End Class

End Namespace
