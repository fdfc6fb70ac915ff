' Builds the care manager list CSV in pages of 50 rows. Before rows 1, 51, 101 and so on, it
' writes an H1 record with the office number and a T1 record with the total page count. Each care
' manager then becomes a D1 row with a running number that continues across pages.
#Region "インポート"
Imports Business.Ledger.MOffice.TO
#End Region

Namespace Print
    Public Class CareManagerReportWrite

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
            'ファイルパス代入
            filePath = path
            'ファイル名代入
            fileName = file
        End Sub

#End Region

#Region "一覧票CSV作成メソッド"

        Public Sub CreateCsv(ByVal reexaminationsList As IList _
                                   , ByVal sJigyosyoNo As String)

            'CSVファイルクラス
            Dim CsvWriter As New CsvWriter(filePath, fileName)

            Dim iRows As Integer = 0
            Dim iTotalRecordCount As Integer = 0
            Dim iTotalPage As Integer = 0

            '全ページ数計算
            If reexaminationsList.Count Mod 50 = 0 Then
                ' With 120 care managers, 120 mod 50 = 20, so the page count is 120 \ 50 + 1 = 3.
                ' With 100 it is 100 / 50 = 2. An empty list gives 0 pages, no records at all, and
                ' Write is still called.
                iTotalPage = CInt(reexaminationsList.Count / 50)
            Else
                iTotalPage = CInt(reexaminationsList.Count \ 50 + 1)
            End If

            ' The loop casts each list item to CareManager, so any other item type fails at run
            ' time.
            Dim reexamination As CareManager

            'データ取得部
            For Each reexamination In reexaminationsList

                '50行毎にヘッダーデータを作成
                If iRows Mod 50 = 0 Then
                    '基本部（ヘッダ部）設定
                    CsvWriter.AddRecord(GetHead(sJigyosyoNo))
                    'ページ数設定
                    CsvWriter.AddRecord(GetPage(iTotalPage))
                End If

                'レコードカウント
                iRows += 1

                '明細部設定
                CsvWriter.AddRecord(GetDetail(iRows, reexamination))
            Next

            '出力
            CsvWriter.Write()
        End Sub

        Public Function GetHead(ByVal sJigyosyoNo As String) As ArrayList

            Dim Head As New ArrayList

            ' H1 carries only the office number passed in by the caller, repeated on each page.
            Head.Add("H1")
            Head.Add(sJigyosyoNo)

            Return Head
        End Function

        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

            Dim Page As New ArrayList
            ' T1 follows H1 at the top of each page and holds the same total page count every
            ' time.
            Page.Add("T1")
            Page.Add(iTotalPage)


            Return Page
        End Function

        Public Function GetDetail(ByVal iCount As Integer, ByVal reexamination As CareManager) As ArrayList

            Dim Detail As New ArrayList
            ' iRows is incremented before this call, so the running number starts at 1 and does
            ' not restart on a new page.
            Detail.Add("D1")
            Detail.Add(iCount.ToString)


            'ケアマネジャー番号
            Detail.Add(reexamination.GetCareManagerNo)

            Detail.Add(reexamination.GetCareManagerName)

            Detail.Add(reexamination.GetCommitmentOfficeNo)


            Return Detail

        End Function

#End Region

    End Class

End Namespace
