#Region "CSV書き込みをするためのクラス"
'パス：[.\DetailReportPrint.vb]
Imports System.IO
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Relation
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Office
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.User
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Insurance
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.Service
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO


#End Region


Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region "PrintのI007のエクセル用csv書き込み"

    ''' <summary>給付管理票</summary>
    Public Class BenefitReportPrint
        Inherits PrinterBase

        Public Sub New(ByVal control As Control)
            MyBase.New(control)
        End Sub

        ''' <summary>
        ''' 帳票印刷：給付管理票の出力
        ''' </summary>
        '''<param name="styleBenefitsList">給付管理票リスト(IStyleBenefit)</param>
        Public Sub Print(ByVal styleBenefitsList As IList, ByVal printPreview As Boolean)

            '給付管理票のｃｖｓクラス作成
            Dim repo As New BenefitReportWrite( _
                Application.StartupPath & "\Report", "Benefit.csv")

            '給付管理票のcsv書き込み
            repo.CreateCsv(styleBenefitsList)

            ' The CSV must be complete before either branch runs, because both branches hand
            ' Benefit.csv to the base class. A preview goes through DoReportPrint with the full
            ' template and data paths, while a direct print goes through DoPrint with the report
            ' id "I007" and the bare file names.
            If printPreview Then
                '帳票印刷
                DoReportPrint(Application.StartupPath & "\Report\Benefit.xml", Application.StartupPath & "\Report\Benefit.csv", 1, "l")
            Else
                DoPrint("I007", "Benefit.csv", "Benefit.xml")
            End If
        End Sub
    End Class

    ''' <summary>給付管理票書き込み用CSVクラス</summary>
    Public Class BenefitReportWrite
        ''' <summary>
        ''' Folder given to CsvWriter in CreateCsv. It is set once by the constructor, so one
        ''' instance always writes the same file.
        ''' </summary>
        Dim filePath As String
        Dim fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        '給付管理票のＣＳＶの書き込み
        Public Sub CreateCsv(ByVal styleBenefitsList As IList)

            ' Records added below are collected by this writer and reach the file only at the
            ' final Write call, so the order built here is the record order in the CSV.
            Dim w As New CsvWriter(filePath, fileName)
            '明細情報
            Dim detailData As IList
            ' Rows already placed on the current page of the current form. It is reset for each
            ' form and whenever a page fills at 35 rows.
            Dim iActiveCnt As Integer = 0
            ' Page count across every form in the list, not per form, because each T4 record
            ' written later carries this same grand total.
            Dim iTotalPage As Integer = 0

            ' This first pass counts pages before anything is written, since the T4 records
            ' emitted in the second pass need the final total. Each form needs its row count
            ' divided by 35, rounded up; forms of 35 and 36 rows give 1 + 2 = 3.
            For Each styleBenefit As IStyleBenefit In styleBenefitsList
                detailData = styleBenefit.GetDetailInfoList()
                If detailData.Count Mod 35 = 0 Then
                    ' Here the count is an exact multiple of 35, so the division leaves no
                    ' remainder; 70 rows add 2 pages.
                    iTotalPage = iTotalPage + detailData.Count / 35
                Else
                    ' Integer division plus one rounds up; 36 rows give 36 \ 35 + 1 = 2 pages.
                    iTotalPage = iTotalPage + detailData.Count \ 35 + 1
                End If
            Next

            ' The second pass writes each form as one or more pages: T4, H1 and T1 open a page, up
            ' to 35 D1 rows follow, and a T3 record marks a page that continues.
            For Each styleBenefit As IStyleBenefit In styleBenefitsList

                detailData = styleBenefit.GetDetailInfoList()
                ' Each form starts on its own page, so the counter is cleared even when the
                ' previous form's last page was not full.
                iActiveCnt = 0

                For Each detailInfo As BenefitDetailInfo In detailData
                    ' True once 35 rows (counts 0 through 34) are on the page, so the 36th row
                    ' forces a page break before it is written.
                    If 34 < iActiveCnt Then
                        '店終い処理
                        If detailData.Count <> 1 Then
                            ' The T3 continuation record closes the full page so that the same
                            ' form carries on to a new page.
                            w.AddRecord(SetOverflow())
                        End If
                        ' Resetting here makes the check below treat this row as the first of a
                        ' fresh page, so the page headers are repeated.
                        iActiveCnt = 0
                    End If

                    '見出しが書き込まれていない場合
                    If iActiveCnt = 0 Then
                        ' Every page, including continuation pages of the same form, repeats the
                        ' page total, the head data and the subtotal labels.
                        w.AddRecord(GetPage(iTotalPage))
                        w.AddRecord(GetHead(styleBenefit))
                        w.AddRecord(GetTailHeader(styleBenefit))
                    End If

                    w.AddRecord(GetDetail(iActiveCnt, detailInfo))
                    iActiveCnt += 1
                Next

                ' Exactly one T2 record per form, placed after its last detail row, carries that
                ' form's totals.
                w.AddRecord(GetTail(styleBenefit))
            Next

            ' One more T4 record follows the last form, with the same grand total.
            w.AddRecord(GetPage(iTotalPage))

            ' Nothing reaches Benefit.csv until this call.
            w.Write()
        End Sub

        ''' <summary>頭紙データを取得します。</summary>
        Private Function GetHead(ByVal styleBenefit As IStyleBenefit) As ArrayList
            ' Both casts assume the interface returns these concrete types; any other
            ' implementation fails at this point.
            Dim basicInfo As BenefitBasicInfo = CType(styleBenefit.GetBasicInfo, BenefitBasicInfo)
            Dim terminalInfo As BenefitTerminalInfo = CType(styleBenefit.GetTerminalInfo, BenefitTerminalInfo)

            '書類種類名を取得するため
            Dim dataAccess As New Data
            ' The lookup runs per form because the full style name depends on both the style
            ' number and the service month.
            Dim identification As IdentificationNo = dataAccess.GetIdentificationNo(basicInfo.GetStyleNo(), basicInfo.GetServiceMonth())


            ' The order of Add calls is the CSV column order, so inserting or removing one shifts
            ' every later column of the H1 record.
            Dim head As New ArrayList
            'Ｈ１
            head.Add("H1")
            '作成区分
            head.Add(basicInfo.GetMakingDivisionName())
            'フルスタイル名
            head.Add(identification.GetStyleFullName())
            'サービス提供月
            head.Add(StringConverter.ToServiceSubjectYears(basicInfo.GetServiceMonth()))
            '被保険者証番号
            head.Add(basicInfo.GetUser.GetInsuranceNo())
            '保険者名
            head.Add(StringConverter.LeftB(basicInfo.GetUser.GetInsurance(basicInfo.GetServiceMonth()).GetInsuranceName(), 48))
            '被保険者番号
            head.Add(basicInfo.GetUser.GetInsuredNo())
            'フリガナ
            head.Add(StringConverter.LeftB(basicInfo.GetUser.GetHurigana(), 48))
            '氏名
            head.Add(StringConverter.LeftB(basicInfo.GetUser.GetName(), 48))
            '生年月日
            head.Add(DateUtil.ToJapaneseDate(basicInfo.GetUser.GetBirthDay()))
            '性別
            head.Add(basicInfo.GetUser.GetGenderName())
            '要介護状態
            head.Add(basicInfo.GetCareStateName())
            '居宅サービス計画における支給限度額
            head.Add(StringConverter.ToCommaEditZeroToZero(terminalInfo.GetAmountSuppliedLimit()))

            '認定有効期間で表現
            '要介護認定有効期間　開始年月
            head.Add(DateUtil.ToJapaneseMonth(basicInfo.GetUserInsuranceStartYmd()))
            '介護度06（要支援）の場合、終了期間を印字しない。
            If "06".Equals(basicInfo.GetCareStateCode()) Then
                ' A blank entry keeps the column count the same as in the other branch, so the
                ' later columns stay aligned.
                head.Add(String.Empty)
            Else
                head.Add(DateUtil.ToJapaneseMonth(basicInfo.GetUserInsuranceEndYmd()))
            End If

            '作成区分
            head.Add(basicInfo.GetCreationTypeName())
            '事業者番号
            head.Add(basicInfo.GetOffice().GetOfficeNo())
            ' 担当介護支援専門員番号
            head.Add(basicInfo.GetChargeCareManagerNumber())
            '事業所名称
            head.Add(StringConverter.LeftB(basicInfo.GetOffice().GetOfficeName(), 42))
            '事業所住所：住所１と住所２が共にある場合は２行で、それ以外は連結した文字列を印字する。
            If Not CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress1().Equals(String.Empty) _
                And Not CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress2().Equals(String.Empty) Then
                ' When both address parts are present, they fill the first two address columns and
                ' the joined column stays blank. Both branches write three address columns.
                head.Add(CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress1())
                head.Add(CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress2())
                head.Add(String.Empty)
            Else
                ' When one or both parts are empty, the two-line columns are blank and the parts
                ' are joined into the third; "A" and "" give "", "", "A".
                head.Add(String.Empty)
                head.Add(String.Empty)
                head.Add(CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress1() & CType(basicInfo.GetOffice().GetOfficeAddress(), AddressBase).GetAddress2())
            End If

            '委託先事業者番号
            head.Add(basicInfo.GetConsignmentOfficeNo())
            ' 委託先- 担当介護支援専門員番号
            head.Add(basicInfo.GetConsignmentChargeCareManagerNumber())

            Return head
        End Function

        '明細データを取得します。
        Public Function GetDetail(ByVal ActiveCnt As Integer, ByVal detailInfo As BenefitDetailInfo) As ArrayList
            ' Each D1 row is one service office and service kind line. Names are cut to 32 with
            ' LeftB, and the unit count goes through the comma-editing helper.
            Dim detailRow As New ArrayList

            'Ｄ１
            detailRow.Add("D1")

            '事業所名称
            detailRow.Add(StringConverter.LeftB(detailInfo.GetServiceOfficeName(), 32))
            '事業所番号
            detailRow.Add(detailInfo.GetServiceOfficeNo())
            'サービス提供事業所区分：事業所番号の妥当性確認を正確に行うため
            detailRow.Add(detailInfo.GetBusinessOfficeTypeName())
            'サービス種類名称
            detailRow.Add(StringConverter.LeftB(detailInfo.GetServiceKindName(), 32))
            'サービス種類コード
            detailRow.Add(detailInfo.GetServiceKindCode())
            ' 支給計画単位数
            detailRow.Add(StringConverter.ToCommaEditZeroToZero(detailInfo.GetSupplyPlanUnitage()))

            Return detailRow
        End Function

        '書き込み　ページ情報
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            ' The T4 record holds the tag followed by the page total passed in, added as an
            ' Integer.
            Dim head As New ArrayList
            'Ｔ４
            head.Add("T4")
            ' Callers pass the grand total, so every T4 record in one CSV shows the same number.
            head.Add(iTotalPage)

            Return head
        End Function

        '書き込み　小計書き込み
        Public Function GetTailHeader(ByVal styleBenefit As IStyleBenefit) As ArrayList
            ' Only the service month is read here. It is compared as a number, so it must be a
            ' yyyymm string that CInt can parse.
            Dim basicInfo As BenefitBasicInfo = CType(styleBenefit.GetBasicInfo, BenefitBasicInfo)
            Dim serviceTotal As New ArrayList

            serviceTotal.Add("T1")
            '200604以降のサービス提供月は小計欄を印字しない
            If CInt(basicInfo.GetServiceMonth()) >= 200604 Then
                ' From 200604 on, the two labels are blank: "200604" prints blanks, while "200603"
                ' prints both labels. The blanks keep the record at three columns either way.
                serviceTotal.Add(String.Empty)
                serviceTotal.Add(String.Empty)
            Else
                serviceTotal.Add("指定サービス分小計")
                serviceTotal.Add("基準該当サービス分小計")
            End If

            Return serviceTotal
        End Function

        '書き込み　小計書き込み
        Private Function GetTail(ByVal styleBenefit As IStyleBenefit) As ArrayList

            Dim basicInfo As BenefitBasicInfo = CType(styleBenefit.GetBasicInfo, BenefitBasicInfo)
            Dim terminalInfo As BenefitTerminalInfo = CType(styleBenefit.GetTerminalInfo, BenefitTerminalInfo)

            ' The T2 layout matches T1: two subtotal columns under the same 200604 rule, followed
            ' by the plan total.
            Dim shokei As New ArrayList

            shokei.Add("T2")
            '200604以降のサービス提供月は小計欄を印字しない
            If CInt(basicInfo.GetServiceMonth()) >= 200604 Then
                shokei.Add(String.Empty) ' 指定サービス分小計
                shokei.Add(String.Empty) ' 基準相当者サービス分小計
            Else
                shokei.Add(StringConverter.ToCommaEditZeroToZero(terminalInfo.GetSpecifiedServiceSubTotales)) ' 指定サービス分小計
                shokei.Add(StringConverter.ToCommaEditZeroToZero(terminalInfo.GetStandardPertinentServiceSubTotales)) ' 基準相当者サービス分小計
            End If
            ' The total units column is written for every service month.
            shokei.Add(StringConverter.ToCommaEditZeroToZero(terminalInfo.GetSupplyPlanTotalUnits))

            Return shokei
        End Function

        '次票フラグ書き込み
        Private Function SetOverflow() As ArrayList
            Dim head As New ArrayList

            ' The T3 record holds the tag plus the continuation text from
            ' StringConverter.NextPageMessage.
            head.Add("T3")
            head.Add(StringConverter.NextPageMessage)

            Return head
        End Function
    End Class

    ''' <summary>給付管理票データクラス</summary>
    Public Class Data
        '書類種類名を取得するため
        Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As IdentificationNo
            ' Delegates to the shared IdentificationNoMaster instance; GetHead uses the result for
            ' the style full name.
            Return IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(styleNo, yyyymm)
        End Function
    End Class
#End Region



#Region "給付管理対象者通知書のPrint、保存"

#Region "給付管理対象者通知書"
    ''' <summary>
    ''' 給付管理対象者帳票
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CareManagerReportPrint
        Inherits PrinterBase

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' 帳票印刷：給付管理対象者通知書の出力
        ''' </summary>
        ''' <param name="entity">給付管理対象者情報のリスト</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal entity As IList, ByVal sJigyosyoNo As String)

            ' 給付管理対象者通知書の帳票作成クラス
            Dim repo As New CareManagerReportWrite( _
                 Application.StartupPath & "\Report", "CareManager.csv")

            '給付管理対象者通知書のcsv書き込み
            repo.CreateCsv(entity, sJigyosyoNo)

            '帳票印刷
            DoReportPrint(Application.StartupPath & "\Report\CareManager.xml", Application.StartupPath & "\Report\CareManager.csv", 1, "l")
        End Sub

    End Class

    ''' <summary>
    ''' 給付管理対象者帳票作成クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CareManagerReportWrite

        ''' <summary>
        ''' Output location for CsvWriter, fixed by the constructor.
        ''' </summary>
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        '給付管理対象者通知書のＣＳＶの書き込み
        Public Sub CreateCsv(ByVal reexaminationsList As IList, ByVal sJigyosyoNo As String)

            '給付管理対象者通知書のｃｖｓクラス作成
            Dim w As New CsvWriter(filePath, fileName)
            ' Number of entries written so far. It runs across pages, so the No column counts from
            ' 1 over the whole list.
            Dim iCount As Integer = 0
            Dim iTotalPage As Integer = 0

            ' Pages hold 50 entries: 120 entries give 120 \ 50 + 1 = 3 pages, and 100 entries give
            ' exactly 2.
            If reexaminationsList.Count Mod 50 = 0 Then
                iTotalPage = reexaminationsList.Count / 50
            Else
                iTotalPage = reexaminationsList.Count \ 50 + 1
            End If

            ' Each entry is cast to CareManager, so the list must hold only that type.
            For Each careManagerInfo As CareManager In reexaminationsList
                ' True for the 1st, 51st, 101st entry and so on, so each page opens with H1 and
                ' then T1 before its rows.
                If iCount Mod 50 = 0 Then
                    w.AddRecord(GetHead(sJigyosyoNo))
                    w.AddRecord(GetPage(iTotalPage))
                End If
                ' The count goes up before the row is built, so the first row shows 1 and the 51st
                ' row shows 51 rather than starting again at 1.
                iCount = iCount + 1
                w.AddRecord(GetDetail(iCount, careManagerInfo))
            Next

            ' An empty list adds no records, so only Write runs.
            w.Write()
        End Sub

        ''' <summary>頭紙データを取得します。</summary>
        Public Function GetHead(ByVal sJigyosyoNo As String) As ArrayList

            Dim head As New ArrayList
            'Ｈ１
            head.Add("H1")
            ' The office number from the caller is the only head data, and the same value is
            ' repeated on every page.
            head.Add(sJigyosyoNo) '御中
            Return head
        End Function

        '書き込み　ページ情報
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

            Dim head As New ArrayList
            'Ｔ１
            head.Add("T1")
            ' Every page's T1 record carries the same grand total.
            head.Add(iTotalPage)
            Return head
        End Function

        '明細データを取得します。
        Public Function GetDetail(ByVal iCount As Integer, ByVal reexamination As CareManager) As ArrayList
            ' Columns are No, care manager number, name and commitment office number, in this
            ' order.
            Dim detailRow As New ArrayList
            'Ｄ１
            detailRow.Add("D1")
            'No
            detailRow.Add(iCount.ToString())
            ' 介護支援専門員番号
            detailRow.Add(reexamination.GetCareManagerNo())
            '介護支援専門員名
            detailRow.Add(reexamination.GetCareManagerName())
            ' 委託元事業所番号
            detailRow.Add(reexamination.GetCommitmentOfficeNo())

            Return detailRow
        End Function
    End Class
#End Region

#End Region

#Region "「介護予防サービス計画一覧表」のPrint"
    ''' <summary>
    ''' Relies on the parameterless PrinterBase constructor, since no constructor is declared here.
    ''' </summary>
    Public Class CarePlanRegistListReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' 「介護予防サービス計画一覧表」の印刷
        ''' </summary>
        ''' <param name="entity">画面表示の対象者リスト</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

            '介護予防サービス計画一覧表のｃｖｓクラス作成
            Dim repo As New CarePlanRegistListReportWrite( _
                 Application.StartupPath & "\Report", "CarePlanRegistList.csv")
            '介護予防サービス計画一覧表のcsv書き込み
            repo.CreateCsv(entity)

            '帳票印刷
            DoReportPrint(Application.StartupPath & "\Report\CarePlanRegistList.xml", Application.StartupPath & "\Report\CarePlanRegistList.csv", 1, "l")

        End Sub

    End Class

    ''' <summary>
    ''' 介護予防サービス計画一覧表書き込み用CSVクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class CarePlanRegistListReportWrite
        Dim filePath As String
        Dim fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        '介護予防サービス計画一覧表のＣＳＶの書き込み
        Public Sub CreateCsv(ByVal splitData As Business.Reexamination.TO.ReceiveData)

            '介護予防サービス計画一覧表のｃｖｓクラス作成
            Dim w As New CsvWriter(filePath, fileName)
            ' Detail index into splitData, passed to GetDetail to read that row's fields.
            Dim iCount As Integer = 0
            Dim iDetailCount As Integer = 0

            '明細数
            iDetailCount = splitData.GetDetailCount()

            '明細がある時は
            If 0 < iDetailCount Then
                ' Pages hold 17 rows: a header record comes before rows 0, 17, 34 and so on, so 40
                ' rows produce three H1 records.
                For iCount = 0 To iDetailCount - 1
                    If 0 = (iCount Mod 17) Then
                        '17件区切り
                        w.AddRecord(Me.GetHead(splitData))
                    End If
                    w.AddRecord(Me.GetDetail(splitData, iCount))
                Next iCount
            Else
                ' With no rows, one header record is still written so the report has a page to
                ' show.
                w.AddRecord(Me.GetHead(splitData))
            End If

            ' All records are written in the order they were added above.
            w.Write()

        End Sub

        '書き込み　書類内容
        Public Function GetHead(ByVal splitData As Business.Reexamination.TO.ReceiveData) As ArrayList
            ' Every header field comes from splitData's header data; the page value is copied from
            ' there rather than counted here.
            Dim head As New ArrayList

            'H1
            head.Add("H1")
            '事業所名(委託先）
            head.Add(splitData.GetHeaderData(CarePlanRegistrationTarget.CarePlanTargetHeaders.CommitmentOfficeName))
            '事業所名
            head.Add(splitData.GetHeaderData(CarePlanRegistrationTarget.CarePlanTargetHeaders.OfficeName))
            '処理年月
            head.Add(DateUtil.ToJapaneseDate(splitData.GetHeaderData(CarePlanRegistrationTarget.CarePlanTargetHeaders.MakingDivision)))
            'ページ（システム中で印字）
            head.Add(splitData.GetHeaderData(CarePlanRegistrationTarget.CarePlanTargetHeaders.PageNo))
            Return head

        End Function

        '書き込み　明細
        Public Function GetDetail(ByVal splitData As Business.Reexamination.TO.ReceiveData, ByVal iCount As Integer) As ArrayList
            Dim detailRow As New ArrayList
            Dim sServiceKindCode As String
            Dim officeInfo As Office

            'D1
            detailRow.Add("D1")
            '被保険者証番号
            Dim insuranceNo As String
            ' An 8-character number loses its first two characters, so "12345678" becomes
            ' "345678"; other lengths pass through unchanged.
            insuranceNo = splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.InsuranceNo)
            If insuranceNo.Length = 8 Then
                insuranceNo = insuranceNo.Substring(2)
            End If
            detailRow.Add(insuranceNo)
            '被保険者番号
            detailRow.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.InsuredNo))
            'フリガナ
            detailRow.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.HuriganaName))
            '氏名
            detailRow.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.Name))
            'サービス種類コード
            Dim kindInfo As Business.Master.TO.ServiceKind
            Dim kindMaster As Business.Master.ServiceKindMaster = Business.Master.ServiceKindMaster.GetInstance
            Dim officeMaster As Business.Ledger.MOffice.OfficeLedger

            ' Any exception during the lookup or the name access writes an empty column instead.
            ' One unresolvable code then does not stop the CSV, and the row keeps its column
            ' count.
            Try
                sServiceKindCode = splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceKindCode)
                kindInfo = kindMaster.GetRecentServiceKind(sServiceKindCode)
                ' The column shows the code and the kind name joined by a colon, as "code:name".
                detailRow.Add(sServiceKindCode & ":" & kindInfo.GetServiceKindName)
            Catch ex As Exception
                detailRow.Add(String.Empty)
            End Try

            '事業所番号
            detailRow.Add(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceOfficeNo))

            ' Same fallback as above: if the office cannot be resolved, the office name column is
            ' left empty.
            officeMaster = Business.Ledger.MOffice.OfficeLedger.GetInstance
            Try
                officeInfo = officeMaster.GetOffice(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.ServiceOfficeNo))
                detailRow.Add(officeInfo.GetOfficeName)
            Catch ex As Exception
                detailRow.Add(String.Empty)
            End Try
            ' 支給限度管理期間_開始年月
            detailRow.Add(DateUtil.ToJapaneseMonth(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.CarePlanStartYm)))
            ' 支給限度管理期間_終了年月
            detailRow.Add(DateUtil.ToJapaneseMonth(splitData.GetDetailData(iCount, CarePlanRegistrationTarget.CarePlanTargetDetails.CarePlanEndYm)))

            Return detailRow
        End Function
    End Class
#End Region

#Region "「介護予防サービス計画目標一覧表」のPrint"


#Region "介護予防サービス計画目標達成情報"

    Public Class CarePlanTargetAchieveInfoReportPrint
        Inherits PrinterBase

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' 帳票印刷：介護予防サービス計画目標達成情報の出力
        ''' </summary>
        ''' <param name="achievementInfo">給付計画一覧情報</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal achievementInfo As Business.CarePlan.TO.CarePlanAchievementInfo)
            ' The CSV is written first because the report call below reads that file.
            Dim repo As New CarePlanTargetAchieveInfoReportWrite(Application.StartupPath & "\Report", "CarePlanTargetAchieveInfo.csv")
            repo.CreateCsv(achievementInfo)
            '帳票印刷
            DoReportPrint(Application.StartupPath & "\Report\CarePlanTargetAchieveInfo.xml", Application.StartupPath & "\Report\CarePlanTargetAchieveInfo.csv", 1, "l")
        End Sub
    End Class

    Public Class CarePlanTargetAchieveInfoReportWrite
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        '居宅計画のCSVの書き込み
        Public Sub CreateCsv(ByVal achievementInfo As Business.CarePlan.TO.CarePlanAchievementInfo)

            '介護予防サービス計画目標達成情報のｃｖｓクラス作成
            Dim w As New CsvWriter(filePath, fileName)
            ' Serves both as the detail index and as the page-break counter.
            Dim iCount As Integer = 0
            Dim details As IList

            details = achievementInfo.GetDetails
            If details.Count > 0 Then
                For iCount = 0 To details.Count - 1
                    ' Pages hold 24 rows, and the header is rebuilt from the plan header at rows
                    ' 0, 24, 48 and so on.
                    If iCount Mod 24 = 0 Then
                        w.AddRecord(GetHead(achievementInfo.GetCarePlanHeader))
                    End If

                    ' The same index is passed for both the count argument and the row argument.
                    w.AddRecord(Me.GetDetail(iCount, iCount, details(iCount)))
                Next
            Else
                ' An empty detail list still produces one header record.
                w.AddRecord(GetHead(achievementInfo.GetCarePlanHeader))
            End If

            ' Nothing reaches the file before this call.
            w.Write()

        End Sub

        ''' <summary>頭紙データを取得します。</summary>
        '作成ロジック
        Public Function GetHead(ByVal header As Business.CarePlan.TO.CarePlanHeader) As ArrayList

            Dim head As New ArrayList
            'H1
            head.Add("H1")
            ' 処理年月日
            head.Add(DateUtil.ToJapaneseDate(Date.Now))
            ' 事業所番号（自分の事業所の番号を設定）
            head.Add(header.GetOfficeNo)
            ' 事業所名称
            head.Add(header.GetOfficeName)
            ' 保険者名
            head.Add(header.GetInsuranceAssociationName)

            Return head
        End Function

        '明細データを取得します。
        Public Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal detail As Business.CarePlan.TO.CarePlanRegistDetail) As ArrayList
            ' Each row cuts the first two characters of the insurance number whatever its length,
            ' while the ledger report below cuts only 8-character values.
            Dim detailList As New ArrayList
            'D1
            detailList.Add("D1")
            '証番号(保険者番号）
            detailList.Add(detail.GetInsuranceNo.Substring(2))
            '証番号
            detailList.Add(detail.GetInsuredNo)

            'サービスコード
            detailList.Add(detail.GetServiceKindCode)

            '事業所番号
            detailList.Add(detail.GetServiceOfficeNo)
            '開始月
            detailList.Add(DateUtil.ToJapaneseAlphabeticalMonth(detail.GetServiceStartYM))

            '終了月
            detailList.Add(DateUtil.ToJapaneseAlphabeticalMonth(detail.GetServiceEndYM))

            Return detailList
        End Function
    End Class

#End Region

#End Region

#Region "介護予防サービス計画台帳のPrint"

#Region "介護予防サービス計画台帳の出力"

    Public Class CarePlanTargetLedgerInfoReportPrint
        Inherits PrinterBase

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' 帳票印刷：介護予防サービス計画台帳の出力
        ''' </summary>
        ''' <param name="splitData">介護予防サービス計画台帳Entity(ReceiveData）</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal splitData As Business.Reexamination.TO.ReceiveData)
            Dim repo As New CarePlanTargetLedgerInfoReportWrite(Application.StartupPath & "\Report", "CarePlanTargetLedgerInfo.csv")
            ' Printing happens only when CreateCsv returns True, which needs at least one detail
            ' row. With no rows, Write is not called and no report is printed.
            If repo.CreateCsv(splitData) Then
                '帳票印刷
                DoReportPrint(Application.StartupPath & "\Report\CarePlanTargetLedgerInfo.xml", Application.StartupPath & "\Report\CarePlanTargetLedgerInfo.csv", 1, "l")
            End If

        End Sub

    End Class

    ''' <summary>CSVクラス　介護予防サービス計画台帳</summary>
    Public Class CarePlanTargetLedgerInfoReportWrite
        Dim filePath As String
        Dim fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        '介護予防サービス計画台帳のＣＳＶの書き込み　2008.11
        Public Function CreateCsv(ByVal carePlanTelesisLedger As Business.Reexamination.TO.ReceiveData) As Boolean
            '介護予防サービス計画台帳のｃｖｓクラス作成
            Dim w As New CsvWriter(filePath, fileName)

            ' Count of rows written, used to decide where each page starts.
            Dim iDetailNo As Integer = 0
            Dim iTotalPage As Integer = 0

            If carePlanTelesisLedger.GetDetailCount() Mod 24 = 0 Then
                iTotalPage = carePlanTelesisLedger.GetDetailCount() / 24
            Else
                iTotalPage = carePlanTelesisLedger.GetDetailCount() \ 24 + 1
            End If

            ' Empty input returns False before Write, and Print treats that as a signal not to
            ' print.
            If 0 >= carePlanTelesisLedger.GetDetailCount Then
                Return False
            End If

            For iIndex As Integer = 0 To carePlanTelesisLedger.GetDetailCount - 1
                ' A header comes before rows 0, 24, 48 and so on, so 50 rows get three headers.
                If iDetailNo Mod 24 = 0 Then
                    w.AddRecord(GetHead())
                End If
                w.AddRecord(GetDetail(iIndex, carePlanTelesisLedger))
                iDetailNo = iDetailNo + 1
            Next

            ' Reached only when there is at least one row.
            w.Write()
            Return True
        End Function

        ''' <summary>頭紙データを取得します。</summary>
        '作成ロジック
        Public Function GetHead() As ArrayList
            ' Each header queries the login office from the shared OfficeLedger, so every page
            ' shows the number and name of the office logged in at that moment.
            Dim head As New ArrayList

            Dim loginOffice As Office
            Dim ledgerInstance As Business.Ledger.MOffice.OfficeLedger

            ledgerInstance = Business.Ledger.MOffice.OfficeLedger.GetInstance
            loginOffice = ledgerInstance.GetLoginOffice
            'H1
            head.Add("H1")
            '事業所番号
            head.Add(loginOffice.GetOfficeNo())
            '事業所名称
            head.Add(loginOffice.GetOfficeName)
            ' 処理年月日
            head.Add(DateUtil.ToJapaneseDate(Date.Now))

            Return head
        End Function

        ''' <summary>
        ''' iRow selects the detail row in the ReceiveData. The columns follow the same D1 layout as
        ''' the target achievement report.
        ''' </summary>
        Public Function GetDetail(ByVal iRow As Integer, ByVal details As Business.Reexamination.TO.ReceiveData) As ArrayList

            Dim detailRow As New ArrayList
            Dim sInsuranceNo As String

            ' Same 8-character rule as in the plan list: "12345678" becomes "345678", and other
            ' lengths are kept.
            sInsuranceNo = details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.InsuranceNo)
            If sInsuranceNo.Length = 8 Then
                sInsuranceNo = sInsuranceNo.Substring(2)
            End If

            'D1
            detailRow.Add("D1")
            '証番号(保険者番号）
            detailRow.Add(sInsuranceNo)
            '証番号
            detailRow.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.InsuredNo))
            'サービスコード
            detailRow.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceKindCode))
            '事業所番号
            detailRow.Add(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.ServiceOfficeNo))
            '開始月
            detailRow.Add(DateUtil.ToJapaneseAlphabeticalMonth(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.CarePlanStartYm)))
            '終了月
            detailRow.Add(DateUtil.ToJapaneseAlphabeticalMonth(details.GetDetailData(iRow, CarePlanTelesisLedger.CarePlanLedgerDetails.CarePlanEndYm)))
            Return detailRow
        End Function
    End Class

#End Region

#End Region

#Region "給付管理票のPrint処理"

    ''' <summary>請求書明細書き込み用データクラス</summary>
    Public Class Detail

#Region "メソッド"
        ''' <summary>サービス・サービス項目マスタ(居宅)</summary>
        Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As CareService
            ' Delegates to the shared ServiceMaster instance for the care service valid in the
            ' given yyyymm.
            Return ServiceMaster.GetInstance().GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)
        End Function

        ''' <summary>サービス・サービス項目マスタ(共用）企業独自</summary>
        Public Function GetEnterpriseService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As EnterpriseService
            ' Same delegation as above, with the insurance number also passed to the lookup.
            Return ServiceMaster.GetInstance().GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)
        End Function
#End Region

    End Class

    ''' <summary>請求書明細書のExcel出力に使用するdataをCSVに出力する</summary>
    Public Class DetailReportPrint
        Inherits PrinterBase

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' 帳票印刷
        ''' </summary>
        ''' <param name="iSumPage">明細書数</param>
        ''' <param name="styleInvoiceList">請求書明細書リスト(IStyleInvoice)</param>
        Public Sub Print(ByVal iSumPage As Integer, ByVal styleInvoiceList As IList)
            '請求書明細書のｃｖｓクラス作成
            If System.IO.File.Exists(Application.StartupPath & "\Report\Detail.csv") = True Then
                ' Removes any Detail.csv left from an earlier run before DetailReportWrite writes
                ' a new one.
                System.IO.File.Delete(Application.StartupPath & "\Report\Detail.csv")
            End If

            ' This method only produces the CSV; it makes no print call of its own.
            Dim repo As New DetailReportWrite( _
                Application.StartupPath & "\Report", "Detail.csv")
            '請求書明細書のcsv書き込み
            repo.CreateCsv(iSumPage, styleInvoiceList)
        End Sub
    End Class
#End Region
End Namespace
