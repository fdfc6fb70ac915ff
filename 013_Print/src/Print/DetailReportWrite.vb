' Writes CSV records for the pages of a statement (明細書) form beyond the first, so only invoices
' whose detail, residence or SpecificImprisonedPersonDetail rows overflow the first-page limit
' produce output. CreateCsv picks a layout record and per-page limits from the style number. It
' then asks DetailLineCounter and SpecificLineCounter where each page ends, and for every
' continuation page writes an H1 header, an H2 label record, a T3 page record, and then the D1, D3
' and D2 rows for that page. Each Get… builder returns one ArrayList record, and one CsvWriter
' collects them all until a single Write at the end.
Namespace Print
''' <summary>
''' 明細書CSVを作成するクラスです。
''' </summary>
Public Class DetailReportWrite

    ''' <summary>
    ''' Output folder and file name, kept from the constructor and handed to a new CsvWriter on each
    ''' CreateCsv call.
    ''' </summary>
    Dim filePath As String
    Dim fileName As String
    ''' <summary>
    ''' Per-page row limits chosen by style number: the MAXCNT values apply to the first page and
    ''' the NEXTMAXCNT values to each continuation page. DetailLineCounter treats a limit N as a
    ''' page holding N + 1 rows, so 17 means indices 0 to 17 fit on the first page.
    ''' </summary>
    Const DETAILMAXCNT123 As Integer = 17
    Const DETAILNEXTMAXCNT As Integer = 29
    Const DETAILMAXCNT458 As Integer = 20
    Const DETAILMAXCNT679 As Integer = 23
    Const DETAILMAXCNT10 As Integer = 41
    Const DETAILMAXCNT11TO12 As Integer = 38
    Const DETAILMAXCNT13 As Integer = 26
    Const DETAILNEXTMAXCNT2 As Integer = 39
    Const DETAILNEXTMAXCNT3 As Integer = 62
    Const SPECIFICMAXCNT34 As Integer = 7
    Const SPECIFICMAXCNT567 As Integer = 11
    Const SPECIFICMAXCNT89 As Integer = 10
    Const SPECIFICNEXTMAXCNT2 As Integer = 19
    Const RESIDENCEMAXCNT12 As Integer = 7
    Const RESIDENCEMAXCNT13 As Integer = 17
    Const RESIDENCENEXTMAXCNT As Integer = 28


    ''' <summary>
    ''' 明細書CSVをするクラスをコンストラクタ
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal file As String)
        ' Only stores the location; no file is touched until CreateCsv calls Write.
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' 明細書CSVを作成します。
    ''' </summary>
    ''' <param name="iSumPage">全頁数</param>
    ''' <param name="styleInvoiceList">サービス提供請求情報リスト</param>
    ''' <param name="styleNo">様式番号</param>
    ''' <param name="iPageNum">ページ番号</param>
    Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList, ByVal styleNo As String, ByRef iPageNum As Integer)

        ' One writer gathers the records of every invoice in the list; nothing reaches disk before
        ' the Write at the end of this method.
        Dim csvWriter As New CsvWriter(filePath, fileName)

        '最大行インデックス（要支援）
        Dim iDetailCurIndex As Integer = -1
        '最大行インデックス（基準該当被保険者）
        Dim iSpecificCurIndex As Integer = -1
        '次ページの最大行インデックス
        Dim iDetailNxtIndex As Integer = -1
        Dim iSpecificNxtIndex As Integer = -1
        '最大行インデックス（住所地特例対象施設）
        Dim iResidenceCurIndex As Integer = -1
        Dim iResidenceNxtIndex As Integer = -1

        Dim basic As Business.Invoice.TO.BasicInfo = Nothing
        Dim detailList As IList = Nothing
        Dim specificList As IList = New ArrayList
        Dim detail As Business.Invoice.TO.DetailInfo = Nothing
        Dim specific As Business.Invoice.TO.SpecificImprisonedPersonDetail = Nothing
        Dim residenceDetailList As IList = Nothing
        Dim residenceDetail As Business.Invoice.TO.DetailInfo = Nothing
        Dim headerList As New ArrayList
        ' Continuation limits for detail, specific and residence rows. Each branch of the next
        ' Select sets only the limits its layout continues; the others stay 0.
        Dim iNxtSet As Integer = 0
        Dim iNxtSetS As Integer = 0
        Dim iNxtSetR As Integer = 0

        '証明書情報
        Select Case styleNo
            ' The style number picks both the layout named in the first record and which
            ' continuation limits apply. A style absent from all three cases leaves headerList
            ' empty, so the first record has no fields.
            Case "03", "14", "27", "28"
                headerList.Add("XML_ID=""Detail"" XML_File=""Detail.xml""")
                iNxtSet = DETAILNEXTMAXCNT
                iNxtSetR = RESIDENCENEXTMAXCNT

            Case "04", "15", "05", "16", "29", "30", "06", "17", "08", "09", "31", "10"
                headerList.Add("XML_ID=""Detail2"" XML_File=""Detail2.xml""")
                iNxtSet = DETAILNEXTMAXCNT2
                iNxtSetS = SPECIFICNEXTMAXCNT2
            Case "07", "18", "19", "20", "21", "22", "23", "25"
                headerList.Add("XML_ID=""Detail3"" XML_File=""Detail3.xml""")
                iNxtSet = DETAILNEXTMAXCNT3

        End Select

        ' The layout record is written once per file, ahead of every invoice's pages.
        csvWriter.AddRecord(headerList)

        ' No file is written when no invoice has a continuation page.
        Dim isOutput As Boolean = False
        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoiceList

            ' basic and detailList are refreshed for each invoice, while residenceDetailList is
            ' reassigned only by the styles that read it, and styleNo is the same for the whole
            ' list.
            basic = styleInvoice.GetBasicInfo()
            detailList = styleInvoice.GetPrintDetailInfoList

            '1頁目 要介護 or 要支援
            Select Case styleNo
                ' Each branch asks for the last index that fits on the first page; -1 means the
                ' list fits there. With limit 17, 18 detail rows give -1, while 20 rows give 17,
                ' so the continuation starts at index 18.
                Case "03", "14", "27"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT123)
                    residenceDetailList = styleInvoice.GetResidenceDetailInfoList()
                    iResidenceCurIndex = DetailLineCounter(basic, residenceDetailList, 0, RESIDENCEMAXCNT12)
                    ' When neither list needs a continuation page the invoice is skipped here, and
                    ' every case below does the same. The loop then moves on to the next invoice.
                    If iDetailCurIndex = -1 And iResidenceCurIndex = -1 Then Continue For
                Case "04", "15"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT123)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT34)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "08"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT458)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT34)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "05", "16", "06", "17"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT458)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT567)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "09", "10"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT679)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT567)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "29", "30"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT458)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT89)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "31"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT679)
                    iSpecificCurIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT89)
                    If iDetailCurIndex = -1 And iSpecificCurIndex = -1 Then Continue For
                Case "07", "18", "19"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT10)
                    If iDetailCurIndex = -1 Then Continue For
                Case "20", "21", "22", "23", "25"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT11TO12)
                    If iDetailCurIndex = -1 Then Continue For
                Case "28"
                    iDetailCurIndex = DetailLineCounter(basic, detailList, 0, DETAILMAXCNT13)
                    residenceDetailList = styleInvoice.GetResidenceDetailInfoList()
                    iResidenceCurIndex = DetailLineCounter(basic, residenceDetailList, 0, RESIDENCEMAXCNT13)
                    If iDetailCurIndex = -1 And iResidenceCurIndex = -1 Then Continue For
            End Select
            ' A style number that no case above lists also reaches here with every index still -1,
            ' so isOutput is set but the Do loop runs zero times.
            isOutput = True
            ' 改行・ページ制御 '次ページがある限り作成（総ページ数は事前に求め、入力項目にする）
            Do Until iDetailCurIndex = -1 And iSpecificCurIndex = -1 And iResidenceCurIndex = -1

                'ヘッダデータを追加
                csvWriter.AddRecord(GetHead(basic))
                'ヘッダインデックスデータを追加
                csvWriter.AddRecord(GetHeadLabelData(styleInvoice))

                'ページ数を追加
                csvWriter.AddRecord(GetPage(iSumPage, iPageNum))

                ' Each pass of the Do loop writes one continuation page. The > 0 test skips a
                ' finished list (-1); its next index then still holds the -1 left by its last
                ' pass, so the reassignments at the end of the pass stay correct.
                If detailList IsNot Nothing AndAlso iDetailCurIndex > 0 Then
                    ' The stored index is the last row already placed, so this page starts one
                    ' past it. With limit 29 from index 18, a 60-row list returns 47 as this
                    ' page's last row, while a 48-row list returns -1 because index 47 is the
                    ' final element.
                    iDetailCurIndex = iDetailCurIndex + 1
                    iDetailNxtIndex = DetailLineCounter(basic, detailList, iDetailCurIndex, iNxtSet)
                    ' 1枚：１ループ処理１行
                    Dim iCurLine As Integer = 0
                    ' iNxtLine is the row position within the current page; it starts at 0 on
                    ' every page and is passed to the row builder.
                    Dim iNxtLine As Integer = 0
                    ' Rows are written from the resume index up to iDetailNxtIndex, or to the end
                    ' of the list when it is -1. The next pass starts again from iDetailNxtIndex + 1.
                    For iCurLine = iDetailCurIndex To If(iDetailNxtIndex = -1, detailList.Count - 1, iDetailNxtIndex)
                        ' Items are read by absolute index from the invoice's list, so iCurLine
                        ' follows the same indices DetailLineCounter counted.
                        detail = DirectCast(styleInvoice.GetPrintDetailInfoList.Item(iCurLine), Business.Invoice.TO.DetailInfo)
                        'ヘッダ以外のデータを追加
                        csvWriter.AddRecord(GetDetailInfoData(iNxtLine, detail, basic, styleInvoice))
                        If iNxtSet < iNxtLine Then
                            csvWriter.AddRecord(SetNextPage1())
                        End If
                        iNxtLine = iNxtLine + 1
                    Next
                End If

                ' Residence rows use the same scheme with the iNxtSetR limit and are written after
                ' the detail rows of the same page.
                If residenceDetailList IsNot Nothing AndAlso iResidenceCurIndex > 0 Then
                    iResidenceCurIndex = iResidenceCurIndex + 1
                    iResidenceNxtIndex = DetailLineCounter(basic, residenceDetailList, iResidenceCurIndex, iNxtSetR)
                    ' 1枚：１ループ処理１行
                    Dim iCurLine As Integer = 0
                    Dim iNxtLine As Integer = 0
                    For iCurLine = iResidenceCurIndex To If(iResidenceNxtIndex = -1, residenceDetailList.Count - 1, iResidenceNxtIndex)
                        residenceDetail = DirectCast(styleInvoice.GetResidenceDetailInfoList.Item(iCurLine), Business.Invoice.TO.DetailInfo)
                        'ヘッダ以外のデータを追加
                        csvWriter.AddRecord(GetResidenceInfoData(iNxtLine, residenceDetail, basic, styleInvoice))
                        If iNxtSetR < iNxtLine Then
                            csvWriter.AddRecord(SetNextPage3())
                        End If
                        iNxtLine = iNxtLine + 1
                    Next
                End If

                '基準該当被保険者（明細情報対象のインデックスをMAX値を越えるまで行う）
                If iSpecificCurIndex > 0 Then
                    ' Specific rows come last on each page and use the iNxtSetS limit.
                    iSpecificCurIndex = iSpecificCurIndex + 1
                    iSpecificNxtIndex = SpecificLineCounter(styleInvoice, iSpecificCurIndex, iNxtSetS)
                    ' Any exception in this block, including a failed cast when the invoice is not
                    ' an OptionStyleInvoice, is caught and ignored. Rows already added stay in the
                    ' writer, and iSpecificNxtIndex keeps the value just computed, so paging still
                    ' advances.
                    Try
                        specificList = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList
                        ' 1枚：１ループ処理１行
                        Dim iCurLine As Integer = 0
                        Dim iNxtLine As Integer = 0
                        For iCurLine = iSpecificCurIndex To If(iSpecificNxtIndex = -1, specificList.Count - 1, iSpecificNxtIndex)
                            specific = DirectCast(specificList.Item(iCurLine), Business.Invoice.TO.SpecificImprisonedPersonDetail)
                            'ヘッダ以外のデータを追加
                            csvWriter.AddRecord(GetSpecificDetailInfoData(iNxtLine, specific, styleInvoice.GetBasicInfo()))
                            If iNxtSetS < iNxtLine Then
                                csvWriter.AddRecord(SetNextPage2())
                            End If
                            iNxtLine = iNxtLine + 1
                        Next
                    Catch ex As Exception
                    End Try
                End If

                'データをセット
                iDetailCurIndex = iDetailNxtIndex
                ' All three cursors advance together; the Do condition ends this invoice once
                ' every list reports -1.
                iSpecificCurIndex = iSpecificNxtIndex
                iResidenceCurIndex = iResidenceNxtIndex
            Loop
        Next

        If isOutput Then csvWriter.Write()
    End Sub

    ''' <summary>
    ''' ヘッダーデータを返す
    ''' </summary>
    ''' <returns>ヘッダーデータ</returns>
    Public Function GetHead(ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList
        ' Builds the H1 record for one invoice: style names from the identification number looked
        ' up by style and service year-month, the service month, three defrayer/beneficiary pairs,
        ' then user, office and care-state fields. Column order is fixed, so each conditional
        ' branch below adds exactly one field.
        Dim head As New ArrayList
        Dim biz As New Print.Basic
        Dim office As Business.Ledger.MOffice.TO.Office = basic.GetOffice
        Dim user As Business.Ledger.MUser.TO.User = basic.GetUser
        Dim identificationNo As Business.ControlMaster.TO.IdentificationNo = biz.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

        'ヘッダデータを追加
        head.Add("H1")
        head.Add(identificationNo.GetStyleName)
        head.Add(identificationNo.GetStyleFullName)
        head.Add(identificationNo.GetStyleSubName)
        head.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))

        '負担者番号・受給者番号 編集
        For i As Short = 1 To 3
            head.Add(basic.GetDefrayerNo(i))
            head.Add(basic.GetBeneficiaryNo(i))
        Next

        head.Add(user.GetInsuranceNo)
        head.Add(office.GetOfficeNo)
        head.Add(user.GetInsuredNo)
        ' Kana reading and name are both cut with LeftB to 46.
        head.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
        head.Add(Util.StringConverter.LeftB(user.GetName, 46))
        head.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
        head.Add(user.GetGenderName)

        head.Add(basic.GetCareStateName)

        ' Only style 08 fills this column; other styles add an empty string so the field count
        ' stays the same.
        If basic.GetStyleNo.Equals("08") Then
            head.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
        Else
            head.Add("")
        End If

        ' The start date is always written. The end date that follows is blank only for styles 27
        ' and 28 with care state code 06.
        head.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
        '有効開始
        If basic.GetStyleNo.Equals("27") OrElse basic.GetStyleNo.Equals("28") Then
            '　有効終了　＝　空白
            If "06".Equals(basic.GetCareStateCode) Then
                head.Add(String.Empty)
            Else
                head.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
            End If
        Else
            head.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
        End If

        'サービス提供名称２                    
        head.Add(identificationNo.GetStyleSubName2)

        Return head
    End Function

    ''' <summary>
    ''' ヘッダー情報を除いたデータを作成
    ''' </summary>
    ''' <param name="iActiveCnt">データ出力を行う要素の開始番号</param>
    ''' <param name="detail">サービスコード</param>
    ''' <param name="basic">基礎情報</param>
    ''' <returns>レコードデータ</returns>
    Private Function GetDetailInfoData(ByVal iActiveCnt As Integer, ByVal detail As Business.Invoice.TO.DetailInfo, _
        ByVal basic As Business.Invoice.TO.BasicInfo, ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList

        ' Builds one D1 row of 13 fields: tag, kind-item code, service name cut with LeftB to 64,
        ' unitage, count, units, three public-expense count/unit pairs, and the recapitulation
        ' value.
        Dim data As New ArrayList
        Dim biz As New Print.Detail
        Dim service As Business.Master.TO.CareService
        ' Style 27 takes the service from the detail itself; every other style looks it up through
        ' Print.Detail by kind code, item code and service year-month.
        If styleInvoice.GetBasicInfo().GetStyleNo().Equals("27") Then
            '様式番号27の場合
            service = detail.GetCareService
        Else
            service = biz.GetCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basic.GetServiceYmm)
        End If

        data.Add("D1")
        data.Add(detail.GetServiceKindCode & "-" & detail.GetServiceItemCode)
        data.Add(Util.StringConverter.LeftB(service.GetServiceName, 64))
        data.Add(Util.StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage))
        data.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount))
        data.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage))
        For subTotalNo As Short = 1 To 3
            data.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(subTotalNo)))
            data.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(subTotalNo)))
        Next
        data.Add(detail.GetRecapitulation)
        Return data
    End Function

    ''' <summary>
    ''' ヘッダー情報を除いた基準該当被保険者データを作成
    ''' </summary>
    Private Function GetSpecificDetailInfoData(ByVal iActiveCnt As Integer, ByVal specific As Business.Invoice.TO.SpecificImprisonedPersonDetail, _
        ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

        Dim data As New ArrayList
        Dim biz As New Print.Detail
        ' The service lookup runs for every style, including 28, whose row does not use it.
        Dim service As Business.Master.TO.CareService = biz.GetCareService(specific.GetServiceKindCode, specific.GetServiceItemCode, basic.GetServiceYmm)

        data.Add("D2")

        ' Style 28 writes 14 blank fields, matching the 14 fields of the other branch (seven
        ' single values, three pairs and the user amount), so D2 rows have the same width either
        ' way.
        If basic.GetStyleNo.Equals("28") = True Then
            For i As Short = 1 To 14
                data.Add("")
            Next
        Else
            data.Add(specific.GetServiceKindCode & "-" & specific.GetServiceItemCode)
            data.Add(Util.StringConverter.LeftB(service.GetServiceName, 64))
            data.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice))
            ' Load limit and claimed amount go through ToLifeInsuranceEdit, so their zero
            ' formatting depends on the user; the other amounts always use ZeroToZero.
            data.Add(Me.ToLifeInsuranceEdit(specific.GetAmountLoadLimit, basic))
            data.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetDays))
            data.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost))
            data.Add(Me.ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed, basic))
            For subTotalNo As Short = 1 To 3
                data.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(subTotalNo)))
                data.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(subTotalNo)))
            Next
            data.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount))
        End If

        Return data
    End Function

    Public Function GetPage(ByVal iTotalPage As Integer, ByRef iPageNum As Integer) As ArrayList

        ' iPageNum is ByRef and is incremented before it is written, so the caller's counter goes
        ' up by one per continuation page and carries across CreateCsv calls. Starting at 4 gives
        ' a T3 row with page 5, beside the iTotalPage value as given.
        Dim Page As ArrayList = New ArrayList()

        Page.Add("T3")
        Page.Add(iTotalPage)
        iPageNum = iPageNum + 1
        Page.Add(iPageNum)

        Return Page

    End Function

    Private Function SetNextPage1() As ArrayList

        ' T1, T2 and T4 mark a page break in the detail, specific and residence sections, each
        ' carrying NextPageMessage.
        Dim NextPage As ArrayList = New ArrayList()

        NextPage.Add("T1")
        NextPage.Add(Util.StringConverter.NextPageMessage)

        Return NextPage

    End Function

    Private Function SetNextPage2() As ArrayList

        ' Specific-section marker, added by CreateCsv under the iNxtSetS test.
        Dim NextPage As ArrayList = New ArrayList()

        NextPage.Add("T2")
        NextPage.Add(Util.StringConverter.NextPageMessage)

        Return NextPage

    End Function

    Private Function SetNextPage3() As ArrayList

        ' Residence-section marker, added by CreateCsv under the iNxtSetR test.
        Dim NextPage As ArrayList = New ArrayList()

        NextPage.Add("T4")
        NextPage.Add(Util.StringConverter.NextPageMessage)

        Return NextPage

    End Function


    ''' <summary>
    ''' 生保特約契約かどうか
    ''' </summary>
    ''' <param name="value">金額</param>
    ''' <param name="basic">基本情報</param>
    ''' <returns>文字列</returns>
    Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As Business.Invoice.TO.BasicInfo) As String
        Dim amount As String = String.Empty
        ' Users flagged IsLifeInsurance get the ZeroToSpace formatting; all others get ZeroToZero.
        If basic.GetUser.IsLifeInsurance Then
            amount = Util.StringConverter.ToCommaEditZeroToSpace(value)
        Else
            amount = Util.StringConverter.ToCommaEditZeroToZero(value)
        End If
        Return amount
    End Function

    ''' <summary>
    ''' 最大行インデックスを返す
    ''' </summary>
    ''' <param name="basic">基本情報</param>
    ''' <param name="iActiveIndex">データ出力を行う要素の開始番号</param>
    ''' <param name="iMaxIndex">１ページあたりの最大行数</param>
    ''' <returns>文字列</returns>
    Private Function DetailLineCounter(ByVal basic As Business.Invoice.TO.BasicInfo,
                                   ByVal details As IList, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer

        '要支援
        Dim curIndex As Integer = 0
        Dim count As Integer = 0

        ' -1 marks a finished list and is passed straight back, so a finished cursor stays -1 on
        ' later passes.
        If iActiveIndex = -1 Then
            Return iActiveIndex
        End If

        ' count is the number of rows already placed on the page. Once it reaches iMaxIndex, the
        ' current index is returned as the page's last row, so a page holds iMaxIndex + 1 rows.
        ' Returning -1 when that index is the final element, when the list is empty, or when the
        ' loop runs out tells the caller nothing more follows.
        For curIndex = iActiveIndex To details.Count - 1

            If iMaxIndex <= count Then
                If curIndex = details.Count - 1 Then
                    Return -1
                End If
                Return curIndex
            End If
            count = count + 1

        Next

        Return -1

    End Function

    ''' <summary>
    ''' 特定入所者明細の次ページの最大行インデックス数を返す
    ''' </summary>
    ''' <param name="styleInvoice">様式用の請求内容</param>
    ''' <param name="iActiveIndex">データ出力を行う要素の開始番号</param>
    ''' <param name="iMaxIndex">1ページあたりの最大行数</param>
    ''' <returns>最大行インデックス</returns>
    Private Function SpecificLineCounter(ByVal styleInvoice As Business.Invoice.IStyleInvoice,
                                   ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer

        Dim specificDetailList As IList
        ' Counts the same way as DetailLineCounter, over the invoice's
        ' GetImprisonedPersonDetailList. Any exception, such as a failed cast to
        ' OptionStyleInvoice, is swallowed and gives -1, which means no continuation.
        Try
            ' 被保険者
            specificDetailList = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList()

            '要支援
            Dim curIndex As Integer = 0
            Dim count As Integer = 0

            If iActiveIndex = -1 Then
                Return iActiveIndex
            End If

            For curIndex = iActiveIndex To specificDetailList.Count - 1

                If iMaxIndex <= count Then
                    If curIndex = specificDetailList.Count - 1 Then
                        Return -1
                    End If
                    Return curIndex
                End If
                count = count + 1

            Next
        Catch ex As Exception
        End Try

        Return -1

    End Function

    ''' <summary>
    ''' ヘッダーデータを返す
    ''' </summary>
    ''' <param name="styleInvoice">Business.Invoice.IStyleInvoice</param>
    ''' <returns>ArrayList</returns>
    Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList

        Dim head As New ArrayList
        ' H2 carries three labels chosen by style: the state-category label and two detail-section
        ' titles, with the 事業費 wording for 27 and 28. A style in no case, such as 07, gets the tag
        ' alone.
        Dim sType As String = styleInvoice.GetBasicInfo.GetStyleNo

        'ヘッダーデータを追加
        head.Add("H2")

        'サービス提供区分内容
        Select Case sType
            'サービス提供区分（2）要介護状態区分（3）給付費（住所地除外）（4）給付費（住所地含む）
            Case "03", "04", "05", "29", "06", "18", "20", "22", "25", "08", "09", "31", "10"
                head.Add("要介護状態区分")
                head.Add("給付費明細欄")
                head.Add("給付費明細欄（住所地特例）")
            Case "14", "15", "16", "30", "17", "19", "21", "23"
                head.Add("要支援状態区分")
                head.Add("給付費明細欄")
                head.Add("給付費明細欄（住所地特例）")
                'サービス提供区分（1）要介護状態区分（2）要支援状態区分等（3）住所地除外（4）住所地含む
            Case "27", "28"
                head.Add("要支援状態区分等")
                head.Add("事業費明細欄")
                head.Add("事業費明細欄（住所地特例）")
        End Select

        Return head
    End Function

    ''' <summary>
    ''' ヘッダー情報を除いたデータを作成
    ''' </summary>
    ''' <param name="iActiveCnt">データ出力を行う要素の開始番号</param>
    ''' <param name="residenceDetail">サービスコード</param>
    ''' <param name="basic">基礎情報</param>
    ''' <returns>レコードデータ</returns>
    Private Function GetResidenceInfoData(ByVal iActiveCnt As Integer, ByVal residenceDetail As Business.Invoice.TO.DetailInfo, _
    ByVal basic As Business.Invoice.TO.BasicInfo, ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList

        ' Builds a D3 row like D1, but looks the service up through Print.Basic rather than
        ' Print.Detail (style 27 again reads it from the row) and inserts GetUserAddress before
        ' the recapitulation value, giving 14 fields.
        Dim data As New ArrayList
        Dim biz As New Print.Basic
        Dim service As Business.Master.TO.CareService
        If styleInvoice.GetBasicInfo().GetStyleNo().Equals("27") Then
            '様式番号27の場合
            service = residenceDetail.GetCareService
        Else
            service = biz.GetCareService(residenceDetail.GetServiceKindCode, residenceDetail.GetServiceItemCode, basic.GetServiceYmm)
        End If

        data.Add("D3")
        data.Add(residenceDetail.GetServiceKindCode & "-" & residenceDetail.GetServiceItemCode)
        data.Add(Util.StringConverter.LeftB(service.GetServiceName, 64))
        data.Add(Util.StringConverter.ToCommaEditSpaceToSpace(residenceDetail.GetCSVUnitage))
        data.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceCount))
        data.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceUnitage))
        For subTotalNo As Short = 1 To 3
            data.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseCount(subTotalNo)))
            data.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseServiceUnitage(subTotalNo)))
        Next
        data.Add(residenceDetail.GetUserAddress)
        data.Add(residenceDetail.GetRecapitulation)
        Return data
    End Function

End Class
End Namespace
