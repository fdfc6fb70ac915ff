' Serves the reduction-information list screen by forwarding to ledger and master singletons. It
' builds a municipality promotion object for a claim month from the newest record of a service
' kind, lists the login office's reduction-eligible service kinds, finds an insurer name from a
' claim insurer number, and looks up a service kind for a given month. The class keeps no state
' between calls, so every result comes fresh from the singletons.
Imports Solratra.Zalvaria.Jigyosyo.Business.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Controller
Imports Solratra.Zalvaria.Jigyosyo.Print

Namespace Solratra.Zalvaria.Jigyosyo.Controller.Promotion

    ''' <summary>
    ''' 減額情報一覧(利用者向け)コントローラークラス
    ''' </summary>
    Public Class PromotionList

        Public Sub New()
        End Sub

        ''' <summary>
        ''' 請求月により、減額情報オブジェクトの生成をする
        ''' </summary>
        ''' <param name="claimMonth">対象月(YYYYMM)</param>
        ''' <returns></returns>
        Public Function CreateMunicipalityPromotion(ByVal claimMonth As String, _
                                                    ByVal serviceKindCode As String) As Business.Promotion.IMunicipalityPromotion
            '減額情報オブジェクトの生成
            Return New Business.Promotion.MunicipalityPromotion _
                (claimMonth, ServiceKindMaster.GetInstance.GetRecentServiceKind(serviceKindCode))
        End Function

        ''' <summary>
        ''' 事業所保険一覧を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetInsurances() As IList
            Return InsuranceLedger.GetInstance.GetRecentInsurances
        End Function

        ''' <summary>
        ''' サービス種類一覧（減額対象サービス）を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetServiceKindList() As IList
            Dim result As IList = New ArrayList

            ' Only service kinds returned by GetReductionServiceKinds are candidates. Each is kept
            ' only if the login office's service list holds the same code, so the result is the
            ' overlap of the two lists, in the master list's order.
            Dim allServiceKinds As IList = ServiceKindMaster.GetInstance.GetReductionServiceKinds()
            '対象事業所保険サービス情報一覧
            Dim targetInsurances As IList = OfficeLedger.GetInstance.GetLoginOffice.GetOfficeServices()
            Dim tmp As Business.Master.TO.ServiceKind = Nothing

            For Each val As Business.Master.TO.ServiceKind In allServiceKinds
                ' Skips a kind whose code equals the last one added. tmp changes only on an add,
                ' so a repeated code is dropped only when it directly follows the kept entry: if
                ' all codes match, A, A, B yields A, B, while A, B, A yields A, B, A.
                If tmp Is Nothing OrElse tmp.GetServiceKindCode <> val.GetServiceKindCode Then
                    For Each targetInsurance As Business.Ledger.MOffice.TO.OfficeService In targetInsurances
                        If targetInsurance.GetServiceKindCode.Equals(val.GetServiceKindCode) Then
                            result.Add(val)
                            tmp = val
                            ' One match is enough, so the inner search stops at the first office
                            ' service with this code.
                            Exit For
                        End If
                    Next
                End If
            Next

            Return result
        End Function

        ''' <summary>
        ''' 請求保険者の名称を返す
        ''' </summary>
        ''' <returns></returns>
        Public Function GetClaimInsuranceName(ByVal insuranceNo As String) As String

            Dim insurances As IList = InsuranceLedger.GetInstance.GetInsurances

            For Each lInsurance As Business.Ledger.MInsurance.TO.Insurance In insurances
                ' Characters at zero-based positions 2 to 7 of insuranceNo are compared with each
                ' insurer number, so insuranceNo must be at least 8 characters long or Substring
                ' throws. For example, "ab123456" is matched against "123456".
                If lInsurance.GetInsuranceNo.Equals(insuranceNo.Substring(2, 6)) Then
                    Return lInsurance.GetInsuranceName()
                End If
            Next

            ' An unmatched number gives an empty name rather than an error.
            Return String.Empty
        End Function

        ''' <summary>
        ''' サービス種類マスタ情報を返す
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス種類マスタ情報</returns>
        Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
            ' Unlike CreateMunicipalityPromotion, which takes the most recent record of a kind,
            ' this looks up the record for the given year-month.
            Return ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
        End Function

    End Class

End Namespace
