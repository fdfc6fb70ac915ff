' Builds the record list for the Specific.xml report layout and writes it as one CSV file at the
' path given to the constructor. CreateCsv walks each invoice's consultation rows and groups
' consecutive rows by wound name. For every page it emits an H1 header record (basic, total and
' benefit-rate fields from GetHead) and an H2 label record, then one D1 record per group and a T1
' page-break record. GetDetail appends to the open group record: the wound name when a group
' starts, then either the row's fields or an overflow marker. The group record keeps growing until
' CreateCsv writes it. A page holds up to four groups, and a group shows the fields of up to ten
' rows.
Option Strict On

Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util


Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 請求書（全給付）ヘッダー部出力クラス
    ''' </summary>
    ''' <remarks>請求書（全給付）専用</remarks>
#End Region
    Public Class SpecificReportWrite

#Region "    インスタンス変数     "

#Region "        定数             "
        ''' <summary>1ページあたり最大グループ出力件数</summary>
        Private Const GROUPMAXROW As Integer = 4

        ''' <summary>1ページあたりの最大詳細出力件数</summary>
        Private Const DETAILMAXROW As Integer = 10
#End Region

#Region "        パス関連         "

        ''' <summary>ファイルパス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String
#End Region

#Region "        メッセージ関連   "
        ''' <summary>
        ''' Second field of every T1 page-break record for an invoice except its last, where
        ''' CreateCsv replaces it with an empty string.
        ''' </summary>
        Private nextPageMessage As String = "次ページへ"
        Private overflowMessage As String = "オーバーフロー"
#End Region
#End Region

#Region "    コンストラクタ         "

#Region "480 請求書（全給付）プレビュー出力（CSV作成）"
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <param name="file">ファイル名</param>
        ''' <remarks></remarks>
#End Region
        ''' <summary>
        ''' Only stores the target; the CsvWriter is created from these values each time CreateCsv
        ''' runs.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub
#End Region

#End Region

#Region "    パブリックメソッド      "

        ''' <summary>
        ''' If any invoice has no or an empty consultation list, or is of a style without this
        ''' sheet, the method exits before Write, and no file is written for any invoice, including
        ''' invoices already processed. Any other exception is passed on to the caller.
        ''' </summary>
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList)

            ' Every record of every invoice is collected in this one writer, and the file is
            ' produced only by the single Write call after the loop.
            Dim csvWriter As New CsvWriter(filePath, fileName)        'CSV書き込み用オブジェクト

            Dim iDetailRow As Integer                                 '請求詳細ページ内行カウント
            Dim iGroupRow As Integer                                  '請求グループページ内行カウント

            Dim optionStyleInvoice As OptionStyleInvoice = Nothing    '任意要素請求書データ
            Dim infoBasic As IList = Nothing                          '基本情報データ
            Dim pageArray As New ArrayList                            '改ページ情報
            Dim groupArray As New ArrayList                           '請求書（全給付）グループ項目行
            Dim headArray As New ArrayList                            'ドキュメント名情報

            Dim sMarkPage As String = String.Empty                    '前ページキー
            Dim specificConsultation As SpecificConsultation = Nothing

            Dim printFlg As Boolean = False

            'ドキュメント名出力
            headArray.Add("XML_ID=""Specific"" XML_File=""Specific.xml""")
            ' The layout-name record is added once, ahead of all invoices, so it heads the file.
            csvWriter.AddRecord(headArray)

            '請求書件数分
            For Each styleInvoice As IStyleInvoice In styleInvoices
                Try
                    ' An invoice that is not an OptionStyleInvoice throws here and is caught by
                    ' the filtered handler at the end of the loop body.
                    optionStyleInvoice = CType(styleInvoice, OptionStyleInvoice)
                    infoBasic = New ArrayList

                    If optionStyleInvoice.GetSpecificConsultationList Is Nothing OrElse optionStyleInvoice.GetSpecificConsultationList.Count = 0 Then
                        Exit Sub
                    Else
                        infoBasic = optionStyleInvoice.GetSpecificConsultationList
                    End If

                    ' The counters are reset for each invoice. iGroupRow starts at -1 so the first
                    ' row's increment brings it to 0, and because i = 0 forces the header branch,
                    ' each invoice starts on a fresh page.
                    sMarkPage = String.Empty
                    iGroupRow = -1
                    iDetailRow = 0

                    '改ページ情報
                    pageArray = New ArrayList
                    ' The T1 record is marker, message, and iSumPage as text. It is rebuilt for
                    ' each invoice because the last row of the previous invoice blanked its
                    ' message field.
                    pageArray.Add("T1")
                    pageArray.Add(nextPageMessage)
                    pageArray.Add(CStr(iSumPage))

                    ''請求書（全給付）詳細情報件数
                    For i As Integer = 0 To infoBasic.Count - 1
                        '現在行の請求書（全給付）詳細情報取得
                        specificConsultation = CType(infoBasic.Item(i), SpecificConsultation)

                        ' Reset on every row, so the D1 marker and wound name are added only to
                        ' the row that opens a group.
                        printFlg = False

                        ' The open group is written before the new one replaces groupArray, and
                        ' before any page break below, so it stays on the page it was built on. A
                        ' row with an empty wound name never closes a group; it joins the current
                        ' one.
                        If i <> 0 And Not sMarkPage.Equals(specificConsultation.GetWoundName()) And Not specificConsultation.GetWoundName().Equals(String.Empty) Then
                            csvWriter.AddRecord(groupArray)
                        End If

                        ' A group opens on the first row and whenever a non-empty wound name
                        ' differs from the last group's name. A name that comes back after another
                        ' group therefore opens a new group. For example, names A, A, "", B, A
                        ' give groups A (three rows), B and A.
                        If i = 0 Or (Not sMarkPage.Equals(specificConsultation.GetWoundName()) And Not specificConsultation.GetWoundName().Equals(String.Empty)) Then
                            iGroupRow = iGroupRow + 1
                            iDetailRow = 0
                            sMarkPage = specificConsultation.GetWoundName()
                            printFlg = True
                            groupArray = New ArrayList
                        End If

                        '前ページキー文字コード設定
                        If i = 0 Or iGroupRow >= GROUPMAXROW Then
                            ' A T1 record separates pages within an invoice; none is written
                            ' before an invoice's first page.
                            If i <> 0 Then
                                csvWriter.AddRecord(pageArray)
                            End If

                            ' Worked example with groups A to E: A is 0, B to D reach 1 to 3, and
                            ' E raises iGroupRow to 4. That writes T1, resets to 0 and repeats H1
                            ' and H2, so E opens page two.
                            iGroupRow = 0
                            'ヘッダー部情報
                            csvWriter.AddRecord(GetHead(styleInvoice))
                            csvWriter.AddRecord(GetHeadLabelData(styleInvoice))

                        End If

                        ''請求詳細情報
                        groupArray = GetDetail(printFlg, iDetailRow, DETAILMAXROW, specificConsultation, styleInvoice, groupArray)

                        ' The group open at the last row is never closed by a later row, so it is
                        ' written here, followed by the invoice's closing T1.
                        If (i = infoBasic.Count - 1) Then
                            csvWriter.AddRecord(groupArray)
                            ' The last page-break record carries no "next page" message; the
                            ' marker and iSumPage are kept.
                            pageArray(1) = String.Empty
                            csvWriter.AddRecord(pageArray)
                        End If

                        iDetailRow = iDetailRow + 1
                    Next

                Catch ex As InvalidCastException When Not TypeOf styleInvoice Is OptionStyleInvoice
                    ' The When filter limits this handler to invoices that are not
                    ' OptionStyleInvoice. A cast failure on an OptionStyleInvoice, such as a list
                    ' item that is not a SpecificConsultation, still reaches the caller.
                    Return
                End Try
            Next

            '請求書ファイル情報をCSVに書込み
            csvWriter.Write()
        End Sub

        ''' <summary>
        ''' 「請求書（全給付）ヘッダー部」情報のArrayList生成
        ''' </summary>
        ''' <param name="styleInvoice">印字対象請求書</param>
        ''' <return>「請求書（全給付）ヘッダー部」表示情報</return>
        ''' <remarks>
        '''   「サービス４０請求書兼給付管理票」情報(ArrayList)を生成する。
        ''' </remarks>
        Public Function GetHead(ByVal styleInvoice As IStyleInvoice) As ArrayList
            Dim headList As New ArrayList                                        '請求書（全給付）ヘッダー部情報
            Dim tmpTotalInfo As TotalInfo

            ' Only the first TotalInfo feeds the header, so the list must hold at least one entry,
            ' or the indexing below throws.
            Dim ilist As IList = styleInvoice.GetTotalInfoList
            tmpTotalInfo = CType(ilist(0), TotalInfo)

            ' Field order after H1 is fixed: basic fields, then totals, then benefit rates,
            ' matching the column order the layout expects.
            headList.Add("H1")

            '①基本情報設定
            SetBasicData(styleInvoice.GetBasicInfo, headList)

            ''②合計情報設定
            SetTotalInfoData(tmpTotalInfo, headList)

            ''③給付率情報設定
            SetSupplyInfoData(styleInvoice.GetBasicInfo, headList)

            GetHead = headList

            Return GetHead

        End Function

        ''' <summary>
        ''' 「請求書（全給付）詳細部」情報のArrayList生成
        ''' </summary>
        ''' <remarks>
        '''  ①「サービス名」情報は、0件目のレコードまたはグループ部が切り替わった時
        '''  　ステータスフラグは、「1」にて提供。
        '''  ②「サービス名」以外の「詳細情報」は、詳細情報が存在した場合に提供するため
        '''  　ステータスフラグは、「3」にて提供。
        ''' </remarks>
        Public Function GetDetail(ByVal wkFlag As Boolean, _
                                  ByVal iDetailsRow As Integer, _
                                  ByVal iDetailMaxRow As Integer, _
                                  ByVal consultation As SpecificConsultation, _
                                  ByVal styleInvoice As IStyleInvoice, _
                                  ByRef record As ArrayList _
                            ) As ArrayList

            ' The flag is set only by the row that opens a group, so D1 and the wound name appear
            ' once at the front of each group record.
            If wkFlag = True Then
                '傷病名情報の取得
                record = SetConsultationWoundName(consultation, record)
            End If

            ' The limit is the DETAILMAXROW constant, not the parameter. In a 12-row group, rows 0
            ' to 9 append their fields, while rows 10 and 11 each append one overflow marker,
            ' because CreateCsv passes DETAILMAXROW as iDetailMaxRow. A row under the limit with
            ' an empty identification number adds nothing.
            If iDetailsRow < DETAILMAXROW Then
                ' 請求コードの空白で判断
                If consultation.GetIdentificationNo() <> String.Empty Then
                    '但し書き、詳細数、詳細情報の取得
                    '請求書（全給付）詳細情報（相談種別名、今月サービス単位数～　単位数計）
                    record = SetConsultationData(consultation, styleInvoice.GetBasicInfo, record)
                End If
            ElseIf iDetailMaxRow = DETAILMAXROW Then
                '（オーバーフロー「×」）
                record = SetOverflow(record)
            End If

            ' record is ByRef and every helper appends to it and returns it, so the result is the
            ' caller's own group list, grown in place.
            Return record
        End Function

        Private Sub SetBasicData(ByVal basic As BasicInfo, ByRef record As ArrayList)

            Dim office As Business.Ledger.MOffice.TO.Office
            Dim user As Business.Ledger.MUser.TO.User
            ' Looks up the form's style names by the invoice's style number and service
            ' year-month; those three names are the first fields after H1.
            Dim specificDataController As New SpecificDataController
            office = basic.GetOffice()
            user = basic.GetUser()

            Dim idno As Business.ControlMaster.TO.IdentificationNo = _
            specificDataController.GetIdentificationNo(basic.GetStyleNo() _
                                            , basic.GetServiceYmm)
            record.Add(idno.GetStyleFullName().ToString)
            record.Add(idno.GetStyleSubName())
            record.Add(idno.GetStyleName)
            ' The service year-month is written after the style names, converted by
            ' StringConverter.ToServiceSubjectYears.
            record.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))
            ' Pairs are interleaved per index: payer 1, recipient 1, payer 2, recipient 2, payer
            ' 3, recipient 3.
            For i As Short = 1 To 3 Step 1
                ' 当月公費負担者番号（１～３）
                record.Add(basic.GetDefrayerNo(i))
                ' 当月公費受給者番号（１～３）
                record.Add(basic.GetBeneficiaryNo(i))
            Next

            ' 被保険者証記号
            record.Add(user.GetInsuranceNo())
            '事業所番号
            record.Add(office.GetOfficeNo)
            ' 被保険者番号
            record.Add(user.GetInsuredNo())

            ' 利用者氏名カナ
            record.Add(StringConverter.LeftB(user.GetHurigana, 46))

            '利用者氏名
            record.Add(StringConverter.LeftB(user.GetName, 46))

            '利用者生年月日
            record.Add(DateUtil.ToJapaneseDate(user.GetBirthDay))

            '利用者性別
            record.Add(user.GetGenderName())

            '要介護状態区分
            record.Add(basic.GetCareStateName())

            '旧措置対応表示
            If basic.GetStyleNo().Equals("08") Then
                ' Only style "08" prints the old-measure text. Every other style adds an empty
                ' string so later columns keep their positions.
                record.Add(StringConverter.ToOldMeasureException(basic.GetOldMeasure()))
            Else
                record.Add(String.Empty)
            End If

            '利用者被保険者情報開始年月日
            record.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))

            '利用者被保険者情報終了年月日
            record.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))

        End Sub

        ''' <summary>
        ''' Appends the insurance unit price, then the fixed text "10.00" in place of a value from
        ''' TotalInfo, then the claimed and user-borne totals, each via ToCommaEditZeroToSpace.
        ''' </summary>
        Private Sub SetTotalInfoData(ByVal total As TotalInfo, ByRef record As ArrayList)
            '介護保険請求金額単価
            record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice))
            '介護保険請求金額
            record.Add("10.00")
            '介護保険総数請求額
            record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed))
            '介護保険総数利用者負担額
            record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount))

            ' Three triples follow in index order, each holding unit price, claimed amount and
            ' user-borne amount, nine fields in all.
            For i As Short = 1 To 3 Step 1
                '公費数量単価（１～３）
                record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(i)))
                '公費総数請求額（１～３）
                record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(i)))
                '公費総数利用者負担額（１～３）
                record.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(i)))
            Next
        End Sub

        ''' <summary>
        ''' 「請求書（全給付）ヘッダー部」情報(SetSupplyInfoData)の設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetSupplyInfoData(ByVal supplyInfo As BasicInfo, ByRef record As ArrayList)
            '保険給付率
            record.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))

            ' After the insurance rate, the three public-expense rates follow in index order,
            ' making four fields.
            For i As Short = 1 To 3 Step 1
                '公費給付率（１～３）
                record.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(i)))
            Next
        End Sub

        ''' <summary>
        ''' 該当項目欄へ傷病名表記
        ''' （請求書（全給付）には必須）
        ''' </summary>
        ''' <param name="consultation"></param>
        ''' <param name="record"></param>
        ''' <return></return>
        ''' <remarks></remarks>
        Private Function SetConsultationWoundName(ByVal consultation As SpecificConsultation, _
                                    ByRef record As ArrayList) As ArrayList

            ' D1 marks the start of a group record, and the wound name is its only field before
            ' the row fields.
            record.Add("D1")

            record.Add(consultation.GetWoundName)

            Return record

        End Function

        ''' <summary>
        ''' 請求書（全給付）相談区分情報の設定_データA
        ''' </summary>
        ''' <remarks></remarks>
        Private Function SetConsultationData(ByVal consultation As SpecificConsultation, ByVal basic As BasicInfo, _
                                    ByRef record As ArrayList) As ArrayList

            Dim specificDataController As New SpecificDataController
            Dim sCareLevel As String = String.Empty      '様式番号
            Dim sServiceBreakdownCode As String = String.Empty      '内訳コード
            Dim tmpMCare As Business.Master.TO.MedicalCare = Nothing

            'サービス内訳設定
            sCareLevel = basic.GetStyleNo()

            ' Maps the style number to the breakdown code passed to GetMedicalCare. Styles 05, 16
            ' and 09 give "70", and 06, 17 and 10 give "60". Any other style leaves the code an
            ' empty string, and the lookup is made with it.
            Select Case sCareLevel
                Case "05", "16", "09"
                    sServiceBreakdownCode = "70"
                Case "06", "17", "10"
                    sServiceBreakdownCode = "60"
            End Select

            '請求書（全給付）相談区分別情報取得
            tmpMCare = specificDataController.GetMedicalCare(sServiceBreakdownCode, consultation.GetIdentificationNo, _
            basic.GetServiceYmm)
            ' Each row adds twelve fields: identification number, service name cut to 34 by LeftB,
            ' unitage, count and service unitage. Three count and unitage pairs follow, then the
            ' recapitulation text cut to 28.
            record.Add(consultation.GetIdentificationNo)
            record.Add(StringConverter.LeftB(tmpMCare.GetServiceName, 34))
            record.Add(StringConverter.ToCommaEditZeroToSpace(consultation.GetUnitage))
            record.Add(consultation.GetServiceCount.ToString())
            record.Add(StringConverter.ToCommaEditZeroToSpace(consultation.GetServiceUnitage))
            For i As Short = 1 To 3 Step 1
                record.Add(StringConverter.ToCommaEditZeroToSpace(consultation.GetPublicExpenseCount(i)))
                record.Add(StringConverter.ToCommaEditZeroToSpace(consultation.GetPublicExpenseServiceUnitage(i)))
            Next
            record.Add(StringConverter.LeftB(consultation.GetRecapitulation, 28))

            Return record

        End Function

        ''' <summary>
        ''' オーバーフロー出力
        ''' </summary>
        ''' <param name="record"></param>
        ''' <return></return>
        ''' <remarks></remarks>
        Private Function SetOverflow(ByRef record As ArrayList) As ArrayList
            ' The marker text comes from StringConverter; one marker is appended for each row past
            ' the limit.
            record.Add(StringConverter.OverflowMessage)
            SetOverflow = record
        End Function

        ''' <summary>
        ''' Builds the H2 record that CreateCsv writes after each H1; its single label depends on
        ''' the style number.
        ''' </summary>
        Private Function GetHeadLabelData(ByVal styleInvoice As IStyleInvoice) As ArrayList
            Dim basicInfo As BasicInfo
            Dim labelList As New ArrayList
            basicInfo = styleInvoice.GetBasicInfo
            Dim styleNo As String = basicInfo.GetStyleNo
            labelList.Add("H2")
            Select Case styleNo
                ' Care-level styles get the care label, and the styles in the next Case get the
                ' support label. A style in neither list yields an H2 record with no label field.
                Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                    labelList.Add("要介護状態区分")
                Case "14", "15", "16", "17", "19", "21", "23"
                    labelList.Add("要支援状態区分")
            End Select
            Return labelList
        End Function

#End Region

    End Class
End Namespace
