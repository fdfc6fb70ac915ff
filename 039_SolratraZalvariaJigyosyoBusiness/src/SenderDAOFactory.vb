''' <summary>
''' Hands out claim-year data access as IClaimYearDAO through ClaimYearDAO.GetInstance.
''' </summary>
Public Class SenderDAOFactory

	Public Shared Function GetClaimYearsDAO() As IClaimYearDAO
		Return ClaimYearDAO.GetInstance()
	End Function

End Class
