' Declares the contract that the factory in this namespace returns for style "28". It covers one
' basic record, an editable detail list and per-service total records looked up by a service code
' string. It also offers save, delete, public-expense lookups, and CSV, residence and print list
' output.
Option Strict Off
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Interface IStyleInvoiceSevenSO

        Function GetServiceMonth() As String

        Sub SaveStyle()
        Sub DeleteStyle(ByVal info As InvoiceSevenSOResult, _
                        ByVal user As User)
        Function GetUserPublicExpenseList() As IList
        ''' <summary>
        ''' This lookup is filtered by a service kind code string, while GetUserPublicExpenseList
        ''' takes no filter.
        ''' </summary>
        Function GetUsePublicExpenseServiceList(ByVal serviceKindCode As String) As IList

        Function GetBasicInfo() As BasicInfo
        Sub SetBasicInfo(ByVal basic As BasicInfo)

        Sub AddDetailInfo(ByVal detail As DetailInfo)
        Sub UpdateDetailInfo(ByVal detail As DetailInfo)
        Sub RemoveDetailInfo(ByVal detail As DetailInfo)
        Function GetDetailInfoList() As IList
        Sub RemoveAllDetailInfo()
        Sub CheckDetailList()

        '複数サービス共通処理 無薬請求処理追加　2022/4/11 ↓
        Function CreateTotalInfo() As IList
        Function GetTotalInfo(ByVal serviceCode As String) As TotalInfo
        Function GetTotalInfoList() As IList
        Sub UpdateTotalInfo(ByVal total As TotalInfo)
        Sub RemoveAllTotalInfo()
        ''' <summary>
        ''' This is a Function that returns a TotalInfo computed from a total and one detail record,
        ''' so the result is handed back to the caller.
        ''' </summary>
        Function CalcTotalInfo(ByVal total As TotalInfo, ByVal syoguksn As DetailInfo) As TotalInfo
        Sub CheckUsePublicExpense()
        Function GetTotalCollection() As TotalCollection
        Sub CheckTotalServiceUnitage()
        '複数サービス共通処理 無薬請求処理追加　2022/4/11 ↑

        Function GetCSVData() As IList
        Function GetResidenceDetailInfoList() As IList
        Function GetPrintDetailInfoList() As IList

        '複数サービス共通処理　2023/05/17　↓
        Sub UpdateNewSOTotal(ByVal total As TotalInfo, ByVal totalList As IList)
        '複数サービス共通処理　2023/05/17　↑

    End Interface
End Namespace
