Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 様式第七・七の二 作成情報DAOファクトリー
    ''' </summary>
    Public Class InvoiceSevenDAOFactory

        ''' <summary>
        ''' 様式第七・七の二の作成対象者DAOを取得します（ログイン事業所の請求書を扱う）。
        ''' </summary>
        Public Shared Function GetInvoiceSevenCreationInfoDAO() As IInvoiceSevenCreationInfoDAO
            ' Each call returns a new DAO bound to the office that `OfficeLedger` reports as
            ' logged in at the moment of the call. A later change of login office does not affect
            ' DAOs already returned.
            Return New InvoiceSevenCreationInfoDAO(OfficeLedger.GetInstance().GetLoginOffice())
        End Function

    End Class

End Namespace
