' Collects the benefit style objects for claim years that have not been transmitted yet, and
' writes their CSV rows into one claim file. Either constructor fills benefitStyleList: the
' parameterless one covers every pending year of the login office, the other covers one given
' year. CreateCSVFile must run before GetTransmissionPreparationCompletionClaimYears, because only
' it sets targetClaimYear. That method then copies the month, file name, version and date of
' targetClaimYear onto each pending year.
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

	Public Class SenderBenefitInfo

		Private targetClaimYear As ClaimYear
		Private untransmissionsClaimYears As IList = New ArrayList()
		Private benefitStyleList As IList = New ArrayList()

		Public Sub New()
			Dim loginOffice As Office = OfficeLedger.GetInstance().GetLoginOffice()
			' The returned list replaces the field's initial empty ArrayList, and each year in it
			' adds its benefits in list order.
			untransmissionsClaimYears = ClaimYearInfo.GetInstance().GetUntransmissions(loginOffice, "8121")
			For Each untransmissionClaimYear As ClaimYear In untransmissionsClaimYears
				Dim basicInfos As IList = ClaimYearInfo.GetInstance().GetUntransmissionBenefitBasicInfoList(untransmissionClaimYear)
				AddBenefitStyleList(basicInfos)
			Next
		End Sub

		Public Sub New(ByVal claimYear As ClaimYear)
			' Here the initial empty ArrayList is kept, and it holds only this one year.
			untransmissionsClaimYears.Add(claimYear)
			Dim basicInfos As IList = ClaimYearInfo.GetInstance().GetUntransmissionBenefitBasicInfoList(claimYear)
			AddBenefitStyleList(basicInfos)
		End Sub

		Public Function GetClaimYear() As ClaimYear
			Return targetClaimYear
		End Function

		Public Function GetBenefitCount() As Integer
			Return benefitStyleList.Count
		End Function

		Public Function GetBenefitStyles() As IList
			Return benefitStyleList
		End Function

		Public Function CreateCSVFile(ByVal claimYear As ClaimYear, ByVal medium As String, ByVal compression As Boolean) As Boolean
			' This is the only place targetClaimYear is set.
			Me.targetClaimYear = claimYear
			Dim lines As IList = New ArrayList()
			' Rows from every benefit collected by the constructor go into this one file, whatever
			' claim year is passed in, and each benefit's rows stay together in list order.
			For Each benefitStyle As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleBenefit In benefitStyleList
				Dim data As String
				For Each data In benefitStyle.GetCSVData()
					lines.Add(data)
				Next
			Next

			Dim fileCreator As CSVFileCreator = New CSVFileCreator()
			' The result is whatever GenerateFile reports; the file name comes from the claim year
			' and the folder from the work office directory.
			Return fileCreator.GenerateFile(claimYear, lines, SenderApplicationInfo.GetWorkOfficeDirectory(), claimYear.CreationClaimFileName(), medium, compression)
		End Function

		''' <summary>
		''' 未送信の請求年月を返す
		''' </summary>
		''' <returns>請求年月</returns>
		Public Function GetTransmissionPreparationCompletionClaimYears() As IList
			Dim i As Integer
			For i = 0 To untransmissionsClaimYears.Count - 1
				Dim tempClaimYear As ClaimYear = CType(untransmissionsClaimYears.Item(i), ClaimYear)
				' Throws NullReferenceException if CreateCSVFile has not run yet and the list
				' holds any year.
				tempClaimYear.SetClaimMonth(targetClaimYear.GetClaimMonth())
				tempClaimYear.SetClaimFileName(targetClaimYear.GetClaimFileName())
				tempClaimYear.SetClaimVersion(targetClaimYear.GetClaimVersion())
				tempClaimYear.SetClaimDate(targetClaimYear.GetClaimDate())
				untransmissionsClaimYears(i) = tempClaimYear
			Next
			Return untransmissionsClaimYears
		End Function

		Private Sub AddBenefitStyleList(ByVal basicInfos As IList)

			For Each basicInfo As BenefitBasicInfo In basicInfos

				Dim creationInfo As BenefitCreationInfo = New BenefitCreationInfo()
				creationInfo.SetServiceYmd(basicInfo.GetServiceMonth())
				creationInfo.SetStyleNo(basicInfo.GetStyleNo())
				creationInfo.SetClaimYmmSeqNo(basicInfo.GetInvoiceYmmSeqNo())
				creationInfo.SetClaimYmm("999999")

				Dim benefit As IStyleBenefit = StyleBenefitFactory.ReferenceBasicInfoBenefit(creationInfo, basicInfo.GetUser())

				benefitStyleList.Add(benefit)

			Next
		End Sub

	End Class
End Namespace
