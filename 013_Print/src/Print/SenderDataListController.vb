' A thin controller that forwards sending-data lookups to master and ledger singletons: the login
' office, creation-medium codes, identification numbers and public-expense information. Each
' method returns the singleton's result unchanged. InvoiceListReportWrite creates one of these for
' each header row to fetch the style name.
Imports Business.ControlMaster.TO

Namespace Print
''' <summary>
''' 送付データ作成のコントロールクラス
''' </summary>
Public Class SenderDataListController

#Region "MOffice"
    ''' <summary>
    ''' ログインユーザが属する事業所をマスタから取得して返す
    ''' </summary>
    ''' <returns></returns>
    Public Function GetLoginOffice() As Business.Ledger.MOffice.TO.Office
        Return Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice()
    End Function
#End Region

    ''' <summary>
    ''' ControlMasterテーブルから値を取得する
    ''' </summary>
    ''' <returns></returns>
    Public Function GetMakingMediums() As IList
        Return Business.ControlMaster.CodeNameMaster.GetInstance().GetMakingMediums()
    End Function

    ''' <summary>
    ''' 識別番号マスタに対して問い合わせます
    ''' </summary>
    ''' <param name="styleNo"></param>
    ''' <param name="serviceMonth"></param>
    ''' <returns></returns>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal serviceMonth As String) As Business.ControlMaster.TO.IdentificationNo
        ' Runs the same master lookup as DataInvoiceSeven2.GetIdentificationNo, so both print
        ' paths read style names from the same source.
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, serviceMonth)
    End Function

    ''' <summary>
    ''' 公費負担者マスタから公費情報を取得します
    ''' </summary>
    ''' <param name="lawNo"></param>
    ''' <param name="yyyymm"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As Business.Master.TO.PublicExpense
        Return Business.Master.PublicExpenseMaster.GetInstance.GetPublicExpense(lawNo, yyyymm)
    End Function


End Class
End Namespace
