' Builds the continuation-page CSV for a batch of invoices. For each invoice it finds the detail,
' residence-exception and specific-resident rows that lie beyond the first page's span, then
' writes them page by page as tagged records. Row spans come from DetailLineCounter and
' SpecificLineCounter, which return the index of the last row on a page, or -1 once the list ends
' on that page. CreateCsv feeds each returned index back in as the next page's start. Every page
' is an H1, H2 and T3 record followed by D1, D3 and D2 rows, and the page number is shared with
' the caller through a ByRef counter that GetPage advances.
Option Explicit On
Option Strict On

Imports Business

Namespace Print

''' <summary>
''' Holds only the output location; each CreateCsv call builds its own CsvWriter, so an instance
''' carries no invoice state between calls.
''' </summary>
Public Class DetailSOReportWrite
    Private filePath As String
    Private fileName As String

    ''' <summary>
    ''' A counter started at index s with limit m returns s+m, so a first page holds m+1 rows and
    ''' each continuation pass holds NEXT+1 rows: detail 27 then 30, specific 6 then 20, residence
    ''' 18 then 29.
    ''' </summary>
    Private Const DETAILMAXCNT As Integer = 26
    Private Const DETAILNEXTMAXCNT As Integer = 29
    Private Const SPECIFICMAXCNT As Integer = 5
    Private Const SPECIFICNEXTMAXCNT As Integer = 19
    Private Const RESIDENCEMAXCNT As Integer = 17
    Private Const RESIDENCENEXTMAXCNT As Integer = 28

    '------------------------------------------------------------------------------
    '　コンストラクタ
    '　パラメータ：ファイルパス
    '　　　　　　：ファイル名
    '------------------------------------------------------------------------------
    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    '------------------------------------------------------------------------------
    'メソッド名：CSVファイル作成 メソッド
    '　パラメータ：総ページ数
    '　戻り値　　：呼び出したプログラムへの戻り値
    '------------------------------------------------------------------------------
    Public Sub CreateCsv(ByRef iPageNum As Integer, ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)

        Dim writer As New CsvWriter(filePath, fileName)


        '給付費内訳欄（給付費明細欄）行カウント
        Dim detailCount As Integer = -1
        '前回給付費内訳欄（給付費明細欄）行カウント
        Dim backDetailCount As Integer = -1
        '特定入所者介護サービス費行カウント
        Dim specificCount As Integer = -1
        '前回特定入所者行カウント
        Dim backSpecificCount As Integer = -1
        '給付費内訳欄（給付費明細欄）行カウント
        Dim detailResidenceCount As Integer = -1
        '前回給付費内訳欄（給付費明細欄)行カウント
        Dim backDetailResidenceCount As Integer = -1

        '基本情報
        Dim basicInfo As Invoice.TO.BasicInfo
        '給付費内訳欄（給付費明細欄）
        Dim printDetailList As IList
        '特定入所者介護サービス費
        Dim printSpecificList As IList = New ArrayList()
        Dim detailInfo As Invoice.TO.DetailInfo
        Dim specificDetail As Invoice.TO.SpecificImprisonedPersonDetail
        '住所地特例
        Dim printResidenceDetialList As IList
        Dim residenceDetail As Invoice.TO.DetailInfo

        ' The layout header record is added once, before any invoice, and applies to the whole
        ' file.
        Dim headLine As New ArrayList
        headLine.Add("XML_ID=""Detail"" XML_File=""Detail.xml""")
        writer.AddRecord(headLine)

        ' Each element is cast to IStyleInvoiceSevenSO, so an element of another type raises
        ' InvalidCastException.
        ' No file is written when no invoice has a continuation page.
        Dim isOutput As Boolean = False
        For Each style As Business.Benefit.IStyleInvoiceSevenSO In styleInvoiceList

            basicInfo = style.GetBasicInfo()
            ' The first-page probe starts at 0: with limit 26, 30 detail rows give 26 (index 26 is
            ' the last first-page row), 27 rows give -1 because index 26 is then the final row,
            ' and 10 rows give -1.
            printDetailList = style.GetPrintDetailInfoList()

            '給付費内訳欄（給付費明細欄）行数
            '26行まで
            detailCount = DetailLineCounter(basicInfo, printDetailList, 0, DETAILMAXCNT)
            '特定入所者介護サービス費
            specificCount = SpecificLineCounter(style, 0, SPECIFICMAXCNT)
            printResidenceDetialList = style.GetResidenceDetailInfoList()
            detailResidenceCount = DetailLineCounter(basicInfo, printResidenceDetialList, 0, RESIDENCEMAXCNT)
            ' All three -1 means every section ended within its first-page span, so this invoice
            ' adds no records and no page.
            If detailCount = -1 And specificCount = -1 And detailResidenceCount = -1 Then
                Continue For
            Else
                ' Once set, the file is written at the end even if later invoices add nothing.
                isOutput = True
                'CSV1ファイル分の出力
                Dim iPageCnt As Integer = 0
                ' iPageCnt is never changed, so the loop only ends through the Exit While, and
                ' each pass emits one page. The back* counters live outside the invoice loop; they
                ' start each invoice at -1 because this loop exits only after all three counts,
                ' copied from them, are -1.
                While iPageCnt = 0

                    If detailCount = -1 And specificCount = -1 And detailResidenceCount = -1 Then
                        'すべて出力されていたらループ抜ける
                        Exit While
                    End If

                    '基本情報　職員情報の出力
                    writer.AddRecord(GetHead(basicInfo))
                    '基本情報　固定行　出力
                    writer.AddRecord(GetHeadLabelData(style))

                    'ページング
                    writer.AddRecord(GetPage(iPageNum, iSumPage))

                    '給付費内訳欄（給付費明細欄）出力部分 START ＊＊＊＊＊＊＊＊

                    If printDetailList IsNot Nothing Then
                        ' A count is the last row index already printed, so adding 1 gives this
                        ' page's first row. For example, detailCount 26 becomes 27, and the
                        ' counter from 27 with limit 29 returns 56 when the list has at least 58
                        ' rows, so this pass writes rows 27 to 56.
                        If 0 < detailCount Then
                            detailCount += 1
                            ' Computed before the rows are written so lastIndex can stop at this
                            ' page's last row; it becomes detailCount for the next pass.
                            backDetailCount = DetailLineCounter(basicInfo, printDetailList, detailCount, DETAILNEXTMAXCNT)
                            Dim index As Integer = 0
                            Dim index2 As Integer = 0
                            ' The loop runs to the next break, or to the end of the list when no
                            ' further pass follows.
                            Dim lastIndex As Integer = printDetailList.Count - 1
                            If backDetailCount <> -1 Then lastIndex = backDetailCount
                            For index = detailCount To lastIndex
                                ' Rows are fetched through GetDetailInfoList by index, while their
                                ' span is measured on printDetailList.
                                detailInfo = CType(style.GetDetailInfoList(index), Invoice.TO.DetailInfo)
                                writer.AddRecord(GetDetailInfoData(index2, detailInfo, basicInfo))
                                If DETAILNEXTMAXCNT < index2 Then
                                    writer.AddRecord(SetNextPage1())
                                End If
                                index2 += 1
                            Next
                        End If
                    End If

                    ' 給付費内訳欄（給付費明細欄）出力部分 END ＊＊＊＊＊＊＊＊

                    If printResidenceDetialList IsNot Nothing Then
                        ' Same paging as the detail section. For example, with 40 residence rows
                        ' the first-page count is 17, so this pass writes 18 to 39, and the
                        ' counter from 18 with limit 28 returns -1.
                        If 0 < detailResidenceCount Then
                            detailResidenceCount += 1
                            backDetailResidenceCount = DetailLineCounter(basicInfo, printResidenceDetialList, detailResidenceCount, RESIDENCENEXTMAXCNT)
                            Dim index As Integer = 0
                            Dim index2 As Integer = 0
                            Dim lastIndex As Integer = printResidenceDetialList.Count - 1
                            If backDetailResidenceCount <> -1 Then lastIndex = backDetailResidenceCount
                            For index = detailResidenceCount To lastIndex
                                ' Residence rows are fetched through GetResidenceDetailInfoList by
                                ' the same index.
                                residenceDetail = CType(style.GetResidenceDetailInfoList(index), Invoice.TO.DetailInfo)
                                writer.AddRecord(GetResidenceInfoData(index2, residenceDetail, basicInfo))

                                If RESIDENCENEXTMAXCNT < index2 Then
                                    writer.AddRecord(SetNextPage3())
                                End If
                                index2 += 1
                            Next
                        End If
                    End If

                    '特定入所者介護サービス費 START ＊＊＊＊＊＊＊＊
                    If 0 < specificCount Then
                        specificCount += 1
                        ' Set before the Try, so an exception while writing ends this page's
                        ' specific rows, yet the next pass still starts after backSpecificCount.
                        backSpecificCount = SpecificLineCounter(style, specificCount, SPECIFICNEXTMAXCNT)
                        Dim index As Integer = 0
                        Dim index2 As Integer = 0
                        Try
                            printSpecificList = CType(style, Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList()
                            Dim lastIndex As Integer = printSpecificList.Count - 1
                            If backSpecificCount <> -1 Then lastIndex = backSpecificCount
                            For index = specificCount To lastIndex
                                specificDetail = CType(printSpecificList(index), Invoice.TO.SpecificImprisonedPersonDetail)
                                writer.AddRecord(GetSpecificDetailInfoData(index2, specificDetail, style.GetBasicInfo()))

                                If SPECIFICNEXTMAXCNT < index2 Then
                                    writer.AddRecord(SetNextPage2())
                                End If
                                index2 += 1
                            Next
                        Catch ex As Exception

                        End Try
                    End If
                    '特定入所者介護サービス費 END ＊＊＊＊＊＊＊＊
                    detailCount = backDetailCount
                    ' Carrying the back values forward makes the next pass start after this page's
                    ' last row. A section already at -1 stays -1, since its back value was -1 when
                    ' the count took it.
                    specificCount = backSpecificCount
                    detailResidenceCount = backDetailResidenceCount

                End While
            End If
        Next

        '書込処理の実行
        If isOutput Then writer.Write()

    End Sub

    ''' <summary>
    ''' Builds the H1 record from the invoice's identification master entry, user and office.
    ''' Columns are positional, so adding or moving a field shifts every later column of the record.
    ''' </summary>
    Public Function GetHead(ByVal basic As Invoice.TO.BasicInfo) As ArrayList
        Dim line As New ArrayList
        ' Used only to look up the identification entry by style number and service month.
        Dim sevenSO As New InvoiceSevenSO()

        Dim office As Business.Ledger.MOffice.TO.Office = basic.GetOffice()
        Dim user As Business.Ledger.MUser.TO.User = basic.GetUser()

        'インデックス項目設定
        Dim identificationNo As Business.ControlMaster.TO.IdentificationNo = sevenSO.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceYmm())

        line.Add("H1")
        '請求書宛名
        line.Add(identificationNo.GetStyleName)
        '請求書宛名（正式名称）
        line.Add(identificationNo.GetStyleFullName)
        '請求書宛名(種別名称)
        line.Add(identificationNo.GetStyleSubName)
        '年月 ※S法定（業務分類）、
        line.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))

        ' Indexes 1, 2 and 3 each add a defrayer number and then a beneficiary number, giving six
        ' interleaved columns.
        Dim index As Int16 = 1
        Do
            '負担者番号　1、2、3
            line.Add(basic.GetDefrayerNo(index))
            '給付者番号　1、2、3
            line.Add(basic.GetBeneficiaryNo(index))


            index += CType(1, Int16)
        Loop Until 3 < index

        '被保険者番号
        line.Add(user.GetInsuranceNo)
        '事業所番号
        line.Add(office.GetOfficeNo)
        '氏名整理番号
        line.Add(user.GetInsuredNo)
        'カナ氏名
        line.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
        '氏名
        line.Add(Util.StringConverter.LeftB(user.GetName, 46))
        '生年月日
        line.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
        '性別
        line.Add(user.GetGenderName)
        '要介護状態区分等　基本情報より
        line.Add(basic.GetCareStateName)

        'その他の項目を追記する
        '旧措置者表示項目設定
        If basic.GetStyleNo().Equals("08") Then
            ' Only style 08 fills the old-measure column; other styles add an empty string so the
            ' later columns keep their positions.
            line.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
        Else
            line.Add("")
        End If

        '資格取得年月日
        line.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))

        '資格喪失年月日
        If basic.GetStyleNo().Equals("28") _
        AndAlso "06".Equals(basic.GetCareStateCode) Then
            ' Style 28 with care state code 06 leaves the loss date blank; every other combination
            ' prints the insurance end date.
            line.Add(String.Empty)
        Else
            line.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
        End If

        'その他の項目設定
        '請求書宛名(種別名称2)
        line.Add(identificationNo.GetStyleSubName2)

        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：データCSV出力 メソッド
    '　内容：追加データファイル（CSV）情報の出力
    '　パラメータ：処理件数
    ' 　　　　　 ：給付情報TO
    ' 　　　　　 ：基本情報TO
    '　戻り値　　：データCSV情報
    '------------------------------------------------------------------------------
    Private Function GetDetailInfoData(ByVal iActiveCnt As Integer, ByVal detail As Invoice.TO.DetailInfo, _
                                       ByVal basic As Invoice.TO.BasicInfo) As ArrayList

        Dim line As New ArrayList
        Dim detailSOInfo As New DetailSO()

        ' D1 row: code pair, name cut by LeftB to 64, unitage, national count and units, three
        ' public-expense count/unit pairs, and the remark, which makes 12 columns after the tag.
        line.Add("D1")

        '給付費内訳欄（給付費明細欄）
        'サービス種類コード－サービス項目コード
        line.Add(detail.GetServiceKindCode & "-" & detail.GetServiceItemCode)
        'サービス提供内容（名称)
        line.Add(Util.StringConverter.LeftB(CType(detail.GetCareService, Business.Master.TO.Service).GetServiceName, 64))
        '単位　なし
        line.Add(Util.StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage))

        '国給付・単位数　回数
        line.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount))
        '国給付額単位　　単位
        line.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage))

        ' Indexes 1 to 3 each add a count and a unit total, with zero shown as a space.
        Dim index As Int16 = 1
        Do
            '市町村給付等　（支援・回数／日数・単位数単位）
            '給付の種類　1,2,3
            line.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(index)))
            '単位数計	　第1,2,3(保険外併用費(差額分))加算欄。
            line.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(index)))

            index += CType(1, Int16)
        Loop Until 3 < index

        '備考
        Try
            ' Rows of type InvoiceSevenDetailInfoSOConsult supply that class's remark. For other
            ' DetailInfo types the cast throws and the Catch uses the base remark, as it also does
            ' for any exception from the derived getter.
            line.Add(CType(detail, Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation)
        Catch ex As Exception
            line.Add(detail.GetRecapitulation)
        End Try

        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：データCSV出力 メソッド
    '　内容：追加データファイル（CSV）情報の出力
    '　パラメータ：処理件数
    '　　　　　　：給付情報TO
    ' 　　　　　 ：基本情報TO
    '　戻り値　　：データCSV情報
    '------------------------------------------------------------------------------
    Private Function GetSpecificDetailInfoData(ByVal iActiveCnt As Integer, ByVal specific As Invoice.TO.SpecificImprisonedPersonDetail, _
                                       ByVal basic As Invoice.TO.BasicInfo) As ArrayList

        Dim line As New ArrayList
        Dim detailSOInfo As New DetailSO()

        line.Add("D2")
        ' Style 28 writes the D2 tag with 14 blank columns. That is the same count as the filled
        ' branch: code, name, five amount columns, three day/amount pairs and the user amount, so
        ' column positions match.
        If basic.GetStyleNo().Equals("28") Then
            For index As Int16 = 1 To 14
                line.Add(String.Empty)
            Next
        Else
            '特定入所者に関する情報
            'サービス種類コード－サービス項目コード
            line.Add(specific.GetServiceKindCode & "-" & specific.GetServiceItemCode)
            'サービス提供内容（名称)
            line.Add(Util.StringConverter.LeftB(CType(specific.GetCareService, Business.Master.TO.Service).GetServiceName, 28))

            '日額費用単価
            line.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice))
            '　日額負担限度額
            line.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit, basic))
            ' 　日数
            line.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetDays))
            '　費用額
            line.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost))
            '　保険請求額
            line.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed, basic))

            ' Days and weighted amount for public expenses 1 to 3, with zero shown as a space.
            Dim index As Int16 = 1
            Do
                '　公費請求額
                '公費の種類　1,2,3
                line.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(index)))
                line.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(index)))

                index += CType(1, Int16)
            Loop Until 3 < index

            line.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount))
        End If
        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：ページング出力 メソッド
    '　　　：ページング出力
    '　パラメータ：現在ページ数（参照渡し）
    '　　　　　　：総ページ数
    '　戻り値　　：なし
    '------------------------------------------------------------------------------
    Public Function GetPage(ByRef iPageNum As Integer, ByVal iTotalPage As Integer) As ArrayList
        Dim line As ArrayList = New ArrayList()
        line.Add("T3")
        line.Add(iTotalPage)
        ' Incremented before it is written, so an iPageNum of 3 on entry writes 4 and leaves the
        ' caller's counter at 4.
        iPageNum += 1
        line.Add(iPageNum)

        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：行連続用項目追加処理　メソッド
    '　　　：行連続用項目追加処理
    '　パラメータ：なし
    '　戻り値　　：なし
    '------------------------------------------------------------------------------
    Private Function SetNextPage1() As ArrayList
        Dim line As ArrayList = New ArrayList()
        ' T1 follows detail rows, while T2 and T4 are the specific and residence counterparts.
        line.Add("T1")
        '続きを表示するメッセージの追加
        line.Add(Util.StringConverter.NextPageMessage)
        Return line
    End Function

    Private Function SetNextPage2() As ArrayList
        Dim line As ArrayList = New ArrayList()
        line.Add("T2")
        '続きを表示するメッセージの追加
        line.Add(Util.StringConverter.NextPageMessage)
        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：生命保険表示局面用データ取得関数 メソッド
    '　内容：生命保険表示局面用データ取得関数
    '　パラメータ：なし
    '　戻り値　　：データCSV情報
    '------------------------------------------------------------------------------
    Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As Invoice.TO.BasicInfo) As String
        Dim edit As String = String.Empty

        ' Users flagged IsLifeInsurance get a blank for zero, and others get 0. This applies to
        ' the daily limit and insurance-claim columns of D2.
        If basic.GetUser.IsLifeInsurance Then
            'ゼロならスペースへ
            edit = Util.StringConverter.ToCommaEditZeroToSpace(value)
        Else
            edit = Util.StringConverter.ToCommaEditZeroToZero(value)
        End If

        Return edit
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：行数カウント処理関数 メソッド
    '　　　：行数カウント処理関数
    '　パラメータ：基本情報TO
    '　　　　　　：明細リスト
    '　　　　　　：開始indexインデックス
    '　　　　　　：処理行数
    '　戻り値　　：対象件数
    '------------------------------------------------------------------------------
    Private Function DetailLineCounter(ByVal basic As Invoice.TO.BasicInfo, ByVal details As IList, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
        Dim iRet As Integer

        Dim index As Integer = 0
        Dim count As Integer = 0

        ' A start of -1 marks a finished section and is returned unchanged.
        If iActiveIndex = -1 Then
            iRet = iActiveIndex
        Else
            ' Counts rows from the start. When count reaches iMaxIndex, the current index (start +
            ' iMaxIndex) is the page's last row, and it is returned unless it is also the list's
            ' final row. A start past the end, or a list that runs out first, yields -1.
            For index = iActiveIndex To details.Count - 1

                If iMaxIndex <= count Then
                    If index = details.Count - 1 Then
                        iRet = -1
                        Return iRet
                    Else
                        iRet = index
                        Return iRet
                    End If
                End If
                count += 1
            Next
            iRet = -1
        End If
        Return (iRet)
    End Function


    '------------------------------------------------------------------------------
    'メソッド名：行数カウント処理関数 メソッド
    '　　　：行数カウント処理関数
    '　パラメータ：基本情報TO
    '　戻り値　　：対象件数
    '------------------------------------------------------------------------------
    Private Function SpecificLineCounter(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
        Dim iRet As Integer
        Try
            ' Any exception here, such as the cast failing for a style that is not an
            ' OptionStyleInvoice, ends at the -1 below.
            Dim printSpecificList As IList = CType(styleInvoice, Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList()
            Dim index As Integer = 0
            Dim count As Integer = 0

            If iActiveIndex = -1 Then
                iRet = iActiveIndex
                Return iRet
            Else
                ' Same rule as DetailLineCounter. Start 6 with limit 19 returns 25 for 30 rows,
                ' and -1 for 26 rows, where 25 is the final row.
                For index = iActiveIndex To printSpecificList.Count - 1
                    If iMaxIndex <= count Then
                        If index = printSpecificList.Count - 1 Then
                            iRet = -1
                        Else
                            iRet = index
                        End If
                        Return iRet
                    End If
                    count += 1
                Next
            End If
        Catch ex As Exception
        End Try

        ' Reached when the list ends before the limit, or after a swallowed exception.
        iRet = -1
        Return (iRet)
    End Function
    '------------------------------------------------------------------------------
    'メソッド名：データCSV出力 メソッド
    '　内容：追加データファイル（CSV）情報の出力
    '　パラメータ：給付情報TO
    '　戻り値　　：データCSV情報
    '------------------------------------------------------------------------------
    Private Function GetHeadLabelData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO) As ArrayList

        Dim line As New ArrayList
        Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo
        line.Add("H2")

        ' Labels follow the style number: care-level, support-level or business-expense wording. A
        ' style in none of the lists yields an H2 record holding only its tag.
        Select Case styleNo
            Case "06", "03", "04", "05", "29", "08", "09", "10", "18", "20", "22", "25", "31"
                line.Add("要介護状態区分")
                line.Add("給付費明細欄")
                line.Add("給付費明細欄（住所地特例）")
            Case "14", "15", "16", "30", "17", "19", "21", "23"
                line.Add("要支援状態区分")
                line.Add("給付費明細欄")
                line.Add("給付費明細欄（住所地特例）")
            Case "27", "28"
                line.Add("要支援状態区分等")
                line.Add("事業費明細欄")
                line.Add("事業費明細欄（住所地特例）")
        End Select

        Return line
    End Function

    '------------------------------------------------------------------------------
    'メソッド名：データCSV出力 メソッド
    '　内容：追加データファイル（CSV）情報の出力
    '　パラメータ：処理件数
    '　　　　　　：給付情報TO
    ' 　　　　　 ：基本情報TO
    '　戻り値　　：データCSV情報
    '------------------------------------------------------------------------------
    Private Function GetResidenceInfoData(ByVal iActiveCnt As Integer, ByVal residenceDetail As Invoice.TO.DetailInfo, ByVal basic As Invoice.TO.BasicInfo) As ArrayList

        Dim line As New ArrayList
        Dim sevenSO As New InvoiceSevenSO()

        '住所地特例対象者の情報
        sevenSO.GetCareService(residenceDetail.GetServiceKindCode, residenceDetail.GetServiceItemCode, basic.GetServiceYmm, basic.GetInsuranceNo)

        'サービス種類コード－サービス項目コード
        line.Add("D3")
        ' D3 row follows the D1 layout but adds the user's address before the remark, which makes
        ' 13 columns after the tag.
        line.Add(residenceDetail.GetServiceKindCode & "-" & residenceDetail.GetServiceItemCode)
        'サービス提供内容（名称)
        line.Add(Util.StringConverter.LeftB(CType(residenceDetail.GetCareService, Business.Master.TO.Service).GetServiceName, 64))
        '単位　なし
        line.Add(Util.StringConverter.ToCommaEditSpaceToSpace(residenceDetail.GetCSVUnitage))

        '国給付・単位数　回数
        line.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceCount))
        '国給付額単位　　単位
        line.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceUnitage))

        Dim index As Int16 = 1
        Do
            '市町村給付等　（支援・回数／日数・単位数単位）
            '給付の種類　1,2,3
            line.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseCount(index)))
            '単位数計	　第1,2,3(保険外併用費(差額分))加算欄。
            line.Add(Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseServiceUnitage(index)))

            index += CType(1, Int16)
        Loop Until 3 < index

        'living address
        line.Add(residenceDetail.GetUserAddress)

        ' Same remark fallback as D1: the derived remark when the cast succeeds, otherwise the
        ' base one.
        Try
            line.Add(CType(residenceDetail, Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation)
        Catch ex As Exception
            line.Add(residenceDetail.GetRecapitulation)
        End Try


        Return line
    End Function

    Private Function SetNextPage3() As ArrayList
        Dim line As ArrayList = New ArrayList()
        line.Add("T4")
        '続きを表示するメッセージの追加
        line.Add(Util.StringConverter.NextPageMessage)
        Return line
    End Function


End Class
End Namespace
