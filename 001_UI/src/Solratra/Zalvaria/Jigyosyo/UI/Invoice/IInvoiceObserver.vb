Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' 請求書作成画面の表示モード
''' </summary>
Public Enum PageMode
    ''' <summary>
    ''' Creation has the value 0, so an unset PageMode field reads as Creation.
    ''' </summary>
    Creation
    Open
    Reference
End Enum

''' <summary>
'''  請求書作成画面の遷移状況
''' </summary>
Public Enum PageTransition
    ''' <summary>
    ''' The values are signed one-page steps, +1 forward and -1 back.
    ''' </summary>
    NextPage = 1
    PrePage = -1
End Enum

''' <summary>
''' 請求書用画面状況変更インターフェース
''' </summary>
Public Interface IInvoiceObserver

    ''' <summary>
    ''' 表示モードと出来高情報をセットします。
    ''' </summary>
    ''' <param name="mode">表示モード</param>
    ''' <param name="creationInfo">出来高情報</param>
    Sub SetMode(ByVal mode As PageMode, ByVal creationInfo As CreationInfo, ByVal user As User)

    ''' <summary>
    ''' ページの遷移状況をセットします。
    ''' </summary>
    ''' <param name="transition">遷移状況</param>
    Sub SetPage(ByVal transition As PageTransition)

    Sub Cancel()

    Sub Done()

End Interface
End Namespace
