' Builds the office ledger CSV from a list of Office objects, 50 details to a page. CreateCsv
' works out the page total first. At every page start it adds an H1 record from GetHead and a T1
' page record from GetPage. Each office then gets a D1 record from GetDetail with a running number
' appended, and Write is called once at the end.
Namespace Print

    Public Class OfficeReportWrite

#Region " フィールド "

        ''' <summary>パス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#Region " コンストラクタ "

        ''' <summary>
        ''' コンストラクタ。
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#Region " CSV作成処理 "

        ''' <summary>
        ''' CSV作成処理
        ''' </summary>
        ''' <param name="officeList">出力対象データ</param>
        Public Sub CreateCsv(ByVal officeList As IList)

            Dim splitData As New ArrayList
            Dim csv As New CsvWriter(filePath, fileName)
            Dim count As Integer = 0

            Dim pageCount As Integer = 0
            ' The page total is the count divided by 50, rounded up. 120 offices give 120 \ 50 + 1
            ' = 3 pages, 100 give 2, and an empty list gives 0 with no records added.
            If officeList.Count Mod 50 = 0 Then
                pageCount = CType((officeList.Count / 50), Integer)
            Else
                pageCount = ((officeList.Count \ 50) + 1)
            End If

            ' The loop variable is typed Office, so every list element must be an Office or the
            ' conversion fails.
            For Each office As Business.Ledger.MOffice.TO.Office In officeList
                If count Mod 50 = 0 Then
                    csv.AddRecord(Me.GetHead())
                    csv.AddRecord(Me.GetPage(pageCount))
                End If
                ' count goes up before it is appended, so the last field runs 1, 2, 3 through the
                ' whole list and does not restart on a new page.
                count += 1
                splitData = Me.GetDetail(office)
                splitData.Add(count)

                csv.AddRecord(splitData)
            Next

            csv.Write()

        End Sub

#End Region

#Region " 先頭 "

        ''' <summary>
        ''' Head
        ''' </summary>
        Public Function GetHead() As ArrayList

            Dim officeList As New ArrayList
            officeList.Add("H1")

            Return officeList
        End Function

#End Region

#Region " 総合計 "

        ''' <summary>
        ''' Page
        ''' </summary>
        ''' <param name="iTotalPage">総ページ数</param>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

            ' The T1 record carries the same total page count on every page.
            Dim officeList As New ArrayList
            officeList.Add("T1")
            officeList.Add(iTotalPage)

            Return officeList
        End Function

#End Region

#Region " 明細 "

        ''' <summary>
        ''' 事業所台帳帳票データ
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        ''' <returns>帳票出力項目一覧</returns>
        Public Function GetDetail(ByVal office As Business.Ledger.MOffice.TO.Office) As ArrayList

            Dim detList As New ArrayList

            ' Five fields are built here; CreateCsv appends the running number as the sixth.
            detList.Add("D1")                                               ' id
            detList.Add(office.GetOfficeNo)                                 ' 事業所番号
            detList.Add(office.GetOfficeName)                               ' 事業所名
            detList.Add(office.GetBusinessOfficeTypeName)                   ' 事業所種類

            ' 非表示フラグ
            If office.GetOfficeKind.Equals("1") Then
                ' An office kind of exactly "1" maps to ToCircle(True); every other kind maps to
                ' ToCircle(False).
                detList.Add(Util.StringConverter.ToCircle(True))
            Else
                detList.Add(Util.StringConverter.ToCircle(False))
            End If

            Return detList
        End Function

#End Region

    End Class

End Namespace
