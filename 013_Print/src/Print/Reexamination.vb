' Gives screen code one object for reexamination requests. Each method forwards straight to a
' business singleton and returns its result unchanged, so the class keeps no state of its own.
' Requests and unitage notification headers are read and written through ReexaminationManager. The
' lists of request target items and request reasons come from CodeNameMaster.
' ReexaminationReportWrite creates an instance for each detail row to fetch the reason list.
Namespace Print
Public Class Reexamination

    ''' <summary>
    ''' 単位数通知を取得
    ''' </summary>
    ''' <param name="examinationYM"></param>
    ''' <returns></returns>
    Public Function GetUnitageNotifications(ByVal examinationYM As String) As System.Collections.IList

        ' The examination year-month reaches the manager unchanged, and this method adds no checks
        ' of its own.
        Return Business.Reexamination.ReexaminationManager.GetInstance().GetUnitageNotificationHeaders(examinationYM)

    End Function

    ''' <summary>
    ''' 再審査依頼を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetReexaminations() As System.Collections.IList

        Return Business.Reexamination.ReexaminationManager.GetInstance().GetReexaminations()

    End Function

    ''' <summary>
    ''' 単位数通知から登録可能な審査年月の一覧を取得
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetExaminationYMs() As System.Collections.IList

        Return Business.Reexamination.ReexaminationManager.GetInstance().GetExaminationYMs()

    End Function

    ''' <summary>
    '''  依頼属性の一覧を返却する
    ''' </summary>
    ''' <param name="serviceKindCode"></param>
    ''' <param name="serviceYM"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestTargetItems(ByVal serviceKindCode As String, ByVal serviceYM As String) As System.Collections.IList
        ' Target items depend on both the service kind code and the service year-month, so callers
        ' must supply both to get the list for a given request.
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetMotionTargets(serviceKindCode, serviceYM)
    End Function

    ''' <summary>
    ''' 依頼理由の一覧を返却する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetRequestReasons() As System.Collections.IList
        ' The returned list holds CodeName entries, and ReexaminationReportWrite.GetDetail matches
        ' their codes against a request's reason code to print the reason name.
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetMotionResons()
    End Function

    ''' <summary>
    ''' 再審査依頼を新規登録する
    ''' </summary>
    ''' <param name="reexamination"></param>
    ''' <remarks></remarks>
    Public Sub RegistReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)

        Business.Reexamination.ReexaminationManager.GetInstance().RegistReexamination(reexamination)

    End Sub

    ''' <summary>
    ''' 再審査依頼を削除する
    ''' </summary>
    ''' <param name="reexamination"></param>
    ''' <remarks></remarks>
    Public Sub RemoveReexamination(ByVal reexamination As Business.Reexamination.TO.ReexaminationRequest)

        Business.Reexamination.ReexaminationManager.GetInstance.RemoveReexamination(reexamination)

    End Sub


End Class
End Namespace
