' Builds the continuation-page CSV for invoice detail reports. For each invoice it finds the
' service-detail, residence-detail and special-care rows that lie past the first-page limits, and
' writes them in page-sized passes. CreateCsv drives the work: DetailLineCounter and
' SpecificLineCounter give the index of the last row that fits on the current page, or -1 when
' nothing follows, and the Get... functions each return one ArrayList record for the CsvWriter.
' Each continuation page opens with H1, H2 and T3 records, then D1, D3 and D2 rows, with a T1, T4
' or T2 marker where a section carries onto a further page. The file is written once, at the end,
' and only when some invoice needed a continuation page.
Option Strict On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print

    Public Class DetailReportWrite

        'ファイル保存先フォルダパスとファイル名を取得
        Dim filePath As String                               'ファイルパス
        Dim fileName As String                              'ファイル名
        ''' <summary>
        ''' The limits work through the counters, which return the index of a page's last row, so
        ''' one more row fits than the limit says. Starting at 0 with a limit of 13, rows 0 to 13
        ''' (14 rows) sit on the first page. From row 14 with a limit of 25, rows 14 to 39 (26 rows)
        ''' fit on each continuation page.
        ''' </summary>
        Const DETAILMAXCNT As Integer = 13
        Const DETAILNEXTMAXCNT As Integer = 25
        ''' <summary>
        ''' Special-care rows follow the same pattern: 6 rows on the first page, then 20 on each
        ''' continuation page.
        ''' </summary>
        Const SPECIFICMAXCNT As Integer = 5
        Const SPECIFICNEXTMAXCNT As Integer = 19
        ''' <summary>
        ''' Residence rows follow the same pattern: 5 rows on the first page, then 9 on each
        ''' continuation page.
        ''' </summary>
        Const RESIDENCEMAXCNT As Integer = 4
        Const RESIDENCENEXTMAXCNT As Integer = 8

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">　保存先パス</param>
        ''' <param name="file">  ファイル名</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            ' The folder and file name are handed to a new CsvWriter on each CreateCsv call.
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSVファイルを作成する
        ''' </summary>
        ''' <param name="iSumPage">総ページ数</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)

            ' Records are added to this writer as they are built, and they reach the file only
            ' through the single Write call at the end.
            Dim csv As New CsvWriter(filePath, fileName)
            Dim detail As DetailInfo
            Dim detailList As IList = Nothing
            ' The Next values hold, for each section, the index of the last row already placed,
            ' either on the first page or in the previous pass, and -1 once the section is
            ' finished. The Active values hold the counter result for the pass being written.
            Dim iNextDetailCnt As Integer = -1
            Dim iNextSpecificCnt As Integer = -1
            Dim iNextResidenceCnt As Integer = -1
            Dim iActiveDetailCnt As Integer = -1
            Dim iActiveSpecificCnt As Integer = -1
            Dim iActiveResidenceCnt As Integer = -1
            Dim basic As BasicInfo = Nothing
            Dim styleInvoice As Business.Invoice.IStyleInvoice
            Dim optionStyle As Business.Invoice.OptionStyleInvoice
            Dim specificDetailList As IList = New ArrayList
            optionStyle = Nothing
            detail = Nothing
            Dim specificDetail As SpecificImprisonedPersonDetail = Nothing
            Dim residence As IList = Nothing

            Dim residenceDetail As DetailInfo = Nothing


            ''〇ヘッダー行
            Dim tmp As New ArrayList
            ' The XML layout record is added once per file, ahead of every invoice.
            tmp.Add("XML_ID=""Detail"" XML_File=""Detail.xml""")
            csv.AddRecord(tmp)

            ' No file is written when no invoice has a continuation page.
            Dim isOutput As Boolean = False
            '帳票データ。
            For Each styleInvoice In styleInvoiceList

                '基本情報を取得
                basic = styleInvoice.GetBasicInfo()

                '明細情報を取得
                detailList = styleInvoice.GetPrintDetailInfoList

                '次回明細開始位置を取得
                iNextDetailCnt = Me.DetailLineCounter(basic, detailList, 0, DETAILMAXCNT)

                '特別療養費（対象人物）開始位置を取得
                iNextSpecificCnt = Me.SpecificLineCounter(styleInvoice, 0, SPECIFICMAXCNT)

                '住所地明細を取得
                residence = styleInvoice.GetResidenceDetailInfoList

                '住所地明細の次回開始行を取得
                iNextResidenceCnt = Me.DetailLineCounter(basic, residence, 0, RESIDENCEMAXCNT)

                'サービス内容と住所地明細が０件の場合、ループしない
                If iNextDetailCnt = -1 And iNextSpecificCnt = -1 And iNextResidenceCnt = -1 Then
                    ' Every counter returns -1 when its section fits the first-page limit or is
                    ' empty. Such an invoice has no continuation page, so it is passed over.
                    Continue For
                End If
                ' Set for any invoice with at least one section that continues past its first
                ' page.
                isOutput = True

                '改行処理No
                Dim iBreakNo As Integer
                ' iBreakNo never changes, so the While loop ends only through Exit While.
                iBreakNo = 0

                While iBreakNo = 0

                    'サービス内容と住所地明細がない場合、ループ終了
                    If iNextDetailCnt = -1 And iNextSpecificCnt = -1 And iNextResidenceCnt = -1 Then
                        Exit While
                    End If

                    'ヘッダー行を作成
                    csv.AddRecord(Me.GetHead(basic))

                    'ラベル行を作成
                    csv.AddRecord(GetHeadLabelData(styleInvoice))

                    ''総数行
                    csv.AddRecord(Me.GetPage(iSumPage))


                    ''詳細行
                    If (Not detailList Is Nothing) AndAlso (iNextDetailCnt > 0) Then
                        ' The stored value is the last row of the previous page, so this pass
                        ' starts one row later. A first-page result of 13 makes this pass start at
                        ' row 14.
                        iNextDetailCnt = iNextDetailCnt + 1

                        ''次回明細開始位置を取得
                        iActiveDetailCnt = Me.DetailLineCounter(basic, detailList, iNextDetailCnt, DETAILNEXTMAXCNT)

                        Dim iDetailNo As Integer = 0
                        Dim iDetailCount As Integer = 0
                        ' Runs to the last row of this page, or to the end of the list when the
                        ' rest fits. One T1 record follows the 26th row written in this pass
                        ' when another page follows.
                        For iDetailNo = iNextDetailCnt To If(iActiveDetailCnt = -1, detailList.Count - 1, iActiveDetailCnt)
                            detail = CType(styleInvoice.GetPrintDetailInfoList()(iDetailNo), DetailInfo)
                            csv.AddRecord(GetDetailInfoData(iDetailCount, detail, basic, styleInvoice))
                            ' iDetailCount is 0-based, so a count of 25 means the 26th row of this
                            ' pass.
                            If DETAILNEXTMAXCNT = iDetailCount AndAlso iActiveDetailCnt <> -1 Then
                                csv.AddRecord(Me.SetNextPage1())
                            End If
                            iDetailCount = iDetailCount + 1
                        Next
                    End If
                    ''住所地明細
                    If (Not residence Is Nothing) AndAlso (iNextResidenceCnt > 0) Then
                        ' Works the same way as the detail section. A first-page value of 4 starts
                        ' this pass at row 5, and the pass ends at row 13 when more rows follow.
                        iNextResidenceCnt = iNextResidenceCnt + 1
                        iActiveResidenceCnt = Me.DetailLineCounter(basic, residence, iNextResidenceCnt, RESIDENCENEXTMAXCNT)

                        Dim iResidenceNo As Integer = 0
                        Dim iResidenceCount As Integer = 0
                        ' Runs to the last row of this page, or to the end of the list when the
                        ' rest fits. One T4 record follows the 9th row when another page follows.
                        For iResidenceNo = iNextResidenceCnt To If(iActiveResidenceCnt = -1, residence.Count - 1, iActiveResidenceCnt)
                            residenceDetail = CType(styleInvoice.GetResidenceDetailInfoList()(iResidenceNo), DetailInfo)
                            csv.AddRecord(Me.GetResidenceInfoData(iResidenceCount, residenceDetail, basic, styleInvoice))
                            If RESIDENCENEXTMAXCNT = iResidenceCount AndAlso iActiveResidenceCnt <> -1 Then
                                csv.AddRecord(Me.SetNextPage3())
                            End If
                            iResidenceCount = iResidenceCount + 1
                        Next
                    End If

                    ''特別療養費(対象人物)情報
                    If (0 < iNextSpecificCnt) Then
                        ' A first-page value of 5 starts this pass at row 6, and the pass ends at
                        ' row 25 when more rows follow.
                        iNextSpecificCnt = iNextSpecificCnt + 1
                        iActiveSpecificCnt = Me.SpecificLineCounter(styleInvoice, iNextSpecificCnt, SPECIFICNEXTMAXCNT)
                        ' For an invoice that is not an OptionStyleInvoice the cast throws. The
                        ' Catch passes any exception on to the caller.
                        Try
                            optionStyle = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
                            specificDetailList = optionStyle.GetImprisonedPersonDetailList

                            Dim iSpecificNo As Integer = 0
                            Dim iSpecificCount As Integer = 0
                            ' Runs to the last row of this page, or to the end of the list when
                            ' the rest fits. One T2 record follows the 20th row when another page
                            ' follows.
                            For iSpecificNo = iNextSpecificCnt To If(iActiveSpecificCnt = -1, specificDetailList.Count - 1, iActiveSpecificCnt)
                                specificDetail = CType(specificDetailList(iSpecificNo), SpecificImprisonedPersonDetail)
                                ' The special-care rows are built from the basic info fetched
                                ' again from the invoice, not from the local basic variable.
                                csv.AddRecord(Me.GetSpecificDetailInfoData(iSpecificCount, specificDetail, styleInvoice.GetBasicInfo()))
                                If SPECIFICNEXTMAXCNT = iSpecificCount AndAlso iActiveSpecificCnt <> -1 Then
                                    csv.AddRecord(Me.SetNextPage2())
                                End If
                                iSpecificCount = iSpecificCount + 1
                            Next
                        Catch ex As Exception
                            Throw
                        End Try
                    End If
                    '次回開始行を設定
                    iNextDetailCnt = iActiveDetailCnt
                    iNextSpecificCnt = iActiveSpecificCnt
                    iNextResidenceCnt = iActiveResidenceCnt
                End While
            Next
            ' Invoices whose sections all fit on the first page add no records. If every invoice
            ' is like that, the file receives only the layout record, and it is not written.
            If isOutput Then csv.Write()

        End Sub

#Region " ヘッダー行　"

        ''' <summary>
        ''' ヘッダー行を取得する
        ''' </summary>
        ''' <param name="basic"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal basic As BasicInfo) As ArrayList
            ' Builds the H1 record. Every step adds exactly one field, including both branches of
            ' each If, so the record always has 23 fields in a fixed order.
            Dim inv As ArrayList = New ArrayList()

            ''****スタイル、スタイル名称、スタイル正式名称の取得	
            Dim iBasic As Basic = New Basic()
            Dim office As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.Office = basic.GetOffice()
            Dim user As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO.User = basic.GetUser()
            ' Style names, full names and sub-numbers come from a lookup keyed on the style number
            ' and the service year-month.
            Dim Style As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.IdentificationNo = iBasic.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceYmm())

            ''01 発送区分	"H1"
            inv.Add("H1")

            ''02 スタイル１	煩雑なため、項目としては通常の提供票と同じであるがCSV作成前にスタイルに合わせた名称を代入する		
            inv.Add(Style.GetStyleName())

            ''03 スタイル１_正式	"スタイル１の正式名称。”単独”や”住宅改修””日常生活上の世話”を含む。スタイル名称とスタイル正式名名称は全て半角。"																										
            inv.Add(Style.GetStyleFullName())

            ''04 スタイル１_副	"スタイル名称の副番号（単独 ⇒ 00、住所地特例⇒ 51 など。　住所地特例は、事業所番号の区分3 が”2” の場合。"																										
            inv.Add(Style.GetStyleSubName())

            ''05 サービス提供年月 "
            inv.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm()))

            ''06 給付申請者１～３ "
            '07 給付申請者被保番号１～３"
            For i As Short = 1 To 3
                ' The pairs are interleaved, so the order is payer 1, its number 1, payer 2, its
                ' number 2, payer 3, its number 3.
                inv.Add(basic.GetDefrayerNo(i))
                inv.Add(basic.GetBeneficiaryNo(i))
            Next

            ''08 保険者番号 " " 
            inv.Add(user.GetInsuranceNo())

            ''09 事業所番号 "
            inv.Add(office.GetOfficeNo())

            ''10 受給者番号	" 
            inv.Add(user.GetInsuredNo())

            ''11 受給者氏名_フリガナ	"バイト数を制限して表示"	
            inv.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.LeftB(user.GetHurigana(), 46))

            ''12 受給者氏名_漢字	"バイト数を制限"																																								
            inv.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.LeftB(user.GetName(), 46))

            ''13 生年月日  "
            inv.Add(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.ToJapaneseDate(user.GetBirthDay()))

            ''14 性別 "
            inv.Add(user.GetGenderName())

            ''15 要支援・要介護度	"
            inv.Add(basic.GetCareStateName())

            ''16 旧措置者の該当性１・２		"
            If basic.GetStyleNo().Equals("08") Then
                ' Only style "08" fills this field. Any other style gets an empty string, which
                ' keeps the field position.
                inv.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure()))
            Else
                inv.Add("")
            End If

            ''17 有効期間_開始年月日  "
            inv.Add(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))


            '終了年月日空白
            If basic.GetStyleNo().Equals("27") AndAlso "06".Equals(basic.GetCareStateCode()) Then
                ' For style "27" with care state "06", the end date is left blank, but the field
                ' is still added so later fields keep their positions.
                inv.Add(String.Empty)
            Else
                ''18 有効期間_終了年月日  "
                inv.Add(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))
            End If

            ''19 スタイル1_副2	不要、しかし煩雑なのでスタイル１_副２をここに含める			
            inv.Add(Style.GetStyleSubName2())


            Return inv

        End Function

#End Region

#Region " サービス内容　明細行 "

        ''' <summary>
        ''' サービス内容　明細行の作成
        ''' </summary>
        ''' <param name="basic">請求情報</param>
        ''' <param name="detail">明細情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetDetailInfoData(ByVal iActiveCnt As Integer, ByVal detail As Business.Invoice.TO.DetailInfo, ByVal basic As Business.Invoice.TO.BasicInfo, ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            ' Builds a D1 row with 13 fields: the tag, code, name, three count and unit fields,
            ' three interleaved public-expense count and unit pairs, and the summary.
            Dim list As ArrayList = New ArrayList()

            ''****サービス名称を名称マスタより取得	
            Dim iDetail As New Detail()
            Dim Service As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.CareService

            '' 27に限り、サービス種類名をMsCareServiceから取得
            If styleInvoice.GetBasicInfo().GetStyleNo().Equals("27") Then
                ' For style "27", the service comes from the detail itself. Every other style
                ' looks it up by kind code, item code and service year-month.
                Service = detail.GetCareService()
            Else
                Service = iDetail.GetCareService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), basic.GetServiceYmm())
            End If

            ''01 発送区分	"D1"
            list.Add("D1")

            ''02 サービス種類-項目			
            list.Add(detail.GetServiceKindCode() & "-" & detail.GetServiceItemCode())

            ''03 サービス名	バイト数チェック	"
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.LeftB(CType(Service, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 30))

            ''04 単位数	※"
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage, Solratra.Zalvaria.Jigyosyo.Util.StringConverter.editMode.Normal))

            ''05 回数日数 "
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount()))

            ''06 サービス単位数（給付率100％） "
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage))

            ''公費
            For i As Short = 1 To 3
                ''07 公費（ 1）回数日数 "
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(i)))

                ''08 公費（１＋２＋３）対象単位数 "
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(i)))
            Next

            ''09 摘要	"
            list.Add(detail.GetRecapitulation)

            Return list

        End Function

#End Region

#Region " サービス内容　特別療養費（対象人物）行 "

        ''' <summary>
        ''' サービス内容　特別療養費（対象人物）の作成
        ''' </summary>
        ''' <param name="specific">請求情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetSpecificDetailInfoData(ByVal iActiveCnt As Integer, ByVal specific As SpecificImprisonedPersonDetail, ByVal basic As BasicInfo) As ArrayList
            Dim list As ArrayList = New ArrayList()

            ''****サービス名称を名称マスタより取得	
            Dim iDetail As New Detail()
            Dim Service As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.CareService
            ' The lookup runs before the style check, so it also runs for style "28", even though
            ' that branch never uses the result.
            Service = iDetail.GetCareService(specific.GetServiceKindCode(), specific.GetServiceItemCode(), basic.GetServiceYmm())
            ''01 発送区分	"D2"
            list.Add("D2")
            ' The 14 blanks match the 14 fields of the Else branch, so every D2 row has 15 fields
            ' whatever the style.
            If basic.GetStyleNo().Equals("28") Then
                For i As Short = 1 To 14
                    list.Add("")
                Next
            Else
                ''02 サービス種類-項目			
                list.Add(specific.GetServiceKindCode() & "-" & specific.GetServiceItemCode())

                ''03 サービス名	バイト数チェック	"
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.LeftB(CType(Service, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 28))

                ''04 単位数
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice()))

                ''05 支給限度額 
                list.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit(), basic))

                ''06 回数日数
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToZero(specific.GetDays()))

                ''07 総額
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost()))

                ''08 保険請求額
                list.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed(), basic))

                ' As in D1, each public-expense day count is followed by its weighted amount, for
                ' payers 1 to 3.
                For i As Short = 1 To 3
                    ''09 公費（ 1）回数日数
                    list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(i)))

                    ''10 公費（１＋２＋３）加重額
                    list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(i)))
                Next

                ''11 利用者負担加重額
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount()))
            End If

            Return list

        End Function

#End Region

        ''' <summary>
        ''' 総ページ数取得
        ''' </summary>
        ''' <param name="iTotalPage">総ページ数</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            ' Every continuation page of every invoice in the call gets the same total, because
            ' CreateCsv passes its single iSumPage value each time.
            Dim list As ArrayList = New ArrayList
            list.Add("T3")
            list.Add(iTotalPage)
            Return list
        End Function
#Region " 改行　"

        ''' <summary>
        ''' 改行　明細行 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetNextPage1() As ArrayList
            ' T1 follows the last D1 row of a page that continues. The special-care marker is T2
            ' and the residence marker is T4, because T3 is already used for the page total.
            Dim list As ArrayList = New ArrayList()

            list.Add("T1")

            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.NextPageMessage)

            Return list

        End Function

        ''' <summary>
        ''' 改行　特別療養費（対象人物）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetNextPage2() As ArrayList
            Dim list As ArrayList = New ArrayList()

            list.Add("T2")

            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.NextPageMessage)

            Return list

        End Function
#End Region

#Region "生命保険情報"

        ''' <summary>
        ''' 生命保険情報の編集
        ''' </summary>
        ''' <param name="value">金額</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As BasicInfo) As String
            Dim returnValue As String = String.Empty

            ' Picks between two formatters based on whether the user has the life-insurance flag.
            ' It is used only for the limit and the insurance-claimed amount in D2 rows.
            If basic.GetUser().IsLifeInsurance() Then
                returnValue = Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(value)
            Else
                returnValue = Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToZero(value)
            End If

            Return returnValue
        End Function

#End Region

#Region " 明細行 カウンタ"

        ''' <summary>
        ''' 明細行　の改行判定
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <param name="details">明細情報</param>
        ''' <param name="iActiveIndex">明細情報のindex（開始行）</param>
        ''' <param name="iMaxIndex">改行の上限数</param>
        ''' <returns>次の開始行（-1の場合は、終了）</returns>
        ''' <remarks></remarks>
        Private Function DetailLineCounter(ByVal basic As Business.Invoice.TO.BasicInfo, ByVal details As System.Collections.IList, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
            ' Counts rows from iActiveIndex and stops once iMaxIndex rows have been passed. If the
            ' row reached at that point is the list's last row, everything fits, so it returns -1.
            ' Otherwise it returns that row's index, which is the last row of this page. With
            ' start 0 and limit 13, a 14-row list gives -1 and a 15-row list gives 13. An empty
            ' list, or any list that ends sooner, also gives -1.
            Dim iCnt As Integer = 0
            Dim iActiveCnt As Integer = 0

            ' A finished section stays finished, and in that case details may be Nothing.
            ' Otherwise details.Count is read, so details must not be Nothing.
            If iActiveIndex = -1 Then
                Return iActiveIndex
            End If

            For iCnt = iActiveIndex To details.Count - 1
                If iMaxIndex <= iActiveCnt Then
                    If iCnt = details.Count - 1 Then
                        Return -1
                    Else
                        Return iCnt
                    End If
                End If
                iActiveCnt = iActiveCnt + 1
            Next

            Return -1

        End Function

        ''' <summary>
        ''' 明細行　特療養（対象者）の改行判定
        ''' </summary>
        ''' <param name="styleInvoice">請求書情報</param>
        ''' <param name="iActiveIndex">明細情報のindex（開始行）</param>
        ''' <param name="iMaxIndex">改行の上限数</param>
        ''' <returns>次の開始行（-1の場合は、終了）</returns>
        ''' <remarks></remarks>
        Private Function SpecificLineCounter(ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal iActiveIndex As Integer, ByVal iMaxIndex As Integer) As Integer
            Dim optionStyle As Business.Invoice.OptionStyleInvoice
            Dim specificList As IList
            Dim iCnt As Integer = 0
            Dim iActiveCnt As Integer = 0

            ' Uses the same counting rule as DetailLineCounter, on the special-care list of an
            ' OptionStyleInvoice.
            Try
                optionStyle = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
                specificList = optionStyle.GetImprisonedPersonDetailList

                If iActiveIndex = -1 Then
                    Return iActiveIndex
                End If

                For iCnt = iActiveIndex To specificList.Count - 1
                    If iMaxIndex <= iActiveCnt Then
                        If iCnt = specificList.Count - 1 Then
                            Return -1
                        Else
                            Return iCnt
                        End If
                    End If
                    iActiveCnt = iActiveCnt + 1
                Next
            Catch ex As Exception
            End Try

            Return -1

        End Function
#End Region

#Region "明細部　見出し行"
        Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList

            Dim list As ArrayList = New ArrayList
            Dim basic As BasicInfo = styleInvoice.GetBasicInfo
            Dim styleNo As String = basic.GetStyleNo()
            ''ラベルタイプ
            list.Add("H2")
            ' A style number not listed here gives a record holding only "H2", with no labels.
            Select Case styleNo
                Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                    ''要介護状態区分

                    ''件名
                    list.Add("要介護状態区分")
                    list.Add("給付費明細欄")
                    list.Add("給付費明細欄（住所地特例）")

                Case "14", "15", "16", "17", "19", "21", "23"
                    ''要支援状態区分
                    ''件名
                    list.Add("要支援状態区分")
                    list.Add("給付費明細欄")
                    list.Add("給付費明細欄（住所地特例）")

                ' Styles "27" and "28" get the project-cost labels instead of the benefit-cost
                ' labels.
                Case "27", "28"
                    list.Add("要支援状態区分等")
                    list.Add("事業費明細欄")
                    list.Add("事業費明細欄（住所地特例）")

            End Select

            Return list
        End Function
#End Region

#Region " 住所地行 "

        ''' <summary>
        ''' 住所地明細行作成
        ''' </summary>
        ''' <param name="residenceDetail"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetResidenceInfoData(ByVal iActiveCnt As Integer, ByVal residenceDetail As Business.Invoice.TO.DetailInfo, ByVal basic As Business.Invoice.TO.BasicInfo, ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            ' Builds a D3 row with 14 fields. It has the same layout as D1, except that the user's
            ' address comes before the summary and the name is cut at 64 bytes.
            Dim list As ArrayList = New ArrayList()

            ''****サービス名称を名称マスタより取得	
            Dim iDetail As New Basic()
            Dim Service As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.CareService
            '' 27に限り、サービス種類名をMsCareServiceから取得
            If styleInvoice.GetBasicInfo().GetStyleNo().Equals("27") Then
                Service = residenceDetail.GetCareService()
            Else
                ' For styles other than "27", the lookup goes through a Basic instance, while D1
                ' rows use a Detail instance.
                Service = iDetail.GetCareService(residenceDetail.GetServiceKindCode(), residenceDetail.GetServiceItemCode(), basic.GetServiceYmm())
            End If

            ''01 発送区分	"D3"
            list.Add("D3")

            ''02 サービス種類-項目			
            list.Add(residenceDetail.GetServiceKindCode() & "-" & residenceDetail.GetServiceItemCode())

            ''03 サービス名	バイト数チェック	"
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.LeftB(CType(Service, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 64))

            ''04 単位数	※"
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditSpaceToSpace(residenceDetail.GetCSVUnitage, Solratra.Zalvaria.Jigyosyo.Util.StringConverter.editMode.Normal))

            ''05 回数日数 "
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceCount()))

            ''06 サービス単位数（給付率100％） "
            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetServiceUnitage))

            ''公費
            For i As Short = 1 To 3
                ''07 公費（ 1）回数日数 "
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseCount(i)))

                ''08 公費（１＋２＋３）対象単位数 "
                list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.ToCommaEditZeroToSpace(residenceDetail.GetPublicExpenseServiceUnitage(i)))
            Next

            ''09 住所地
            list.Add(residenceDetail.GetUserAddress())

            ''10 摘要	"
            list.Add(residenceDetail.GetRecapitulation)

            Return list

        End Function

        ''' <summary>
        ''' 改行　住所地明細行 
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetNextPage3() As ArrayList
            Dim list As ArrayList = New ArrayList()

            ' T4 follows the 9th residence row of a page that continues.
            list.Add("T4")

            list.Add(Solratra.Zalvaria.Jigyosyo.Util.StringConverter.NextPageMessage)

            Return list

        End Function

#End Region

    End Class
End Namespace
