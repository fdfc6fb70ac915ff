' Turns a list of care-service invoices into one CSV file through CsvWriter, one block of records
' per invoice, each record a list of fields that begins with a record id such as "H1", "D1" or
' "T9". CreateCsv picks row limits and a template record from the style number, then for each
' invoice calls the Get* builders in a fixed order: header, page, basic items, labels, detail
' rows, totals, specific-resident rows, reductions and residence rows. The builders look up master
' names through a new Basic instance and format numbers through Util.StringConverter. Every record
' is held in the writer until CreateCsv calls Write once at the end. The page counter passed by
' reference is shared with the caller and goes up by one per invoice.
Namespace Print
    Public Class BasicReportWrite

        ''' <summary>
        ''' Set only by the constructor and handed to a new CsvWriter on each CreateCsv call, so one
        ''' instance writes to the same path and file name every time.
        ''' </summary>
        Private filePath As String
        Private fileName As String
        ''' <summary>
        ''' These constants are row limits that CreateCsv picks per style and compares with list
        ''' counts; SPECIFICMAXCNT567 (12) is also used by GetMainCollectionCostData as its count of
        ''' blank fields.
        ''' </summary>
        Const DETAILMAXCNT123 As Integer = 18
        Const DETAILMAXCNT458 As Integer = 21
        Const DETAILMAXCNT679 As Integer = 24
        Const DETAILMAXCNT10 As Integer = 42
        Const DETAILMAXCNT11TO12 As Integer = 39
        Const DETAILMAXCNT13 As Integer = 27
        Const SPECIFICMAXCNT34 As Integer = 8
        Const SPECIFICMAXCNT567 As Integer = 12
        Const SPECIFICMAXCNT89 As Integer = 11
        Const RESIDENCEMAXCNT12 As Integer = 8
        Const RESIDENCEMAXCNT13 As Integer = 18
        Const SOCIETYMAXCNT12 As Integer = 7
        Const SOCIETYMAXCNT34 As Integer = 5

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Builds and writes the whole file. The style number fixes the limits and the first
        ''' record; the invoices must belong to that style, because each builder reads its own style
        ''' number from the invoice. iPageNum comes back raised by the number of invoices in
        ''' styleInvoiceList.
        ''' </summary>
        Public Sub CreateCsv(ByVal iTotalPage As Integer, ByVal styleInvoiceList As IList, ByVal styleNo As String, ByRef iPageNum As Integer)
            Dim csv As New CsvWriter(filePath, fileName)
            Dim nMainTotalCnt As Integer = 0
            Dim basicInfo As Business.Invoice.TO.BasicInfo = Nothing
            Dim detailInfoList As IList = New ArrayList
            Dim detailInfo As New Business.Invoice.TO.DetailInfo
            Dim newdetailInfoList As IList = New ArrayList
            Dim newdetailInfo As Business.Invoice.TO.DetailInfo = New Business.Invoice.TO.DetailInfo
            Dim totalInfoList As IList = New ArrayList
            Dim optionInvoice As Business.Invoice.OptionStyleInvoice = Nothing
            Dim imprisonedPersonDetailList As IList = New ArrayList
            Dim imprisonedPersonDetail As Business.Invoice.TO.SpecificImprisonedPersonDetail = New Business.Invoice.TO.SpecificImprisonedPersonDetail
            Dim reductionInfoList As IList = New ArrayList

            ' Limits left at 0 by the Select below stay 0, so for those styles any residence or
            ' specific row triggers its overflow record, and any reduction row stops the reduction
            ' loop at once.
            Dim detailMaxcount As Integer = 0
            Dim specificMaxcount As Integer = 0
            Dim residenceMaxcntCal As Integer = 0
            Dim reductionMaxcount As Integer = 0
            Dim dataNo As New ArrayList

            ' A style number that matches no case leaves every limit at 0 and dataNo empty, so the
            ' first record added is an empty list.
            Select Case styleNo
                Case "03", "14"
                    detailMaxcount = DETAILMAXCNT123
                    residenceMaxcntCal = RESIDENCEMAXCNT12
                    reductionMaxcount = SOCIETYMAXCNT12
                    dataNo.Add("XML_ID=""Basic"" XML_File=""Basic.xml""")
                Case "27"
                    detailMaxcount = DETAILMAXCNT123
                    residenceMaxcntCal = RESIDENCEMAXCNT12
                    reductionMaxcount = SOCIETYMAXCNT12
                    dataNo.Add("XML_ID=""Basic2"" XML_File=""Basic2.xml""")
                Case "04", "15"
                    detailMaxcount = DETAILMAXCNT123
                    specificMaxcount = SPECIFICMAXCNT34
                    reductionMaxcount = SOCIETYMAXCNT34
                    dataNo.Add("XML_ID=""Basic3"" XML_File=""Basic3.xml""")
                Case "08"
                    detailMaxcount = DETAILMAXCNT458
                    specificMaxcount = SPECIFICMAXCNT34
                    reductionMaxcount = SOCIETYMAXCNT34
                    dataNo.Add("XML_ID=""Basic4"" XML_File=""Basic4.xml""")
                Case "05", "16", "06", "17"
                    detailMaxcount = DETAILMAXCNT458
                    specificMaxcount = SPECIFICMAXCNT567
                    dataNo.Add("XML_ID=""Basic5"" XML_File=""Basic5.xml""")
                Case "09"
                    detailMaxcount = DETAILMAXCNT679
                    specificMaxcount = SPECIFICMAXCNT567
                    dataNo.Add("XML_ID=""Basic6"" XML_File=""Basic6.xml""")
                Case "10"
                    detailMaxcount = DETAILMAXCNT679
                    specificMaxcount = SPECIFICMAXCNT567
                    dataNo.Add("XML_ID=""Basic7"" XML_File=""Basic7.xml""")
                Case "29", "30"
                    detailMaxcount = DETAILMAXCNT458
                    specificMaxcount = SPECIFICMAXCNT89
                    dataNo.Add("XML_ID=""Basic8"" XML_File=""Basic8.xml""")
                Case "31"
                    detailMaxcount = DETAILMAXCNT679
                    specificMaxcount = SPECIFICMAXCNT89
                    dataNo.Add("XML_ID=""Basic9"" XML_File=""Basic9.xml""")
                Case "07", "19", "18"
                    detailMaxcount = DETAILMAXCNT10
                    dataNo.Add("XML_ID=""Basic10"" XML_File=""Basic10.xml""")
                Case "20", "21"
                    detailMaxcount = DETAILMAXCNT11TO12
                    dataNo.Add("XML_ID=""Basic11"" XML_File=""Basic11.xml""")
                Case "22", "23", "25"
                    detailMaxcount = DETAILMAXCNT11TO12
                    dataNo.Add("XML_ID=""Basic12"" XML_File=""Basic12.xml""")
                Case "28"
                    detailMaxcount = DETAILMAXCNT13
                    residenceMaxcntCal = RESIDENCEMAXCNT13
                    dataNo.Add("XML_ID=""Basic13"" XML_File=""Basic13.xml""")
            End Select

            ' The template record is added once, before any invoice, so it stays the first record
            ' of the file whatever the number of invoices.
            csv.AddRecord(dataNo)

            For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoiceList
                ' basicInfo is read once per invoice and passed on to the builders that need the
                ' style number, service month, user or office.
                basicInfo = styleInvoice.GetBasicInfo()

                ' [1.ヘッダレコード]
                csv.AddRecord(Me.GetHead(basicInfo))

                ' [2.ページ総数]
                csv.AddRecord(Me.GetPage(iTotalPage, iPageNum))

                ' [3. メイン請求]
                '　[3.1. 基本項目]
                csv.AddRecord(GetMainBasicData(styleInvoice))
                ' Record order per invoice: H1, T9, H2, H3, H4, an optional T5 and the D1 rows,
                ' the D2 rows with an optional T6, T1, T2, then T7/D3/T3, T4/D4/T8, and T10/D5.
                csv.AddRecord(Me.GetHeadLabelData(styleInvoice))

                ' GetHeadData adds only its id for styles other than 29, 30 and 31, so for most
                ' styles this record holds one field.
                csv.AddRecord(Me.GetHeadData(styleInvoice))
                ' [3.2. 明細レコード]
                detailInfoList = styleInvoice.GetPrintDetailInfoList()

                ' The T5 marker is placed before the detail rows and does not cut them: with style
                ' "03" (limit 18) and 20 rows, T5 is written and all 20 D1 records follow.
                If detailMaxcount < detailInfoList.Count Then
                    csv.AddRecord(SetOverflow1())
                End If

                ' The index loop runs zero times on an empty list, so no D1 record is written
                ' then.
                For index As Integer = 0 To detailInfoList.Count - 1
                    detailInfo = CType(detailInfoList(index), Business.Invoice.TO.DetailInfo)
                    csv.AddRecord(Me.GetDetailInfoData(styleInvoice, detailInfo, basicInfo))
                Next

                ' [3.3. 総括レコード]
                totalInfoList = styleInvoice.GetTotalInfoList()
                Dim syoguksnInfoList As ArrayList = New ArrayList
                ' This list is fetched but not passed to any call in this method.
                syoguksnInfoList = styleInvoice.GetDetailInfoListForSyoguksn()
                nMainTotalCnt = 0
                For Each mainTotalInfo As Business.Invoice.TO.TotalInfo In totalInfoList

                    ' 総括6行を超えたらオーバーフロー
                    If nMainTotalCnt = 6 Then
                        ' The check runs at the top of the next pass, so with 8 totals rows six D2
                        ' records are written, the 7th pass adds T6 and leaves, and the 8th row is
                        ' never read; with exactly 6 rows no T6 is written.
                        csv.AddRecord(Me.SetOverflow2())
                        nMainTotalCnt = 0
                        Exit For
                    End If

                    csv.AddRecord(Me.GetMainTotalInfoData(styleInvoice, mainTotalInfo, basicInfo))
                    nMainTotalCnt += 1
                Next

                ' T1 gets the whole totals list, including rows past the sixth that were left out
                ' of the D2 records.
                csv.AddRecord(Me.GetSupplyInfoData(basicInfo, totalInfoList))

                ' [3.4. 総括集計レコード]
                csv.AddRecord(Me.GetMainTotalCollectionData(styleInvoice.GetTotalCollection()))

                ' [3.5. 特定入所受給者明細レコード]
                Try
                    ' CType throws when the invoice is not an OptionStyleInvoice; the empty Catch
                    ' then goes on to the reduction section, so that invoice gets no T7, D3 or T3
                    ' records. If an exception comes after some D3 records were added, those
                    ' records stay in the file.
                    optionInvoice = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
                    imprisonedPersonDetailList = optionInvoice.GetImprisonedPersonDetailList()

                    ' As with T5, the T7 marker comes before the D3 rows, and all of them are
                    ' still written.
                    If specificMaxcount < imprisonedPersonDetailList.Count Then
                        csv.AddRecord(Me.SetOverflow3())
                    End If

                    For index As Integer = 0 To imprisonedPersonDetailList.Count - 1
                        imprisonedPersonDetail = CType(imprisonedPersonDetailList(index), Business.Invoice.TO.SpecificImprisonedPersonDetail)
                        csv.AddRecord(Me.GetSpecificDetailInfoData(styleInvoice, imprisonedPersonDetail, basicInfo))
                    Next
                    ' [3.6. 特定入所受給者明細集計レコード]

                    csv.AddRecord(Me.GetMainCollectionCostData(basicInfo, optionInvoice.GetImprisonedPerson()))
                Catch ex As Exception

                End Try

                ' [3.7. 減額レコード]
                reductionInfoList = styleInvoice.GetReductionList()
                ' The same counter is reused for reductions; its value 0 on the first pass is what
                ' makes GetMainReductionData emit the T4 rate record.
                nMainTotalCnt = 0

                For Each mainReductionInfo As Business.Invoice.TO.ReductionInfo In reductionInfoList

                    ' 上限を超えたらオーバーフロー
                    If nMainTotalCnt = reductionMaxcount Then
                        ' With reductionMaxcount 7 (styles 03, 14, 27) and 9 rows, seven rows are
                        ' written and the 8th pass adds T8 and stops. With a limit of 0, as for
                        ' style "05", the first pass already meets 0 = 0, so only T8 is written
                        ' and no D4 record.
                        csv.AddRecord(Me.SetOverflow4())
                        nMainTotalCnt = 0
                        Exit For
                    End If

                    ' 減額率
                    csv.AddRecord(Me.GetMainReductionData(nMainTotalCnt, mainReductionInfo))

                    ' 減額集計レコード
                    csv.AddRecord(Me.GetMainReductionInfoData(mainReductionInfo, basicInfo))
                    ' Each pass adds two records: the output of GetMainReductionData, which is an
                    ' empty list after the first pass, and one D4 record.
                    nMainTotalCnt += 1
                Next

                ' [3.8. 住所地特例等レコード]

                newdetailInfoList = styleInvoice.GetResidenceDetailInfoList()
                ' residenceMaxcntCal is 8 for 03, 14 and 27, 18 for 28, and 0 for all other
                ' styles, so for those styles any residence row brings a T10 marker; all rows are
                ' written either way.
                If residenceMaxcntCal < newdetailInfoList.Count Then
                    csv.AddRecord(SetOverflow5())
                End If

                For index As Integer = 0 To newdetailInfoList.Count - 1
                    newdetailInfo = CType(newdetailInfoList(index), Business.Invoice.TO.DetailInfo)
                    csv.AddRecord(Me.GetResidenceInfoData(styleInvoice, newdetailInfo, basicInfo))
                Next

            Next

            ' Write runs once, after every invoice has been added; an exception from a builder
            ' before this point means Write is never reached.
            csv.Write()
        End Sub

        '2.ヘッダレコード
        Public Function GetHead(ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds the H1 record: style names from the identification master, the service month,
            ' three defrayer/beneficiary number pairs, user and office numbers, name fields, birth
            ' date, gender, care state, old-measure state and the insurance period.
            Dim params As ArrayList = New ArrayList
            Dim basicFile As Basic = New Basic

            Dim office As Business.Ledger.MOffice.TO.Office = basic.GetOffice()
            Dim user As Business.Ledger.MUser.TO.User = basic.GetUser()

            Dim identificationNo As Business.ControlMaster.TO.IdentificationNo

            ' The identification master is looked up by style and service month, so the titles
            ' depend on both values.
            identificationNo = basicFile.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

            'id("H1")
            params.Add("H1")
            '票面種類名称
            params.Add(identificationNo.GetStyleName)
            'タイトル
            params.Add(identificationNo.GetStyleFullName)
            '副題名
            params.Add(identificationNo.GetStyleSubName)
            '副題名2
            params.Add(identificationNo.GetStyleSubName2)
            '対象年月
            params.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))
            '負担者番号・受給者番号
            For index As Short = 1 To 3
                ' Indexes 1 to 3 give six fields here, number pairs in the order defrayer then
                ' beneficiary.
                params.Add(basic.GetDefrayerNo(index))      '負担者番号
                params.Add(basic.GetBeneficiaryNo(index))      '受給者番号
            Next
            '被保険者番号
            params.Add(user.GetInsuranceNo)
            '事業所番号
            params.Add(office.GetOfficeNo)
            '被保険者証番号
            params.Add(user.GetInsuredNo)
            'フリガナ
            params.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
            '氏名
            params.Add(Util.StringConverter.LeftB(user.GetName, 46))
            '生年月日
            params.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
            '性別
            params.Add(user.GetGenderName)
            '要介護状態区分
            params.Add(basic.GetCareStateName)
            '旧措置入所者状態
            If basic.GetStyleNo.Equals("08") Then
                ' Only style "08" fills the old-measure field; for other styles an empty field
                ' keeps the later columns in place.
                params.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
            Else
                params.Add(String.Empty)
            End If
            '保険加入期間（From）
            params.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
            '保険加入期間(To)
            If basic.GetStyleNo.Equals("27") OrElse basic.GetStyleNo.Equals("28") Then
                '要介護状態区分コードが06の場合、出力しない
                If "06".Equals(basic.GetCareStateCode) Then
                    ' For styles 27 and 28 with care state code "06", the insurance end date is
                    ' left empty while the start date is still written.
                    params.Add(String.Empty)
                Else
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
                End If
            Else
                params.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
            End If
            Return params
        End Function

        ' 3. メイン請求]
        '　[3.1. 基本項目]
        Private Function GetMainBasicData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList

            ' Builds the H2 record. The number of fields after the id depends on the style: 8 for
            ' 03, 14, 27 and for the Case Else styles, 6 for the middle group. The first totals
            ' row is read up front, so an empty totals list makes this method throw.
            Dim params As ArrayList = New ArrayList
            Dim basic As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
            Dim strStyleNo As String = basic.GetStyleNo()

            ' 基本データの取得
            Dim totalAll As Business.Invoice.TO.TotalInfo = CType(styleInvoice.GetTotalInfoList()(0), Business.Invoice.TO.TotalInfo)

            params.Add("H2")                    'id("H2")

            ' The middle group reads its day count from the first totals row, while the Case Else
            ' styles read hospitalization and overnight days from the basic info.
            Select Case strStyleNo
                Case "03", "14", "27"
                    params.Add(basic.GetCreationTypeName)
                    params.Add(basic.GetSupportOfficeNo)
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetStartYmd))    '居宅サービス計画(開始)
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetEndYmd))    '居宅サービス計画(終了)
                    ' Three empty fields fill the columns that other styles use for discharge
                    ' state and day counts.
                    params.Add(String.Empty)
                    params.Add(String.Empty)
                    params.Add(String.Empty)
                    ' The code from GetDiscontinuaranceReason is turned into its name; an unknown
                    ' code gives an empty field.
                    params.Add(GetCancelReasonList(basic))      '中止理由
                Case "04", "15", "05", "16", "29", "30", "06", "17", "22", "23", "25"
                    params.Add(basic.GetCreationTypeName)
                    params.Add(basic.GetSupportOfficeNo)
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetHospitalizationYmd))    '入所年月日
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetLeavingHospitalYmd))    '退所年月日
                    params.Add(String.Empty)
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(totalAll.GetServiceDays))        '支給日数
                ' Case Else covers, among others, styles 07, 08, 09, 10, 18 to 21, 28 and 31, and
                ' any style not listed anywhere; the first two fields are left empty.
                Case Else
                    params.Add(String.Empty)
                    params.Add(String.Empty)
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetHospitalizationYmd))    '入所年月日
                    params.Add(Util.DateUtil.ToJapaneseDate(basic.GetLeavingHospitalYmd))    '退所年月日
                    params.Add(GetAfterSituationList(basic))    '退所後の状況
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(basic.GetHospitalizationDays))   '入所実日数
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(basic.GetStayingOutOvernightDays))   '外泊日数
                    params.Add(GetBeforeSituationList(basic))   '入所前の状況
            End Select

            Return params
        End Function

        ' 3.2. 明細レコード
        Private Function GetDetailInfoData(ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal detail As Business.Invoice.TO.DetailInfo, ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds one D1 record of 13 fields after the id: code, name, unitage, count, service
            ' unitage, three public-expense count/unitage pairs and the summary.
            Dim basicFile As Basic = New Basic
            Dim careService As Business.Master.TO.CareService

            Dim params As ArrayList = New ArrayList

            ' Style "27" takes the care service attached to the detail row; the others look it up
            ' in the master by kind code, item code and service month.
            If styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") Then
                careService = detail.GetCareService
            Else
                careService = basicFile.GetCareService(detail.GetServiceKindCode, detail.GetServiceItemCode, basic.GetServiceYmm())
            End If

            params.Add("D1")  'id("D1")
            ' サービス種類コード  ／　サービス項目コード
            params.Add(detail.GetServiceKindCode + "-" + detail.GetServiceItemCode)
            ' The service name is passed through LeftB with 64, as the same call with the same
            ' width is noted in GetResidenceInfoData.
            params.Add(Util.StringConverter.LeftB(careService.GetServiceName, 64))
            ' 単位数
            params.Add(Util.StringConverter.ToCommaEditSpaceToSpace(detail.GetCSVUnitage, Util.StringConverter.editMode.Digit2))
            ' 回数
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceCount))
            ' サービス単位数
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetServiceUnitage))
            ' 公費 回数	公費 対象単位数
            For index As Short = 1 To 3
                ' Public-expense fields come in pairs per index, count then unitage, giving six
                ' fields for indexes 1 to 3.
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseCount(index)))
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(detail.GetPublicExpenseServiceUnitage(index)))
            Next

            ' 摘要
            params.Add(detail.GetRecapitulation())

            Return params
        End Function

        ' 3.3. 総括レコード
        Private Function GetMainTotalInfoData(ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal mainTotalInfo As Business.Invoice.TO.TotalInfo, ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' データの取り出し
            Dim params As ArrayList = New ArrayList
            ' Builds one D2 record; the service kind name is looked up by kind code and the
            ' invoice's service month.
            Dim basicFile As Basic = New Basic
            Dim serviceKind As Business.Master.TO.ServiceKind = basicFile.GetServiceKind(mainTotalInfo.GetServiceKindCode(), basic.GetServiceYmm)

            params.Add("D2")
            params.Add(mainTotalInfo.GetServiceKindCode())
            params.Add(serviceKind.GetServiceKindName())
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetServiceDays))          '   サービス日数
            ' Planned units and managed units share one style rule: styles 07, 18, 19, 08, 09, 31
            ' and 10 use the zero-to-space formatter, all others the zero-to-zero one.
            params.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetPlanUnits))
            params.Add(ToStyleNoPlanLimitAmountManagementEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagement))        '限度額管理対象単位数
            ' Units outside management use a longer style list that also includes 20 and 21.
            params.Add(ToStyleNoLimitAmountManagementOffEdit(basic.GetStyleNo, mainTotalInfo.GetUnitsLimitAmountManagementOff))      '限度額管理対象外単位数
            params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainTotalInfo.GetTotalUnitage))    '   給付単位数
            For index As Short = 1 To 3
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUnitPrice(index)))    '  公費分単位数
            Next

            ' In VB the / operator always divides as floating point, so a stored unit price of
            ' 1072 becomes 10.72 and 1000 becomes "10.00"; "#0.00" keeps at least one integer
            ' digit and two decimals.
            params.Add((mainTotalInfo.GetUnitPrice() / 100).ToString("#0.00"))    '  単位数単価
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceAmountClaimed))     ' 保険請求額
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetInsuranceUserWeightedAmount))      '  保険利用者負担額
            For index As Short = 1 To 3
                ' All three public-expense claim amounts come first, then all three public-expense
                ' user amounts in the next loop; the D3 and T2 records keep this grouped order
                ' too.
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseAmountClaimed(index)))    ' 公費請求額
            Next
            For index As Short = 1 To 3
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalInfo.GetPublicExpenseUserWeightedAmount(index)))    ' 公費利用者負担額
            Next

            Return params
        End Function

        ' [3.4. 総括集計レコード]
        Private Function GetSupplyInfoData(ByVal supplyInfo As Business.Invoice.TO.BasicInfo, ByVal totalInfos As IList) As ArrayList

            Dim params As ArrayList = New ArrayList

            ' For style "27" the insurance benefit rate is written only when some totals row has
            ' kind code A1, A2, A5 or A6; otherwise the field stays empty. Other styles always
            ' write the rate.
            params.Add("T1")  'id("T1")

            ' 保険分給付率
            If supplyInfo.GetStyleNo.Equals("27") Then
                'サービス種類コードがA1、A2、A5、A6の行がある場合のみ保険分給付率を出力
                If totalInfos.Cast(Of Object).Where(Function(total) CType(total, Business.Invoice.TO.TotalInfo).GetServiceKindCode.Equals("A1") OrElse CType(total, Business.Invoice.TO.TotalInfo).GetServiceKindCode.Equals("A2") OrElse CType(total, Business.Invoice.TO.TotalInfo).GetServiceKindCode.Equals("A5") OrElse CType(total, Business.Invoice.TO.TotalInfo).GetServiceKindCode.Equals("A6")).ToList.Count > 0 Then
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
                Else
                    params.Add(String.Empty)
                End If
            Else
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
            End If

            ' 公費分給付率
            For index As Short = 1 To 3
                ' The three public-expense benefit rates follow in index order 1 to 3.
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(index)))
            Next

            Return params
        End Function

        ' 総括合計レコード
        Private Function GetMainTotalCollectionData(ByVal mainTotalCollection As Business.Invoice.TO.TotalCollection) As ArrayList

            ' Builds T2 from the invoice's TotalCollection: amount claimed, user amount, then
            ' three public-expense claims and three public-expense user amounts, 8 fields after
            ' the id.
            Dim params As ArrayList = New ArrayList

            params.Add("T2")  'id("T2")
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetAmountClaimed))
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetUserWeightedAmount))
            For index As Short = 1 To 3
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseAmountClaimed(index)))
            Next
            For index As Short = 1 To 3
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainTotalCollection.GetPublicExpenseUserWeightedAmount(index)))
            Next

            Return params
        End Function

        ' 3.5. 特定入所受給者明細レコード
        Private Function GetSpecificDetailInfoData(ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal specific As Business.Invoice.TO.SpecificImprisonedPersonDetail, ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds one D3 record. The care service is looked up before the style check, so the
            ' lookup also runs for style 28 even though its result is not used there.
            Dim params As ArrayList = New ArrayList
            Dim basicFile As Basic = New Basic
            Dim careService As Business.Master.TO.CareService = basicFile.GetCareService(specific.GetServiceKindCode(), specific.GetServiceItemCode(), basic.GetServiceYmm)

            params.Add("D3")
            ' 様式28の場合は、明細部をすべてブランクにする
            If basic.GetStyleNo.Equals("28") Then
                ' 14 blanks match the normal branch: 7 fields, three day/amount pairs (6 fields)
                ' and the user amount, which keeps style 28 records the same width.
                For index As Short = 1 To 14
                    params.Add("")
                Next
            Else
                'サービス種類コード  ／ サービス項目コード
                params.Add(specific.GetServiceKindCode() + "-" + specific.GetServiceItemCode())
                'サービス名称（半角64文字に制限）
                params.Add(Util.StringConverter.LeftB(careService.GetServiceName, 64))
                '費用単価
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetCostUnitPrice))
                '負担限度額
                params.Add(ToLifeInsuranceEdit(specific.GetAmountLoadLimit, basic))
                '日数
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetDays))
                ' 費用額
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetAmountCost))
                '保険分請求額
                params.Add(ToLifeInsuranceEdit(specific.GetInsuranceAmountClaimed, basic))
                ' Each index adds two fields, days then amount, so the three public expenses fill
                ' six columns.
                For index As Short = 1 To 3
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseDays(index)))    '公費日数
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(specific.GetPublicExpenseWeightedAmount(index)))    '公費負担額
                Next

                ' 利用者負担額
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(specific.GetUserWeightedAmount))   '利用者負担額
            End If

            Return params
        End Function

        ' 3.6. 特定入所受給者明細集計レコード
        Private Function GetMainCollectionCostData(ByVal basic As Business.Invoice.TO.BasicInfo, ByVal mainSpecific As Business.Invoice.TO.SpecificImprisonedPerson) As ArrayList

            ' Builds T3 from the invoice's SpecificImprisonedPerson totals; the load-limit style
            ' of formatting depends on the user through ToLifeInsuranceEdit.
            Dim params As ArrayList = New ArrayList

            params.Add("T3")  'id("T3")
            ' 様式28の場合は、集計部をすべてブランクにする
            If basic.GetStyleNo.Equals("28") Then
                ' SPECIFICMAXCNT567 is 12, the same count as the normal branch: 2 fields, three
                ' groups of 3 and the user total.
                For index As Short = 1 To SPECIFICMAXCNT567
                    params.Add("")
                Next
            Else
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainSpecific.GetCostAmountTotal))
                params.Add(ToLifeInsuranceEdit(mainSpecific.GetInsuranceAmountClaimedTotal, basic))
                ' Each index adds three fields in the order load total, monthly personal sum,
                ' claim.
                For index As Short = 1 To 3
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseLoadAmountTotal(index)))
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPersonLoadMonthlySum(index)))
                    params.Add(Util.StringConverter.ToCommaEditZeroToSpace(mainSpecific.GetPublicExpenseAmountClaimed(index)))
                Next
                params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainSpecific.GetUserWeightedAmountTotal))
            End If

            Return params
        End Function

        ' 3.7. 減額レコード
        '減額率レコード
        Private Function GetMainReductionData(ByVal iActiveCnt As Integer, ByVal mainReductionInfo As Business.Invoice.TO.ReductionInfo) As ArrayList
            ' Only the first reduction row (iActiveCnt 0) gives a T4 record; every later call
            ' returns an empty list.
            Dim params As ArrayList = New ArrayList
            If iActiveCnt = 0 Then
                params.Add("T4")                            'id("T4")
                ' A stored rate of 125 is divided by 10 to give 12.5 and is written as "12.5" by
                ' "#0.0"; 50 gives "5.0".
                params.Add((mainReductionInfo.GetReductionRate() / 10).ToString("#0.0"))            ' 減額率
            End If
            Return params
        End Function
        ''' <summary>
        ''' Builds one D4 record per reduction row: kind code, kind name, user amount before
        ''' reduction, reduction amount, user amount after it, and remarks.
        ''' </summary>
        Private Function GetMainReductionInfoData(ByVal mainReductionInfo As Business.Invoice.TO.ReductionInfo, ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            Dim params As ArrayList = New ArrayList
            Dim basicFile As Basic = New Basic
            Dim serviceKind As Business.Master.TO.ServiceKind

            serviceKind = basicFile.GetServiceKind(mainReductionInfo.GetServiceKindCode(), basic.GetServiceYmm)

            params.Add("D4")                            'id("D4")
            params.Add(mainReductionInfo.GetServiceKindCode)   ' サービス種類コード
            ' The kind name is looked up by kind code and service month, then passed through LeftB
            ' with 28.
            params.Add(Util.StringConverter.LeftB(serviceKind.GetServiceKindName, 28))         ' 名称
            params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedTotal))   '減額前の利用者負担額の合計
            params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetAmountReduction))   '減額額
            params.Add(Util.StringConverter.ToCommaEditZeroToZero(mainReductionInfo.GetUserWeightedAmountAfterReduces))   '減額後の利用者負担額
            params.Add(mainReductionInfo.GetRemarks())   '備考

            Return params
        End Function


        ' 4. ページレコード

        Public Function GetPage(ByVal iTotalPage As Integer, ByRef iPageNum As Integer) As ArrayList

            ' Gives T9, the total page count, then the new page number; the increment acts on the
            ' caller's variable through ByRef.
            Dim params As ArrayList = New ArrayList From {"T9", iTotalPage}
            ' With iPageNum 4 on entry the record holds "T9", total, 5, and the caller's counter
            ' is left at 5.
            iPageNum += 1
            params.Add(iPageNum)    ' 現在ページ数

            Return params
        End Function


        'オーバーフロー
        Private Function SetOverflow1() As ArrayList

            ' T5 is the detail-row marker; T5, T7 and T10 carry the next-page message, while T6
            ' and T8 carry the overflow message and go with loops that stop writing.
            Dim params As ArrayList = New ArrayList
            params.Add("T5")
            params.Add(Util.StringConverter.NextPageMessage)
            Return params
        End Function
        ''' <summary>
        ''' T6 follows the sixth D2 record when more totals rows remain.
        ''' </summary>
        Private Function SetOverflow2() As ArrayList

            Dim params As ArrayList = New ArrayList
            params.Add("T6")
            params.Add(Util.StringConverter.OverflowMessage)
            Return params
        End Function
        ''' <summary>
        ''' T7 comes before the D3 records when there are more specific rows than specificMaxcount.
        ''' </summary>
        Private Function SetOverflow3() As ArrayList

            Dim params As ArrayList = New ArrayList
            params.Add("T7")
            params.Add(Util.StringConverter.NextPageMessage)
            Return params
        End Function
        ''' <summary>
        ''' T8 follows the last D4 record written when reductions reach reductionMaxcount.
        ''' </summary>
        Private Function SetOverflow4() As ArrayList

            Dim params As ArrayList = New ArrayList
            params.Add("T8")
            params.Add(Util.StringConverter.OverflowMessage)
            Return params
        End Function

        ''' <summary>
        ''' Turns the invoice's discontinuance reason code into its name from the cancel-reason list
        ''' of the service month.
        ''' </summary>
        Private Function GetCancelReasonList(ByVal basic As Business.Invoice.TO.BasicInfo) As String

            Dim strReason As String = String.Empty
            Dim basicFile As Basic = New Basic

            Dim codeNameList As IList = basicFile.GetCancelReasonList(basic.GetServiceYmm)
            Dim reasonCode As String = basic.GetDiscontinuaranceReason()

            ' Linear scan: the first entry whose code equals the reason code wins; if none
            ' matches, or the list is empty, the empty string is returned.
            For Each codeName As Business.ControlMaster.TO.CodeName In codeNameList
                If codeName.GetCode().Equals(reasonCode) Then
                    strReason = codeName.GetName()
                    Exit For
                End If
            Next
            Return strReason
        End Function
        ''' <summary>
        ''' Same lookup as GetCancelReasonList, for the leaving code against the after-situation
        ''' list of the service month.
        ''' </summary>
        Private Function GetAfterSituationList(ByVal basic As Business.Invoice.TO.BasicInfo) As String

            Dim strReason As String = String.Empty
            Dim basicFile As Basic = New Basic

            Dim codeNameList As IList = basicFile.GetAfterSituations(basic.GetServiceYmm)
            Dim reasonCode As String = basic.GetLeavingHospital()

            For Each codeName As Business.ControlMaster.TO.CodeName In codeNameList
                If codeName.GetCode().Equals(reasonCode) Then
                    strReason = codeName.GetName()
                    Exit For
                End If
            Next
            Return strReason
        End Function
        ''' <summary>
        ''' Same lookup again, for the coming code against the before-situation list; no match gives
        ''' an empty field.
        ''' </summary>
        Private Function GetBeforeSituationList(ByVal basic As Business.Invoice.TO.BasicInfo) As String

            Dim strReason As String = String.Empty
            Dim basicFile As Basic = New Basic

            Dim codeNameList As IList = basicFile.GetBeforeSituations(basic.GetServiceYmm)
            Dim reasonCode As String = basic.GetComingHospital()

            For Each codeName As Business.ControlMaster.TO.CodeName In codeNameList
                If codeName.GetCode().Equals(reasonCode) Then
                    strReason = codeName.GetName()
                    Exit For
                End If
            Next
            Return strReason
        End Function

        '限度額管理の範囲内
        Private Function ToStyleNoPlanLimitAmountManagementEdit(ByVal styleNo As String, ByVal value As Long) As String
            Dim result As String = String.Empty

            ' Styles 07, 18, 19, 08, 09, 31 and 10 use the zero-to-space formatter; every other
            ' style, including one not listed anywhere, uses zero-to-zero.
            Select Case styleNo
                Case "07", "18", "19", "08", "09", "31", "10"
                    result = Util.StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    result = Util.StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return result
        End Function
        '限度額管理の範囲外
        Private Function ToStyleNoLimitAmountManagementOffEdit(ByVal styleNo As String, ByVal value As Long) As String
            Dim result As String = String.Empty

            ' Same choice as ToStyleNoPlanLimitAmountManagementEdit, but 20 and 21 are also in the
            ' zero-to-space list.
            Select Case styleNo
                Case "07", "18", "19", "20", "21", "08", "09", "31", "10"
                    result = Util.StringConverter.ToCommaEditZeroToSpace(value)
                Case Else
                    result = Util.StringConverter.ToCommaEditZeroToZero(value)
            End Select

            Return result
        End Function

        ''' <summary>
        ''' Chooses the formatter from the user's IsLifeInsurance flag: zero-to-space when it is
        ''' set, zero-to-zero when it is not; used for the load limit and insurance claim amounts of
        ''' D3 and T3.
        ''' </summary>
        Private Function ToLifeInsuranceEdit(ByVal value As Long, ByVal basic As Business.Invoice.TO.BasicInfo) As String
            Dim result As String = String.Empty

            If basic.GetUser.IsLifeInsurance Then
                result = Util.StringConverter.ToCommaEditZeroToSpace(value)
            Else
                result = Util.StringConverter.ToCommaEditZeroToZero(value)
            End If

            Return result
        End Function

        ' 5. 見出し情報
        Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            ' Builds H3 from fixed label texts chosen by style group, then three empty fields.
            Dim params As ArrayList = New ArrayList
            Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo

            params.Add("H3")
            ' Every style that CreateCsv handles is in one of the three groups; a style in none of
            ' them gives H3 followed only by the three trailing blanks.
            Select Case styleNo
                '▼要介護
                Case "03", "04", "05", "29", "06", "07", "18", "20", "22", "25", "08", "09", "31", "10"
                    params.Add("要介護状態区分")
                    params.Add("居宅サービス計画")
                    params.Add("給付費明細欄")
                    params.Add("給付費明細欄（住所地特例）")
                    params.Add("")
                    params.Add("保険")
                    '▲要介護

                    '▼要支援
                Case "14", "15", "16", "30", "17", "19", "21", "23"
                    params.Add("要支援状態区分")
                    params.Add("介護予防サービス計画")
                    params.Add("給付費明細欄")
                    params.Add("給付費明細欄（住所地特例）")
                    params.Add("")
                    params.Add("保険")
                    '▲要支援

                    '▼事業
                Case "27", "28"
                    params.Add("要支援状態区分等")
                    params.Add("介護予防サービス計画")
                    params.Add("事業費明細欄")
                    params.Add("事業費明細欄（住所地特例）")
                    params.Add("")
                    params.Add("事業")
                    '▲事業
            End Select

            ' The three blanks are added for every style, after the group labels.
            params.Add("")
            params.Add("")
            params.Add("")

            Return params
        End Function
        Private Function GetHeadData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            ' Builds H4 from the invoice's BasicAbstractInfo rather than its BasicInfo.
            Dim params As ArrayList = New ArrayList

            ' 基本データの取得
            Dim declarationNo As Business.Invoice.TO.BasicAbstractInfo = styleInvoice.GetBasicAbstractInfo
            Dim strStyleNo As String = declarationNo.GetStyleNo()

            params.Add("H4")                    'id("H4")

            ' Styles 29 and 30 write an empty field then the user condition; 31 writes the DPC
            ' code then the user condition; all other styles add nothing after the id.
            Select Case strStyleNo
                Case "29", "30"
                    params.Add(String.Empty)
                    params.Add(declarationNo.GetUserCondition)
                Case "31"
                    params.Add(declarationNo.GetDPCCode)
                    params.Add(declarationNo.GetUserCondition)
            End Select

            Return params
        End Function

        ' 3.8. 住所地特例等レコード
        Private Function GetResidenceInfoData(ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByVal ResidenceDetailInfo As Business.Invoice.TO.DetailInfo, ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList

            ' Builds one D5 record. It has the same fields as D1 plus the user address, which is
            ' placed before the summary, so there are 14 fields after the id.
            Dim params As ArrayList = New ArrayList

            Dim basicFile As Basic = New Basic
            Dim careService As Business.Master.TO.CareService

            ' As in GetDetailInfoData, style "27" uses the care service held by the row, and other
            ' styles look it up in the master.
            If styleInvoice.GetBasicInfo.GetStyleNo.Equals("27") Then
                careService = ResidenceDetailInfo.GetCareService
            Else
                careService = basicFile.GetCareService(ResidenceDetailInfo.GetServiceKindCode, ResidenceDetailInfo.GetServiceItemCode, basic.GetServiceYmm())
            End If

            params.Add("D5")
            'サービス種類コード  ／ サービス項目コード
            params.Add(ResidenceDetailInfo.GetServiceKindCode() + "-" + ResidenceDetailInfo.GetServiceItemCode())
            'サービス名称（半角64文字に制限）
            params.Add(Util.StringConverter.LeftB(careService.GetServiceName, 64))
            '単位数
            params.Add(Util.StringConverter.ToCommaEditSpaceToSpace(ResidenceDetailInfo.GetCSVUnitage, Util.StringConverter.editMode.Digit2))
            '回数
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceCount))
            'サービス単位数
            params.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetServiceUnitage))
            '公費 回数    公費 対象単位数
            For index As Short = 1 To 3
                ' Public-expense count and unitage alternate per index, six fields in all.
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseCount(index)))
                params.Add(Util.StringConverter.ToCommaEditZeroToSpace(ResidenceDetailInfo.GetPublicExpenseServiceUnitage(index)))
            Next
            ' 市町村名（住所）
            params.Add(ResidenceDetailInfo.GetUserAddress)
            ' 摘要
            params.Add(ResidenceDetailInfo.GetRecapitulation())

            Return params
        End Function

        ' オーバーフロー
        Public Function SetOverflow5() As ArrayList

            ' T10 comes before the D5 records when the residence rows are more than
            ' residenceMaxcntCal.
            Dim params As ArrayList = New ArrayList
            params.Add("T10")
            params.Add(Util.StringConverter.NextPageMessage)
            Return params
        End Function

    End Class
End Namespace
