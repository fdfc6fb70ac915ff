Namespace [TO]

    ''' <summary>
    ''' ケアプラン目標達成情報（頭紙と登録明細のリスト）
    ''' </summary>
    Public Class CarePlanAchievementInfo

        ''' <summary>
        ''' Starts as an empty CarePlanHeader, so GetCarePlanHeader returns an object even before
        ''' SetCarePlanHeader is called.
        ''' </summary>
        Private carePlanHeader As New CarePlanHeader()
        Private details As IList = New ArrayList()          'CarePlanRegistDetail のリスト

        Public Function GetCarePlanHeader() As CarePlanHeader
            Return carePlanHeader
        End Function

        ''' <summary>
        ''' 登録明細のリスト（保持しているリストそのもの）を返す。
        ''' </summary>
        Public Function GetDetails() As IList
            ' There is no setter for the details; callers fill them by adding CarePlanRegistDetail
            ' objects to the list returned here.
            Return details
        End Function

        Public Sub SetCarePlanHeader(ByVal carePlanHeader As CarePlanHeader)
            Me.carePlanHeader = carePlanHeader
        End Sub

    End Class

End Namespace
