' Builds one CSV output from a list of invoice-style objects by turning each invoice into a fixed
' sequence of tagged records and handing them to a CsvWriter. CreateCsv writes a single Basic2
' record first. Then, for every invoice, it calls the Get* helpers in this order: header (H1),
' page (T9), main rows (H2, H3), detail rows (D1), service-kind totals (D2), rate and total rows
' (T1, T2), optional-style rows (D3, T3), reduction rows (T4, D4) and residence rows (D5). Each
' helper returns a new ArrayList whose first element is the record tag. Sections with more entries
' than their limit get an extra T5, T6, T7, T8 or T10 marker record, and Write is called once,
' after all invoices.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print
    ''' <summary>
    ''' Holds only the output location. Every other value is read from the invoice objects passed to
    ''' CreateCsv, and the helpers create their own InvoiceSevenSO instances for lookups, so an
    ''' instance carries no state between calls beyond the path and file name.
    ''' </summary>
    Public Class InvoiceSevenSOReportWrite
        ''' <summary>
        ''' Directory and file name from the constructor, passed unchanged to the CsvWriter created
        ''' in CreateCsv.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        ''' <summary>
        ''' Limit of D1 detail rows before a T5 marker is added. GetSpecificDetailInfoData also uses
        ''' it as the number of blank fields for style 28, which equals the 14 fields of a normal D3
        ''' row.
        ''' </summary>
        Private Const DETAILMAXCNT As Integer = 14
        ''' <summary>
        ''' Limit of D3 rows for the optional-style list; more than 6 adds a T7 marker.
        ''' </summary>
        Private Const SPECIFICMAXCNT As Integer = 6
        ''' <summary>
        ''' Limit of D5 residence rows; more than 5 adds a T10 marker.
        ''' </summary>
        Private Const RESIDENCEMAXCNT As Integer = 5

        ''' <summary>
        ''' Stores the location only; the writer is created later, inside CreateCsv.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Processes the invoices in list order. iTotalPage goes unchanged into the T9 record of
        ''' every invoice, so all invoices carry the same page total. Each element must be an
        ''' IStyleInvoiceSevenSO, because the For Each control variable casts it; any other type
        ''' raises InvalidCastException, and since Write comes after the loop it is then never
        ''' reached.
        ''' </summary>
        Public Sub CreateCsv(ByVal iTotalPage As Integer, ByVal styleInvoiceList As System.Collections.IList)
            ' Created once, so the records of every invoice go through the same writer and file
            ' name.
            Dim _csvWriter As New CsvWriter(filePath, fileName)
            Dim detailCnt As Integer = 0
            Dim basic As BasicInfo = Nothing
            Dim listDetailInfo As System.Collections.IList = New System.Collections.ArrayList()
            Dim detail As DetailInfo = New DetailInfo()
            Dim listResidenceDetail As System.Collections.IList = New System.Collections.ArrayList()
            Dim residenceDetailInfo As DetailInfo = New DetailInfo()
            Dim listTotalInfo As System.Collections.IList = New System.Collections.ArrayList()
            Dim specificStyle As Business.Invoice.OptionStyleInvoice = Nothing
            Dim listSpecific As System.Collections.IList = New System.Collections.ArrayList()
            Dim specific As SpecificImprisonedPersonDetail = New SpecificImprisonedPersonDetail()
            Dim listReduction As New System.Collections.ArrayList()

            Dim maxDetailCnt As Integer = DETAILMAXCNT      '前ページ繰越により最大件数-1
            Dim maxSpecificCnt As Integer = SPECIFICMAXCNT      '前ページ繰越により最大件数-1
            Dim maxResidenceCnt As Integer = RESIDENCEMAXCNT    '前ページ繰越により最大件数-1

            Dim arrData As New System.Collections.ArrayList
            ' First record of the output, written once before any invoice; its single field holds
            ' the XML_ID and XML_File attributes as literal text.
            arrData.Add("XML_ID=""Basic2"" XML_File=""Basic2.xml""")
            _csvWriter.AddRecord(arrData)

            ' The working variables declared above are reassigned for each invoice, so nothing
            ' flows from one invoice into the next. The one exception is detailCnt, which is reset
            ' before each use.
            For Each inv As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO In styleInvoiceList

                ' This BasicInfo is passed to most helpers for this invoice; GetMainBasicData and
                ' GetHeadLabelData read it again from the invoice themselves.
                basic = inv.GetBasicInfo()

                'ヘッダ情報
                _csvWriter.AddRecord(GetHead(basic))

                'ページ番号
                _csvWriter.AddRecord(GetPage(iTotalPage))

                'ヘッダ有り１行目（様式No03）
                _csvWriter.AddRecord(GetMainBasicData(inv))

                'ヘッダ有り２行目（様式No03）
                _csvWriter.AddRecord(GetHeadLabelData(inv))

                '詳細行数取得
                listDetailInfo = inv.GetPrintDetailInfoList()

                '詳細最大件数オーバーの場合
                If maxDetailCnt < listDetailInfo.Count Then
                    ' The marker is written before the detail rows, and every row is still written
                    ' afterwards. For example, 16 details give one T5 record followed by 16 D1
                    ' records.
                    _csvWriter.AddRecord(SetOverflow1())
                End If

                '有，詳細情報、出力
                For i As Integer = 0 To listDetailInfo.Count - 1
                    detail = CType(listDetailInfo(i), DetailInfo)
                    ' Each element of the detail list must be a DetailInfo, or the CType above
                    ' throws.
                    _csvWriter.AddRecord(GetDetailInfoData(inv, detail, basic))
                Next

                ' This is the same list whose first element GetMainBasicData already read for the
                ' H2 record.
                listTotalInfo = inv.GetTotalInfoList()

                'サービス種類コード単位出力（03は4種類繰り上げ）
                detailCnt = 0
                For Each total As TotalInfo In listTotalInfo
                    ' The check runs at the top of each pass, so a seventh total is replaced by a
                    ' T6 record and the loop ends. For example, 8 totals give 6 D2 rows plus T6
                    ' and the last 2 are not written, while exactly 6 totals give 6 D2 rows and no
                    ' marker.
                    If detailCnt = 6 Then
                        _csvWriter.AddRecord(SetOverflow2())
                        detailCnt = 0
                        Exit For
                    End If
                    '１行目（２行目は合計項目）
                    _csvWriter.AddRecord(GetMainTotalInfoData(inv, total, basic))
                    detailCnt += 1
                Next

                '供給量情報
                _csvWriter.AddRecord(GetSupplyInfoData(basic))

                '合計情報２（有の場合のみ）
                _csvWriter.AddRecord(GetMainTotalCollectionData(inv.GetTotalCollection()))

                'データ取得
                Try
                    ' The direct cast decides whether this invoice has the optional section. When
                    ' it fails, the Catch swallows the exception and no D3 or T3 record is
                    ' written, but the reduction and residence sections after the block still run.
                    ' Any other exception inside the block ends it the same way, and rows already
                    ' added stay in the output.
                    specificStyle = CType(inv, Business.Invoice.OptionStyleInvoice)

                    '入院者最大件数オーバーの場合
                    listSpecific = specificStyle.GetImprisonedPersonDetailList()
                    ' As with details, the T7 marker comes before the rows and every row is still
                    ' written, so 8 entries give T7 followed by 8 D3 records.
                    If maxSpecificCnt < listSpecific.Count Then
                        _csvWriter.AddRecord(SetOverflow3())
                    End If

                    '入院行数取得（最大6件）
                    For i As Integer = 0 To listSpecific.Count - 1
                        specific = CType(listSpecific(i), SpecificImprisonedPersonDetail)
                        ' For style 28 each of these becomes a row of blank fields instead of
                        ' values.
                        _csvWriter.AddRecord(GetSpecificDetailInfoData(inv, specific, basic))
                    Next

                    ' The T3 total follows all D3 rows and is written only when nothing earlier in
                    ' this block threw.
                    _csvWriter.AddRecord(GetMainCollectionCostData(basic, specificStyle.GetImprisonedPerson()))

                Catch ex As System.Exception
                    'キャスト失敗したら特段処理は行わない（以降の処理は全てスキップ）
                End Try

                ' The counter is reused from the totals loop and reset here, so both the limit of
                ' 3 and the first-row test in GetMainReductionData start from zero.
                detailCnt = 0
                For Each reduction As ReductionInfo In listReduction
                    ' Same top-of-pass check as the totals loop: a fourth entry is replaced by T8
                    ' and the loop stops, so at most 3 reductions are written.
                    If detailCnt = 3 Then
                        _csvWriter.AddRecord(SetOverflow4())
                        detailCnt = 0
                        Exit For
                    End If
                    ' Passing the counter makes only the first pass produce the T4 rate row. Later
                    ' passes get an empty list from GetMainReductionData, which is still handed to
                    ' AddRecord before their D4 row.
                    _csvWriter.AddRecord(GetMainReductionData(detailCnt, reduction))
                    _csvWriter.AddRecord(GetMainReductionInfoData(reduction, basic))
                    detailCnt += 1
                Next

                '詳細行数取得
                listResidenceDetail = inv.GetResidenceDetailInfoList()

                '住所地特例者最大件数オーバーの場合
                If maxResidenceCnt < listResidenceDetail.Count Then
                    ' Same pattern as the detail section: T10 comes before the rows and all
                    ' residence rows are written, so 7 entries give T10 followed by 7 D5 records.
                    _csvWriter.AddRecord(SetOverflow5())
                End If

                '有，住所地特例者、出力
                For i As Integer = 0 To listResidenceDetail.Count - 1
                    ' Elements must be DetailInfo. Each is formatted by GetResidenceInfoData,
                    ' which uses the D1 layout plus the user address.
                    residenceDetailInfo = CType(listResidenceDetail(i), DetailInfo)
                    _csvWriter.AddRecord(GetResidenceInfoData(inv, residenceDetailInfo, basic))
                Next

            Next

            ' Called once, after every invoice has been added. If anything outside the guarded
            ' block throws, this call is not reached.
            _csvWriter.Write()

        End Sub

        ''' <summary>
        ''' ヘッダ情報取得
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal basic As BasicInfo) As System.Collections.ArrayList
            ' Builds the H1 record of 23 fields: the tag, four style title texts, the service
            ' year, three defrayer/beneficiary pairs, three numbers, kana and name, birthday,
            ' gender, care state, the style-08 field, and the insurance start and end. Every field
            ' is always present, so positions stay fixed; for styles other than 08 the old-measure
            ' field is an empty string.
            Dim listHead As New System.Collections.ArrayList
            Dim office As Business.Ledger.MOffice.TO.Office
            Dim user As Business.Ledger.MUser.TO.User
            ' A new InvoiceSevenSO is created on each call and used only for the identification
            ' lookup by style number and service month.
            Dim invoice As New InvoiceSevenSO
            Dim identification As Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO.IdentificationNo

            office = basic.GetOffice()
            user = basic.GetUser()

            identification = invoice.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

            listHead.Add("H1")
            'タイトル関連
            listHead.Add(identification.GetStyleName())
            listHead.Add(identification.GetStyleFullName())
            listHead.Add(identification.GetStyleSubName())
            listHead.Add(identification.GetStyleSubName2())
            listHead.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceYmm()))
            'ヘッダー
            For i As Short = 1 To 3
                ' The index runs from 1 to 3, so the pairs are interleaved: defrayer 1,
                ' beneficiary 1, defrayer 2, beneficiary 2, and so on.
                listHead.Add(basic.GetDefrayerNo(i))
                listHead.Add(basic.GetBeneficiaryNo(i))
            Next
            listHead.Add(user.GetInsuranceNo())
            listHead.Add(office.GetOfficeNo())
            listHead.Add(user.GetInsuredNo())
            ' Kana and name are each cut to 46 with StringConverter.LeftB before output.
            listHead.Add(StringConverter.LeftB(user.GetHurigana, 46))
            listHead.Add(StringConverter.LeftB(user.GetName, 46))
            listHead.Add(DateUtil.ToJapaneseDate(user.GetBirthDay()))
            listHead.Add(user.GetGenderName())
            listHead.Add(basic.GetCareStateName())

            ' Equals is called on the style number itself, so basic.GetStyleNo must not return
            ' Nothing here.
            If basic.GetStyleNo.Equals("08") Then
                listHead.Add(StringConverter.ToOldMeasureException(basic.GetOldMeasure))
            Else
                listHead.Add(String.Empty)
            End If

            listHead.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
            listHead.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))

            Return listHead
        End Function

        ''' <summary>
        ''' メイン基本情報設定
        ''' </summary>
        ''' <param name="styleInvoice"></param>
        ''' <returns></returns>
        ''' <remarks>様式No.3専用</remarks>
        Private Function GetMainBasicData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO) As System.Collections.ArrayList
            ' Builds the H2 record, whose layout depends on the style number. Styles 03, 14 and 27
            ' give eight fields after the tag, the nine styles in the second case give six, and
            ' every other style gives eight fields made of blanks, situation names and day counts.
            Dim listData As New System.Collections.ArrayList
            Dim basicData As BasicInfo = styleInvoice.GetBasicInfo()
            Dim styleNo As String = basicData.GetStyleNo
            Dim listBodyTotal As System.Collections.IList = styleInvoice.GetTotalInfoList
            ' The first TotalInfo is read before the style is checked, so the invoice must have at
            ' least one total; an empty list makes this index throw ArgumentOutOfRangeException.
            Dim totalData As TotalInfo = CType(listBodyTotal(0), TotalInfo)

            listData.Add("H2")
            'キーをスタイルNo.とする（新教師、退職、中止の処理）
            Select Case styleNo
                Case "03", "14", "27"       '状態が認定調査終了、新規要支援認定調査依頼, 総合事業（第１号）の場合
                    listData.Add(basicData.GetCreationTypeName())   '指定事項
                    listData.Add(basicData.GetSupportOfficeNo())  '支給事業所番号
                    listData.Add(DateUtil.ToJapaneseDate(basicData.GetStartYmd()))
                    listData.Add(DateUtil.ToJapaneseDate(basicData.GetEndYmd()))
                    listData.Add(String.Empty)  '入院期間自
                    listData.Add(String.Empty)  '入院期間至
                    listData.Add(String.Empty)  'サービス日数
                    '利用終了の場合は、滞在区分一覧を抽出
                    listData.Add(GetCancelReasonList(basicData))
                Case "04", "15", "05", "16", "06", "17", "22", "23", "25"        '申請取消3種以外の場合
                    listData.Add(basicData.GetCreationTypeName())   '指定事項
                    listData.Add(basicData.GetSupportOfficeNo())  '支給事業所番号
                    listData.Add(DateUtil.ToJapaneseDate(basicData.GetHospitalizationYmd()))
                    listData.Add(DateUtil.ToJapaneseDate(basicData.GetLeavingHospitalYmd()))
                    listData.Add(String.Empty)    '入院機関区分一覧を抽出
                    ' Service days come from the first total only; the other totals do not
                    ' contribute.
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(totalData.GetServiceDays))  'サービス日数
                Case Else
                    listData.Add(String.Empty)  '指定事項
                    listData.Add(String.Empty)  '支給事業所番号
                    listData.Add(String.Empty)  '入院期間自
                    listData.Add(String.Empty)  '入院期間至
                    ' The after-situation and before-situation names are looked up by code in the
                    ' lists for the service month; a code with no match gives an empty string.
                    listData.Add(GetAfterSituationList(basicData))   'その後の状況の状態を設定
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(basicData.GetHospitalizationDays)) '入院日数
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(basicData.GetStayingOutOvernightDays)) '外泊
                    listData.Add(GetBeforeSituationList(basicData))
            End Select


            Return listData
        End Function

        ''' <summary>
        ''' 詳細情報取得 （有，住所地特例者）
        ''' </summary>
        ''' <param name="styleInvoice"></param>
        ''' <param name="detail">居宅介護サービス費</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetDetailInfoData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO, _
                                           ByVal detail As DetailInfo, ByVal basic As BasicInfo) As System.Collections.ArrayList
            ' Builds a D1 record of 13 fields: the tag, the code pair, the name cut to 64, the
            ' unitage text, count, unit, three public-expense count/unitage pairs, and the
            ' recapitulation value.
            Dim listData As New System.Collections.ArrayList
            Dim invoice As New InvoiceSevenSO

            listData.Add("D1")
            'サービス種類-サービス項目コード
            listData.Add(detail.GetServiceKindCode() & "-" & detail.GetServiceItemCode())
            'サービス種類-サービス項目内容
            listData.Add(StringConverter.LeftB(CType(detail.GetCareService, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 64))
            '単位数(単位数*単価)
            listData.Add(StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage, StringConverter.editMode.Normal))
            '回数
            listData.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount()))
            '単価
            listData.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage()))
            '公費1~3の給付計画数、公費給付計画単位数（単位数×単価）
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(i)))
                listData.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(i)))
            Next

            '総合事業の場合の対応
            'かかった費用の割合取得
            Try
                ' The runtime cast selects the InvoiceSevenDetailInfoSOConsult version of
                ' GetRecapitulation when the detail is that type. For other details the cast
                ' throws and the Catch falls back to the DetailInfo method. Any exception,
                ' including one raised by the Consult method itself, leads to the fallback, so
                ' this field is always filled.
                listData.Add(CType(CObj(detail), Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())
            Catch ex As Exception
                '共通項目
                listData.Add(detail.GetRecapitulation())
            End Try


            Return listData

        End Function

        ''' <summary>
        ''' メイン合計、１行目 (有のみ）
        ''' </summary>
        ''' <param name="styleInvoice">様式</param>
        ''' <param name="mainTotalInfo">合計情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks>様式No.3専用</remarks>
        Private Function GetMainTotalInfoData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO, _
                                              ByVal mainTotalInfo As TotalInfo, ByVal basic As BasicInfo) As System.Collections.ArrayList
            ' Builds one D2 record per service-kind total. It holds the kind code and its name for
            ' the service month, the days, three unit columns edited per style, the unit total,
            ' the public unit prices, the unit price, and the claim and burden amounts, with the
            ' public amounts in three-slot groups.
            Dim listData As New ArrayList
            Dim invoice As New InvoiceSevenSO
            Dim serviceKind As Business.Master.TO.ServiceKind

            ' The kind is looked up by kind code and service month; the name on the next line is
            ' read from the result without a Nothing check.
            serviceKind = invoice.GetServiceKind(mainTotalInfo.GetServiceKindCode(), basic.GetServiceYmm())

            listData.Add("D2")
            '給付見込み
            'サービス種類-サービス項目内容
            listData.Add(mainTotalInfo.GetServiceKindCode())
            ' Plan units and managed units use the style list of
            ' ToStyleNoPlanLimitAmountManagementEdit. Unmanaged units use
            ' ToStyleNoLimitAmountManagementOffEdit, whose list also contains 20 and 21. The unit
            ' total always goes through ToCommaEditZeroToZero.
            listData.Add(serviceKind.GetServiceKindName())
            'サービス日数
            listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetServiceDays))
            '計画単位数
            listData.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetPlanUnits()))
            '限度額管理対象サービス単位数
            listData.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagement()))
            '限度額管理対象外サービス単位数
            listData.Add(ToStyleNoLimitAmountManagementOffEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagementOff()))
            '単位数計
            listData.Add(StringConverter.ToCommaEditZeroToZero(mainTotalInfo.GetTotalUnitage))
            '公費1~3の単価
            For i As Short = 1 To 3
                ' After these three public unit prices, the plain unit price is divided by 100 and
                ' shown with two decimals, so a stored 1072 prints as 10.72 and 1000 prints as
                ' 10.00.
                listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(i)))
            Next
            '単価
            listData.Add((mainTotalInfo.GetUnitPrice / 100).ToString("#0.00"))
            '保険請求額
            listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceAmountClaimed()))
            '利用者負担額
            listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceUserWeightedAmount()))
            '公費負担請求額
            For i As Short = 1 To 3
                ' The three public claimed amounts are written as one block, followed by the three
                ' public user amounts, rather than interleaved per slot as in D1.
                listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(i)))
            Next
            '公費負担者利用負担額
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(i)))
            Next
            Return listData
        End Function

        ''' <summary>
        ''' メイン合計２行目 給付率情報取得(様式No3)
        ''' </summary>
        ''' <param name="supplyInfo">供給情報</param>
        ''' <returns></returns>
        ''' <remarks>様式No.3専用</remarks>
        Private Function GetSupplyInfoData(ByVal supplyInfo As BasicInfo) As System.Collections.ArrayList
            ' Builds the T1 record. The empty second field keeps the three benefit rates, indexes
            ' 1 to 3, in fields 3 to 5.
            Dim listData As New ArrayList

            listData.Add("T1")
            listData.Add(String.Empty) ' ”給付率”ヘッダー用の空白項目
            '三部位給付率
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(i)))
            Next

            Return listData
        End Function

        ''' <summary>
        ''' メイン合計 2行目 有の場合のみ(様式No3)
        ''' </summary>
        ''' <param name="mainTotalCollection"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMainTotalCollectionData(ByVal mainTotalCollection As Business.Invoice.TO.TotalCollection) As System.Collections.ArrayList
            ' Builds the T2 record from the invoice's TotalCollection: the amount claimed, the
            ' user amount, then the three public claims and the three public user amounts as two
            ' blocks, 9 fields in all.
            Dim listData As New System.Collections.ArrayList
            listData.Add("T2")
            '保険請求額
            listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetAmountClaimed()))
            '利用者負担額
            listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetUserWeightedAmount()))
            '三部位公費負担額
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(i)))
            Next
            '三部位公費負担者利用負担額
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(i)))
            Next

            Return listData
        End Function

        ''' <summary>
        ''' 特定入所者 詳細情報取得
        ''' </summary>
        ''' <param name="styleInvoice"></param>
        ''' <param name="specific">特定入所者</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetSpecificDetailInfoData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO, _
                                                   ByVal specific As SpecificImprisonedPersonDetail, ByVal basic As BasicInfo) As System.Collections.ArrayList
            ' Builds a D3 record. A normal row has 14 fields after the tag; for style 28,
            ' DETAILMAXCNT blanks are written instead, which is also 14, so both shapes have the
            ' same width. The limit and claimed amounts go through ToLifeInsuranceEdit, so how
            ' their zeros are edited depends on the user.
            Dim listData As New System.Collections.ArrayList
            Dim invoice As New InvoiceSevenSO

            listData.Add("D3")

            '様式No28の場合は、ダミーデータセット
            If basic.GetStyleNo.Equals("28") Then
                ' For style 28 the specific entry is not read at all, so none of its values reach
                ' the output.
                For i As Short = 1 To DETAILMAXCNT
                    listData.Add("")
                Next
            Else
                'サービス種類-サービス項目コード
                listData.Add(specific.GetServiceKindCode() & "-" & specific.GetServiceItemCode())
                '内容
                listData.Add(StringConverter.LeftB(CType(specific.GetCareService, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 28))
                '費用単価
                listData.Add(StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice()))
                '生保加算限度額
                listData.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit(), basic))
                '日数
                listData.Add(StringConverter.ToCommaEditZeroToZero(specific.GetDays()))
                '費用額
                listData.Add(StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost()))
                '保険請求額
                listData.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed(), basic))


                '公費日数、公費加重10円以下処理後給付計画額1~3
                For i As Short = 1 To 3
                    ' Public-expense days and amounts are interleaved per slot, days first; the
                    ' service name above is cut to 28 rather than the 64 used in D1 and D5.
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(i)))
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(i)))
                Next
                '利用者加重
                listData.Add(StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount()))
            End If

            Return listData
        End Function

        ''' <summary>
        ''' メイン 費用額合計行 (無の場合変更）２行目
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <param name="mainSpecific">特定入所情報</param>
        ''' <returns></returns>
        ''' <remarks>様式No.3専用</remarks>
        Private Function GetMainCollectionCostData(ByVal basic As BasicInfo, ByVal mainSpecific As SpecificImprisonedPerson) As System.Collections.ArrayList
            ' Builds a T3 record. A normal row has 12 fields after the tag: the cost total, the
            ' claimed total, three groups of three, and the user total. Style 28 writes 12 blanks
            ' to keep the same width.
            Dim listData As New ArrayList
            listData.Add("T3")
            '様式No28の場合は、ダミーデータセット
            If basic.GetStyleNo.Equals("28") Then
                For i As Short = 1 To 12
                    listData.Add("")
                Next
            Else
                '費用額(総額)
                listData.Add(StringConverter.ToCommaEditZeroToZero(mainSpecific.GetCostAmountTotal()))
                '保険請求額(総額)
                listData.Add(ToLifeInsuranceEdit(mainSpecific.GetInsuranceAmountClaimedTotal(), basic))
                '公費額1~3・住所地特例なしの入所者負担額月額集計・公費負担請求額
                For i As Short = 1 To 3
                    ' Each slot writes its load total, monthly personal sum and claimed amount
                    ' together, so the fields run slot by slot.
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseLoadAmountTotal(i)))
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPersonLoadMonthlySum(i)))
                    listData.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseAmountClaimed(i)))
                Next
                '利用者負担額(総額)
                listData.Add(StringConverter.ToCommaEditZeroToZero(mainSpecific.GetUserWeightedAmountTotal()))
            End If

            Return listData
        End Function

        ''' <summary>
        ''' 減免情報
        ''' </summary>
        ''' <param name="iActiveCnt"></param>
        ''' <param name="mainReductionInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMainReductionData(ByVal iActiveCnt As Integer, ByVal mainReductionInfo As ReductionInfo) As System.Collections.ArrayList
            ' Returns the T4 rate row only when iActiveCnt is 0; any other count gives an empty
            ' list. The rate is divided by 10 and shown with one decimal, so a stored 25 prints as
            ' 2.5 and 100 prints as 10.0.
            Dim ListData As New System.Collections.ArrayList

            If iActiveCnt = 0 Then
                '１レコード目のみ設定
                ListData.Add("T4")
                ListData.Add((mainReductionInfo.GetReductionRate() / 10).ToString("#0.0"))
            End If

            Return ListData
        End Function

        ''' <summary>
        ''' 減免情報詳細
        ''' </summary>
        ''' <param name="mainReductionInfo"></param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMainReductionInfoData(ByVal mainReductionInfo As ReductionInfo, ByVal basic As BasicInfo) As System.Collections.ArrayList
            ' Builds a D4 record: the kind code, the kind name for the service month cut to 28,
            ' the total, reduction and after-reduction user amounts, and the remarks as returned.
            Dim listData As New ArrayList
            Dim invoice As New InvoiceSevenSO
            Dim serviceKind As Business.Master.TO.ServiceKind

            serviceKind = invoice.GetServiceKind(mainReductionInfo.GetServiceKindCode(), basic.GetServiceYmm())

            listData.Add("D4")
            listData.Add(mainReductionInfo.GetServiceKindCode())
            listData.Add(StringConverter.LeftB(serviceKind.GetServiceKindName(), 28))
            listData.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedTotal))
            listData.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetAmountReduction))
            listData.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedAmountAfterReduces))
            listData.Add(mainReductionInfo.GetRemarks())

            Return listData
        End Function

        ''' <summary>
        ''' ページ情報取得
        ''' </summary>
        ''' <param name="iTotalPage"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As System.Collections.ArrayList
            ' Builds the T9 record. The page total is added as an Integer and is not converted to
            ' text here.
            Dim listData As New System.Collections.ArrayList

            listData.Add("T9")
            listData.Add(iTotalPage)

            Return listData
        End Function

        ''' <summary>
        ''' 詳細桁数オーバー時処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetOverflow1() As System.Collections.ArrayList
            ' T5 marker for the D1 section. Sections that still write every row (T5, T7, T10)
            ' carry StringConverter.NextPageMessage, while the capped loops (T6, T8) carry
            ' StringConverter.OverflowMessage.
            Dim ListData As New System.Collections.ArrayList

            ListData.Add("T5")
            ListData.Add(StringConverter.NextPageMessage)

            Return ListData
        End Function

        ''' <summary>
        ''' サービス種類コード単位桁数オーバー時処理（合計欄）
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetOverflow2() As System.Collections.ArrayList
            ' T6 marker, written in place of the seventh D2 row.
            Dim ListData As New System.Collections.ArrayList

            ListData.Add("T6")
            ListData.Add(StringConverter.OverflowMessage)

            Return ListData
        End Function

        ''' <summary>
        ''' 特定入所者桁数オーバー時処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetOverflow3() As System.Collections.ArrayList
            ' T7 marker, written before the D3 rows when there are more than 6.
            Dim ListData As New System.Collections.ArrayList

            ListData.Add("T7")
            ListData.Add(StringConverter.NextPageMessage)

            Return ListData
        End Function

        ''' <summary>
        ''' 減免情報桁数オーバー時処理
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetOverflow4() As System.Collections.ArrayList
            ' T8 marker, written in place of the fourth reduction row.
            Dim ListData As New System.Collections.ArrayList

            ListData.Add("T8")
            ListData.Add(StringConverter.OverflowMessage)

            Return ListData
        End Function

        ''' <summary>
        ''' 利用終了 滞在区分一覧から該当するものを抽出
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetCancelReasonList(ByVal basic As BasicInfo) As String
            ' Searches the code list for the service month in order and returns the name of the
            ' first entry whose code equals basic.GetDiscontinuaranceReason. No match, or an empty
            ' list, returns String.Empty.
            Dim sCancelReason As String = String.Empty
            Dim invoice As New InvoiceSevenSO
            Dim listCancelReason As System.Collections.IList = invoice.GetCancelReasonList(basic.GetServiceYmm())
            Dim cancelReason As String = basic.GetDiscontinuaranceReason        '滞在区分
            Dim Code As CodeName    '滞在区分

            For Each Code In listCancelReason
                '入力されている滞在区分から取得
                If Code.GetCode.Equals(cancelReason) Then
                    sCancelReason = Code.GetName
                    Exit For
                End If
            Next

            Return sCancelReason
        End Function

        ''' <summary>
        ''' その後の状況 状態一覧から該当するものを抽出
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetAfterSituationList(ByVal basic As BasicInfo) As String
            ' Same search as GetCancelReasonList over the after-situation list, matched against
            ' basic.GetLeavingHospital.
            Dim sSituationReason As String = String.Empty
            Dim invoice As New InvoiceSevenSO
            Dim listAfterSituation As System.Collections.IList = invoice.GetAfterSituations(basic.GetServiceYmm())
            Dim afterSituation As String = basic.GetLeavingHospital         '滞在区分
            Dim Code As CodeName    '滞在区分

            For Each Code In listAfterSituation
                '入力されている状態から設定
                If Code.GetCode.Equals(afterSituation) Then
                    sSituationReason = Code.GetName
                    Exit For
                End If
            Next

            Return sSituationReason
        End Function

        ''' <summary>
        ''' 入所前の状況 状態一覧から該当するものを抽出
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetBeforeSituationList(ByVal basic As BasicInfo) As String
            ' Same search over the before-situation list, matched against basic.GetComingHospital;
            ' the result fills the last H2 field of the default branch.
            Dim sSituationReason As String = String.Empty
            Dim invoice As New InvoiceSevenSO
            Dim listBeforeSituation As System.Collections.IList = invoice.GetBeforeSituations(basic.GetServiceYmm())
            Dim beforeSituation As String = basic.GetComingHospital
            Dim Code As CodeName

            For Each Code In listBeforeSituation
                '入力されている状態から設定
                If Code.GetCode.Equals(beforeSituation) Then
                    sSituationReason = Code.GetName
                    Exit For
                End If
            Next

            Return sSituationReason
        End Function

        ''' <summary>
        ''' 様式No別計画単位数表示制御対象の場合、0を空白で設定
        ''' </summary>
        ''' <param name="styleNo">様式No</param>
        ''' <param name="value">計画単位数</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ToStyleNoPlanLimitAmountManagementEdit(ByVal styleNo As String, ByVal value As Long) As String
            ' Chooses the zero-to-space edit for styles 07, 08, 09, 10, 18 and 19, and the
            ' zero-to-zero edit for all others. For example, style 20 with a value of 0 takes the
            ' zero-to-zero path here but the zero-to-space path in
            ' ToStyleNoLimitAmountManagementOffEdit.
            Dim edit As String = String.Empty

            Select Case styleNo
                Case "07", "18", _
                         "19", "08", _
                         "09", "10"
                    edit = StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    edit = StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return edit
        End Function

        ''' <summary>
        ''' 様式No別計画単位数表示制御対象の場合、0を空白で設定
        ''' </summary>
        ''' <param name="styleNo">様式No</param>
        ''' <param name="value">計画単位数</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ToStyleNoLimitAmountManagementOffEdit(ByVal styleNo As String, ByVal value As Long) As String
            ' Same choice as ToStyleNoPlanLimitAmountManagementEdit, with 20 and 21 added to the
            ' list; it is used only for the unmanaged-units column of D2.
            Dim edit As String = String.Empty

            Select Case styleNo
                Case "07", "18", _
                         "19", "20", _
                         "21", "08", _
                         "09", "10"
                    edit = StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    edit = StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return edit
        End Function

        ''' <summary>
        ''' 生保加算対象者の場合0円は空白、それ以外の場合0円は0を設定
        ''' </summary>
        ''' <param name="value"></param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As BasicInfo) As String
            ' Zero handling follows the user's IsLifeInsurance flag: True selects
            ' ToCommaEditZeroToSpace and False selects ToCommaEditZeroToZero. It is used for the
            ' limit and claimed amounts of D3 and the claimed total of T3.
            Dim edit As String = String.Empty

            If basic.GetUser().IsLifeInsurance() Then
                edit = StringConverter.ToCommaEditZeroToSpace(value)
            Else
                edit = StringConverter.ToCommaEditZeroToZero(value)
            End If

            Return edit
        End Function

        ''' <summary>
        ''' MAIN用ヘッダ情報取得
        ''' </summary>
        ''' <param name="styleInvoice">様式情報</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetHeadLabelData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO) As System.Collections.ArrayList
            ' Builds the H3 record of six label texts chosen by style group. A style in none of
            ' the three lists, such as 07, 24 or 26, gets the tag alone with no labels, so the
            ' record is shorter for those styles.
            Dim listData As New System.Collections.ArrayList
            Dim basicData As BasicInfo = styleInvoice.GetBasicInfo()
            Dim styleNo As String = basicData.GetStyleNo

            listData.Add("H3")
            'キーをスタイルNo.とする
            Select Case styleNo
                Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                    listData.Add("要介護状態区分")
                    listData.Add("居宅サービス計画")
                    listData.Add("給付費明細欄")
                    listData.Add("（住所地特例） 給付費明細欄")
                    listData.Add("⑫保険請求額")
                    listData.Add("保険")
                Case "14", "15", "16", "17", "19", "21", "23"
                    listData.Add("要支援状態区分")
                    listData.Add("介護予防サービス計画")
                    listData.Add("給付費明細欄")
                    listData.Add("（住所地特例） 給付費明細欄")
                    listData.Add("⑫保険請求額")
                    listData.Add("保険")
                Case "27", "28"
                    listData.Add("要支援状態区分等")
                    listData.Add("介護予防サービス計画")
                    listData.Add("事業費明細欄")
                    listData.Add(" （住所地特例） 事業費明細欄")
                    listData.Add("⑫事業費請求額")
                    listData.Add("事業")
            End Select

            Return listData
        End Function

        ''' <summary>
        ''' 有，住所地特例者情報 明細行
        ''' </summary>
        ''' <param name="styleInvoice">様式</param>
        ''' <param name="ResidenceDetailInfo">有，住所地特例者情報 明細行</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns></returns>
        ''' <remarks>様式No.3専用</remarks>
        Private Function GetResidenceInfoData(ByVal styleInvoice As Solratra.Zalvaria.Jigyosyo.Business.Benefit.IStyleInvoiceSevenSO, _
                                              ByVal ResidenceDetailInfo As DetailInfo, ByVal basic As BasicInfo) As ArrayList
            ' Builds a D5 record in the D1 layout with the user address inserted before the
            ' recapitulation field, 14 fields in all.
            Dim listData As New ArrayList
            Dim invoice As New InvoiceSevenSO

            listData.Add("D5")
            listData.Add(ResidenceDetailInfo.GetServiceKindCode & "-" & ResidenceDetailInfo.GetServiceItemCode())
            listData.Add(StringConverter.LeftB(CType(ResidenceDetailInfo.GetCareService, Solratra.Zalvaria.Jigyosyo.Business.Master.TO.Service).GetServiceName(), 64))
            '単位数(単位数*単価)
            listData.Add(StringConverter.ToCommaEditSpaceToSpace(ResidenceDetailInfo.GetCSVUnitage, StringConverter.editMode.Normal))
            '回数
            listData.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceCount()))
            '単価
            listData.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceUnitage()))
            '公費1~3の給付計画数、公費給付計画単位数（単位数×単価）
            For i As Short = 1 To 3
                listData.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseCount(i)))
                listData.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseServiceUnitage(i)))
            Next
            '住所
            listData.Add(ResidenceDetailInfo.GetUserAddress())
            '総合事業の場合の対応
            'かかった費用の割合取得
            Try
                ' Same cast-or-fallback as GetDetailInfoData: the Consult type supplies the value
                ' when the cast succeeds; otherwise DetailInfo.GetRecapitulation does.
                listData.Add(CType(CObj(ResidenceDetailInfo), Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())
            Catch ex As Exception
                '共通項目
                listData.Add(ResidenceDetailInfo.GetRecapitulation())
            End Try

            Return listData
        End Function

        '詳細 住所地特例者 桁数オーバー時処理
        Public Function SetOverflow5() As ArrayList
            ' T10 marker for the residence section. It is Public, unlike the other overflow
            ' builders, so code outside the class can call it too.
            Dim ListData As New ArrayList

            ListData.Add("T10")
            ListData.Add(StringConverter.NextPageMessage)

            Return ListData
        End Function

    End Class
End Namespace
