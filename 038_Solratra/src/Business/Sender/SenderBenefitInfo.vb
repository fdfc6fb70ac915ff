' Collects the untransmitted benefit records of one or more claim years, turns each record into a
' style benefit object, and writes all their CSV lines into one claim file. The parameterless
' constructor asks ClaimYearInfo for every untransmitted claim year of the login office under the
' code "8121" and loads each year's records. The other constructor loads only the year it is
' given. CreateCSVFile stores the claim year it is handed.
' GetTransmissionPreparationCompletionClaimYears copies that stored year's month, file name,
' version and date onto every held year, so CreateCSVFile has to run before it.
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Sender
Imports Business.Sender.TO

Namespace Business.Sender

    ''' <summary>通常療養費情報</summary>
    Public Class SenderBenefitInfo

        ''' <summary>請求年度</summary>
        Private claimYear As ClaimYear

        ''' <summary>未送付の請求年度リスト</summary>
        Private untransmissionsClaimYears As IList = New ArrayList()

        ''' <summary>通常療養費送付情報リスト</summary>
        Private benefitStyleList As IList = New ArrayList()

        ''' <summary>コンストラクタです。</summary>
        Public Sub New()
            ' The claim years are looked up for the office that the office ledger reports as the
            ' login office, so what is loaded depends on the current login.
            Dim currentOffice As Office = Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice()
            untransmissionsClaimYears = ClaimYearInfo.GetInstance().GetUntransmissions(currentOffice, "8121")
            ' Each year's records are appended to the same benefitStyleList, so CreateCSVFile
            ' writes every year into one file, in the order the years were returned.
            For Each claimYear As ClaimYear In untransmissionsClaimYears
                Dim basicInfos As IList = ClaimYearInfo.GetInstance().GetUntransmissionBenefitBasicInfoList(claimYear)
                AddBenefitStyleList(basicInfos)
            Next
        End Sub

        ''' <summary>コンストラクタです。</summary>
        ''' <param name="claimYear">請求年度</param>
        Public Sub New(ByVal claimYear As ClaimYear)
            ' The given year becomes the only entry, so
            ' GetTransmissionPreparationCompletionClaimYears later returns a one-item list.
            untransmissionsClaimYears.Add(claimYear)
            Dim basicInfos As IList = ClaimYearInfo.GetInstance().GetUntransmissionBenefitBasicInfoList(claimYear)
            AddBenefitStyleList(basicInfos)
        End Sub

        ''' <summary>請求年度を返します。</summary>
        ''' <returns>請求年度</returns>
        Public Function GetClaimYear() As ClaimYear
            ' This stays Nothing until CreateCSVFile assigns it.
            Return claimYear
        End Function

        ''' <summary>送付対象件数を返します。</summary>
        ''' <returns>送付対象件数</returns>
        Public Function GetBenefitCount() As Integer
            Return benefitStyleList.Count()
        End Function

        ''' <summary>通常療養費送付リストを返します。</summary>
        ''' <returns>通常療養費送付リスト</returns>
        Public Function GetBenefitStyles() As IList
            Return benefitStyleList
        End Function

        ''' <summary>
        ''' 請求CSVファイルを作成します。
        ''' </summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <param name="medium">媒体</param>
        ''' <returns>成功した場合;True , 失敗した場合;False</returns>
        Public Function CreateCSVFile(ByVal claimYear As ClaimYear, ByVal medium As String) As Boolean
            ' Stored so that GetTransmissionPreparationCompletionClaimYears can copy this year's
            ' file details onto the held years.
            Me.claimYear = claimYear
            Dim csvDatas As IList = New ArrayList()
            ' Every CSV line of every benefit is flattened into one list: benefits in load order,
            ' and each benefit's lines in their own order. With no benefits, GenerateFile still
            ' receives an empty list.
            For Each iBene As Business.Benefit.IStyleBenefit In benefitStyleList
                For Each csvData As String In iBene.GetCSVData()
                    csvDatas.Add(csvData)
                Next
            Next
            ' Output goes to the work office directory under the file name the claim year builds,
            ' and the Boolean comes straight from GenerateFile.
            Return New IO.CSVFileCreator().GenerateFile(claimYear, csvDatas, Business.Sender.IO.SenderApplicationInfo.GetWorkOfficeDirectory(), claimYear.CreationClaimFileName(), medium)
        End Function

        ''' <summary>送付準備の完了した請求年度を返します。</summary>
        ''' <returns>請求年度リスト</returns>
        Public Function GetTransmissionPreparationCompletionClaimYears() As IList
            Dim pos As Integer = 0
            ' len is the last index, so an empty list skips the loop and is returned as it is.
            Dim len As Integer = untransmissionsClaimYears.Count - 1
            While pos <= len
                Dim cy As ClaimYear = CType(untransmissionsClaimYears(pos), ClaimYear)
                ' claimYear here is the field set by CreateCSVFile, not a loop variable; if
                ' CreateCSVFile has not run, the field is still Nothing.
                cy.SetClaimMonth(claimYear.GetClaimMonth())
                cy.SetClaimFileName(claimYear.GetClaimFileName())
                cy.SetClaimVersion(claimYear.GetClaimVersion())
                cy.SetClaimDate(claimYear.GetClaimDate())
                untransmissionsClaimYears(pos) = cy
                pos += 1
            End While
            ' The held list itself is returned with its years updated in place, so the caller
            ' shares it with this instance.
            Return untransmissionsClaimYears
        End Function

        ''' <summary>
        ''' 通常療養費送付リストに追加します。
        ''' </summary>
        ''' <param name="basicInfos">療養費送付基本情報リスト</param>
        Private Sub AddBenefitStyleList(ByVal basicInfos As IList)
            For Each basicInfo As BenefitBasicInfo In basicInfos
                Dim creationInfo As BenefitCreationInfo = New BenefitCreationInfo()
                creationInfo.SetServiceYmd(basicInfo.GetServiceMonth())
                creationInfo.SetStyleNo(basicInfo.GetStyleNo())
                creationInfo.SetClaimYmmSeqNo(basicInfo.GetInvoiceYmmSeqNo())
                ' The claim month is set to the literal "999999" for every benefit, whatever the
                ' record holds.
                creationInfo.SetClaimYmm("999999")
                ' The factory builds the style benefit from this creation info and the record's
                ' user. Its GetCSVData lines are what CreateCSVFile later writes.
                Dim iStyleBene As IStyleBenefit = StyleBenefitFactory.ReferenceBasicInfoBenefit(creationInfo, basicInfo.GetUser())
                benefitStyleList.Add(iStyleBene)
            Next
        End Sub

    End Class
End Namespace
