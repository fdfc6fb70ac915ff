' Gathers the reexamination requests held by ReexaminationManager and the login office's
' untransmitted claim years under the code "71B1", then writes one CSV line per request into a
' claim file. CreateCSVFile stores the given claim year and passes its claim month to each
' request. GetTransmissionPreparationCompletionClaimYears then copies that year's month, file
' name, version and date onto each untransmitted year. Before CreateCSVFile runs, the claimYear
' field holds a freshly created ClaimYear, and its values are what would be copied.
Imports Business.Ledger.MOffice.TO
Imports Business.Reexamination.TO
Imports Business.Sender.TO
Imports Business.Sender
Imports Business.Reexamination

Namespace Business.Sender

    ''' <summary>再審査関連資料情報</summary>
    Public Class SenderReexaminationInfo

        ''' <summary>請求年度</summary>
        Private claimYear As ClaimYear = New ClaimYear()

        ''' <summary>未送付の請求年度リスト</summary>
        Private untransmissionsClaimYears As IList = Nothing

        ''' <summary>再審査情報リスト</summary>
        Private reexaminationStyleList As IList = Nothing

        ''' <summary>コンストラクタです。</summary>
        Public Sub New()
            ' The manager's list is read once here and kept; the count, the CSV output and
            ' GetReexaminations all use this kept list.
            reexaminationStyleList = Business.Reexamination.ReexaminationManager.GetInstance().GetReexaminations()
            Dim currentOffice As Office = Business.Ledger.MOffice.OfficeLedger.GetInstance().GetLoginOffice()
            untransmissionsClaimYears = ClaimYearInfo.GetInstance().GetUntransmissions(currentOffice, "71B1")
        End Sub

        ''' <summary>請求年度を返します。</summary>
        ''' <returns>請求年度</returns>
        Public Function GetClaimYear() As ClaimYear
            Return claimYear
        End Function

        ''' <summary>送付対象件数を返します。</summary>
        ''' <returns>送付対象件数</returns>
        Public Function GetReexaminationCount() As Integer
            ' Counts requests, not CSV lines, although each request yields exactly one line in
            ' CreateCSVFile.
            Return reexaminationStyleList.Count
        End Function

        ''' <summary>
        ''' 請求CSVファイルを作成します。
        ''' </summary>
        ''' <param name="claimYear">請求年度</param>
        ''' <param name="medium">媒体</param>
        ''' <returns>成功した場合;True , 失敗した場合;False</returns>
        Public Function CreateCSVFile(ByVal claimYear As ClaimYear, ByVal medium As String) As Boolean
            Me.claimYear = claimYear
            Dim csvDatas As IList = New ArrayList()
            For Each reezamination As ReexaminationRequest In reexaminationStyleList
                ' Each request yields a single CSV line built for the claim month of the given
                ' year.
                csvDatas.Add(reezamination.GetCSVData(claimYear.GetClaimMonth()))
            Next
            ' The file goes to the work office directory under the name the claim year builds, and
            ' GenerateFile's result is returned directly.
            Return New IO.CSVFileCreator().GenerateFile(claimYear, csvDatas, Business.Sender.IO.SenderApplicationInfo.GetWorkOfficeDirectory(), claimYear.CreationClaimFileName(), medium)
        End Function

        ''' <summary>送付準備の完了した請求年度を返します。</summary>
        ''' <returns>請求年度リスト</returns>
        Public Function GetTransmissionPreparationCompletionClaimYears() As IList
            Dim pos As Integer = 0
            ' len is the last index, so an empty list skips the loop and is returned unchanged.
            Dim len As Integer = untransmissionsClaimYears.Count - 1
            While pos <= len
                Dim cy As ClaimYear = CType(untransmissionsClaimYears(pos), ClaimYear)
                cy.SetClaimMonth(claimYear.GetClaimMonth())
                cy.SetClaimFileName(claimYear.GetClaimFileName())
                cy.SetClaimVersion(claimYear.GetClaimVersion())
                cy.SetClaimDate(claimYear.GetClaimDate())
                untransmissionsClaimYears(pos) = cy
                pos += 1
            End While
            ' The kept list itself is returned, with its years updated in place.
            Return untransmissionsClaimYears
        End Function

        ''' <summary>覚書リストを返します。</summary>
        ''' <returns>覚書リスト</returns>
        Public Function GetReexaminations() As IList
            Return reexaminationStyleList
        End Function
    End Class
End Namespace
