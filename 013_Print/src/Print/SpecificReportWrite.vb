' Turns option-style invoices into the record CSV that the Specific.xml layout prints. Every
' record is buffered in one CsvWriter, and the file is written once at the end of CreateCsv. For
' each invoice with specific consultations, CreateCsv groups consecutive items by wound name into
' one detail record. It starts a page with an H1 head (GetHead) and an H2 label (GetHeadLabelData)
' at the first item and after every four groups, and closes each page with a T1 footer from
' GetPage. GetDetail fills a detail record through SetConsultationWoundName, SetConsultationData
' or SetOverflow, and the caller's page counter is passed by reference and advanced once per
' footer.
Namespace Print


    ''' <summary>
    ''' 特定施設入居者生活介護請求内訳書CSV出力クラス
    ''' </summary>
    Public Class SpecificReportWrite
        'CSVパス
        Dim filePath As String
        'CSVファイル名
        Dim fileName As String

        ''' <summary>
        ''' 次ページへ定数(2015/10/15)
        ''' </summary>
        ''' <remarks></remarks>
        Dim nextPageMessage As String = "次ページへ"
        ''' <summary>
        ''' オーバーフロー定数(2015/10/15)
        ''' </summary>
        ''' <remarks></remarks>
        Dim overflowMessage As String = "オーバーフロー"

        ''' <summary>
        ''' Wound-name groups per page. CreateCsv numbers groups from 0 on each page, and a group
        ''' whose number reaches 4 is moved to a fresh page, so one page holds groups 0 to 3.
        ''' </summary>
        Const GROUPMAXROW As Integer = 4
        ''' <summary>
        ''' Items per group that get data columns. GetDetail gives items with a row index of 10 or
        ''' more an overflow mark instead of their fields.
        ''' </summary>
        Const DETAILMAXROW As Integer = 10

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">書き込み対象のCSVパス</param>
        ''' <param name="file">書き込み対象のCSV名</param>
        ''' <remarks></remarks>
        Sub New(ByVal path As String, ByVal file As String)
            ' Only stored here; CreateCsv builds a new CsvWriter from these values on each call.
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSV書き込み
        ''' </summary>
        ''' <param name="iSumPage">総ページ数</param>
        ''' <param name="styleInvoices">請求書リスト</param>
        ''' <param name="iPageNum">ページカウンター</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList, ByRef iPageNum As Integer)

            'CSVライター
            Dim writer As New CsvWriter(filePath, fileName)
            'レコード(ページフッダー用)
            Dim page As New ArrayList
            ' One record per wound group, collecting the D1 fields of every item in that group; it
            ' is replaced when the next group opens.
            Dim detail As New ArrayList
            Dim header As New ArrayList
            Dim option_style_invoice As Business.Invoice.OptionStyleInvoice = Nothing
            Dim spe_consultation_list As IList = Nothing

            ' Wound name of the open group. An item with an empty wound name never replaces it, so
            ' such an item stays in the group before it.
            Dim sWoundName As String = String.Empty

            ' Number of the open group on the current page; set to -1 per invoice and to 0 at each
            ' page start.
            Dim iGroup_Count As Integer = 0
            ' Position of the current item inside its group, passed to GetDetail to choose between
            ' data and overflow.
            Dim iDetail_Count As Integer = 0

            Dim spc As Business.Invoice.TO.SpecificConsultation = Nothing
            ' True only for the first item of a group, which makes GetDetail put the D1 code and
            ' wound name ahead of that item's fields.
            Dim wkFlag As Boolean = False

            'ヘッダー
            header.Add("XML_ID=""Specific"" XML_File=""Specific.xml""")
            ' Written once per call, before any invoice, even when no invoice has consultations.
            writer.AddRecord(header)

            For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoices
                Try
                    ' The cast sits inside the Try so that an invoice of another style is caught
                    ' by the filter below.
                    option_style_invoice = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice)
                    spe_consultation_list = New ArrayList

                    '請求書の特定項目情報が0件だった場合、次のループへ移行
                    If option_style_invoice.GetSpecificConsultationList Is Nothing OrElse option_style_invoice.GetSpecificConsultationList.Count = 0 Then
                        ' An invoice whose list is null or empty adds no head, detail or footer
                        ' and leaves the page counter unchanged.
                        Continue For
                    End If

                    spe_consultation_list = option_style_invoice.GetSpecificConsultationList
                    ' Reset per invoice so grouping never carries a wound name over from the
                    ' previous invoice.
                    sWoundName = String.Empty
                    ' Starts at -1 so that the increment at j = 0 gives the first group the number
                    ' 0.
                    iGroup_Count = -1
                    iDetail_Count = 0

                    For j As Integer = 0 To spe_consultation_list.Count - 1
                        spc = DirectCast(spe_consultation_list.Item(j), Business.Invoice.TO.SpecificConsultation)
                        wkFlag = False

                        '前回の創傷名と異なる場合、詳細2を追加（初回は詳細2が存在しない）
                        If j <> 0 And Not sWoundName.Equals(spc.GetWoundName) And Not spc.GetWoundName.Equals(String.Empty) Then
                            ' The previous group's record is complete once a different, non-empty
                            ' wound name appears, so it is written before the new group opens. The
                            ' last group of an invoice is written at the last item instead.
                            writer.AddRecord(detail)
                        End If
                        '初回または前回創傷名と異なる場合、グループカウンタ、行数を初期化
                        If j = 0 Or Not sWoundName.Equals(spc.GetWoundName) And Not spc.GetWoundName.Equals(String.Empty) Then
                            ' And binds tighter than Or, so a group opens at j = 0 whatever the
                            ' name, or later when the name is non-empty and differs. Example:
                            ' names A, A, B, empty, C give group A with items 0 and 1, group B
                            ' with items 2 and 3, and group C with item 4.
                            iGroup_Count += 1
                            iDetail_Count = 0
                            sWoundName = spc.GetWoundName
                            wkFlag = True
                            detail = New ArrayList
                        End If

                        'グループ数が明細行を越えていた場合、次のグループにする	
                        If j = 0 Or iGroup_Count >= SpecificReportWrite.GROUPMAXROW Then
                            ' Entered at each invoice's first item and when a fifth group opens on
                            ' a page. On a later page, the finished page's footer comes first; the
                            ' previous group was already written above, so it stays on that page.
                            ' Example: with six groups, groups 0 to 3 fill the first page, and
                            ' groups 4 and 5 become groups 0 and 1 of the next.
                            If j <> 0 Then
                                writer.AddRecord(GetPage(iSumPage, iPageNum))
                            End If
                            ' Resetting to 0 makes the group that caused the break the first one
                            ' on the new page.
                            iGroup_Count = 0
                            writer.AddRecord(GetHead(styleInvoice))
                            writer.AddRecord(GetHeadLabelData(styleInvoice))
                        End If

                        ' GetDetail returns the same record it was given, grown by this item's
                        ' fields or an overflow mark.
                        detail = GetDetail(wkFlag, iDetail_Count, SpecificReportWrite.DETAILMAXROW, spc, styleInvoice, detail)

                        ' The last item writes the open group and closes the page, so each invoice
                        ' ends its own page and the next invoice starts with a fresh head.
                        If j = spe_consultation_list.Count - 1 Then
                            writer.AddRecord(detail)
                            ' GetPage still advances the counter here; only field 1, the next-page
                            ' text, is blanked on an invoice's last page.
                            page = GetPage(iSumPage, iPageNum)
                            '最後の詳細枠だった場合「次ページへ」を消す
                            page(1) = String.Empty
                            writer.AddRecord(page)
                        End If
                        ' Counted after GetDetail, so a group's first item is row 0 and its
                        ' eleventh item is row 10, the first to overflow.
                        iDetail_Count += 1
                    Next
                Catch ex As InvalidCastException When Not TypeOf styleInvoice Is Business.Invoice.OptionStyleInvoice
                    ' An invoice of a style without this sheet ends the whole method here, before
                    ' writer.Write, so nothing is written. Any other error is passed on to the caller.
                    Return
                End Try
            Next
            '書込み
            writer.Write()

        End Sub

        ''' <summary>
        ''' ヘッダー設定
        ''' </summary>
        ''' <param name="styleInvoice">請求書</param>
        ''' <returns>ヘッダーレコード</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            Dim head As New ArrayList
            ' Only the first TotalInfo entry feeds the head, so the list must hold at least one
            ' entry.
            Dim total As Business.Invoice.TO.TotalInfo = DirectCast(styleInvoice.GetTotalInfoList()(0), Business.Invoice.TO.TotalInfo)

            ' Fields follow H1 in a fixed order, which the layout reads by position: basic data,
            ' then totals, then benefit rates.
            head.Add("H1")

            SetBasicData(styleInvoice.GetBasicInfo, head)
            SetTotalInfoData(total, head)
            SetSupplyInfoData(styleInvoice.GetBasicInfo, head)

            Return head
        End Function

        ''' <summary>
        ''' 詳細設定
        ''' </summary>
        ''' <param name="wkFlag">処理用フラグ</param>
        ''' <param name="iDetailsRow">詳細行数</param>
        ''' <param name="iDetailMaxRow">詳細最大行数</param>
        ''' <param name="consultation">相談記録</param>
        ''' <param name="styleInvoice">請求書</param>
        ''' <param name="record">データ設定前レコード</param>
        ''' <returns>詳細レコード</returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal wkFlag As Boolean, ByVal iDetailsRow As Integer, ByVal iDetailMaxRow As Integer, ByVal consultation As Business.Invoice.TO.SpecificConsultation, ByVal styleInvoice As Business.Invoice.IStyleInvoice, ByRef record As ArrayList) As ArrayList
            '創傷名を詳細部に設定
            If wkFlag Then
                ' Added only for a group's first item, so the D1 code and wound name appear once
                ' per record.
                record = SetConsultationWoundName(consultation, record)
            End If

            '最大明細数に満たない場合
            If iDetailsRow < DETAILMAXROW Then

                ' An item with an empty identification number adds no fields, so the next item's
                ' fields follow straight after the previous one.
                If Not consultation.GetIdentificationNo = "" Then
                    record = SetConsultationData(consultation, styleInvoice.GetBasicInfo, record)
                End If

                'オーバーフロー
            ElseIf iDetailMaxRow = DETAILMAXROW Then
                ' Reached from row 10 on. CreateCsv passes DETAILMAXROW, so each such row appends
                ' one overflow mark; for example, 12 items in one group give 10 data blocks and
                ' two marks.
                record = SetOverflow(record)
            End If

            Return record
        End Function

        ''' <summary>
        ''' 基本情報を設定
        ''' </summary>
        ''' <param name="basic">基本情報TO</param>
        ''' <param name="record">レコード</param>
        ''' <remarks></remarks>
        Private Sub SetBasicData(ByVal basic As Business.Invoice.TO.BasicInfo, ByRef record As ArrayList)
            Dim controller As New SpecificDataController
            Dim office As Business.Ledger.MOffice.TO.Office = basic.GetOffice
            Dim user As Business.Ledger.MUser.TO.User = basic.GetUser
            ' The three style-name fields come from a lookup by style number and service
            ' year-month.
            Dim identNo As Business.ControlMaster.TO.IdentificationNo = controller.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)
            Dim i As Short = 0

            record.Add(identNo.GetStyleFullName.ToString)
            record.Add(identNo.GetStyleSubName)
            record.Add(identNo.GetStyleName)
            record.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))
            ' For public-expense slots 1 to 3, each defrayer number is followed by its beneficiary
            ' number, giving six fields.
            For i = 1 To 3
                record.Add(basic.GetDefrayerNo(i))
                record.Add(basic.GetBeneficiaryNo(i))
            Next
            record.Add(user.GetInsuranceNo)
            record.Add(office.GetOfficeNo)
            record.Add(user.GetInsuredNo)
            ' Kana and name are both cut with LeftB to 46 before output.
            record.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
            record.Add(Util.StringConverter.LeftB(user.GetName, 46))
            record.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
            record.Add(user.GetGenderName)
            record.Add(basic.GetCareStateName)
            ' Only style 08 gets the old-measure value. Other styles add an empty field so the
            ' column count stays the same.
            If basic.GetStyleNo.Equals("08") Then
                record.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
            Else
                record.Add(String.Empty)
            End If
            record.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
            record.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))
        End Sub

        ''' <summary>
        ''' 整合性点検一覧表（総括表）に使用するデータを設定
        ''' </summary>
        ''' <param name="total">合計情報</param>
        ''' <param name="record">レコード</param>
        ''' <remarks></remarks>
        Private Sub SetTotalInfoData(ByVal total As Business.Invoice.TO.TotalInfo, ByRef record As ArrayList)
            ' Insurance block: unit price, the fixed literal 10.00, amount claimed and user
            ' amount. The same three values then follow for slots 1 to 3, all passed through
            ' ToCommaEditZeroToSpace.
            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice))
            record.Add("10.00")
            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed))
            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount))
            For i As Short = 1 To 3
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(i)))
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(i)))
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(i)))
            Next
        End Sub

        ''' <summary>
        ''' 給付額に使用するデータを設定
        ''' </summary>
        ''' <param name="supplyInfo">「保険給付額＋公費による未収金額」が含まれるTO</param>
        ''' <param name="record">レコード</param>
        ''' <remarks></remarks>
        Private Sub SetSupplyInfoData(ByVal supplyInfo As Business.Invoice.TO.BasicInfo, ByRef record As ArrayList)
            ' Insurance benefit rate first, then the rates for slots 1 to 3.
            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
            For i As Short = 1 To 3
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(i)))
            Next
        End Sub

        ''' <summary>
        ''' 特定施設入居者生活介護請求内訳書に設定する記録を設定
        ''' </summary>
        ''' <param name="consultation">特定施設入居者生活介護請求内訳書TO</param>
        ''' <param name="record">記録</param>
        ''' <returns>記録</returns>
        ''' <remarks></remarks>
        Private Function SetConsultationWoundName(ByVal consultation As Business.Invoice.TO.SpecificConsultation, ByRef record As ArrayList) As ArrayList
            record.Add("D1")
            record.Add(consultation.GetWoundName)
            Return record
        End Function

        ''' <summary>
        ''' 特定施設入居者生活介護請求内訳書に設定する記録を設定
        ''' </summary>
        ''' <param name="consultation">特定施設入居者生活介護請求内訳書TO</param>
        ''' <param name="record">記録</param>
        ''' <returns>記録</returns>
        ''' <remarks></remarks>
        Private Function SetConsultationData(ByVal consultation As Business.Invoice.TO.SpecificConsultation, ByVal basic As Business.Invoice.TO.BasicInfo, ByRef record As ArrayList) As ArrayList
            Dim controller As New SpecificDataController
            Dim styleNo As String = String.Empty
            Dim kyotakuServiceCode As String = String.Empty
            Dim medicalCare As Business.Master.TO.MedicalCare = Nothing

            styleNo = basic.GetStyleNo

            ' The style number picks the service code used for the medical-care lookup. A style
            ' outside these three cases keeps an empty code.
            Select Case styleNo

                Case "05", "16", "09"
                    kyotakuServiceCode = "70"
                Case "06", "17", "10"
                    kyotakuServiceCode = "60"
                Case "29", "30", "31"
                    kyotakuServiceCode = "80"

            End Select

            medicalCare = controller.GetMedicalCare(kyotakuServiceCode, consultation.GetIdentificationNo, basic.GetServiceYmm)

            ' Each item adds twelve fields: identification number, service name cut to 34 by
            ' LeftB, unitage, count, service unitage, three pairs of public-expense count and
            ' unitage, and the summary cut to 28.
            record.Add(consultation.GetIdentificationNo)
            record.Add(Util.StringConverter.LeftB(medicalCare.GetServiceName, 34))

            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(consultation.GetUnitage))
            record.Add(consultation.GetServiceCount.ToString)
            record.Add(Util.StringConverter.ToCommaEditZeroToSpace(consultation.GetServiceUnitage))

            For i As Short = 1 To 3
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(consultation.GetPublicExpenseCount(i)))
                record.Add(Util.StringConverter.ToCommaEditZeroToSpace(consultation.GetPublicExpenseServiceUnitage(i)))
            Next
            record.Add(Util.StringConverter.LeftB(consultation.GetRecapitulation, 28))
            Return record
        End Function

        ''' <summary>
        ''' オーバーフロー文字定数値を設定する
        ''' </summary>
        ''' <param name="record">記録</param>
        ''' <returns>記録</returns>
        ''' <remarks></remarks>
        Private Function SetOverflow(ByRef record As ArrayList) As ArrayList
            record.Add(Util.StringConverter.OverflowMessage)
            Return record
        End Function

        ''' <summary>
        ''' ヘッダーのラベル設定されるデータを設定する
        ''' </summary>
        ''' <returns>記録</returns>
        ''' <remarks></remarks>
        Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            Dim labelData As New ArrayList
            Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo

            labelData.Add("H2")
            ' The second field holds the care-state label for the listed styles. Any other style
            ' yields a record holding only H2.
            Select Case styleNo

                Case "03", "04", "05", "29", "06", "18", "20", "22", "25", "08", "09", "31", "10"
                    labelData.Add("要介護状態区分")

                Case "14", "15", "16", "30", "17", "19", "21", "23"
                    labelData.Add("要支援状態区分")

            End Select
            Return labelData
        End Function

        ''' <summary>
        ''' ページフッダー(シート数分繰り返される)
        ''' </summary>
        ''' <param name="iSumPage">総ページ数</param>
        ''' <param name="iPageNum">ページカウンター</param>
        ''' <returns>ページフッダーレコード</returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iSumPage As Integer, ByRef iPageNum As Integer) As ArrayList

            ' Field order: T1, next-page text, total pages, then the page number added below.
            Dim page As New ArrayList From {"T1", nextPageMessage, CStr(iSumPage)}
            ' Incremented before use, so with iPageNum at 0 the first footer shows page 1. The
            ' ByRef value carries the count back to the caller across calls.
            iPageNum += 1
            page.Add(CStr(iPageNum))

            Return page
        End Function

    End Class
End Namespace
