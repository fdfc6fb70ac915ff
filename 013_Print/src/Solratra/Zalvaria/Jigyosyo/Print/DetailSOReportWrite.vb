' Writes the continuation-page CSV for a batch of invoices: for each invoice, the rows of three
' sections (detail, residence, and the SpecificImprisonedPersonDetail list read through
' OptionStyleInvoice) that overflow the first printed page are cut into further pages. CreateCsv
' drives the work. DetailLineCounter and SpecificLineCounter find where each page's chunk ends.
' The Get builders turn data into records: H1 and H2 headers, the T3 page total, and D1, D2 and D3
' rows. T1, T2 and T4 close a full page of the detail, specific and residence sections, and one
' CsvWriter collects every record and writes once at the end.
Option Strict On
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class DetailSOReportWrite

    ''' <summary>
    ''' Folder and file name handed to the CsvWriter that CreateCsv builds.
    ''' </summary>
    Private filePath As String
    Private fileName As String

    ''' <summary>
    ''' Row limits passed to the line counters; a page holds limit + 1 rows, so detail takes 14
    ''' first-page rows then 26 per continuation page, specific 6 then 20, residence 5 then 9.
    ''' </summary>
    Private Const DETAILMAXCNT As Integer = 13
    Private Const DETAILNEXTMAXCNT As Integer = 25
    Private Const SPECIFICMAXCNT As Integer = 5
    Private Const SPECIFICNEXTMAXCNT As Integer = 19
    Private Const RESIDENCEMAXCNT As Integer = 4
    Private Const RESIDENCENEXTMAXCNT As Integer = 8

    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' iSumPage is only echoed into each page's T3 record. For each invoice the first-page counters
    ''' give the last index printed on the first page, or -1 when the section fits; then each pass
    ''' of the While loop emits one continuation page and carries the new end indices forward.
    ''' </summary>
    Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)

        Dim csv As CsvWriter = New CsvWriter(filePath, fileName)

        ' iWorkCount, residenceActiveIndex and specificActiveIndex hold the last index already
        ' printed for their section, or -1 once it is done; detailActiveIndex, residenceCount and
        ' specificCount hold the counter's result for the current pass, which becomes the next
        ' start. They live outside the invoice loop but are all -1 whenever a pass loop exits.
        Dim iWorkCount As Integer = -1
        Dim detailActiveIndex As Integer = -1
        Dim residenceCount As Integer = -1
        Dim residenceActiveIndex As Integer = -1
        Dim specificCount As Integer = -1
        Dim specificActiveIndex As Integer = -1


        Dim basic As BasicInfo = Nothing

        Dim detailInfoList As IList = Nothing

        Dim invoiceDetails As DetailInfo = Nothing

        Dim specificImpedPerson As SpecificImprisonedPersonDetail
        Dim specificImpedPersonList As IList = New ArrayList
        Dim optionStyle As OptionStyleInvoice = Nothing
        Dim invoiceDetails2 As DetailInfo = Nothing
        Dim specificRecord As SpecificImprisonedPersonDetail = Nothing
        Dim residenceDetailInfoList As IList = Nothing

        Dim residenceInvoiceDetails As DetailInfo = Nothing

        'ヘッダ情報はレコード－１
        Dim record As ArrayList = New ArrayList
        ' Added once before the invoice loop, so the file starts with this line however many
        ' invoices follow.
        record.Add("XML_ID=""Detail"" XML_File=""Detail.xml""")
        csv.AddRecord(record)

        ' Items that do not implement IStyleInvoiceSevenSO throw InvalidCastException here.
        ' No file is written when no invoice has a continuation page.
        Dim isOutput As Boolean = False
        For Each styleInvoice As IStyleInvoiceSevenSO In styleInvoiceList

            basic = styleInvoice.GetBasicInfo()

            detailInfoList = styleInvoice.GetPrintDetailInfoList

            ' With 45 detail rows this returns 13 (indices 0 to 13 sit on the first page); with 14
            ' or fewer rows it returns -1.
            iWorkCount = DetailLineCounter(basic, detailInfoList, 0, DETAILMAXCNT)
            specificActiveIndex = SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT)
            residenceDetailInfoList = styleInvoice.GetResidenceDetailInfoList
            residenceActiveIndex = DetailLineCounter(basic, residenceDetailInfoList, 0, RESIDENCEMAXCNT)
            ' -1 in all three means everything fits on the first page, so the invoice adds no
            ' records.
            If iWorkCount = -1 And specificActiveIndex = -1 And residenceActiveIndex = -1 Then
                Continue For

            End If
            isOutput = True

            Dim i As Integer = 0
            ' i never changes; the pass loop ends only through the Exit While once all three
            ' sections report -1.
            While i = 0
                If iWorkCount = -1 And specificActiveIndex = -1 And residenceActiveIndex = -1 Then
                    Exit While
                End If

                ' Every continuation page repeats the H1, H2 and T3 records, even one that carries
                ' rows of a single section only.
                csv.AddRecord(Me.GetHead(basic))

                'ヘッダラベルをセット
                csv.AddRecord(Me.GetHeadLabelData(styleInvoice))

                'ページ情報追加
                csv.AddRecord(Me.GetPage(iSumPage))

                If Not detailInfoList Is Nothing AndAlso iWorkCount > 0 Then

                    ' Step past the last printed row. Traced with 45 rows: start 14, the counter
                    ' returns 39, rows 14 to 39 are written with a T1 after row 39; the next pass
                    ' starts at 40, gets -1 and writes 40 to 44.
                    iWorkCount += 1
                    detailActiveIndex = DetailLineCounter(basic, detailInfoList, iWorkCount, DETAILNEXTMAXCNT)
                    Dim j As Integer = 0
                    Dim xCount As Integer = 0
                    Dim lastJ As Integer = detailInfoList.Count - 1
                    ' A -1 from the counter means the rest of the list fits, so the chunk runs to
                    ' the last index.
                    If detailActiveIndex <> -1 Then lastJ = detailActiveIndex
                    For j = iWorkCount To lastJ

                        invoiceDetails = CType(styleInvoice.GetDetailInfoList()(j), DetailInfo)
                        csv.AddRecord(Me.GetDetailInfoData(xCount, invoiceDetails, basic))
                        ' The 26th row of a pass (xCount 25) is the last of the page, and a T1
                        ' marker follows it when another page comes.
                        If DETAILNEXTMAXCNT = xCount AndAlso detailActiveIndex <> -1 Then
                            csv.AddRecord(SetNextPage1())
                        End If
                        xCount += 1
                    Next

                End If

                ' Same paging as the detail section with 9 rows per continuation page; a residence
                ' list of 7 rows gives first-page end 4 and one continuation chunk of indices 5
                ' and 6.
                If Not residenceDetailInfoList Is Nothing AndAlso residenceActiveIndex > 0 Then

                    residenceActiveIndex += 1
                    residenceCount = DetailLineCounter(basic, residenceDetailInfoList, residenceActiveIndex, RESIDENCENEXTMAXCNT)
                    Dim j As Integer = 0
                    Dim xCount As Integer = 0
                    Dim lastJ As Integer = residenceDetailInfoList.Count - 1
                    If residenceCount <> -1 Then lastJ = residenceCount
                    For j = residenceActiveIndex To lastJ

                        residenceInvoiceDetails = CType(styleInvoice.GetResidenceDetailInfoList()(j), DetailInfo)
                        csv.AddRecord(Me.GetResidenceInfoData(xCount, residenceInvoiceDetails, basic))
                        ' The 9th row of a pass (xCount 8) is the last of the page, and a T4
                        ' marker follows it when another page comes.
                        If RESIDENCENEXTMAXCNT = xCount AndAlso residenceCount <> -1 Then
                            csv.AddRecord(SetNextPage3())
                        End If
                        xCount += 1
                    Next
                End If

                ' No Nothing check here: a positive value comes only from SpecificLineCounter
                ' after its OptionStyleInvoice cast and list read succeeded.
                If specificActiveIndex > 0 Then

                    specificActiveIndex += 1

                    ' With 30 specific rows: first end 5, this pass writes 6 to 25 with a T2 after
                    ' row 25, and the next pass writes 26 to 29.
                    specificCount = SpecificLineCounter(styleInvoice, specificActiveIndex, SPECIFICNEXTMAXCNT)
                    ' An exception here is swallowed; rows already added for this pass stay in the
                    ' CSV and the next pass still starts from specificCount.
                    Try
                        optionStyle = CType(styleInvoice, OptionStyleInvoice)

                        specificImpedPersonList = optionStyle.GetImprisonedPersonDetailList()

                        Dim j As Integer = 0
                        Dim xCount As Integer = 0
                        Dim lastJ As Integer = specificImpedPersonList.Count - 1
                        If specificCount <> -1 Then lastJ = specificCount
                        For j = specificActiveIndex To lastJ

                            specificRecord = CType(specificImpedPersonList.Item(j), SpecificImprisonedPersonDetail)
                            csv.AddRecord(Me.GetSpecificDetailInfoData(xCount, specificRecord, styleInvoice.GetBasicInfo()))

                            ' The 20th row of a pass (xCount 19) is the last of the page, and a
                            ' T2 marker follows it when another page comes.
                            If SPECIFICNEXTMAXCNT = xCount AndAlso specificCount <> -1 Then
                                csv.AddRecord(SetNextPage2())
                            End If
                            xCount += 1
                        Next

                    Catch ex As Exception

                    End Try

                End If

                ' Carry each section's end index to the next pass; -1 marks a section done so
                ' later passes skip it.
                iWorkCount = detailActiveIndex
                specificActiveIndex = specificCount
                residenceActiveIndex = residenceCount

            End While
        Next

        If isOutput Then csv.Write()

    End Sub

    ''' <summary>
    ''' Builds the 23-column H1 record; the style names come from an IdentificationNo looked up by
    ''' style number and service year-month, and the three defrayer and beneficiary numbers
    ''' alternate in pairs.
    ''' </summary>
    Public Function GetHead(ByVal basic As BasicInfo) As ArrayList
        Dim record As ArrayList = New ArrayList

        Dim office As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.Office = basic.GetOffice()

        Dim user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User = basic.GetUser()

        Dim sevenSO As InvoiceSevenSO = New InvoiceSevenSO()
        Dim invoice As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.IdentificationNo = sevenSO.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceYmm())


        record.Add("H1")
        record.Add(invoice.GetStyleName())
        record.Add(invoice.GetStyleFullName())
        record.Add(invoice.GetStyleSubName())
        record.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceYmm()))

        Dim i As Short = 1
        For i = 1 To 3
            record.Add(basic.GetDefrayerNo(i))
            record.Add(basic.GetBeneficiaryNo(i))
        Next

        record.Add(user.GetInsuranceNo())
        record.Add(office.GetOfficeNo())
        record.Add(user.GetInsuredNo())
        record.Add(StringConverter.LeftB(user.GetHurigana(), 46))
        record.Add(StringConverter.LeftB(user.GetName(), 46))
        record.Add(DateUtil.ToJapaneseDate(user.GetBirthDay()))
        record.Add(user.GetGenderName())
        record.Add(basic.GetCareStateName())
        ' Only style 08 fills the old-measure column; other styles add an empty string so the
        ' column count stays the same.
        If basic.GetStyleNo.Equals("08") Then
            record.Add(StringConverter.ToOldMeasureException(basic.GetOldMeasure))
        Else
            record.Add("")
        End If

        record.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
        record.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
        record.Add(invoice.GetStyleSubName2)

        Return record
    End Function

    ''' <summary>
    ''' Builds one D1 row: kind and item codes joined by a hyphen, the name cut by LeftB to 30,
    ''' three count and unitage figures, the count and unitage pairs for public expense 1 to 3, then
    ''' the recapitulation.
    ''' </summary>
    Private Function GetDetailInfoData(ByVal iActiveCnt As Integer, ByVal detail As DetailInfo, ByVal basic As BasicInfo) As ArrayList
        Dim record As ArrayList = New ArrayList

        Dim detailSOInfo As DetailSO = New DetailSO()
        ' データ行
        record.Add("D1")
        'サービス項目コード
        record.Add(detail.GetServiceKindCode() & "-" & detail.GetServiceItemCode())
        'サービス項目名称
        record.Add(StringConverter.LeftB(detail.GetCareService.GetServiceName(), 30))

        '単位数
        record.Add(StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage(), StringConverter.editMode.Normal))
        'サービス回数
        record.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount()))
        '給付率対象単位数
        record.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage()))

        Dim i As Short = 1
        For i = 1 To 3
            '公費額対象サービス回数
            record.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(i)))

            '公費額対象単位数
            record.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(i)))
        Next

        '要介護介護負担境界登録Ver　11.08.09
        Try

            ' CType throws InvalidCastException when detail is not an
            ' InvoiceSevenDetailInfoSOConsult, and the Catch then supplies the DetailInfo value,
            ' so exactly one last column is added either way.
            record.Add(CType(detail, Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())
        Catch ex As Exception

            record.Add(detail.GetRecapitulation())
        End Try

        Return record
    End Function

    Private Function GetSpecificDetailInfoData(ByVal iActiveCnt As Integer, ByVal specific As SpecificImprisonedPersonDetail, _
                                ByVal basic As BasicInfo) As ArrayList
        Dim record As ArrayList = New ArrayList
        Dim detailSOInfo As DetailSO = New DetailSO()

        record.Add("D2")

        ' Style 28 adds 14 blanks, the same width as the filled branch: 7 item columns, 3 day and
        ' amount pairs, and the user amount.
        If basic.GetStyleNo.Equals("28") Then
            Dim i As Short = 1
            For i = 1 To 14
                record.Add("")
            Next
        Else
            ' サービス項目コード
            record.Add(specific.GetServiceKindCode() & "-" & specific.GetServiceItemCode())
            ' サービス項目名称
            record.Add(StringConverter.LeftB(specific.GetCareService.GetServiceName(), 28))
            ' 単位数
            record.Add(StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice()))
            ' 金額上限
            record.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit(), basic))
            ' 利用日数
            record.Add(StringConverter.ToCommaEditZeroToZero(specific.GetDays()))
            ' 金額
            record.Add(StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost()))
            ' 保険請求額
            record.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed(), basic))

            Dim i As Short = 1
            For i = 1 To 3
                '公費額対象日数
                record.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(i)))
                '公費額対象全額
                record.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(i)))
            Next
            record.Add(StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount()))
        End If

        Return record
    End Function

    ''' <summary>
    ''' The total is added as an Integer rather than text and is identical on every page written by
    ''' one CreateCsv call.
    ''' </summary>
    Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
        Dim record As ArrayList = New ArrayList
        record.Add("T3")
        record.Add(iTotalPage)
        Return record
    End Function

    ''' <summary>
    ''' T1 follows the last detail row of a full continuation page; SetNextPage2 and SetNextPage3 do
    ''' the same for the specific and residence sections, with T4 because T3 is the page-total
    ''' record.
    ''' </summary>
    Private Function SetNextPage1() As ArrayList
        Dim record As ArrayList = New ArrayList
        record.Add("T1")
        record.Add(StringConverter.NextPageMessage)
        Return record
    End Function
    Private Function SetNextPage2() As ArrayList
        Dim record As ArrayList = New ArrayList
        record.Add("T2")
        record.Add(StringConverter.NextPageMessage)
        Return record
    End Function

    ''' <summary>
    ''' Users flagged IsLifeInsurance get ToCommaEditZeroToSpace, others ToCommaEditZeroToZero; used
    ''' for the amount-limit and insurance-claim columns of D2.
    ''' </summary>
    Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As BasicInfo) As String
        Dim edited As String = String.Empty
        If basic.GetUser.IsLifeInsurance Then
            edited = StringConverter.ToCommaEditZeroToSpace(value)
        Else
            edited = StringConverter.ToCommaEditZeroToZero(value)
        End If
        Return edited
    End Function

    ''' <summary>
    ''' Returns the index of the last row that fits on a page starting at iActiveIndex, a page
    ''' holding iMaxIndex + 1 rows. Example: 30 rows, start 0, max 13 gives 13; start 14, max 25
    ''' gives -1 because only 16 rows remain.
    ''' </summary>
    Private Function DetailLineCounter(ByVal basic As BasicInfo, ByVal details As IList, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
        Dim i As Integer = 0
        Dim xCount As Integer = 0

        '有効レコード存在しない場合
        If iActiveIndex = -1 Then
            Return iActiveIndex
        End If

        ' A start past the end skips the loop and yields -1.
        For i = iActiveIndex To details.Count - 1
            If iMaxIndex <= xCount Then
                ' Exactly iMaxIndex + 1 rows left means this page ends the list, so -1 is returned
                ' rather than an index.
                If i = details.Count - 1 Then
                    Return -1
                Else
                    Return i
                End If
            End If
            xCount += 1
        Next
        Return -1
    End Function
    ''' <summary>
    ''' Same counting as DetailLineCounter over GetImprisonedPersonDetailList; any exception,
    ''' including the InvalidCastException for an invoice of another type, ends in -1, so that
    ''' section gets no continuation rows.
    ''' </summary>
    Private Function SpecificLineCounter(ByVal styleInvoice As IStyleInvoiceSevenSO, _
        ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
        Try
            Dim optionInvoice As OptionStyleInvoice = CType(styleInvoice, OptionStyleInvoice)

            Dim imprisonedList As IList = optionInvoice.GetImprisonedPersonDetailList

            Dim i As Integer = 0
            Dim xCount As Integer = 0

            If iActiveIndex = -1 Then
                Return iActiveIndex
            End If

            For i = iActiveIndex To imprisonedList.Count - 1
                If iMaxIndex <= xCount Then
                    If i = imprisonedList.Count - 1 Then
                        Return -1
                    Else
                        Return i
                    End If
                End If
                xCount += 1
            Next

        Catch ex As Exception
            '施設は何もしない'処理不要
        End Try
        Return -1
    End Function

    '要支援項目編集追加 Ver 11/03/28
    Private Function GetHeadLabelData(ByVal styleInvoice As IStyleInvoiceSevenSO) As ArrayList
        ' Builds H2 with three section labels chosen by style number, one wording for each of the
        ' three style groups; any other style number gives a record holding only the H2 tag.
        Dim record As ArrayList = New ArrayList
        Dim basic As BasicInfo = styleInvoice.GetBasicInfo()
        'Master項目取得
        Dim styleNo As String = basic.GetStyleNo()

        record.Add("H2")

        Select Case styleNo
            '要介護
            Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                '要介護状態区分
                record.Add("要介護状態区分")
                '給付費明細欄
                record.Add("給付費明細欄")
                '給付費明細欄（住所地特例）
                record.Add("給付費明細欄（住所地特例）")
                '要支援　11.06.22
            Case "14", "15", "16", "17", "19", "21", "23"
                record.Add("要支援状態区分")
                record.Add("給付費明細欄")
                '給付費明細欄（住所地特例）
                record.Add("給付費明細欄（住所地特例）")
                '事業対象者 増税後対応 2013.12.18
            Case "27", "28"
                record.Add("要支援状態区分等")
                record.Add("事業費明細欄")
                '事業費明細欄（住所地特例）
                record.Add("事業費明細欄（住所地特例）")
        End Select

        GetHeadLabelData = record
    End Function

    ''' <summary>
    ''' Builds one D3 row in the D1 layout, but with the name cut to 64 and the user address placed
    ''' before the recapitulation.
    ''' </summary>
    Private Function GetResidenceInfoData(ByVal iActiveCnt As Integer, ByVal residenceDetail As DetailInfo, ByVal basic As BasicInfo) As ArrayList
        Dim record As ArrayList = New ArrayList

        Dim sevenSO As InvoiceSevenSO = New InvoiceSevenSO()

        Dim careServiceMaster As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.EnterpriseService = sevenSO.GetCareService(residenceDetail.GetServiceKindCode, residenceDetail.GetServiceItemCode, basic.GetServiceYmm, basic.GetInsuranceNo)
        record.Add("D3")
        'サービス項目コード
        record.Add(residenceDetail.GetServiceKindCode() & "-" & residenceDetail.GetServiceItemCode())
        'サービス項目名称
        record.Add(StringConverter.LeftB(residenceDetail.GetCareService.GetServiceName(), 64))

        '単位数
        record.Add(StringConverter.ToCommaEditSpaceToSpace(residenceDetail.GetCSVUnitage(), StringConverter.editMode.Normal))
        'サービス回数
        record.Add(StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceCount()))
        '給付率対象単位数
        record.Add(StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceUnitage()))
        Dim i As Short = 1
        For i = 1 To 3
            '公費額対象サービス回数
            record.Add(StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseCount(i)))

            '公費額対象単位数
            record.Add(StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseServiceUnitage(i)))
        Next

        record.Add(residenceDetail.GetUserAddress())
        '要介護介護負担境界登録Ver　11.08.09
        Try
            ' Same cast fallback as in GetDetailInfoData, so the recapitulation is always the last
            ' column.
            record.Add(CType(residenceDetail, Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())

        Catch ex As Exception
            record.Add(residenceDetail.GetRecapitulation())
        End Try

        Return record

    End Function

    '施設用の付加情報の最終レコード
    Private Function SetNextPage3() As ArrayList
        Dim record As ArrayList = New ArrayList
        ' CreateCsv adds this after the ninth row of a residence chunk when more rows follow.
        record.Add("T4")
        record.Add(StringConverter.NextPageMessage)
        Return record
    End Function

End Class
End Namespace
