' Keeps an office's InsuranceService objects in a SortedList keyed by service kind code. The
' public constructor prebuilds one entry per listed code from a shared InsurancePayLimitMap, while
' the Friend one starts empty. Entries are then looked up by code, listed in key order, or
' replaced whole through ModifyInsuranceService.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Ledger.MInsurance.TO
    ''' <summary>
    ''' 事業所にて提供するサービスを保持するクラスです。
    ''' </summary>
    Public Class InsuranceServiceList
        Implements IInsuranceServiceList

        ''' <summary>
        ''' Keys are code strings and values are InsuranceService objects. SortedList keeps the keys
        ''' ordered, so the order of Add calls in the constructor does not matter.
        ''' </summary>
        Private insuranceServices As System.Collections.SortedList

        ''' <summary>
        ''' Starts empty, so GetInsuranceService returns Nothing for every code until
        ''' ModifyInsuranceService adds entries.
        ''' </summary>
        Friend Sub New()
            insuranceServices = New SortedList()
        End Sub
        ''' <summary>
        ''' Builds one entry per code. Codes 43, 46, 61 and 65 get Nothing instead of the map, so
        ''' all their amounts are 0 whatever the map holds.
        ''' </summary>
        Public Sub New(ByVal limitBase As InsurancePayLimitMap)

            ' Codes 76 and 77 pass CanUseServiceKindCode but get no entry here, so
            ' GetInsuranceService returns Nothing for them. SortedList.Add throws
            ' ArgumentException on a duplicate key, so each code must appear once.
            insuranceServices = New SortedList()

            insuranceServices.Add("11", New InsuranceService("11", limitBase))
            insuranceServices.Add("12", New InsuranceService("12", limitBase))
            insuranceServices.Add("13", New InsuranceService("13", limitBase))
            insuranceServices.Add("14", New InsuranceService("14", limitBase))
            insuranceServices.Add("15", New InsuranceService("15", limitBase))
            insuranceServices.Add("16", New InsuranceService("16", limitBase))
            insuranceServices.Add("17", New InsuranceService("17", limitBase))
            insuranceServices.Add("21", New InsuranceService("21", limitBase))
            insuranceServices.Add("22", New InsuranceService("22", limitBase))
            insuranceServices.Add("23", New InsuranceService("23", limitBase))
            insuranceServices.Add("27", New InsuranceService("27", limitBase))
            insuranceServices.Add("43", New InsuranceService("43", Nothing))
            insuranceServices.Add("24", New InsuranceService("24", limitBase))
            insuranceServices.Add("25", New InsuranceService("25", limitBase))
            insuranceServices.Add("26", New InsuranceService("26", limitBase))
            insuranceServices.Add("46", New InsuranceService("46", Nothing))
            insuranceServices.Add("61", New InsuranceService("61", Nothing))
            insuranceServices.Add("62", New InsuranceService("62", limitBase))
            insuranceServices.Add("63", New InsuranceService("63", limitBase))
            insuranceServices.Add("64", New InsuranceService("64", limitBase))
            insuranceServices.Add("65", New InsuranceService("65", Nothing))
            insuranceServices.Add("67", New InsuranceService("67", limitBase))
            insuranceServices.Add("28", New InsuranceService("28", limitBase))
            insuranceServices.Add("38", New InsuranceService("38", limitBase))
            insuranceServices.Add("39", New InsuranceService("39", limitBase))
            insuranceServices.Add("71", New InsuranceService("71", limitBase))
            insuranceServices.Add("72", New InsuranceService("72", limitBase))
            insuranceServices.Add("74", New InsuranceService("74", limitBase))
            insuranceServices.Add("78", New InsuranceService("78", limitBase))

        End Sub

        ''' <summary>
        ''' 介護サービスを全件取得します。
        ''' </summary>
        ''' <returns>サービス種類リスト</returns>
        Public Function GetAllInsuranceServies() As System.Collections.IList Implements IInsuranceServiceList.GetAllInsuranceServies
            ' Values come back ordered by key ("11", "12" and so on up to "78") as a read-only
            ' view of the SortedList.
            Return insuranceServices.GetValueList
        End Function

        ''' <summary>
        ''' サービス種類コードに合致するサービス種類を取得します。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>サービス種類</returns>
        Public Function GetInsuranceService(ByVal serviceKindCode As String) As InsuranceService Implements IInsuranceServiceList.GetInsuranceService

            ' A linear scan using ordinal, case-sensitive Equals. A missing code, or Nothing,
            ' matches no key and falls through to return Nothing instead of throwing.
            For Each key As String In insuranceServices.Keys
                If key.Equals(serviceKindCode) Then
                    Return insuranceServices.Item(key)
                End If
            Next

            Return Nothing
        End Function

        ''' <summary>
        ''' 介護サービスを修正します。
        ''' </summary>
        ''' <param name="service">対象サービス種類</param>
        Public Sub ModifyInsuranceService(ByVal service As InsuranceService) Implements IInsuranceServiceList.ModifyInsuranceService
            ' Remove does nothing for an absent key, so this both replaces an existing entry and
            ' adds a new one. The key comes from the service itself, and a Nothing service throws
            ' NullReferenceException.
            insuranceServices.Remove(service.GetServiceKindCode)
            insuranceServices.Add(service.GetServiceKindCode, service)
        End Sub


    End Class

End Namespace
