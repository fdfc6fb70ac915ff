Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Controller.Master

    ''' <summary>
    ''' 公費マスタコントローラー
    ''' </summary>
    ''' <remarks>
    ''' 公費マスタ登録画面から呼ばれる。
    ''' </remarks>
    Public Class PublicExpenseMasterController

        ''' <summary>
        ''' 公費の一覧(全適用期間)を返す
        ''' </summary>
        Public Function GetPublicExpenses() As IList
            ' Each call goes to the PublicExpenseMaster object from GetInstance; the controller
            ' keeps no state, so repeated calls reflect whatever that object currently holds.
            Return PublicExpenseMaster.GetInstance.GetAllPublicExpenses()
        End Function

        ''' <summary>
        ''' 適用開始年月の公費(公費サービスを含む)を返す
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">適用開始年月</param>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As PublicExpense
            ' Both keys go through unchanged, and the result is returned exactly as
            ' PublicExpenseMaster gives it, with no Nothing check here.
            Return PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, startMonth)
        End Function

        ''' <summary>
        ''' サービス種類の一覧(最新)を返す
        ''' </summary>
        Public Function GetServiceKinds() As IList
            ' This is the same ServiceKindMaster call as in the medical care controller, so both
            ' registration screens read service kinds from one source.
            Return ServiceKindMaster.GetInstance.GetRecentServiceKinds()
        End Function

        ''' <summary>
        ''' The three update methods pass the whole PublicExpense to PublicExpenseMaster without
        ''' catching anything, so exceptions from the business layer reach the calling screen.
        ''' </summary>
        Public Sub RegistPublicExpense(ByVal publicExpense As PublicExpense)
            PublicExpenseMaster.GetInstance.RegistPublicExpense(publicExpense)
        End Sub

        Public Sub ModifyPublicExpense(ByVal publicExpense As PublicExpense)
            PublicExpenseMaster.GetInstance.ModifyPublicExpense(publicExpense)
        End Sub

        Public Sub RemovePublicExpense(ByVal publicExpense As PublicExpense)
            PublicExpenseMaster.GetInstance.RemovePublicExpense(publicExpense)
        End Sub

    End Class

End Namespace
