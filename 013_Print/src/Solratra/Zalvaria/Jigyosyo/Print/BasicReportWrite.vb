' Builds one CSV for a list of invoices. It starts with a single layout line, then writes a fixed
' sequence of tagged rows for each invoice: H1, T9, H2, H3, then D1 details, D2 totals, T1 and T2
' sums, D3 and T3 rows, T4/D4 reduction rows and D5 residence rows. CreateCsv drives the whole
' path: it asks each IStyleInvoice for its lists, passes each item to a Get* builder that returns
' one ArrayList row, and adds every row to one CsvWriter. Most builders branch on the invoice's
' style number, which chooses the field set, the labels and how zero values are formatted. Marker
' rows T5 to T8 and T10 are added when a list holds more items than its section's limit, and
' CsvWriter.Write is called once after every invoice has been added.
Option Explicit On

Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    '
    ' * <p>ID:01 ジェネレーター追加対応 2013/04/12</p>
    ' *      1) 明細行数の変更
    ' *      2) 現場指導行数の変更
    ' *      3) 居住費の追加時の変更対応
    ' *      4) 現場指導行不足エラー対応
    ' *      5) 最後のページ判別のループ対応
    ' *      6) 居宅サービス計画合計行数4行時のループ対応
    ' *      7) 減算合計行4行の際のループ対応
    ' *      8) 居住費明細のループ対応
    ' *      9) 現場指導行貸与時のループ不具合対応
    ' *     10) ナンバー振り直し　2013/07/09
    '
    Public Class BasicReportWrite

        ''' <summary>
        ''' Folder passed, with fileName, to the CsvWriter that CreateCsv creates; both are set only
        ''' by the constructor.
        ''' </summary>
        Dim filePath As String
        Dim fileName As String

        ''' <summary>
        ''' Detail count above which CreateCsv adds the T5 row before the D1 rows.
        ''' GetSpecificDetailInfoData also uses it as the number of blank fields in a style "28" D3
        ''' row, which equals the 14 data fields of any other D3 row.
        ''' </summary>
        Private Const DETAILMAXCNT As Integer = 14

        ''' <summary>
        ''' Special-resident detail count above which the T7 row is added before the D3 rows.
        ''' </summary>
        Private Const SPECIFICMAXCNT As Integer = 6

        ''' <summary>
        ''' Residence detail count above which the T10 row is added before the D5 rows.
        ''' </summary>
        Private Const RESIDENCEMAXCNT As Integer = 5

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">パス</param>
        ''' <param name="file">CSVファイル名</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' 帳票単位にCSVを作成
        ''' </summary>
        ''' <param name="iTotalPage">明細の総ページ数</param>
        ''' <param name="styleInvoiceList">帳票List（基本情報＋詳細情報を持つインターフェースList）</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal iTotalPage As Integer, ByVal styleInvoiceList As IList)
            ' A single writer collects the rows of every invoice in the list, so the whole batch
            ' ends up in one file.
            Dim cw As New CsvWriter(filePath, fileName)
            ' Counter shared by the totals loop (limit 6) and the reduction loop (limit 3); it is
            ' reset to 0 before each loop so neither limit carries over.
            Dim iActiveCnt As Integer = 0
            Dim basicData As BasicInfo = Nothing
            Dim detailInfos As IList = New ArrayList
            Dim detail As New DetailInfo

            '明細情報　[start]
            Dim iDetailMaxCnt As Integer = DETAILMAXCNT

            Dim detailInfosForResidence As IList = New ArrayList
            Dim residenceDetail As New DetailInfo

            Dim reductionInfos As IList = New ArrayList
            '明細情報　[end]

            '総括情報　[start]
            Dim totalInfos As IList = New ArrayList
            '総括情報　[end]

            '特定入所者　[start]
            Dim specificInfos As IList = New ArrayList
            Dim specificStyleInvoice As OptionStyleInvoice = Nothing
            Dim specificImprisonedPersons As IList = New ArrayList
            Dim specific As New SpecificImprisonedPersonDetail
            Dim iSpecificMaxCnt As Integer = SPECIFICMAXCNT
            '特定入所者　[end]
            'タイトル　[start]
            Dim residenceMaxCnt As Integer = RESIDENCEMAXCNT
            Dim records As New ArrayList
            ' Layout line added once as a one-field record, before the first invoice's rows.
            records.Add("XML_ID=""Basic2"" XML_File=""Basic2.xml""")
            cw.AddRecord(records)
            ' Rows for each invoice are added in a fixed order: H1, T9, H2, H3, then the detail,
            ' totals, special-resident, reduction and residence sections.
            For Each styleInvoice As IStyleInvoice In styleInvoiceList
                '基本情報
                basicData = styleInvoice.GetBasicInfo

                'ヘッド
                cw.AddRecord(GetHead(basicData))
                'ページ
                cw.AddRecord(GetPage(iTotalPage))

                '基本

                cw.AddRecord(GetMainBasicData(styleInvoice))

                ' Label row H3, whose wording depends on the style group; see GetHeadLabelData.
                cw.AddRecord(GetHeadLabelData(styleInvoice))

                '明細
                detailInfos = styleInvoice.GetPrintDetailInfoList()

                ' バグ対応 [ID:01] 2013/07/16
                If iDetailMaxCnt < detailInfos.Count Then
                    ' T5 is only a marker; the loop below still writes every detail, so 16 details
                    ' give T5 followed by 16 D1 rows.
                    cw.AddRecord(SetOverflow1())
                End If

                ' An empty detail list writes no D1 rows, but the sections after it are still
                ' written.
                For iCnt As Integer = 0 To detailInfos.Count - 1
                    detail = detailInfos.Item(iCnt)
                    cw.AddRecord(GetDetailInfoData(styleInvoice, detail, basicData))
                Next

                ' The same totals list that GetMainBasicData already read its first item from.
                totalInfos = styleInvoice.GetTotalInfoList()
                Dim detailInfosForSyoguksn As IList = New ArrayList
                detailInfosForSyoguksn = styleInvoice.GetDetailInfoListForSyoguksn()
                '総括 

                'バグ対応　[ID:01]　
                iActiveCnt = 0

                ' At most six D2 rows are written. On the seventh item T6 is added and the loop
                ' exits, so 8 totals give six D2 rows, then T6, and the last two totals are not
                ' written. Exactly six totals give no T6.
                For Each total As TotalInfo In totalInfos
                    '総括データが6件存在した場合に行を改行
                    If iActiveCnt = 6 Then
                        cw.AddRecord(SetOverflow2())
                        iActiveCnt = 0
                        Exit For
                    End If

                    cw.AddRecord(GetMainTotalInfoData(styleInvoice, total, basicData))

                    iActiveCnt = iActiveCnt + 1
                Next

                ' T1 and T2 follow the totals section for every invoice, even when the totals list
                ' is empty.
                cw.AddRecord(GetSupplyInfoData(basicData, totalInfos))

                'バグ対応　[ID:01]　
                cw.AddRecord(GetMainTotalCollectionData(styleInvoice.GetTotalCollection))

                ' Any exception in this block ends it at that point. Rows already added stay in
                ' the writer, no T3 row is added if the failure comes earlier, and processing goes
                ' on with the same invoice's reductions.
                Try
                    '特定入所者 
                    specificStyleInvoice = styleInvoice
                    ' The assignment above converts the invoice to OptionStyleInvoice; if that
                    ' conversion or this call throws, the Catch skips every D3 and T3 row of this
                    ' invoice.
                    specificImprisonedPersons = specificStyleInvoice.GetImprisonedPersonDetailList()
                    ' バグ対応 [ID:01] 2013/07/16

                    If iSpecificMaxCnt < specificImprisonedPersons.Count Then
                        ' As with T5, T7 is placed before the D3 rows and does not limit how many
                        ' are written.
                        cw.AddRecord(SetOverflow3())
                    End If

                    For iCnt As Integer = 0 To specificImprisonedPersons.Count - 1
                        specific = specificImprisonedPersons.Item(iCnt)
                        cw.AddRecord(GetSpecificDetailInfoData(styleInvoice, specific, basicData))
                    Next

                    'バグ対応　[ID:01]　
                    cw.AddRecord(GetMainCollectionCostData(basicData, specificStyleInvoice.GetImprisonedPerson))

                Catch ex As Exception
                End Try

                '減算
                reductionInfos = styleInvoice.GetReductionList()
                ' Reset so that the first reduction is written with index 0, which is the only
                ' index that makes GetMainReductionData produce the T4 row.
                iActiveCnt = 0
                ' At most three reductions are written. Each one first gets GetMainReductionData's
                ' result (the T4 row for index 0, an empty list otherwise), then a D4 row. On the
                ' fourth item T8 is added and the loop exits, so 5 reductions give T4, three D4
                ' rows and T8.
                For Each reductionInfo As ReductionInfo In reductionInfos
                    ' バグ対応 [ID:01] ジェネレーター追加対応 2013/04/12
                    If iActiveCnt = 3 Then
                        cw.AddRecord(SetOverflow4())
                        iActiveCnt = 0
                        Exit For
                    End If
                    'バグ対応　[ID:01]　ジェネレーター追加対応 2013/04/13
                    cw.AddRecord(GetMainReductionData(iActiveCnt, reductionInfo))

                    cw.AddRecord(GetMainReductionInfoData(reductionInfo, basicData))
                    iActiveCnt = iActiveCnt + 1

                Next

                '居住費

                detailInfosForResidence = styleInvoice.GetResidenceDetailInfoList()

                ' バグ対応 [ID:01] ジェネレーター追加対応 2013/04/12
                If residenceMaxCnt < detailInfosForResidence.Count Then
                    ' As with T5, T10 precedes the D5 rows and does not cap them.
                    cw.AddRecord(SetOverflow5())
                End If

                For iCnt As Integer = 0 To detailInfosForResidence.Count - 1
                    residenceDetail = detailInfosForResidence.Item(iCnt)
                    cw.AddRecord(GetResidenceInfoData(styleInvoice, residenceDetail, basicData))
                Next
            Next

            ' CSVファイル書き込み処理
            cw.Write()
        End Sub

        ''' <summary>
        ''' ヘッドの取得
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>CSVファイルのヘッダー情報データ</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal basic As BasicInfo) As ArrayList
            ' H1 header row. It always holds 23 entries including the tag, because each branch
            ' below adds exactly one field.
            Dim records As New ArrayList
            Dim basicUtil As Basic = New Basic()

            Dim office As Office = basic.GetOffice()
            Dim user As User = basic.GetUser()

            Dim controlMaster As IdentificationNo
            ' The style number and service year-month select the identification record; its four
            ' names are the first fields after H1.
            controlMaster = basicUtil.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceYmm())

            records.Add("H1")
            'className

            records.Add(controlMaster.GetStyleName())

            'StyleNo
            records.Add(controlMaster.GetStyleFullName())

            '帳票番号
            records.Add(controlMaster.GetStyleSubName())
            'パック名
            records.Add(controlMaster.GetStyleSubName2())

            'サービス提供年月、および負担割合　、支給月
            records.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceYmm()))

            ' For indexes 1 to 3 the defrayer number is followed by the beneficiary number, giving
            ' six fields in interleaved order.
            For i As Short = 1 To 3
                '事業所番号
                records.Add(basic.GetDefrayerNo(i))
                '被保険者番号
                records.Add(basic.GetBeneficiaryNo(i))
            Next

            'insuranceNo-保険者番号
            records.Add(user.GetInsuranceNo())

            'Provisionfunctioncode-事業所番号
            records.Add(office.GetOfficeNo())

            'InsuredNo-被保険者番号
            records.Add(user.GetInsuredNo())

            'purigana-フリガナ

            records.Add(StringConverter.LeftB(user.GetHurigana(), 46))

            'name-被保険者氏名
            records.Add(StringConverter.LeftB(user.GetName(), 46))

            'birthdayt-生年月日
            records.Add(DateUtil.ToJapaneseDate(user.GetBirthDay()))

            'sex-    性別
            records.Add(user.GetGenderName())

            'careClassification-要介護状態区分
            records.Add(basic.GetCareStateName())

            'measure-    措置
            If basic.GetStyleNo().Equals("08") Then
                ' The measure field is filled only for style "08"; every other style gets an empty
                ' field in the same position.
                records.Add(StringConverter.ToOldMeasureException(basic.GetOldMeasure()))
            Else
                records.Add(String.Empty)
            End If

            ''startday-保険者適用期間
            records.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))

            ' Style "27" with care state code "06" leaves the insurance end date empty; every
            ' other combination prints the converted end date.
            If basic.GetStyleNo().Equals("27") AndAlso "06".Equals(basic.GetCareStateCode()) Then
                records.Add(String.Empty)
            Else
                'endday-保険者適用期間
                records.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))
            End If

            Return records
        End Function

        ''' <summary>
        ''' 明細の基本情報を取得("D6"行〜)
        ''' </summary>
        ''' <param name="styleInvoice">帳票</param>
        ''' <returns>CSVファイルの明細の基本情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetMainBasicData(ByVal styleInvoice As IStyleInvoice) As ArrayList

            Dim records As New ArrayList


            Dim basicData As BasicInfo = styleInvoice.GetBasicInfo

            Dim styleNo As String = basicData.GetStyleNo

            Dim totalInfos As IList = styleInvoice.GetTotalInfoList
            ' Needs at least one total: Item(0) is read before the style is checked, even though
            ' only the second style group uses it, so an empty totals list raises here.
            Dim basicTotalInfo As TotalInfo = totalInfos.Item(0)

            records.Add("H2")

            ' Field sets after H2. Styles "03", "14" and "27" give 8 fields ending with the
            ' cancel-reason name. The second group gives 6 fields ending with the first total's
            ' service days. Every other style gives 8 fields, with the after and before situation
            ' names around the hospitalization and overnight-out day counts.
            Select Case styleNo
                Case "03", "14", "27"
                    records.Add(basicData.GetCreationTypeName)
                    records.Add(basicData.GetSupportOfficeNo)
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetStartYmd))
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetEndYmd))
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    ' Name looked up from the cancel-reason code list for the service year-month;
                    ' empty when no code matches.
                    records.Add(Me.GetCancelReasonList(basicData))
                Case "04", "15", "05", "16", "06", "17", "22", "23", "25"
                    records.Add(basicData.GetCreationTypeName)
                    records.Add(basicData.GetSupportOfficeNo)
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetHospitalizationYmd))
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetLeavingHospitalYmd))
                    records.Add(String.Empty)
                    records.Add(StringConverter.ToCommaEditZeroToSpace(basicTotalInfo.GetServiceDays))
                Case Else
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetHospitalizationYmd))
                    records.Add(DateUtil.ToJapaneseDate(basicData.GetLeavingHospitalYmd))
                    records.Add(Me.GetAfterSituationList(basicData))
                    records.Add(StringConverter.ToCommaEditZeroToSpace(basicData.GetHospitalizationDays))
                    records.Add(StringConverter.ToCommaEditZeroToSpace(basicData.GetStayingOutOvernightDays))
                    records.Add(Me.GetBeforeSituationList(basicData))
            End Select

            Return records
        End Function

        ''' <summary>
        ''' 明細情報をArrayListに格納(D1-3行目)
        ''' </summary>
        ''' <param name="styleInvoice">帳票</param>
        ''' <param name="detail">明細情報</param>
        ''' <param name="basic">基本情報</param>
        ''' <returns>CSVファイルの明細情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetDetailInfoData(ByVal styleInvoice As IStyleInvoice, ByVal detail As DetailInfo, ByVal basic As BasicInfo) As ArrayList
            Dim records As New ArrayList
            Dim careServiceRecord As CareService
            Dim BasicUtil As Basic = New Basic()
            ' Style "27" uses the CareService carried by the detail; every other style looks it up
            ' by kind code, item code and service year-month.
            If styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") Then
                careServiceRecord = detail.GetCareService()
            Else
                careServiceRecord = BasicUtil.GetCareService(detail.GetServiceKindCode(), detail.GetServiceItemCode(), basic.GetServiceYmm)
            End If

            records.Add("D1")
            'ServiceTypeCode
            records.Add(detail.GetServiceKindCode + "-" + detail.GetServiceItemCode)
            'ServiceText
            records.Add(StringConverter.LeftB(careServiceRecord.GetServiceName(), 64))

            'ServiceUnitage
            records.Add(StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage(), StringConverter.editMode.Normal))
            'Number
            records.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount()))
            'PriceServiceandSOC
            records.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage()))
            '公費数量、点数
            For i As Short = 1 To 3
                ' For indexes 1 to 3 the public-expense count is followed by its unit value,
                ' giving six fields.
                records.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(i)))

                '公費単価
                records.Add(StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(i)))
            Next

            '摘要
            records.Add(detail.GetRecapitulation)

            Return records

        End Function

        ''' <summary>
        ''' 総括情報をArrayListに格納(D1-3行目)
        ''' </summary>
        ''' <param name="styleInvoice">帳票</param>
        ''' <param name="basic"></param>
        ''' <param name="mainTotalInfo">総括情報</param>
        ''' <returns>CSVファイルの総括情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetMainTotalInfoData(ByVal styleInvoice As IStyleInvoice, ByVal mainTotalInfo As TotalInfo, ByVal basic As BasicInfo) As ArrayList
            Dim records As New ArrayList
            Dim BasicUtil = New Basic()

            ' The service kind name is resolved separately for each total, from its kind code and
            ' the invoice's service year-month.
            Dim serviceKind As ServiceKind = BasicUtil.GetServiceKind(mainTotalInfo.GetServiceKindCode(), basic.GetServiceYmm)

            ' D2 row with 20 entries. The plan and limit-managed unit columns use zero formatting
            ' that depends on the style number. GetUnitPrice is divided by 100 and printed with
            ' two decimals, so 1072 gives "10.72".
            records.Add("D2")
            'serviceDivision
            records.Add(mainTotalInfo.GetServiceKindCode)

            'serviceDivisionText
            records.Add(serviceKind.GetServiceKindName)

            'serviceDays
            records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetServiceDays))

            '単位数 (計画) 18300 	単位数 (計画) 18400 	単位数 (計画) 18500 	単位数 (計画) 18600
            records.Add(Me.ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo(), mainTotalInfo.GetPlanUnits))
            '単位数 (実績) 28300 	単位数 (実績) 28400 	単位数 (実績) 28500 	単位数 (実績) 28600
            records.Add(Me.ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo(), mainTotalInfo.GetUnitsLimitAmountManagement))
            '単位数 (実績) 28301 	単位数 (実績) 28401 	単位数 (実績) 28401 	単位数 (実績) 28601
            records.Add(Me.ToStyleNoLimitAmountManagementOffEdit(basic.GetStyleNo(), mainTotalInfo.GetUnitsLimitAmountManagementOff))

            'TU_total
            records.Add(StringConverter.ToCommaEditZeroToZero(mainTotalInfo.GetTotalUnitage))

            '単位数の公費単価 39110 	単位数の公費単価 39120 	単位数の公費単価 39130
            For i As Short = 1 To 3
                ' Public-expense unit prices for indexes 1 to 3.
                records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(i)))
            Next

            '単位数の単価 39100
            records.Add((mainTotalInfo.GetUnitPrice / 100).ToString("#0.00"))

            '保険請求額 39200
            records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceAmountClaimed))
            '利用者負担額 39300
            records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceUserWeightedAmount))
            '公費请求額 39400 	公費请求額 39500 	公費请求額 39600
            For i As Short = 1 To 3
                ' Public-expense claimed amounts for indexes 1 to 3, followed by the three
                ' user-weighted amounts in the next loop.
                records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(i)))
            Next
            '公費利用者負担額   39700 	公費利用者負担額   39800 	公費利用者負担額   39900
            For i As Short = 1 To 3
                records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(i)))
            Next

            Return records
        End Function

        ''' <summary>
        ''' 給付の内訳をArrayListに格納
        ''' </summary>
        ''' <param name="supplyInfo">総括情報</param>
        ''' <param name="totalInfos">総括情報List</param>
        ''' <returns>CSVファイルの特定入所者請求額データ</returns>
        ''' <remarks></remarks>
        Private Function GetSupplyInfoData(ByVal supplyInfo As BasicInfo, ByVal totalInfos As IList) As ArrayList

            Dim records As New ArrayList

            records.Add("T1")

            Dim BselectTotalInfo As IList

            '保険給付率/割合  41100
            If supplyInfo.GetStyleNo.Equals("27") Then

                ' For style "27" the insurance benefit rate is printed only if some total has kind
                ' code A1, A2, A5 or A6; totals of only A3 and A7, for example, give an empty
                ' field. Each item is cast to TotalInfo, so the list must hold only TotalInfo
                ' objects.
                BselectTotalInfo = totalInfos.Cast(Of Object) _
                              .Where(Function(total) (CType(total, TotalInfo).GetServiceKindCode.Equals("A1") OrElse
                              CType(total, TotalInfo).GetServiceKindCode.Equals("A2") OrElse
                              CType(total, TotalInfo).GetServiceKindCode.Equals("A5") OrElse
                              CType(total, TotalInfo).GetServiceKindCode.Equals("A6"))).ToList
                If BselectTotalInfo.Count > 0 Then
                    records.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
                Else
                    records.Add(String.Empty)
                End If
            Else
                records.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
            End If

            '公費給付率/割合  41200 	公費給付率/割合  41300 	公費給付率/割合  41400
            For i As Short = 1 To 3
                ' Three public-expense benefit rates, so T1 always has 5 entries including the
                ' tag.
                records.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(i)))
            Next

            Return records

        End Function

        ''' <summary>
        ''' 費用合計情報
        ''' </summary>
        ''' <param name="mainTotalCollection">総括情費用合計</param>
        ''' <returns>CSVファイルの費用合計情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetMainTotalCollectionData(ByVal mainTotalCollection As TotalCollection) As ArrayList

            Dim records As New ArrayList

            ' T2 row with 9 entries: claimed and user-weighted totals, then three public-expense
            ' claimed amounts and three user-weighted amounts.
            records.Add("T2")

            '費用の合計 39110 41500
            records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetAmountClaimed))
            '費用の合計 39110 41550
            records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetUserWeightedAmount))
            '公費費用の合計　41600　41700　 41800	
            For i As Short = 1 To 3
                records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(i)))
            Next
            '公費費用の合計　41650　　41750　 41850
            For i As Short = 1 To 3
                records.Add(StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(i)))
            Next

            Return records

        End Function

        ''' <summary>
        ''' 特定入所者明細  '費用合計情報をArrayListに格納(31行目)
        ''' </summary>
        ''' <param name="styleInvoice">帳票</param>
        ''' <param name="specific">特定入所者明細  費用合計情報</param>
        ''' <param name="basic"></param>
        ''' <returns>CSVファイルの特定入所者明細データ</returns>
        ''' <remarks></remarks>
        Private Function GetSpecificDetailInfoData(ByVal styleInvoice As IStyleInvoice, ByVal specific As SpecificImprisonedPersonDetail, ByVal basic As BasicInfo) As ArrayList
            Dim records As New ArrayList
            Dim BasicUtil As Basic = New Basic

            ' The lookup runs for every style, including "28", whose row does not use the result.
            Dim careServiceRecord As CareService = BasicUtil.GetCareService(specific.GetServiceKindCode(), specific.GetServiceItemCode(), basic.GetServiceYmm)

            records.Add("D3")
            ' Style "28" writes the tag and 14 empty fields; every other style writes 14 data
            ' fields. The two layouts stay the same width.
            If basic.GetStyleNo.Equals("28") Then
                For iCnt As Short = 1 To DETAILMAXCNT
                    records.Add("")
                Next

            Else
                '  ServiceTypeCode [.1]   .2 'ServiceText ([.3-.4]  42-)
                records.Add(specific.GetServiceKindCode + "-" + specific.GetServiceItemCode)
                ' Service name cut by LeftB with a limit of 28, smaller than the 64 used in D1 and
                ' D5 rows.
                records.Add(StringConverter.LeftB(careServiceRecord.GetServiceName(), 28))

                '費用単価.5 	日数.6 	費用数量.7 	特定入所者介護サービス費用.8 
                '特定人介護サービス
                records.Add(StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice))

                '生命保険 生命保険金額.9 	生命保険金額.10 
                records.Add(Me.ToLifeInsuranceEdit(specific.GetAmountLoadLimit, basic))
                ' Only the load limit and the insurance-covered amount go through
                ' ToLifeInsuranceEdit; days, cost and user amount always use the zero-to-zero
                ' format.
                records.Add(StringConverter.ToCommaEditZeroToZero(specific.GetDays))

                records.Add(StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost))

                '特定入所者介護サービス費用.10 	保険対象額.11 
                records.Add(Me.ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed, basic))

                ' Public-expense days and weighted amount for indexes 1 to 3, giving six fields.
                For i As Short = 1 To 3
                    '公費日数.12  22  32
                    records.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(i)))
                    '（公費対象額　（生活保護）.20  40  50  60
                    records.Add(StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(i)))
                Next
                '利用者負担額.70
                records.Add(StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount))
            End If
            Return records
        End Function

        ''' <summary>
        ''' 特定入所者  費用合計情報をArrayListに格納(37行目)
        ''' </summary>
        ''' <param name="basic">帳票規約基本情報</param>
        ''' <param name="mainSpecific">特定入所者 費用合計情報</param>
        ''' <returns>CSVファイルの特定入所者費用合計情報データ</returns> 
        ''' <remarks></remarks>
        Private Function GetMainCollectionCostData(ByVal basic As BasicInfo, ByVal mainSpecific As SpecificImprisonedPerson) As ArrayList

            Dim records As New ArrayList


            records.Add("T3")

            ' The 12 blank fields for style "28" match the 12 data fields written for every other
            ' style.
            If basic.GetStyleNo.Equals("28") Then
                For iCnt As Short = 1 To 12
                    records.Add("")
                Next


            Else
                '費用合計額　41900
                records.Add(StringConverter.ToCommaEditZeroToZero(mainSpecific.GetCostAmountTotal))
                '保険対象額　43000
                records.Add(Me.ToLifeInsuranceEdit(mainSpecific.GetInsuranceAmountClaimedTotal, basic))
                '(公費対象額　（生活保護）	公費日数合計	公費利用者負担額集計欄⑩を参照.
                For i As Short = 1 To 3
                    ' Three values for each index from 1 to 3, giving nine of the twelve fields:
                    ' load amount total, monthly personal-load sum and claimed amount.
                    records.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseLoadAmountTotal(i)))
                    records.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPersonLoadMonthlySum(i)))
                    records.Add(StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseAmountClaimed(i)))
                Next

                '利用者負担額　47400
                records.Add(StringConverter.ToCommaEditZeroToZero(mainSpecific.GetUserWeightedAmountTotal))

            End If

            Return records

        End Function

        ''' <summary>
        '''  総計　および単位数、減算率のArrayListに格納(4行目)
        ''' </summary>
        ''' <param name="iActiveCnt">減算情報を設定するカウント</param>
        ''' <param name="mainReductionInfo">総計　および単位数、減算率</param>
        ''' <returns>CSVファイルの総計　および単位数、減算率</returns>
        ''' <remarks></remarks>
        Private Function GetMainReductionData(ByVal iActiveCnt As Integer, ByVal mainReductionInfo As ReductionInfo) As ArrayList

            Dim records As New ArrayList

            ' Only the first reduction (index 0) produces T4. The rate is divided by 10 and
            ' printed with one decimal, so 25 gives "2.5".
            If iActiveCnt = 0 Then
                records.Add("T4")
                records.Add((mainReductionInfo.GetReductionRate / 10).ToString("#0.0"))
            End If
            ' For index 1 or 2 the returned list is empty.
            Return records

        End Function

        ''' <summary>
        '''  特定入所者 明細  　および単位数、減算率のArrayListに格納(5行目)
        ''' </summary>
        ''' <param name="mainReductionInfo">総計　および単位数、減算率</param>
        ''' <param name="basic"></param>
        ''' <returns>CSVファイルの特定入所者 明細単位数、減算率</returns>
        ''' <remarks></remarks>
        Private Function GetMainReductionInfoData(ByVal mainReductionInfo As ReductionInfo, ByVal basic As BasicInfo) As ArrayList

            Dim records As New ArrayList
            Dim BasicUtil = New Basic()

            Dim serviceKind As ServiceKind = BasicUtil.GetServiceKind(mainReductionInfo.GetServiceKindCode(), basic.GetServiceYmm)

            ' D4 row with 7 entries. The kind name is cut by LeftB with a limit of 28, followed by
            ' three amounts and the remarks.
            records.Add("D4")
            '種別コード
            records.Add(mainReductionInfo.GetServiceKindCode)
            '種別名称
            records.Add(StringConverter.LeftB(serviceKind.GetServiceKindName(), 28))
            '利用者負担額合計 46400 46500 46600 
            records.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedTotal))
            '減算額 47100 	47200 	47300
            records.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetAmountReduction))
            '（減算後）　利用者負担額 47400 	47500 	47600 
            records.Add(StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedAmountAfterReduces))
            '備考   47700
            records.Add(mainReductionInfo.GetRemarks)

            Return records

        End Function

        ''' <summary>
        ''' T9 row holding the page count exactly as received, added as an Integer; every invoice in
        ''' a batch gets the same value.
        ''' </summary>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim records As New ArrayList

            records.Add("T9")
            records.Add(iTotalPage)

            Return records

        End Function

        ''' <summary>
        ''' T5 marker for the detail section. T5, T7 and T10 carry NextPageMessage and precede
        ''' sections whose loops keep writing, while T6 and T8 carry OverflowMessage and end loops
        ''' that stop early.
        ''' </summary>
        Private Function SetOverflow1() As ArrayList

            Dim records As New ArrayList

            records.Add("T5")
            records.Add(StringConverter.NextPageMessage)

            Return records

        End Function

        ''' <summary>
        ''' T6 marker added when the totals loop stops at six rows.
        ''' </summary>
        Private Function SetOverflow2() As ArrayList

            Dim records As New ArrayList

            records.Add("T6")
            records.Add(StringConverter.OverflowMessage)

            Return records

        End Function

        ''' <summary>
        ''' T7 marker for more than six special-resident details.
        ''' </summary>
        Private Function SetOverflow3() As ArrayList

            Dim records As New ArrayList

            records.Add("T7")
            records.Add(StringConverter.NextPageMessage)

            Return records

        End Function

        ''' <summary>
        ''' T8 marker added when the reduction loop stops at three items.
        ''' </summary>
        Private Function SetOverflow4() As ArrayList

            Dim records As New ArrayList

            records.Add("T8")
            records.Add(StringConverter.OverflowMessage)

            Return records

        End Function

        ''' <summary>
        '''サービス提供の中止・再開に関する記録の理由を取得
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>理由</returns>
        ''' <remarks></remarks>
        Private Function GetCancelReasonList(ByVal basic As BasicInfo) As String
            Dim reason As String = String.Empty

            Dim basicUtil As New Basic
            ' Code/name list for the invoice's service year-month, scanned below for the stored
            ' discontinuance reason code.
            Dim cancelReasons As IList = basicUtil.GetCancelReasonList(basic.GetServiceYmm)

            Dim target As String = basic.GetDiscontinuaranceReason

            ' Linear scan in which the first matching code wins; with no match, or a Nothing
            ' target, the result stays an empty string.
            For Each codeName As CodeName In cancelReasons
                If codeName.GetCode.Equals(target) Then
                    reason = codeName.GetName
                    Exit For
                End If
            Next
            Return reason
        End Function

        ''' <summary>
        ''' 入院中の過ごし方（入院後の申し送り）の取得
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>入院後の申し送り</returns>
        ''' <remarks></remarks>
        Private Function GetAfterSituationList(ByVal basic As BasicInfo) As String
            Dim afterSituation As String = String.Empty

            Dim basicUtil As New Basic
            Dim afterSituations As IList = basicUtil.GetAfterSituations(basic.GetServiceYmm)

            ' The leaving-hospital code is matched against the after-situation list for the
            ' service year-month, with the same first-match rule.
            Dim target As String = basic.GetLeavingHospital

            For Each codeName As CodeName In afterSituations
                If codeName.GetCode.Equals(target) Then
                    afterSituation = codeName.GetName
                    Exit For
                End If
            Next
            Return afterSituation
        End Function

        ''' <summary>
        ''' 入院中の過ごし方（入院前の申し送り）の取得
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>入院前の申し送り</returns>
        ''' <remarks></remarks>
        Private Function GetBeforeSituationList(ByVal basic As BasicInfo) As String
            Dim beforeSituation As String = String.Empty

            Dim basicUtil As New Basic
            Dim beforeSituations As IList = basicUtil.GetBeforeSituations(basic.GetServiceYmm)

            ' The coming-hospital code is matched against the before-situation list, with the same
            ' first-match and empty-result rules.
            Dim target As String = basic.GetComingHospital

            For Each codeName As CodeName In beforeSituations
                If codeName.GetCode.Equals(target) Then
                    beforeSituation = codeName.GetName
                    Exit For
                End If
            Next
            Return beforeSituation
        End Function

        ''' <summary>
        ''' 帳票種別ＣＳＶレイアウト番号　単位数の整形
        ''' </summary>
        ''' <param name="styleNo">帳票種別</param>
        ''' <param name="value">値</param>
        ''' <returns>整形後の値</returns>
        ''' <remarks></remarks>
        Private Function ToStyleNoPlanLimitAmountManagementEdit(ByVal styleNo As String, ByVal value As Long) As String
            Dim result As String = String.Empty

            ' Styles "07", "18", "19", "08", "09" and "10" use ToCommaEditZeroToSpace; every other
            ' style uses ToCommaEditZeroToZero.
            Select Case styleNo
                Case "07", "18", "19", "08", "09", "10"
                    result = StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    result = StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return result
        End Function

        ''' <summary>
        '''  帳票種別ＣＳＶレイアウト番号　単位数的　限度額管理対象出ない、の整形
        ''' </summary>
        ''' <param name="styleNo">帳票種別</param>
        ''' <param name="value">値</param>
        ''' <returns>整形後の値</returns>
        ''' <remarks></remarks>
        Private Function ToStyleNoLimitAmountManagementOffEdit(ByVal styleNo As String, ByVal value As Long) As String
            Dim result As String = String.Empty

            Select Case styleNo
                ' Compared with the plan formatter, this list also has "20" and "21". For those
                ' two styles, the limit-off column uses ToCommaEditZeroToSpace while the plan and
                ' limit columns use ToCommaEditZeroToZero.
                Case "07", "18", "19", "20", "21", "08", "09", "10"
                    result = StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    result = StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return result
        End Function

        '生命保険にの整形
        Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As BasicInfo) As String
            Dim result As String = String.Empty
            ' The format depends on the user's life-insurance flag, not on the style number.
            If basic.GetUser.IsLifeInsurance Then
                result = StringConverter.ToCommaEditZeroToSpace(value)
            Else
                result = StringConverter.ToCommaEditZeroToZero(value)
            End If
            Return result
        End Function

        Private Function GetHeadLabelData(ByVal styleInvoice As IStyleInvoice) As ArrayList

            Dim records As New ArrayList

            Dim basicData As BasicInfo = styleInvoice.GetBasicInfo

            Dim styleNo As String = basicData.GetStyleNo

            records.Add("H3")

            ' Each listed style group adds six labels. A style in none of the cases, such as "07",
            ' produces a row with only the H3 tag.
            Select Case styleNo
                Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                    records.Add("要介護状態区分")
                    records.Add("居宅サービス計画")
                    records.Add("給付費明細欄")
                    records.Add(" （住所地特例） 給付費明細欄")
                    records.Add("⑫保険請求額")
                    records.Add("保険")
                Case "14", "15", "16", "17", "19", "21", "23"
                    records.Add("要支援状態区分")
                    records.Add("介護予防サービス計画")
                    records.Add("給付費明細欄")
                    records.Add(" （住所地特例） 給付費明細欄")
                    records.Add("⑫保険請求額")
                    records.Add("保険")
                Case "27", "28"
                    records.Add("要支援状態区分等")
                    records.Add("介護予防サービス計画")
                    records.Add("事業費明細欄")
                    records.Add(" （住所地特例） 事業費明細欄")
                    records.Add("⑫事業費請求額")
                    records.Add("事業")
            End Select


            Return records

        End Function

        ''' <summary>
        ''' 居住費明細情報をArrayListに格納
        ''' </summary>
        ''' <param name="styleInvoice">帳票</param>
        ''' <param name="ResidenceDetailInfo">居住費詳細情報</param>
        ''' <param name="basic"></param>
        ''' <returns>CSVファイルの明細情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetResidenceInfoData(ByVal styleInvoice As IStyleInvoice, ByVal ResidenceDetailInfo As DetailInfo, ByVal basic As BasicInfo) As ArrayList
            Dim records As New ArrayList
            Dim careServiceRecord As CareService
            Dim BasicUtil As Basic = New Basic()
            ' Same service lookup rule as GetDetailInfoData: style "27" uses the detail's own
            ' CareService.
            If styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") Then
                careServiceRecord = ResidenceDetailInfo.GetCareService()
            Else
                careServiceRecord = BasicUtil.GetCareService(ResidenceDetailInfo.GetServiceKindCode(), ResidenceDetailInfo.GetServiceItemCode(), basic.GetServiceYmm)
            End If

            ' D5 row with 14 entries. It has the D1 layout with GetUserAddress placed just before
            ' the recapitulation.
            records.Add("D5")
            'ServiceTypeCode
            records.Add(ResidenceDetailInfo.GetServiceKindCode + "-" + ResidenceDetailInfo.GetServiceItemCode)
            'ServiceText
            records.Add(StringConverter.LeftB(careServiceRecord.GetServiceName(), 64))

            'ServiceUnitage
            records.Add(StringConverter.ToCommaEditSpaceToSpace(ResidenceDetailInfo.GetCSVUnitage(), StringConverter.editMode.Normal))
            'Number
            records.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceCount()))
            'PriceServiceandSOC
            records.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceUnitage()))
            '公費数量、点数
            For i As Short = 1 To 3
                records.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseCount(i)))

                '公費単価
                records.Add(StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseServiceUnitage(i)))
            Next

            '利用者負担額
            records.Add(ResidenceDetailInfo.GetUserAddress())

            '摘要
            records.Add(ResidenceDetailInfo.GetRecapitulation)

            Return records

        End Function

        ''' <summary>
        ''' 次ページ書き込み行情報(居住費用)
        ''' </summary>
        ''' <returns>CSVファイルの"T10"行データ</returns>
        ''' <remarks></remarks>
        Public Function SetOverflow5() As ArrayList

            Dim records As New ArrayList

            ' T10 marker for more than five residence details, written before the D5 rows.
            records.Add("T10")
            records.Add(StringConverter.NextPageMessage)

            Return records

        End Function
    End Class

End Namespace
