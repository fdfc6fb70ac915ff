' Builds the care plan achievement CSV in pages of 24 rows. The header is repeated on each page
' from the plan header of the achievement info, and each CarePlanRegistDetail becomes a D1 row.
' When there are no details, one H1 alone is written.
#Region "インポート"
Imports Business.CarePlan.TO
#End Region

Namespace Print
    Public Class CarePlanTargetAchieveInfoReportWrite
#Region "定数宣言"

#End Region

#Region "変数宣言"

        ''' <summary>
        ''' ファイルパス
        ''' </summary>
        ''' <remarks></remarks>
        Private filePath As String

        ''' <summary>
        ''' ファイル名
        ''' </summary>
        ''' <remarks></remarks>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' インスタンスを生成します
        ''' </summary>
        ''' <param name="path"></param>
        ''' <param name="file"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)

            'ファイルパス設定
            filePath = path
            'ファイル名設定
            fileName = file

        End Sub

        ''' <summary>
        ''' CSV作成処理
        ''' </summary>
        ''' <param name="achievementInfo">ケアプラン目標達成情報</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal achievementInfo As CarePlanAchievementInfo)

            'CSVファイルクラス
            Dim CsvWriter As New CsvWriter(filePath, fileName)

            Dim iRowIndex As Integer = 0
            Dim details As IList = achievementInfo.GetDetails

            ' Without this branch, an empty detail list would produce a file with no records.
            If details.Count > 0 Then
                'データ取得部
                For iRowIndex = 0 To details.Count - 1
                    ' Headers go before rows 0, 24, 48 and so on. With 30 details, that gives two
                    ' headers and pages of 24 and 6 rows. Each item must be a
                    ' CarePlanRegistDetail, or the DirectCast throws.
                    If iRowIndex Mod 24 = 0 Then
                        '基本部（ヘッダ部）設定
                        CsvWriter.AddRecord(GetHead(achievementInfo.GetCarePlanHeader))
                    End If

                    '明細部設定
                    CsvWriter.AddRecord(GetDetail(iRowIndex, iRowIndex, DirectCast(details.Item(iRowIndex), CarePlanRegistDetail)))
                Next
            Else
                '基本部（ヘッダ部）設定
                CsvWriter.AddRecord(GetHead(achievementInfo.GetCarePlanHeader))
            End If

            '出力
            CsvWriter.Write()
        End Sub

        ''' <summary>
        ''' 基本部(ヘッダ部)を取得します
        ''' </summary>
        ''' <param name="header"></param>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal header As CarePlanHeader) As ArrayList
            'List定義
            Dim head As New ArrayList

            head.Add("H1")
            ' The header date is the current date at the time of writing, not a date from the
            ' data.
            head.Add(Util.DateUtil.ToJapaneseDate(Date.Now))
            head.Add(header.GetOfficeNo)
            head.Add(header.GetOfficeName)
            head.Add(header.GetInsuranceAssociationName)

            Return head
        End Function


        ''' <summary>
        ''' 明細部を取得します
        ''' </summary>
        ''' <param name="activeCnt">リストのrow目を指す添え字</param>
        ''' <param name="row">行数</param>
        ''' <param name="detail"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal detail As CarePlanRegistDetail) As ArrayList
            'List定義
            Dim detailList As New ArrayList

            detailList.Add("D1")
            ' The first two characters are always dropped here, with no length check. An insurance
            ' number shorter than two characters makes Substring throw.
            detailList.Add(detail.GetInsuranceNo.Substring(2))
            detailList.Add(detail.GetInsuredNo)
            detailList.Add(detail.GetServiceKindCode)
            detailList.Add(detail.GetServiceOfficeNo)
            ' The service months go through ToJapaneseAlphabeticalMonth with True, the same call
            ' the ledger report uses.
            detailList.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(detail.GetServiceStartYM, True))
            detailList.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(detail.GetServiceEndYM, True))

            Return detailList
        End Function
#End Region

    End Class
End Namespace
