' Exposes the lookups needed when building send data: the login office, the list of making media,
' identification numbers by style number and service month, and public expense records by law
' number and year-month. Each method forwards to the corresponding master or ledger singleton and
' returns its result unchanged; the class keeps no state.
Option Strict On
Option Explicit On


Namespace Solratra.Zalvaria.Jigyosyo.Controller.Sender

    ''' <summary>
    ''' 送信用データコントローラクラス
    ''' </summary>
    Public Class SenderDataController

        ''' <summary>
        ''' ログイン事業所情報を取得する
        ''' </summary>
        ''' <returns>ログイン事業所TO</returns>
        Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
            Return Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice()
        End Function

        ''' <summary>
        ''' 作成媒体のリストを取得する
        ''' </summary>
        ''' <returns>作成媒体のリスト</returns>
        Public Function GetMakingMediums() As IList
            Return Business.ControlMaster.CodeNameMaster.GetInstance().GetMakingMediums()
        End Function

        ''' <summary>
        ''' 識別番号情報を取得する
        ''' </summary>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceMonth">サービス年月</param>
        ''' <returns>識別番号TO</returns>
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal serviceMonth As String) As Business.ControlMaster.TO.IdentificationNo
            ' Uses the same IdentificationNoMaster lookup as
            ' SenderController.GetAfterIdentificationNos, so both yield matching entries for the
            ' same style number and month.
            Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, serviceMonth)
        End Function

        ''' <summary>
        ''' 公費情報を取得する
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="yyyymm">西暦年月</param>
        ''' <returns>公費TO</returns>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As Business.Master.TO.PublicExpense
            Return Business.Master.PublicExpenseMaster.GetInstance().GetPublicExpense(lawNo, yyyymm)
        End Function

    End Class

End Namespace
