' Gives the converter code its DAOs typed as interfaces, so callers never name the concrete
' classes. Each getter forwards to that class's GetInstance. For the office and insurance DAOs
' this returns one shared instance, created by a shared field initialiser.
Imports Solratra.Zalvaria.Jigyosyo.DAO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

    ''' <summary>
    ''' Converter用のDAO生成を管理するクラス
    ''' </summary>
    Public Class ConvertDAOFactory

        ' ■ 生成メソッド
        ''' <summary>
        '''  オフィス台帳変換用DAOのインスタンスを取得します.
        ''' </summary>
        ''' <returns>オフィス台帳変換用DAOのインスタンス</returns>
        Public Shared Function GetOfficeLedgerConvertDAO() As IOfficeLedgerConvertDAO
            Return OfficeLedgerConvertDAO.GetInstance()
        End Function

        ''' <summary>
        ''' 保険台帳変換用DAOのインスタンスを取得します.
        ''' </summary>
        ''' <returns>保険台帳変換用DAOのインスタンス</returns>
        Public Shared Function GetInsuranceLedgerConvertDAO() As IInsuranceLedgerConvertDAO
            Return InsuranceLedgerConvertDAO.GetInstance()
        End Function

		''' <summary>
		''' 利用者台帳変換用DAOのインスタンスを取得します.
		''' </summary>
		''' <returns>利用者台帳変換用DAOのインスタンス</returns>
		Public Shared Function GetUserLedgerConvertDAO() As IUserLedgerConvertDAO
			Return UserLedgerConvertDAO.GetInstance()
		End Function

    End Class

End Namespace
