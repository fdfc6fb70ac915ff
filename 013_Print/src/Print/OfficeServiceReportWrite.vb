' Builds the office service ledger CSV for one office, 11 services to a page. CreateCsv computes
' the page total first. At each page start it adds an H1 record from GetHead, carrying the target
' month and the office, and a T1 record from GetPage. One D1 record per service follows from
' GetDetail, and Write is called once at the end. GetDetail shapes each row by flags on the
' service's ServiceKind.
Namespace Print

    ''' <summary>
    ''' 事業所台帳サービスのCSV作成を行う為のクラス.
    ''' </summary>
    Public Class OfficeServiceReportWrite

#Region " フィールド "

        ''' <summary>パス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#Region " コンストラクタ "

        ''' <summary>
        ''' コンストラクタ.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#Region " CSV作成処理 "

        ''' <summary>
        ''' CSV作成処理.
        ''' </summary>
        ''' <param name="subjectYears">対象年月</param>
        ''' <param name="entity">書き込み内容</param>
        ''' <param name="office">事業所</param>
        Public Sub CreateCsv(ByVal subjectYears As String, ByVal entity As IList, ByVal office As Business.Ledger.MOffice.TO.Office)

            Dim csv As New CsvWriter(filePath, fileName)
            Dim count As Integer = 0

            Dim pageCount As Integer = 0
            ' The page total is the service count divided by 11, rounded up. 23 services give 23 \
            ' 11 + 1 = 3 pages, 22 give 2, and none give 0.
            If entity.Count Mod 11 = 0 Then
                pageCount = CType((entity.Count / 11), Integer)
            Else
                pageCount = ((entity.Count \ 11) + 1)
            End If

            ' Each list element must be an OfficeService, since the loop variable is typed.
            For Each service As Business.Ledger.MOffice.TO.OfficeService In entity
                ' count is checked before it is incremented, so a header pair comes before
                ' services 1, 12, 23 and so on.
                If count Mod 11 = 0 Then
                    csv.AddRecord(Me.GetHead(subjectYears, office))
                    csv.AddRecord(Me.GetPage(pageCount))
                End If
                csv.AddRecord(Me.GetDetail(service))
                count += 1
            Next
            csv.Write()
        End Sub

#End Region

#Region " 先頭 "

        ''' <summary>
        ''' Head
        ''' </summary>
        ''' <param name="subjectYears">対象年月日</param>
        ''' <param name="office">事業所</param>
        Public Function GetHead(ByVal subjectYears As String, ByVal office As Business.Ledger.MOffice.TO.Office) As ArrayList
            ' The same header is repeated on every page, since subjectYears and office do not
            ' change during CreateCsv.
            Dim srvList As New ArrayList
            srvList.Add("H1")
            ' 対象年月
            srvList.Add(subjectYears)
            ' 事業所番号
            srvList.Add(office.GetOfficeNo)
            ' 事業所名称
            srvList.Add(office.GetOfficeName)
            Return srvList
        End Function

#End Region

#Region " 総合計 "

        ''' <summary>
        ''' Page
        ''' </summary>
        ''' <param name="iTotalPage">総ページ数</param>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim pageList As New ArrayList
            pageList.Add("T1")
            pageList.Add(iTotalPage)
            Return pageList
        End Function

#End Region

#Region " 明細 "

        ''' <summary>
        ''' 明細の作成.
        ''' </summary>
        ''' <param name="service">１レコード分のデータ</param>
        Public Function GetDetail(ByVal service As Business.Ledger.MOffice.TO.OfficeService) As ArrayList

            Dim detList As New ArrayList
            ' serviceKind is used for both flags below; costs is read only when food and residence
            ' costs apply.
            Dim serviceKind As Business.Master.TO.ServiceKind = service.GetServiceKind
            Dim costs As Business.Ledger.MOffice.TO.OfficeServiceFoodResidentBaseCost = service.GetFoodResidentCost

            detList.Add("D1")
            ' サービス種類コード
            detList.Add(service.GetServiceKindCode)

            ' サービス種類名称
            detList.Add(service.GetServiceKindName)

            ' 地域区分
            detList.Add(service.GetAreaTypeName)

            ' 割引率
            If serviceKind.CanInputDiscount = True Then
                detList.Add(Util.StringConverter.ToPercentZeroToZero(service.GetDiscountRate))
            Else
                ' An empty field keeps the later columns in place when the service kind takes no
                ' discount.
                detList.Add(String.Empty)
            End If

            ' 社会福祉法人軽減
            detList.Add(Util.StringConverter.ToPresence(service.IsSocialWelfareReduction))

            ' 食費・居住費
            If serviceKind.CanSetFoodResidentCost = True Then
                ' 食費
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetFoodCost))

                ' ユニット型個室
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetUnitPrivateRoomCost))

                ' ユニット型準個室
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetUnitSemiPrivateRoomCost))

                ' 個室
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetPrivateRoomCost))

                ' 多床室
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetLargeRoomCost))

                ' 多床室(控除)
                detList.Add(Util.StringConverter.ToCommaEditZeroToZeroYen(costs.GetLargeRoomDeductCost))
            End If

            ' Service kinds without food and residence costs give a 6-field record ending at the
            ' social welfare field; the others give 12 fields.
            Return detList
        End Function

#End Region

    End Class

End Namespace
