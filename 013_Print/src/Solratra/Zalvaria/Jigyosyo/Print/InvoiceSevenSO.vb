Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business

Namespace Solratra.Zalvaria.Jigyosyo.Print
''' <summary>
''' Thin access to the master singletons, keyed by service month as yyyymm.
''' </summary>
Public Class InvoiceSevenSO

    ''' <summary>
    ''' Holds no state; each lookup below fetches its master through GetInstance on every call.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService
        ' All four keys go unchanged to the enterprise service lookup, so the insurance number
        ' narrows the match alongside kind, item and month.
        Return Business.Master.ServiceMaster.GetInstance().GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
    End Function
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind
        ' The service month is passed through so the service kind entry is resolved for that
        ' month.
        Return Business.Master.ServiceKindMaster.GetInstance().GetServiceKind(serviceKindCode, yyyymm)
    End Function
    ''' <summary>
    ''' CInt fails on an empty or non-numeric month. For example, "200603" gives 200603 &lt; 200604
    ''' and returns the 1803 list, while "200604" falls through to the current list.
    ''' </summary>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As IList
        'INSERT 2006.4.7 制度改正に伴い、見直し START
        If CInt(yyyymm) < 200604 Then
            Return ControlMaster.CodeNameMaster.GetInstance().Get1803CancelReasons()
        End If
        'INSERT 2006.4.7 制度改正に伴い、見直し END
        Return ControlMaster.CodeNameMaster.GetInstance().GetCancelReasons()
    End Function
    ''' <summary>
    ''' This uses the same month split as GetCancelReasonList: months before 200604 get the 1803
    ''' list.
    ''' </summary>
    Public Function GetAfterSituations(ByVal yyyymm As String) As IList
        'INSERT 2006.4.7 制度改正に伴い、見直し START
        If CInt(yyyymm) < 200604 Then
            Return ControlMaster.CodeNameMaster.GetInstance().Get1803AfterSituations()
        End If
        'INSERT 2006.4.7 制度改正に伴い、見直し END
        Return ControlMaster.CodeNameMaster.GetInstance().GetAfterSituations()
    End Function
    Public Function GetBeforeSituations(ByVal yyyymm As String) As IList
        Return ControlMaster.CodeNameMaster.GetInstance().GetBeforeSituations()
    End Function
    ''' <summary>
    ''' The style number and service month select the identification entry.
    ''' </summary>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo
        ' The identification entry comes from the master, keyed by style number and month.
        Return ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
    End Function

End Class
End Namespace
