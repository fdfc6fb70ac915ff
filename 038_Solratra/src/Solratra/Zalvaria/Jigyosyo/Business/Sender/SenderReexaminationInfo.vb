' Builds the reexamination CSV for a claim year and reports which untransmitted claim years it is
' ready for. The constructor loads the reexamination requests and the login office's untransmitted
' claim years once. CreateCSVFile records the claim year it is given and writes one CSV entry per
' request. GetTransmissionPreparationCompletionClaimYears then copies that claim year's month,
' file name, version and date onto every untransmitted entry, so it should be called after
' CreateCSVFile.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Sender

    Public Class SenderReexaminationInfo

        ''' <summary>
        ''' Replaced by CreateCSVFile; until then it is a default-constructed ClaimYear, so values
        ''' copied from it before a CSV is created come from that default object.
        ''' </summary>
        Private currentClaimYear As New ClaimYear

        Private untransmissionsClaimYears As System.Collections.IList = Nothing


        Private reexaminationStyleList As System.Collections.IList = Nothing

        Public Sub New()
            '再審査様式のリストじゃなくてもいい。マトリクスリストがデバッグとかにいいかもしれない。
            '様式↓   
            reexaminationStyleList = ReexaminationManager.GetInstance().GetReexaminations()    '既存のCSV作成処理を使用する為ClaimYearが必要（安易に作成している）
            '未送信一覧↓
            Dim loginOffice As Office = OfficeLedger.GetInstance().GetLoginOffice()
            ' Both lists are read once here and never reloaded, so later changes to requests or
            ' transmission status are not seen by this instance.
            untransmissionsClaimYears = ClaimYearInfo.GetInstance().GetUntransmissions(loginOffice, "71B1")
        End Sub

        Public Function GetClaimYear() As ClaimYear
            Return Me.currentClaimYear
        End Function

        Public Function GetReexaminationCount() As Integer
            Return reexaminationStyleList.Count
        End Function


        ''' <summary>
        ''' Stores claimYear first so GetTransmissionPreparationCompletionClaimYears can copy its
        ''' values. An empty request list still reaches GenerateFile with an empty CSV list, and the
        ''' result is whatever GenerateFile returns.
        ''' </summary>
        Public Function CreateCSVFile(ByVal claimYear As ClaimYear, ByVal medium As String, ByVal compression As Boolean) As Boolean
            '再審査CSV
            Me.currentClaimYear = claimYear
            Dim csvList As IList = New ArrayList()
            For Each style As ReexaminationRequest In Me.reexaminationStyleList
                csvList.Add(style.GetCSVData(claimYear.GetClaimMonth()))
            Next

            'CSVファイル記載処理
            Dim fileCreate As New CSVFileCreator
            Dim ret As Boolean = fileCreate.GenerateFile( _
                claimYear, _
                csvList, _
                SenderApplicationInfo.GetWorkOfficeDirectory(), _
                claimYear.CreationClaimFileName(), _
                medium, _
                compression _
                )
            Return ret
        End Function

        '送信準備完了した請求年月一覧を取得する・・未送信一覧画面からコピーしている
        Public Function GetTransmissionPreparationCompletionClaimYears() As System.Collections.IList
            'リストの取得結果から状況を集計する
            For i As Integer = 0 To untransmissionsClaimYears.Count - 1
                ' Each entry is changed in place and written back, so the returned list is the
                ' instance held by this object and repeated calls overwrite the same objects.
                Dim selectClaimYear As ClaimYear = CType(untransmissionsClaimYears(i), ClaimYear)
                selectClaimYear.SetClaimMonth(currentClaimYear.GetClaimMonth())
                selectClaimYear.SetClaimFileName(currentClaimYear.GetClaimFileName())
                selectClaimYear.SetClaimVersion(currentClaimYear.GetClaimVersion())
                selectClaimYear.SetClaimDate(currentClaimYear.GetClaimDate())
                untransmissionsClaimYears(i) = selectClaimYear
            Next
            Return untransmissionsClaimYears
        End Function

    End Class

End Namespace
