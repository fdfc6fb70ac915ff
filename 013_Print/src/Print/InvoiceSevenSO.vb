' Thin lookup layer over the master-data singletons. Each method fetches the shared instance
' through GetInstance and forwards its arguments unchanged, mostly keyed by a service month in
' yyyymm form. It keeps no state, so a fresh instance per use, as the report writer creates,
' behaves the same as a shared one.
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.TO
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Master
Imports Business.Master.TO
Imports Business.Invoice.TO

Imports Business.Benefit
Imports Business.Invoice
Imports Business.Benefit.TO

Namespace Print

Public Class InvoiceSevenSO

    ''' <summary>
    ''' Returns the enterprise service entry for a kind/item code pair, valid for the month and
    ''' insurer number.
    ''' </summary>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, _
                       ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService
        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
    End Function


    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)
    End Function

    ''' <summary>
    ''' Code-name lists for the month; the two methods below return the after and before situations
    ''' the same way.
    ''' </summary>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetCancelReasons(yyyymm)
    End Function

    Public Function GetAfterSituations(ByVal yyyymm As String) As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetAfterSituations(yyyymm)
    End Function

    Public Function GetBeforeSituations(ByVal yyyymm As String) As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetBeforeSituations(yyyymm)
    End Function

    'インデックス項目設定
    Public Function GetIdentificationNo(ByVal styleNo As String, _
                                                ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo

        ' Looked up by style number and month; GetHead takes the H1 document names from this
        ' result.
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function
End Class

End Namespace
