' Wraps two ServiceMaster lookups: the invoice care service and the enterprise service. Both are
' keyed by service kind code, service item code and yyyymm month, and the enterprise lookup also
' needs the insurance number.
Namespace Print
    Public Class Detail

        ''' <summary>
        ''' 請求用ケアサービス情報を取得します
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCareService(ByVal serviceKindCode As String _
                                     , ByVal serviceItemCode As String _
                                     , ByVal yyyymm As String) As Business.Master.TO.CareService
            ' Each call fetches the ServiceMaster instance anew. The class holds no state of its
            ' own.
            Return Business.Master.ServiceMaster.GetInstance().GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' <summary>
        ''' 企業サービス情報を取得します
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseService(ByVal serviceKindCode As String _
                                           , ByVal serviceItemCode As String _
                                           , ByVal yyyymm As String _
                                           , ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService
            ' The insurance number is passed on unchanged.
            Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
        End Function

    End Class
End Namespace
