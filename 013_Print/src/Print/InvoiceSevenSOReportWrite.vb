' Turns a list of IStyleInvoiceSevenSO invoice objects into tagged CSV records, with one block of
' records per invoice, and hands them to CsvWriter. CreateCsv drives everything. For each invoice
' it calls the Get* builders in a fixed order, and each builder returns one ArrayList whose first
' element is a record tag such as H1, D1 or T2, followed by the formatted fields. The SetOverflow*
' builders add marker records when a section holds more entries than its limit. GetPage advances
' the caller's page counter through a ByRef argument. Code-name and service-kind lookups go
' through fresh InvoiceSevenSO instances, keyed by the invoice's service year-month.
Namespace Print

    ''' <summary>
    ''' Holds only the output location. Every builder creates its own ArrayList, so apart from the
    ''' two path fields nothing is kept on the instance between calls.
    ''' </summary>
    Public Class InvoiceSevenSOReportWrite

        ''' <summary>
        ''' Directory passed to CsvWriter together with fileName each time CreateCsv runs; both are
        ''' set once in the constructor and never changed.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        ' 延明細最大行数
        ' 2012/06/27 介護給付費請求書改正対応
        Const DETAILMAXCNT As Integer = 27

        ' 給付率減額　合計最大行数
        ' 2013/08/30 ％２桁化対応
        Const SPECIFICMAXCNT As Integer = 6

        '2011/11/09 特例居所の明細上限数拡張
        Const RESIDENCEMAXCNT As Integer = 18


        ' コンストラクタ
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Per invoice the records come in this order: H1 header, T9 page, H2 basic data, H3
        ''' labels, the D1 details, up to six D2 totals, T1, T2, the D3 rows and T3, the reduction
        ''' rows, and then the D5 residence rows. "Next page" markers sit just before the section
        ''' they concern, while the T6 and T8 markers come after the rows that were kept.
        ''' </summary>
        Public Sub CreateCsv(ByRef iPageNum As Integer, ByVal iTotalPage As Integer, ByVal styleInvoiceList As System.Collections.IList)
            ' Records are added to this writer throughout the loop, and Write is called on it only
            ' once, after the last invoice.
            Dim csv As New CsvWriter(filePath, fileName)

            ' Shared counter for both the totals loop and the reduction loop. It is reset to 0
            ' before each loop so one section's count never carries into the next.
            Dim iActiveCnt As Integer
            Dim mainBasicInfo As Business.Invoice.TO.BasicInfo
            Dim detailInfoList As System.Collections.IList = New ArrayList
            Dim detailInfo As New Business.Invoice.TO.DetailInfo
            Dim residenceDetailInfoList As System.Collections.IList = New ArrayList
            Dim residenceDetailInfo As New Business.Invoice.TO.DetailInfo
            Dim totalInfoList As System.Collections.IList = New ArrayList
            Dim mainTotalInfo As Business.Invoice.TO.TotalInfo
            Dim styleInvoice As Business.Invoice.OptionStyleInvoice = Nothing
            Dim specificDetailInfoList As System.Collections.IList = New ArrayList
            Dim specificDetailInfo As New Business.Invoice.TO.SpecificImprisonedPersonDetail
            Dim reductionInfoList As System.Collections.IList = New ArrayList
            Dim mainReductionInfo As Business.Invoice.TO.ReductionInfo

            ' Local copies of the class limits. Each one is compared with a section's entry count
            ' to decide whether that section's marker record is written.
            Dim DETAIL_MAXCNT As Integer = DETAILMAXCNT
            Dim SPECIFIC_MAXCNT As Integer = SPECIFICMAXCNT
            Dim RESIDENCE_MAXCNT As Integer = RESIDENCEMAXCNT

            ' ユーザー情報を記録
            Dim userinfoRec As New ArrayList
            ' The very first record is a single field naming the XML layout. It is written once,
            ' before any invoice, not once per invoice.
            userinfoRec.Add("XML_ID=""Basic13"" XML_File=""Basic13.xml""")
            csv.AddRecord(userinfoRec)

            ' The For Each converts each element to IStyleInvoiceSevenSO. An element that doesn't
            ' implement it raises an InvalidCastException, which ends the export before Write is
            ' reached.
            For Each faceInvoice As Business.Benefit.IStyleInvoiceSevenSO In styleInvoiceList

                '' 基本情報の取得
                mainBasicInfo = faceInvoice.GetBasicInfo
                ' ヘッダ情報を記録
                csv.AddRecord(GetHead(mainBasicInfo))

                'ページタイトルの追加
                csv.AddRecord(GetPage(iPageNum, iTotalPage))

                ' 基本情報データ
                csv.AddRecord(GetMainBasicData(faceInvoice))

                ' ラベルデータ
                csv.AddRecord(GetHeadLabelData(faceInvoice))

                'データ取得
                detailInfoList = faceInvoice.GetPrintDetailInfoList
                '２ページ目用・小改造
                If DETAIL_MAXCNT < detailInfoList.Count Then
                    ' The T5 marker goes before the detail rows and does not cut them. With 30
                    ' details against the limit of 27, one T5 record is followed by all 30 D1
                    ' records; at exactly 27 details no marker is written.
                    csv.AddRecord(SetOverflow1())
                End If
                For idxDetail = 0 To detailInfoList.Count - 1
                    detailInfo = CType(detailInfoList.Item(idxDetail), Business.Invoice.TO.DetailInfo)
                    'データを登録
                    csv.AddRecord(GetDetailInfoData(faceInvoice, detailInfo, mainBasicInfo))
                Next

                '' メイン集計情報の詳細情報
                totalInfoList = faceInvoice.GetTotalInfoList
                '２ページ目用・小改造
                iActiveCnt = 0
                ' Unlike the details, the totals are capped. The check runs at the top of each
                ' pass, so six D2 rows are written and a seventh entry triggers T6 and ends the
                ' loop. With 8 totals the output is six D2 rows plus T6; with exactly 6 there is
                ' no T6.
                For Each mainTotalInfo In totalInfoList
                    '２ページ目用・小改造
                    If iActiveCnt = 6 Then
                        csv.AddRecord(SetOverflow2())
                        iActiveCnt = 0
                        Exit For
                    End If

                    '集計情報
                    csv.AddRecord(GetMainTotalInfoData(faceInvoice, mainTotalInfo, mainBasicInfo))
                    ' The counter is incremented only after a D2 row is added, so it always equals
                    ' the number of D2 rows written so far.
                    iActiveCnt += 1
                Next

                '供給情報
                csv.AddRecord(GetSupplyInfoData(mainBasicInfo))

                '合計情報
                csv.AddRecord(GetMainTotalCollectionData(faceInvoice.GetTotalCollection))

                '特定入所者情報
                Try
                    ' The special-resident section needs the concrete OptionStyleInvoice type. For
                    ' any other implementation the cast throws, the Catch below takes the
                    ' exception, and no D3 or T3 record appears for that invoice. An exception
                    ' partway through the D3 loop keeps the rows already added but skips T3.
                    styleInvoice = CType(faceInvoice, Business.Invoice.OptionStyleInvoice)

                    '２ページ目用・小改造
                    specificDetailInfoList = styleInvoice.GetImprisonedPersonDetailList
                    ' Same rule as the details: with more than six entries T7 precedes the rows,
                    ' and every D3 row is still written.
                    If SPECIFIC_MAXCNT < specificDetailInfoList.Count Then
                        csv.AddRecord(SetOverflow3())
                    End If
                    For idxDetail = 0 To specificDetailInfoList.Count - 1
                        specificDetailInfo = CType(specificDetailInfoList.Item(idxDetail), Business.Invoice.TO.SpecificImprisonedPersonDetail)
                        'データを登録
                        csv.AddRecord(GetSpecificDetailInfoData(faceInvoice, specificDetailInfo, mainBasicInfo))
                    Next

                    'データを登録
                    csv.AddRecord(GetMainCollectionCostData(mainBasicInfo, styleInvoice.GetImprisonedPerson))
                Catch ex As Exception
                End Try

                '２ページ目用・小改造
                iActiveCnt = 0
                '減額明細情報
                For Each mainReductionInfo In reductionInfoList
                    ' Capped at three reductions: a fourth entry triggers T8 and stops the loop.
                    ' Each written reduction adds the GetMainReductionData list, which holds the
                    ' T4 tag and rate only for the first entry, followed by a D4 record.
                    If iActiveCnt = 3 Then
                        csv.AddRecord(SetOverflow4())
                        iActiveCnt = 0
                        Exit For
                    End If

                    'データを登録
                    csv.AddRecord(GetMainReductionData(iActiveCnt, mainReductionInfo))
                    'データを登録
                    csv.AddRecord(GetMainReductionInfoData(mainReductionInfo, mainBasicInfo))
                    ' Incremented after both records are added, so the next GetMainReductionData
                    ' call sees a non-zero count and adds no T4 tag or rate.
                    iActiveCnt += 1
                Next

                '特例居所用
                residenceDetailInfoList = faceInvoice.GetResidenceDetailInfoList
                '２ページ目用・小改造
                If RESIDENCE_MAXCNT < residenceDetailInfoList.Count Then
                    ' With more than 18 residence entries a T10 marker is written first; all D5
                    ' rows follow regardless.
                    csv.AddRecord(SetOverflow5())
                End If
                For idxDetail = 0 To residenceDetailInfoList.Count - 1
                    residenceDetailInfo = CType(residenceDetailInfoList.Item(idxDetail), Business.Invoice.TO.DetailInfo)
                    'データを登録
                    csv.AddRecord(GetResidenceInfoData(faceInvoice, residenceDetailInfo, mainBasicInfo))
                Next

            Next

            ' Reached only when every invoice has been processed; an exception thrown inside the
            ' loop skips this call.
            csv.Write()
        End Sub

        ''' <summary>
        ''' ヘッダデータを取得します
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <returns>ヘッダデータ</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds the H1 record in a fixed field order: tag, four style names, service month,
            ' three defrayer/beneficiary pairs, insurer number, office number, insured number,
            ' kana name, name, birth date, gender, care state, the old-measure field and the two
            ' period dates. GetHead is public, as is GetPage.
            Dim records As New ArrayList

            Dim f7sb As New InvoiceSevenSO
            Dim office As Business.Ledger.MOffice.TO.Office = basic.GetOffice
            Dim user As Business.Ledger.MUser.TO.User = basic.GetUser
            ' The style names come from a lookup keyed by both the style number and the service
            ' year-month.
            Dim identify As Business.ControlMaster.TO.IdentificationNo = f7sb.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

            records.Add("H1")

            records.Add(identify.GetStyleName)
            records.Add(identify.GetStyleFullName)
            records.Add(identify.GetStyleSubName)
            records.Add(identify.GetStyleSubName2)

            'サービスの種類（年月のこと）
            records.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))

            Dim idx1 As Short = 1
            ' Do...Loop While tests after the body, so with idx1 starting at 1 the body runs
            ' exactly three times. That gives six interleaved fields: defrayer 1, beneficiary 1,
            ' defrayer 2, beneficiary 2, defrayer 3, beneficiary 3.
            Do
                records.Add(basic.GetDefrayerNo(idx1))
                records.Add(basic.GetBeneficiaryNo(idx1))
                idx1 += 1S
            Loop While idx1 <= 3S

            records.Add(user.GetInsuranceNo)

            records.Add(office.GetOfficeNo)
            records.Add(user.GetInsuredNo)

            '2011/10/12 ヘッダバイト数制限
            'フリガナ
            records.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
            '氏名
            records.Add(Util.StringConverter.LeftB(user.GetName, 46))

            records.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
            records.Add(user.GetGenderName)

            '要介護状態区分等
            '↓被保険者要介護状態区分コードが「要介護(06)」以外は要介護状態区分名を表示
            records.Add(basic.GetCareStateName)


            '２００６年改正で旧措置者が削除
            If basic.GetStyleNo.Equals("08") Then
                ' Only style 08 fills the old-measure field. Every other style adds an empty
                ' string so that the later fields keep their positions.
                records.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
            Else
                records.Add(String.Empty)
            End If


            '認定期間
            records.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
            ' 資格喪失日 (介護被保険者でない場合は日付以外を印字する)  パラメから
            ' 要介護状態区分が保険対象外の場合(「06」の場合)  認定期間終了日を出力しない
            If "06".Equals(basic.GetCareStateCode) Then
                ' Care state code 06 blanks the end date while the start date is still printed.
                ' The empty string keeps the column in place.
                records.Add(String.Empty)
            Else
                records.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
            End If

            Return records
        End Function

        ''' <summary>
        ''' 基本情報（開始・終了、入退所）のデータを取得します
        ''' </summary>
        ''' <param name="styleInvoice">請求書共通の管理領域</param>
        ''' <returns>基本情報データ</returns>
        ''' <remarks></remarks>
        Private Function GetMainBasicData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO) As ArrayList

            ' Builds H2 from the style number. One group of styles gets start and end dates plus a
            ' cancel-reason name. A second group gets admission and leaving dates plus the day
            ' count of the first total entry. All other styles get blanks, the after-situation
            ' name, stay and overnight day counts, and the before-situation name.
            Dim records As New ArrayList
            Dim basic As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
            Dim styleNo As String = basic.GetStyleNo
            ' Item(0) is read before the Select Case for every style. The invoice therefore needs
            ' at least one total entry even when the chosen branch never uses it.
            Dim firstTotalInfo As Business.Invoice.TO.TotalInfo = CType(styleInvoice.GetTotalInfoList.Item(0), Business.Invoice.TO.TotalInfo)

            records.Add("H2")

            Select Case styleNo
                Case "03", "14", "27"
                    records.Add(basic.GetCreationTypeName)
                    records.Add(basic.GetSupportOfficeNo)
                    ' 開始年月日
                    records.Add(Util.DateUtil.ToJapaneseDate(basic.GetStartYmd))
                    ' 中止年月日
                    records.Add(Util.DateUtil.ToJapaneseDate(basic.GetEndYmd))
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    ' 中止理由
                    records.Add(GetCancelReasonList(basic))
                Case "04", "05", "06", "15", "16", "17", "22", "23", "25", "29", "30"
                    records.Add(basic.GetCreationTypeName)
                    records.Add(basic.GetSupportOfficeNo)
                    ' 入所年月日
                    records.Add(Util.DateUtil.ToJapaneseDate(basic.GetHospitalizationYmd))
                    ' 退所年月日
                    records.Add(Util.DateUtil.ToJapaneseDate(basic.GetLeavingHospitalYmd))
                    records.Add(String.Empty)
                    ' 合計日数
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(firstTotalInfo.GetServiceDays))
                Case Else
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    records.Add(String.Empty)
                    ' 退所後の状況
                    records.Add(GetAfterSituationList(basic))
                    ' 入所実日数
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(basic.GetHospitalizationDays))
                    ' 外泊日数
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(basic.GetStayingOutOvernightDays))
                    ' 入所前の状況
                    records.Add(GetBeforeSituationList(basic))
            End Select

            Return records
        End Function

        ''' <summary>
        ''' メイン集計情報の詳細を取得する
        ''' </summary>
        ''' <param name="styleInvoice">請求書共通の管理領域</param>
        ''' <param name="mainTotalInfo">メイン集計情報</param>
        ''' <returns>データ次第</returns>
        ''' <remarks></remarks>
        Private Function GetMainTotalInfoData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO, _
                                         ByVal mainTotalInfo As Business.Invoice.TO.TotalInfo, _
                                         ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds one D2 record per total entry: kind code and name, days, plan and limit
            ' units, total units, three public-expense unit prices, unit price, insurance claim
            ' and user share, then public claims 1 to 3 and public user shares 1 to 3. The unit
            ' price is divided by 100 and printed with two decimals, so a stored 1072 prints as
            ' 10.72.
            Dim records As New ArrayList
            Dim f7sb As New InvoiceSevenSO
            ' The kind name is looked up for each row by kind code and service month, through a
            ' new InvoiceSevenSO each time.
            Dim ServiceKind As Business.Master.TO.ServiceKind = f7sb.GetServiceKind(mainTotalInfo.GetServiceKindCode, basic.GetServiceYmm)

            '■続紙明細データ【様式 １（紙）】も参照
            records.Add("D2")
            ' サービス種類コード
            records.Add(mainTotalInfo.GetServiceKindCode)
            ' サービス種類名
            records.Add(ServiceKind.GetServiceKindName)
            ' 合計日数
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetServiceDays))
            ' 計画単位数
            records.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetPlanUnits))
            ' 限度額対象額-管理単位数
            records.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagement))
            ' 限度額対象額- 管理外単位数
            records.Add(ToStyleNoLimitAmountManagementOffEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagementOff))
            ' 合計単位数
            records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainTotalInfo.GetTotalUnitage))
            ' 公費1 円/単位
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(1)))
            ' 公費2 円/単位
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(2)))
            ' 公費3 円/単位
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(3)))
            ' 1単位の単価
            records.Add((mainTotalInfo.GetUnitPrice / 100).ToString("#0.00"))
            ' 保険請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceAmountClaimed))
            ' 保険本人負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceUserWeightedAmount))

            ' 公費1 請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(1)))
            ' 公費2 請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(2)))
            ' 公費3 請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(3)))
            ' 公費1 本人負担金
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(1)))
            ' 公費2 本人負担金
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(2)))
            ' 公費3 本人負担金
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(3)))

            Return records
        End Function

        ''' <summary>
        ''' Builds one D1 record: the service code as kind-item, the service name cut by LeftB to
        ''' 64, the unitage text, count and units, then count and units for public expenses 1 to 3,
        ''' and finally the recapitulation text.
        ''' </summary>
        Private Function GetDetailInfoData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO, _
                                        ByVal detail As Business.Invoice.TO.DetailInfo, _
                                        ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            Dim records As New ArrayList

            Dim f7sb As New InvoiceSevenSO

            records.Add("D1")

            ' サービス内容（サービス種類コード、サービス項目コード）
            records.Add(detail.GetServiceKindCode & "-" & detail.GetServiceItemCode)
            ' サービス名
            records.Add(Util.StringConverter.LeftB(DirectCast(detail.GetCareService, Business.Master.TO.Service).GetServiceName, 64))
            ' 結合単位数がマスタ情報優先の場合数値を文字列にして表示
            records.Add(Util.StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage, Util.StringConverter.editMode.Edit_Master_comma))
            ' 提供回数
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount))
            ' 単位数
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage))

            '● 公費情報（公費1～3）
            For idxPublic As Short = 1 To 3S
                ' 公費 提供回数
                records.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(idxPublic)))
                ' 公費 単位数×回数
                records.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(idxPublic)))
            Next

            ' 摘要
            Try
                ' If the detail is an InvoiceSevenDetailInfoSOConsult, its GetRecapitulation is
                ' used. Any other DetailInfo makes the CType throw, and the Catch falls back to
                ' the base method, so every D1 row gets a recapitulation field.
                records.Add(CType(detail, Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())
            Catch ex As Exception
                records.Add(detail.GetRecapitulation())
            End Try

            Return records
        End Function

        Private Function GetSupplyInfoData(ByVal supplyInfo As Business.Invoice.TO.BasicInfo) As ArrayList

            Dim records As New ArrayList

            '●給付額等の情報
            records.Add("T1")
            ' T1 carries an empty second field ahead of the three benefit rates, which are read by
            ' index 1 to 3.
            records.Add(String.Empty)
            '' 給付率１
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(1)))
            '' 給付率２
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(2)))
            '' 給付率３
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(3)))

            Return records
        End Function

        Private Function GetMainTotalCollectionData(ByVal mainTotalCollection As Business.Invoice.TO.TotalCollection) As ArrayList

            ' Invoice-wide totals from GetTotalCollection, in the same order as the D2 amount
            ' fields: claimed amount, user share, public claims 1 to 3, then public user shares 1
            ' to 3.
            Dim records As New ArrayList

            ' メイン合計情報
            records.Add("T2")
            ' 合計請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetAmountClaimed))
            ' 合計本人負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetUserWeightedAmount))

            ' 公費1　請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(1)))
            ' 公費2　請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(2)))
            ' 公費3　請求額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(3)))
            ' 公費1　本人負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(1)))
            ' 公費2　本人負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(2)))
            ' 公費3　本人負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(3)))

            Return records
        End Function

        Private Function GetSpecificDetailInfoData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO, _
                                        ByVal specific As Business.Invoice.TO.SpecificImprisonedPersonDetail, _
                                        ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList


            ' Builds one D3 record per special-resident detail. Three of its amounts go through
            ' ToLifeInsuranceEdit, so their zero handling depends on the user rather than on the
            ' style.
            Dim records As New ArrayList

            Dim f7sb As New InvoiceSevenSO

            records.Add("D3")

            ' Style 28 emits 14 blanks. This matches the 14 fields of the other branch (seven
            ' values, three pairs of public-expense days and amounts, and the user amount), so the
            ' row keeps the same width.
            If basic.GetStyleNo().Equals("28") Then
                '補助情報として作成しているので帳票上は空欄とする
                For i As Short = 1 To 14S
                    records.Add("")
                Next i
            Else
                ' サービス内容（サービス種類コード、サービス項目コード）
                records.Add(specific.GetServiceKindCode & "-" & specific.GetServiceItemCode)
                ' サービス名
                ' 2011/12/15 サービス名半角12文字分対応
                records.Add(Util.StringConverter.LeftB(DirectCast(specific.GetCareService, Business.Master.TO.Service).GetServiceName, 28))
                ' 費用単価
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice))
                ' 負担限度額
                records.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit, basic))
                ' 日数
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetDays))
                ' 費用額
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost))
                ' 保険請求額
                records.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed, basic))

                ' Public expenses 1 to 3 each add days and then the user amount, six fields in
                ' all, placed before the final user-share field.
                For idxPublic As Short = 1 To 3S
                    ' 公費日数
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(idxPublic)))
                    ' 公費分本人負担額
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(idxPublic)))
                Next

                ' 利用者負担額
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount))
            End If

            Return records
        End Function

        Private Function GetMainCollectionCostData(ByVal basic As Business.Invoice.TO.BasicInfo, _
                                                   ByVal mainSpecific As Business.Invoice.TO.SpecificImprisonedPerson) As ArrayList

            Dim records As New ArrayList

            ' 特定入所者情報詳細（合計）
            records.Add("T3")

            ' 特定入所者情報（１ページ用）
            If basic.GetStyleNo().Equals("28") Then
                ' Style 28 again gets only blanks, here 12. That equals the other branch's two
                ' totals, three triples for the public expenses and the user total.
                For idxPublic As Short = 1 To 12S
                    records.Add("")
                Next
            Else

                ' 費用額合計
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainSpecific.GetCostAmountTotal))
                ' 保険請求額合計
                records.Add(ToLifeInsuranceEdit(mainSpecific.GetInsuranceAmountClaimedTotal, basic))

                ' 公費負担額合計・本人負担月額・公費請求額
                For idxPublic As Short = 1 To 3S
                    ' Each public expense adds three fields in the order load total, monthly
                    ' personal sum, claimed amount, so expense 1 fills the first three of the nine
                    ' slots.
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseLoadAmountTotal(idxPublic)))
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPersonLoadMonthlySum(idxPublic)))
                    records.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseAmountClaimed(idxPublic)))
                Next

                ' 利用者負担額合計
                records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainSpecific.GetUserWeightedAmountTotal))
            End If

            Return records

        End Function

        ''' <summary>
        ''' 減額率
        ''' </summary>
        ''' <param name="iActiveCnt"></param>
        ''' <param name="mainReductionInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetMainReductionData(ByVal iActiveCnt As Integer, _
                                              ByVal mainReductionInfo As Business.Invoice.TO.ReductionInfo) As ArrayList
            ' Only the first reduction (counter 0) gets the T4 tag and its rate; for later ones
            ' the returned list is empty. The rate is divided by 10 and shown with one decimal, so
            ' 25 prints as 2.5.
            Dim records As New ArrayList

            If iActiveCnt = 0 Then
                records.Add("T4")
                records.Add((mainReductionInfo.GetReductionRate / 10).ToString("#0.0"))
            End If
            Return records
        End Function


        Private Function GetMainReductionInfoData(ByVal mainReductionInfo As Business.Invoice.TO.ReductionInfo, _
                                                  ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' D4 record for one reduction: kind code, kind name cut by LeftB to 28, total user
            ' share, reduction amount, share after reduction, and remarks.
            Dim records As New ArrayList

            Dim f7sb As New InvoiceSevenSO
            ' Same month-keyed kind lookup as the D2 rows, done once per reduction.
            Dim ServiceKind As Business.Master.TO.ServiceKind = f7sb.GetServiceKind(mainReductionInfo.GetServiceKindCode, basic.GetServiceYmm)

            records.Add("D4")
            records.Add(mainReductionInfo.GetServiceKindCode)
            ' サービス名
            records.Add(Util.StringConverter.LeftB(ServiceKind.GetServiceKindName, 28))
            ' 本人負担総額
            records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedTotal))
            ' 減額額
            records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetAmountReduction))
            ' 減額後の利用者負担額
            records.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedAmountAfterReduces))
            ' 備考
            records.Add(mainReductionInfo.GetRemarks)

            Return records
        End Function

        ''' <summary>
        ''' Increments the caller's page number before adding it, so T9 carries the total first and
        ''' the new page second. Entering with 3 writes the total and then 4, and leaves the
        ''' caller's variable at 4; two invoices starting from 0 get pages 1 and 2.
        ''' </summary>
        Public Function GetPage(ByRef iPageNum As Integer, ByVal iTotalPage As Integer) As ArrayList
            Dim records As New ArrayList
            records.Add("T9")
            records.Add(iTotalPage)
            iPageNum += 1
            records.Add(iPageNum)
            Return records
        End Function

        ''' <summary>
        ''' SetOverflow1, 3 and 5 pair a tag with NextPageMessage for sections whose rows are all
        ''' still written. SetOverflow2 and 4 pair a tag with OverflowMessage for sections that
        ''' CreateCsv cuts off.
        ''' </summary>
        Private Function SetOverflow1() As ArrayList
            Dim records As New ArrayList
            records.Add("T5")
            records.Add(Util.StringConverter.NextPageMessage)
            Return records
        End Function

        ''' <summary>
        ''' T6 follows the sixth D2 row when more totals exist.
        ''' </summary>
        Private Function SetOverflow2() As ArrayList
            Dim records As New ArrayList
            records.Add("T6")
            records.Add(Util.StringConverter.OverflowMessage)
            Return records
        End Function

        ''' <summary>
        ''' T7 precedes the D3 rows when there are more than six.
        ''' </summary>
        Private Function SetOverflow3() As ArrayList
            Dim records As New ArrayList
            records.Add("T7")
            records.Add(Util.StringConverter.NextPageMessage)
            Return records
        End Function

        ''' <summary>
        ''' T8 follows the third reduction when more exist.
        ''' </summary>
        Private Function SetOverflow4() As ArrayList
            Dim records As New ArrayList
            records.Add("T8")
            records.Add(Util.StringConverter.OverflowMessage)
            Return records
        End Function

        'サービス終了事由の取得
        Private Function GetCancelReasonList(ByVal basic As Business.Invoice.TO.BasicInfo) As String
            ' Linear scan of the month's cancel-reason code list. The first entry whose code
            ' equals the invoice's reason supplies the name; no match leaves the empty string.
            Dim srtMihokenCancelRiyu As String = String.Empty
            Dim invoiceSB As New InvoiceSevenSO
            Dim canCelReasonList As System.Collections.IList = invoiceSB.GetCancelReasonList(basic.GetServiceYmm)
            Dim discontinuaranceReason As String = basic.GetDiscontinuaranceReason

            For Each x As Business.ControlMaster.TO.CodeName In canCelReasonList
                ' Equals is called on the list's code, so a reason of Nothing never matches and
                ' the result stays empty.
                If x.GetCode.Equals(discontinuaranceReason) = True Then
                    srtMihokenCancelRiyu = x.GetName
                    Exit For
                End If
            Next

            Return srtMihokenCancelRiyu
        End Function

        'ー入院の場合ーサービス終了後の状況
        Private Function GetAfterSituationList(ByVal basic As Business.Invoice.TO.BasicInfo) As String
            ' Same lookup pattern against the month's after-situation codes, keyed by
            ' GetLeavingHospital.
            Dim strAfterSituation As String = String.Empty
            Dim invoiceSB As New InvoiceSevenSO
            Dim afterSituationList As System.Collections.IList = invoiceSB.GetAfterSituations(basic.GetServiceYmm)
            Dim leaveingHospital As String = basic.GetLeavingHospital

            For Each x As Business.ControlMaster.TO.CodeName In afterSituationList
                If x.GetCode.Equals(leaveingHospital) = True Then
                    strAfterSituation = x.GetName
                    Exit For
                End If
            Next

            Return strAfterSituation
        End Function

        '<入所>サービスを終了する前月(事由と場所)
        Private Function GetBeforeSituationList(ByVal basic As Business.Invoice.TO.BasicInfo) As String
            ' Same pattern against the before-situation codes, keyed by GetComingHospital.
            Dim strBeforeSituation As String = String.Empty
            Dim invoiceSB As New InvoiceSevenSO
            Dim beforeSituationList As System.Collections.IList = invoiceSB.GetBeforeSituations(basic.GetServiceYmm)
            Dim goingHospital As String = basic.GetComingHospital

            For Each x As Business.ControlMaster.TO.CodeName In beforeSituationList
                If x.GetCode.Equals(goingHospital) = True Then
                    strBeforeSituation = x.GetName
                    Exit For
                End If
            Next

            Return strBeforeSituation
        End Function

        ' スタイル計画単位数を指定された型式で編集する
        Private Function ToStyleNoPlanLimitAmountManagementEdit(ByVal styleNo As String, ByVal value As Long) As String

            ' Styles 07, 18, 19, 08, 09, 31 and 10 use the ZeroToSpace converter, and every other
            ' style uses ZeroToZero. This editor serves both the plan-unit and the managed-unit
            ' column.
            ToStyleNoPlanLimitAmountManagementEdit = String.Empty
            Select Case styleNo
                Case "07", "18", "19", "08", "09", "31", "10"
                    ToStyleNoPlanLimitAmountManagementEdit = Util.StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    ToStyleNoPlanLimitAmountManagementEdit = Util.StringConverter.ToCommaEditZeroToZero(value)
            End Select

        End Function

        ' スタイル計画単位数を指定された型式で編集する
        Private Function ToStyleNoLimitAmountManagementOffEdit(ByVal styleNo As String, ByVal value As Long) As String

            ' Same split as the plan-unit editor, except that styles 20 and 21 also take
            ' ZeroToSpace here. For those two styles the off-management column is therefore
            ' converted differently from the two columns before it.
            ToStyleNoLimitAmountManagementOffEdit = String.Empty
            Select Case styleNo
                Case "07", "18", "19", "20", "21", "08", "09", "31", "10"
                    ToStyleNoLimitAmountManagementOffEdit = Util.StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    ToStyleNoLimitAmountManagementOffEdit = Util.StringConverter.ToCommaEditZeroToZero(value)
            End Select
        End Function

        ' 生活保護の有無により金額を編集する
        Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As Business.Invoice.TO.BasicInfo) As String

            ToLifeInsuranceEdit = String.Empty

            ' Users flagged IsLifeInsurance get the ZeroToSpace converter, and all others get
            ' ZeroToZero. It is applied to the load limit, the insurance claim and the insurance
            ' claim total of the special-resident records.
            If basic.GetUser.IsLifeInsurance Then
                Return Util.StringConverter.ToCommaEditZeroToSpace(value)
            Else
                Return Util.StringConverter.ToCommaEditZeroToZero(value)
            End If

        End Function

        ''' <summary>
        ''' 単位・サービス単位数以降のデータを取得します
        ''' </summary>
        ''' <param name="styleInvoice"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetHeadLabelData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO) As ArrayList

            ' H3 carries six labels that depend on the style, followed by three fixed unit-column
            ' labels.
            Dim records As New ArrayList
            Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo

            records.Add("H3")

            '●ヘッダラベルの内容
            Select Case styleNo
                ' Styles 27 and 28 share one label set. A style in none of the Case lists adds
                ' none of the six labels, leaving only the tag and the three fixed labels.
                Case "03", "04", "05", "29", "06", "18", "20", "22", "25", "08", "09", "31", "10"
                    records.Add("要介護状態区分")
                    records.Add("居宅サービス計画")
                    records.Add("給付費明細欄")
                    records.Add("（住所地特例） 給付費明細欄")
                    records.Add("⑫保険請求額")
                    records.Add("保険")
                Case "14", "15", "16", "30", "17", "19", "21", "23"
                    records.Add("要支援状態区分")
                    records.Add("介護予防サービス計画")
                    records.Add("給付費明細欄")
                    records.Add("（住所地特例） 給付費明細欄")
                    records.Add("⑫保険請求額")
                    records.Add("保険")
                Case "27"
                    records.Add("要支援状態区分等")
                    records.Add("介護予防サービス計画")
                    records.Add("事業費明細欄")
                    records.Add("事業費明細欄（住所地特例）")
                    records.Add("⑫事業費請求額")
                    records.Add("事業")
                Case "28"
                    records.Add("要支援状態区分等")
                    records.Add("介護予防サービス計画")
                    records.Add("事業費明細欄")
                    records.Add("事業費明細欄（住所地特例）")
                    records.Add("⑫事業費請求額")
                    records.Add("事業")
            End Select

            '計画単位数
            records.Add("④計画単位数")
            '管理単位数
            records.Add("⑤限度額管理対象単位数")
            '管理外単位数
            records.Add("⑥限度額管理対象外単位数")

            Return records
        End Function

        Private Function GetResidenceInfoData(ByVal styleInvoice As Business.Benefit.IStyleInvoiceSevenSO, _
                                        ByVal ResidenceDetailInfo As Business.Invoice.TO.DetailInfo, _
                                        ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds one D5 record with the same fields as D1 and the user's address inserted
            ' before the recapitulation. The Consult cast and its fallback work as in
            ' GetDetailInfoData.
            Dim records As New ArrayList

            Dim f7sb As New InvoiceSevenSO

            records.Add("D5")
            ' サービス内容（サービス種類コード、サービス項目コード）
            records.Add(ResidenceDetailInfo.GetServiceKindCode & "-" & ResidenceDetailInfo.GetServiceItemCode)
            ' サービス名
            records.Add(Util.StringConverter.LeftB(DirectCast(ResidenceDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceName, 64))
            ' 結合単位数がマスタ情報優先の場合数値を文字列にして表示
            records.Add(Util.StringConverter.ToCommaEditSpaceToSpace(ResidenceDetailInfo.GetCSVUnitage, Util.StringConverter.editMode.Edit_Master_comma))

            ' 提供回数
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceCount))
            ' 単位数
            records.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceUnitage))

            '● 公費情報（公費1～3）
            For idxPublic As Short = 1 To 3S
                ' 公費 提供回数
                records.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseCount(idxPublic)))
                ' 公費 単位数×回数
                records.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseServiceUnitage(idxPublic)))
            Next

            ' 住所
            records.Add(ResidenceDetailInfo.GetUserAddress())

            ' 摘要
            Try
                records.Add(CType(ResidenceDetailInfo, Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation())
            Catch ex As Exception
                records.Add(ResidenceDetailInfo.GetRecapitulation())
            End Try

            Return records
        End Function

        ''' <summary>
        ''' T10 precedes the D5 rows when there are more than 18.
        ''' </summary>
        Public Function SetOverflow5() As ArrayList
            Dim records As New ArrayList
            records.Add("T10")
            records.Add(Util.StringConverter.NextPageMessage)
            Return records
        End Function

    End Class

End Namespace
