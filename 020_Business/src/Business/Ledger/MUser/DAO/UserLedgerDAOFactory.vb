' Supplies callers with the user-ledger data access object typed as IUserLedgerDAO, taken from
' UserLedgerDAO.GetInstance rather than built here.
Namespace Business.Ledger.MUser.DAO
	''' <summary>
	''' UserLedgerDAOFactoryクラス
	''' </summary>
	Public Class UserLedgerDAOFactory

		''' <summary>
		''' 利用者台帳を取得します。
		''' </summary>
		''' <returns>UserLedgerDAO</returns>
		Public Shared Function GetUserLedgerDAO() As IUserLedgerDAO
			Dim dao As IUserLedgerDAO = UserLedgerDAO.GetInstance()
			Return dao
		End Function
	End Class
End Namespace
