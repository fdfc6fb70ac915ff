' Forwards reexamination screen requests to business-layer singletons fetched with GetInstance on
' each call, and keeps no state of its own. Notification, reexamination and examination-month
' queries and register/remove go to ReexaminationManager, master lookups go to the master classes,
' and claim-number work goes to ClaimYearInfo scoped to the login office.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports System.Collections.Generic
Imports System
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster

Namespace Controller.Reexamination
    Public Class ReexaminationController

        ''' <summary>
        ''' Returns notification headers for one examination month by calling the manager's header
        ''' method, not its GetUnitageNotifications.
        ''' </summary>
        Public Function GetUnitageNotifications(ByVal examinationYM As String) As IList
            Return Business.Reexamination.ReexaminationManager.GetInstance().GetUnitageNotificationHeaders(examinationYM)
        End Function


        ''' <summary>
        ''' Detail rows are selected by both target month and file name, so a caller passes the file
        ''' name taken from a header row.
        ''' </summary>
        Public Function GetUnitageNotificationDetails(ByVal targetYM As String, ByVal fileName As String) As IList
            Return Business.Reexamination.ReexaminationManager.GetInstance().GetUnitageNotifications(targetYM, fileName)
        End Function

        Public Function GetReexaminations() As IList
            Return Business.Reexamination.ReexaminationManager.GetInstance().GetReexaminations()
        End Function

        Public Function GetExaminationYMs() As IList
            Return Business.Reexamination.ReexaminationManager.GetInstance().GetExaminationYMs()
        End Function

        Public Function GetServiceKinds() As IList
            Return ServiceKindMaster.GetInstance().GetRecentServiceKinds()
        End Function

        Public Function GetServiceItems(ByVal serviceYM As String, _
                                        ByVal serviceKindCode As String) As IList
            Return ServiceMaster.GetInstance().GetCareServiceMaster(serviceYM, serviceKindCode)
        End Function

        ''' <summary>
        ''' Parameter order here is kind code then month, the reverse of GetServiceItems, and each
        ''' is passed straight through in that order.
        ''' </summary>
        Public Function GetMedicalCareMaster(ByVal serviceKindCode As String, ByVal serviceYM As String) As IList
            Return MedicalCareMaster.GetInstance().GetMedicalCareMaster(serviceKindCode, serviceYM)
        End Function

        Public Function GetRequestTargetItems(ByVal serviceKindCode As String, ByVal serviceYM As String) As IList
            Return CodeNameMaster.GetInstance().GetMotionTargets(serviceKindCode, serviceYM)
        End Function

        Public Function GetRequestReasons() As IList
            Return CodeNameMaster.GetInstance().GetMotionResons()
        End Function

        ''' <summary>
        ''' Asks ClaimYearInfo which claim number can be registered, passing a fixed code together
        ''' with the service month and the office currently logged in.
        ''' </summary>
        Public Function GetPossibleRegisterClaimNo(ByVal serviceYmm As String) As Business.Sender.TO.ClaimYear
            Dim officeLedger = Business.Ledger.MOffice.OfficeLedger.GetInstance()
            Dim claimYearInfo = Business.Sender.ClaimYearInfo.GetInstance()
            Return claimYearInfo.GetPossibleRegisterClaimNo("71B1", serviceYmm, officeLedger.GetLoginOffice())
        End Function

        ''' <summary>
        ''' The request object is handed to the manager as received, with no checks here.
        ''' </summary>
        Public Sub RegistReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)
            Business.Reexamination.ReexaminationManager.GetInstance().RegistReexamination(reexamination)
        End Sub

        Public Sub RemoveReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)
            Business.Reexamination.ReexaminationManager.GetInstance().RemoveReexamination(reexamination)
        End Sub

        ''' <summary>
        ''' Clean-up is limited to claim years of the logged-in office.
        ''' </summary>
        Public Sub DeleteUnnecessaryClaimYears()
            Business.Sender.ClaimYearInfo.GetInstance().DeleteUnnecessaryClaimYearsReexamination(Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice())
        End Sub
    End Class

End Namespace
