Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七の三 作成情報DAOファクトリー
    ''' </summary>
    Public Class InvoiceSevenSODAOFactory

        ''' <summary>
        ''' 様式第七の三の作成情報DAOを取得します（ログイン事業所の請求書を扱う）。
        ''' </summary>
        Public Shared Function GetInvoiceSevenSOCreationInfoDAO() As InvoiceSevenSOCreationInfoDAO
            ' Each call creates a new DAO bound to the office that is logged in at that moment.
            Return New InvoiceSevenSOCreationInfoDAO(OfficeLedger.GetInstance().GetLoginOffice())
        End Function

    End Class

End Namespace
