Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' 給付管理票DAOファクトリー
    ''' </summary>
    ''' <remarks>様式第七・七の二（居宅介護支援介護給付費明細書）の請求書DAOもここから取得する。</remarks>
    Public Class BenefitDAOFactory

        ''' <summary>
        ''' 給付管理票基本情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetBasicInfoBenefitDAO() As IBenefitBasicInfoDAO
            ' The basic, detail, terminal and style-seven getters return the object from each
            ' class's GetInstance. Only the creation-info getter builds a new object.
            Return BenefitBasicInfoDAO.GetInstance
        End Function

        ''' <summary>
        ''' 給付管理票明細情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetDetailInfoBenefitDAO() As IBenefitDetailInfoDAO
            Return BenefitDetailInfoDAO.GetInstance
        End Function

        ''' <summary>
        ''' 給付管理票合計情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetTerminalInfoBenefitDAO() As IBenefitTerminalInfoDAO
            Return BenefitTerminalInfoDAO.GetInstance
        End Function

        ''' <summary>
        ''' 給付管理票作成情報DAOを取得します（ログイン事業所の給付管理票を扱う）。
        ''' </summary>
        Public Shared Function GetBenefitCreationInfoDAO() As IBenefitCreationInfoDAO
            ' A new DAO is built on each call, fixed to the office logged in at that moment. A
            ' caller that holds on to it keeps that office even if the login office changes later.
            Return New BenefitCreationInfoDAO(OfficeLedger.GetInstance().GetLoginOffice())
        End Function

        ''' <summary>
        ''' 様式第七・七の二の請求書情報DAOを取得します。
        ''' </summary>
        Public Shared Function GetInvoiceSevenInfoDAO() As IInvoiceSevenInfoDAO
            Return InvoiceSevenInfoDAO.GetInstance
        End Function

    End Class

End Namespace
