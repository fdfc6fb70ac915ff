' Gathers the ledger and master lookups the print classes need behind one object: each method
' forwards its arguments to the object returned by the relevant class's GetInstance and returns
' the result as is, adding no caching, checks or error handling.
Imports Business
Imports Business.ControlMaster
Imports Business.ControlMaster.TO

Namespace Print
''' <summary>
''' 事業所制御に関するクラス
''' </summary>
Public Class SenderDataController

    ''' <summary>
    ''' 事業所を取得します
    ''' </summary>
    ''' <returns>事業所情報</returns>
    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance.GetLoginOffice
    End Function
    ''' <summary>
    ''' 媒体区分を取得します。
    ''' </summary>
    ''' <returns>媒体区分リスト</returns>
    Public Function GetMakingMediums() As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetMakingMediums()
    End Function

    ''' <summary>
    ''' 管理番号を取得します。
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    ''' <param name="serviceMonth">サービス年月</param>
    ''' <returns></returns>
    Public Function GetIdentificationNo(styleNo As String, serviceMonth As String) As IdentificationNo
        Return IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, serviceMonth)
    End Function

    ''' <summary>
    ''' 公費マスタデータを取得します。
    ''' </summary>
    ''' <param name="lawNo">法制度番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPublicExpense(lawNo As String, yyyymm As String) As Business.Master.TO.PublicExpense
        ' yyyymm is passed through untouched; InvoiceInfoSOReportWrite supplies the claim year's
        ' service month, and any BusinessException raised here reaches its callers' catch blocks.
        Return Business.Master.PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, yyyymm)
    End Function

End Class
End Namespace
