' Lets the user pick a sort order and then prints, in one job, every untransmitted invoice for one
' service month and one style number. The caller sets the style number, service month and initial
' sort choice through the three setters before the form loads, because Load reads the sort choice
' to label and preselect the radio buttons. On Print, the invoices are fetched and sorted.
' setFilePath then picks the report templates for the style, and the page counters (GetDetailPage
' with getCount, GetSpecificPage and one of the two recuperation counters) add up a grand page
' total. Each invoice then goes through the basic, detail, special-note and recuperation printers,
' their CSV output is merged into one report file, and that file is printed once at the end.
Imports Business.ControlMaster

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' The instance fields hold both the caller's settings and the per-style row capacities that
''' getCount writes and GetDetailPage reads, so the style number must be set before any page count
''' is taken.
''' </summary>
Public Class SumPrintForm

    ''' <summary>
    ''' 請求者ドメイン
    ''' </summary>
    Private cu As Business.Invoice.TO.CreationUser = Nothing
    ''' <summary>
    ''' 作成基本情報ドメイン
    ''' </summary>
    Private creationInfo As Business.Invoice.TO.CreationInfo = Nothing
    ''' <summary>
    ''' 様式番号
    ''' </summary>
    Private styleNo As String = ""

    ''' <summary>
    ''' ソート項目
    ''' </summary>
    Private sortItem As String = ""

    ''' <summary>
    ''' The service month is passed together with styleNo to the invoice query, so SetServiceYmm
    ''' must be called before Print.
    ''' </summary>
    Private serviceYmm As String = ""

    ' Add at 2006/09/02
    ' Start [40]No40-1

#Region "基本情報欄（続き）の定数 ※印刷レイアウトが修正される度に調整"
    ' 基本情報欄（続き）行数(１～３，５，６，９のレイアウト)
    Private Const BASICDETAILCNT123 As Integer = 18
    ' 基本情報欄（続き）行数(４，５，８のレイアウト)
    Private Const BASICDETAILCNT458 As Integer = 21
    ' 基本情報欄（続き）行数(６，７，９のレイアウト)
    Private Const BASICDETAILCNT679 As Integer = 24
    ' 基本情報欄（続き）行数(１０のレイアウト)
    Private Const BASICDETAILCNT10 As Integer = 42
    ' 基本情報欄（続き）行数(１１-１２のレイアウト)
    Private Const BASICDETAILCNT11TO12 As Integer = 39
    ' 基本情報（続き）行数（住所・電話欄・訪問理美容加算欄なし） 
    Private Const BASICDETAILCNT13 As Integer = 27
    ' 明細欄行数
    Private Const DETAILCNT As Integer = 30
    ' Edit at 2007/01/18
    ' Start [49]No49-1
    Private Const DETAILCNT2 As Integer = 40
    ''' <summary>
    ''' getCount uses this detail-page capacity for styles 07, 18, 19, 20, 21, 22, 23 and 25.
    ''' DETAILCNT2 serves the middle group of styles and DETAILCNT serves styles 03, 14, 27 and 28.
    ''' </summary>
    Private Const DETAILCNT3 As Integer = 63
    ' End [49]No49-1

    ' 基本情報欄（続き）行数（住所欄あり） 
    Private Const BASICDETAILCNTJUSYO12 As Integer = 8
    ' 基本情報欄（続き）行数（住所欄あり）※訪問理美容加算欄のレイアウトの場合
    Private Const BASICDETAILCNTJUSYO13 As Integer = 18
    ' 明細欄行数（住所欄あり）
    Private Const DETAILCNTJUSYO As Integer = 29
#End Region

    '総括表の定数
    Private Const BASICTOTALCNT As Integer = 6
    ' End [40]No40-1
    ' End 2006/09/02

    ' Add By No.45
    ' Start [45]No45-1

    ' 療養費支給申請書（総括表）行数(項目欄３，４のレイアウト)
    Private Const BASICSPECIFICCNT34 As Integer = 8
    ' 療養費支給申請書（総括表）行数(項目欄５，６，７のレイアウト)
    Private Const BASICSPECIFICCNT567 As Integer = 12
    ' 療養費支給申請書（総括表）行数(項目欄８，９のレイアウト)
    Private Const BASICSPECIFICCNT89 As Integer = 11
    ' 療養費支給申請書（総括表）行数
    Private Const DETAILSPECIFICCNT2 As Integer = 20

    ' End [45]No45-1

    ' End By No.45

    ' Add By No.46
    ' Start [46]No46-1

    '基本項目欄最大箇所行数
    Private Const BASICSOCIETYMAXCNT12 As Integer = 7
    '基本項目欄最大箇所行数 ４，５
    Private Const BASICSOCIETYMAXCNT34 As Integer = 5

    ' End [46]No46-1

    ' End By No.46

    '基本情報欄（続き）行数
    Private basicDetailCnt As Integer = 0
    '明細行数
    Private detailDetailCnt As Integer = 0
    '基本情報欄（続き）行数（住所位置による数）
    Private basicDetailJusyoCnt As Integer = 0
    '明細行数（住所位置による数）
    Private detailDetailJusyoCnt As Integer = 0
    ''' <summary>
    ''' 基本情報(特記事項)行数
    ''' </summary>
    Private basicSpecificCnt As Integer = 0
    ''' <summary>
    ''' 明細（特記事項)行数
    ''' </summary>
    Private detailSpecificCnt As Integer = 0
    ''' <summary>
    ''' 基本XML
    ''' </summary>
    ''' <remarks></remarks>
    Private basicXml As String = ""
    ''' <summary>
    ''' 明細XML
    ''' </summary>
    ''' <remarks></remarks>
    Private detailXml As String = ""
    ''' <summary>
    ''' 療養費XML
    ''' </summary>
    ''' <remarks></remarks>
    Private recuperationXml As String = ""
    ''' <summary>
    ''' 療養費CSV
    ''' </summary>
    ''' <remarks></remarks>
    Private recuperationCsv As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' Must be called before Print, because setFilePath, getCount and the choice between the two
    ''' recuperation printers and counters all depend on this value.
    ''' </summary>
    Public Sub SetStyleNo(ByVal styleNo As String)

        Me.styleNo = styleNo

    End Sub
    Public Sub SetServiceYmm(ByVal serviceYmm As String)

        Me.serviceYmm = serviceYmm
    End Sub
    ''' <summary>
    ''' A value of "1", "2" or "3" preselects the kana, insured-number or first-examinee-number sort
    ''' when the form loads, and any other value leaves no radio button checked. Setting it after
    ''' Load does not change the display.
    ''' </summary>
    Public Sub SetSortItem(ByVal sortItem As String)
        Me.sortItem = sortItem
    End Sub

    ''' <summary>
    ''' Runs SetDisplay so the radio buttons are labelled and preselected from sortItem before the
    ''' form is shown.
    ''' </summary>
    Private Sub PrintForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetDisplay()

    End Sub
    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()

    End Sub
    ''' <summary>
    ''' Runs the whole print job: fetch, sort, count pages, emit each invoice's report parts, merge
    ''' them into one report file, print it, then close the form.
    ''' </summary>
    Public Sub btn_Print_Select_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Print.Click

        Dim invoiceController As New Controller.Invoice.InvoiceController

        '請求書取得（未保存）
        Dim IstyleInvoiceList As IList
        ' Only invoices not yet transmitted for this service month and style are returned here.
        IstyleInvoiceList = invoiceController.GetInvoiceUntransmissionStyles(Me.serviceYmm, Me.styleNo)

        ' This stays an empty list if no sort radio button is checked, and then no invoice is
        ' printed.
        Dim styleUserList As IList = New ArrayList
        Dim styleUserList1 As IList = New ArrayList
        Dim styleUserList2 As IList = New ArrayList

        Dim detailPageCnt As Integer        '明細行数
        Dim specificCnt As Integer      '基本情報（事項欄）行数

        ' The sum of base, continuation, special-note and recuperation pages for the whole job.
        ' Every printer receives this same value for every invoice.
        Dim totalcnt As Integer         '全体のページ数
        Dim recuprationCnt As Integer   '療養費のページ数

        Dim i As Integer    'ループカウンタ
        Dim recordCnt As Integer    '出力レコード数
        Dim styleInvoice As Business.Invoice.IStyleInvoice

        ' For the kana sort, invoices that have a reading are ordered by service month, style,
        ' reading, insured number, insurance number and sequence. Invoices with an empty reading
        ' are sorted by the same keys and appended after them, so blank readings never come first.
        If rdo_Kana.Checked = True Then

            ' Add 2014/10/01 提供No.137
            ' Start
            Dim listSort = From obj In IstyleInvoiceList Where Not CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetHurigana.Equals(String.Empty) Order By _
                  CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetServiceYmm, CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetStyleNo, _
                  CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetHurigana, _
                  CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuredNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuranceNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetInvoiceYmmSeqNo

            styleUserList2 = listSort.ToList()

            Dim listSortNotKana = From obj In IstyleInvoiceList Where CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetHurigana.Equals(String.Empty) Order By _
                   CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetServiceYmm, CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetStyleNo, _
                    CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetHurigana, _
                    CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuredNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuranceNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetInvoiceYmmSeqNo
            styleUserList1 = listSortNotKana.ToList()

            ' Appends the blank-reading group after the group that has readings.
            For Each styleInvoice In styleUserList1
                styleUserList2.Add(styleInvoice)
            Next
            styleUserList = styleUserList2
            ' End


        ElseIf rdo_HiHokensyaNo.Checked = True Then
            ' No.37
            '請求書取得（被保険者番号）
            Dim listSort = From obj In IstyleInvoiceList Order By _
                  CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetServiceYmm, CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetStyleNo, _
                  CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuredNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuranceNo, _
                CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetInvoiceYmmSeqNo


            ' Insured-number order: service month, style, insured number, insurance number, then
            ' sequence.
            styleUserList = listSort.ToList()
            ' End '''''''''
        ElseIf rdo_SyokisaiHokensyaNo.Checked = True Then
            ' Add By No.37
            '請求書取得（初検者（被保険者）番号）

            Dim listSort = From obj In IstyleInvoiceList Order By _
               CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetServiceYmm, CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetStyleNo, _
               CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuranceNo, _
             CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetUser().GetInsuredNo, _
             CType(obj, Business.Invoice.IStyleInvoice).GetBasicInfo().GetInvoiceYmmSeqNo


            ' Uses the same keys as the insured-number sort, but insurance number comes before
            ' insured number.
            styleUserList = listSort.ToList()
            ' End By No.37
        End If

        ' Must run before filePath is built below, because it fills basicXml, detailXml,
        ' recuperationXml and recuperationCsv.
        Me.setFilePath(Me.styleNo)

        ' Each invoice has one base page. The extra pages for details, special notes and
        ' recuperation items are added next.
        recordCnt = styleUserList.Count    'レコード数をリストの個数から設定
        ' GetDetailPage also calls getCount, which loads the per-style row capacities into the
        ' instance fields.
        detailPageCnt = GetDetailPage(styleUserList, Me.styleNo)
        specificCnt = GetSpecificPage(styleUserList)
        recuprationCnt = 0
        ' Add By No.46
        ' Start [46]No46-1

        If Me.styleNo = "09" Then
            ' Style 09 reads its own recuperation list, packed three items per page. All other
            ' styles pack four per page.
            recuprationCnt = GetRecuprationSyoteiPage(styleUserList)
        Else
            recuprationCnt = GetRecuprationPage(styleUserList)
        End If

        ' End [46]No46-1
        ' End By No.46

        totalcnt = recordCnt + detailPageCnt + specificCnt + recuprationCnt

        i = 0

        Dim reportPath As String  'レポートファイル読み込みパス
        ' This is the merged report file: every invoice's output is written into it, and it is
        ' printed at the end.
        reportPath = System.Windows.Forms.Application.StartupPath & "\Report\Riyousyasentaku.xml"

        Dim filePath As String
        filePath = Nothing
        ' The template list is joined with "|" in a fixed order: basic, detail, special notes,
        ' recuperation. The CSV list built in the loop follows the same order.
        filePath = Application.StartupPath & "\Report\" & basicXml & "|" & Application.StartupPath & "\Report\" & detailXml & "|" & Application.StartupPath & "\Report\Specific.xml|" & Application.StartupPath & "\Report\" & recuperationXml

        Dim csvPath As String
        csvPath = Nothing

        ' Stays True only until the first invoice is merged. The first merge creates the report
        ' with the templates, and later merges only append data.
        Dim types2 As Boolean
        types2 = True

        '請求書数繰り返す
        For Each styleInvoice In styleUserList

            'TOリストを作成する
            Dim styleInvoiceList As IList
            ' Each printer gets a one-item list, so every invoice produces its own set of CSV
            ' files before it is merged.
            styleInvoiceList = New ArrayList

            styleInvoiceList.Add(styleInvoice)

            '基本情報印刷クラス生成
            Dim basicReportPrint As New Print.BasicReportPrint(Me)
            '基本情報印刷
            basicReportPrint.Print2(totalcnt, styleInvoiceList)

            '明細情報印刷クラス生成
            Dim detailReportPrint As New Print.DetailReportPrint()
            '明細情報印刷
            detailReportPrint.Print(totalcnt, styleInvoiceList)

            '特記事項印刷クラス生成
            Dim specificReportPrint As New Print.SpecificReportPrint()
            '特記事項印刷
            specificReportPrint.Print(totalcnt, styleInvoiceList)

            '療養費・柔整鍼灸施術料・移送費を一括印刷する
            ' Add By No.46
            ' Start [46]No46-1

            If Me.styleNo = "09" Then
                ' Style 09 uses the RecuperationSyotei printer, matching the template and CSV
                ' chosen in setFilePath.
                Dim recuperationSyoteiReportPrint As New Print.RecuperationSyoteiReportPrint(Me)
                recuperationSyoteiReportPrint.Print(totalcnt, styleInvoiceList)
            Else
                Dim recuperationReportPrint As New Print.RecuperationReportPrint(Me)
                recuperationReportPrint.Print(totalcnt, styleInvoiceList)
            End If

            '---csvフィル作成処理---
            If System.IO.File.Exists(Application.StartupPath & "\Report\" & "Basic2.csv") Then
                ' Only CSV files present at this point are added. The basic part is always read
                ' from Basic2.csv, whatever basicXml is.
                csvPath = csvPath & Application.StartupPath & "\Report\" & "Basic2.csv"
            End If
            If System.IO.File.Exists(Application.StartupPath & "\Report\" & "Detail.csv") Then
                csvPath = csvPath & "|" & Application.StartupPath & "\Report\" & "Detail.csv"
            End If
            If System.IO.File.Exists(Application.StartupPath & "\Report\" & "Specific.csv") Then
                csvPath = csvPath & "|" & Application.StartupPath & "\Report\" & "Specific.csv"
            End If
            If System.IO.File.Exists(Application.StartupPath & "\Report\" & recuperationCsv) Then
                csvPath = csvPath & "|" & Application.StartupPath & "\Report\" & recuperationCsv
            End If

            ' csvPath is cleared after this step, so the next invoice lists only its own files.
            If types2 = True Then
                ' For the first invoice, builds the report from the CSVs and the template list.
                Print.PrintFileUnite.ReportCapsule(csvPath, filePath, reportPath)
                types2 = False
            Else
                ' For later invoices, appends their CSV data to the same report file.
                Print.PrintFileUnite.ReportCapsule_Append(csvPath, reportPath)
            End If

            'csvPath初期化
            csvPath = String.Empty
            '---ここまで---
        Next

        '印刷処理

        Dim printFileUnite As New Print.PrintFileUnite(Me)
        ' Prints the merged report once, after every invoice has been appended.
        printFileUnite.DoPrintXcp("IKI009", reportPath)

        ' End By No.46

        ' 一括印刷後,この画面を閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' 画面表示項目設定
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SetDisplay()
        Dim dataController As New Controller.Invoice.DataController
        ' The first three entries label the three radio buttons in order. Extra entries are
        ' ignored, and missing ones leave the designer text in place.
        Dim userListSort As IList = dataController.GetUserListSorts()
        Dim printText As String

        printText = "で印刷"

        For i As Integer = 0 To userListSort.Count - 1
            Dim CodeName As Business.ControlMaster.TO.CodeName = userListSort(i)

            Select Case i
                Case 0
                    rdo_Kana.Text = CodeName.GetName & printText
                Case 1
                    rdo_HiHokensyaNo.Text = CodeName.GetName & printText
                Case 2
                    rdo_SyokisaiHokensyaNo.Text = CodeName.GetName & printText
            End Select

        Next

        ' Checks the button that matches sortItem and gives it focus.
        If Me.sortItem = "1" Then
            Me.rdo_Kana.Checked = True
            Me.rdo_Kana.Focus()
        ElseIf Me.sortItem = "2" Then
            Me.rdo_HiHokensyaNo.Checked = True
            Me.rdo_HiHokensyaNo.Focus()
        ElseIf Me.sortItem = "3" Then
            Me.rdo_SyokisaiHokensyaNo.Checked = True
            Me.rdo_SyokisaiHokensyaNo.Focus()
        End If

    End Sub

    ''' <summary>
    ''' 特殊要件対応
    ''' </summary>
    ''' <param name="styleInvoices"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSpecificPage(ByVal styleInvoices As IList) As Integer
        ' Counts special-note pages. For each invoice, the consultation list is split into runs of
        ' wound names, and four runs share one page.
        Dim styleInvoice As Business.Invoice.IStyleInvoice
        Dim excount As Integer = 1 'カウント
        Dim basicSpecific As Integer = 0 '特記事項行数
        Dim optionStyleInvoice As Business.Invoice.OptionStyleInvoice = Nothing

        Dim specificConsultationList As IList = Nothing
        Dim woundNameS As String = String.Empty
        Dim specificConsultation As Business.Invoice.TO.SpecificConsultation = Nothing
        For Each styleInvoice In styleInvoices
            Try
                ' A failed cast to OptionStyleInvoice is caught below and makes the whole result
                ' 0, discarding the totals already counted for earlier invoices.
                optionStyleInvoice = CType(styleInvoice, Business.Invoice.OptionStyleInvoice)
                specificConsultationList = New ArrayList

                ' A Nothing list on any invoice also returns 0 for the whole collection. An empty
                ' list just adds nothing.
                If optionStyleInvoice.GetSpecificConsultationList Is Nothing Then
                    Return 0
                End If

                If Not optionStyleInvoice.GetSpecificConsultationList().Count = 0 Then
                    '特記事項リスト取得
                    specificConsultationList = optionStyleInvoice.GetSpecificConsultationList()

                    woundNameS = String.Empty

                    For j = 0 To specificConsultationList.Count - 1
                        specificConsultation = CType(specificConsultationList(j), Business.Invoice.TO.SpecificConsultation)

                        ' excount restarts at 1 at each invoice's first entry.
                        If j = 0 Then
                            woundNameS = specificConsultation.GetWoundName
                            excount = 1
                        End If
                        ' A new run is counted when the name differs from the last counted
                        ' non-empty name. Empty names are skipped and do not reset the comparison.
                        ' Example: A, A, B, empty, C gives excount 3, and A, B, A also gives 3.
                        If j <> 0 And Not woundNameS.Equals(specificConsultation.GetWoundName) And Not specificConsultation.GetWoundName.Equals(String.Empty) Then

                            excount = excount + 1 '特記事項の場カウントする値を増加する
                            woundNameS = specificConsultation.GetWoundName

                        End If
                    Next

                    ' Ceiling of excount / 4: 3 gives 1 page, 4 gives 1, and 5 gives 2.
                    If excount Mod 4 = 0 Then
                        basicSpecific = basicSpecific + excount \ 4
                    Else
                        basicSpecific = basicSpecific + excount \ 4 + 1
                    End If
                End If

            Catch ex As Exception
                Return 0
            End Try
        Next

        Return basicSpecific
    End Function

    ''' <summary>
    ''' 明細行数計算処理
    ''' </summary>
    ''' <param name="styleInvoiceList"></param>
    ''' <param name="styleNo"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetailPage(ByVal styleInvoiceList As IList, ByVal styleNo As String) As Integer
        ' Counts continuation pages. For each invoice, rows beyond the base page in three areas
        ' (detail, residence, special notes) are paged separately, and only the largest of the
        ' three page counts is added. These locals share names with the instance fields: the Me.
        ' prefix reads the per-style capacities from getCount, while the bare names hold the
        ' current invoice's counts.
        Dim basicDetailCnt As Integer = 0  '基本情報欄（続き）行数
        Dim detailDetailCnt As Integer = 0         '明細行数
        Dim basicSpecificCnt As Integer = 0     '基本情報（事項欄）行数
        Dim detailSpecificCnt As Integer = 0    '明細行数（事項欄）
        Dim totalSize As Integer        '全体のページ数
        Dim detailInfo As IList = Nothing   '明細情報
        Dim specificInfo As IList = New ArrayList '事項情報
        Dim jusyoInfo As IList = Nothing		'住所情報
        Dim basicDetailJusyoCnt As Integer = 0  '基本情報欄（続き）行数（住所位置による数）

        '印刷レイアウトの判断
        getCount(styleNo)

        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoiceList

            '基本情報
            Dim basicInfo As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
            '明細情報
            detailInfo = styleInvoice.GetPrintDetailInfoList
            '住所情報
            jusyoInfo = styleInvoice.GetResidenceDetailInfoList()
            Try
                ' If this cast throws, the error is ignored and specificInfo is not reassigned.
                specificInfo = CType(styleInvoice, Business.Invoice.OptionStyleInvoice).GetImprisonedPersonDetailList
            Catch ex As Exception
                'スルー
            End Try

            '基本情報(続き) 行数
            basicDetailCnt = detailInfo.Count - Me.basicDetailCnt

            '住所情報がある場合はカウント
            If Not jusyoInfo Is Nothing Then
                ' Residence rows beyond what the base page holds. A zero or negative result means
                ' no continuation page is needed for this area.
                basicDetailJusyoCnt = jusyoInfo.Count - Me.basicDetailJusyoCnt
            End If

            '事項情報がある場合はカウント（柔整）
            If Not specificInfo Is Nothing Then
                ' Special-note rows beyond the base page capacity for this style.
                basicSpecificCnt = specificInfo.Count - Me.basicSpecificCnt
            End If

            '基本情報（続き）ページ数を計算する
            If basicDetailCnt > 0 Then
                ' Ceiling division. Example for style 03: 50 detail rows minus 18 on the base page
                ' leaves 32; 32 Mod 30 is 2, so 32 \ 30 + 1 = 2 pages.
                If basicDetailCnt Mod Me.detailDetailCnt = 0 Then
                    detailDetailCnt = basicDetailCnt / Me.detailDetailCnt
                Else
                    detailDetailCnt = (basicDetailCnt \ Me.detailDetailCnt) + 1
                End If
            End If

            '基本情報特記事項ページ数を計算する
            If basicSpecificCnt > 0 Then
                ' The same ceiling is applied to special-note overflow using the style's
                ' special-note page capacity, for example 20 rows per page for style 04.
                If basicSpecificCnt Mod Me.detailSpecificCnt = 0 Then
                    detailSpecificCnt = basicSpecificCnt / Me.detailSpecificCnt
                Else
                    detailSpecificCnt = (basicSpecificCnt \ Me.detailSpecificCnt) + 1
                End If
            End If

            '基本情報（続き）ページ数を計算する
            If basicDetailJusyoCnt > 0 Then
                ' The same ceiling is applied to residence rows, and the result is stored back
                ' into basicDetailJusyoCnt. For style 03, 10 rows minus 8 leaves 2, which gives 1
                ' page.
                If basicDetailJusyoCnt Mod Me.detailDetailJusyoCnt = 0 Then
                    basicDetailJusyoCnt = basicDetailJusyoCnt / Me.detailDetailJusyoCnt
                Else
                    basicDetailJusyoCnt = (basicDetailJusyoCnt \ Me.detailDetailJusyoCnt) + 1
                End If
            End If

            '最大行数を足し込む
            totalSize += getMax(detailDetailCnt, detailSpecificCnt, basicDetailJusyoCnt)

            'カウント初期化
            detailDetailCnt = 0
            ' The counters are cleared so that an invoice with no overflow in an area does not
            ' reuse the previous invoice's page count.
            detailSpecificCnt = 0
            basicDetailJusyoCnt = 0
            basicDetailCnt = 0
            basicSpecificCnt = 0
        Next

        ' The result is the sum over all invoices of each invoice's largest area page count. In
        ' the style 03 example, max(2, 0, 1) adds 2.
        Return totalSize

    End Function

    ''' <summary>
    ''' 療養費の行数計算
    ''' </summary>
    ''' <param name="styleInvoices">計算の対象とするリスト</param>
    ''' <returns>計算済みの療養費欄の行数</returns>
    ''' <remarks>
    ''' <para>作成情報：2006/07/21</para>
    ''' </remarks>
    Public Function GetRecuprationPage(ByVal styleInvoices As IList) As Integer
        ' Counts recuperation pages by packing each invoice's emergency detail list four items per
        ' page.
        Dim recuprationCnt As Integer = 0   '療養費の行数
        Dim totalCnt As Integer = 0         '療養費の行数の累計
        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                ' A failed cast or a Nothing list on any invoice makes the whole count 0.
                Dim detailInfo As IList = CType(styleInvoice, Business.Invoice.OptionStyleInvoice).GetRecuperationEmergencyDetailList()

                '明細がない場合は０
                If detailInfo Is Nothing Then
                    Return 0
                End If


                ' Ceiling of Count / 4: 9 items give 9 \ 4 + 1 = 3 pages, and an empty list gives
                ' 0.
                If detailInfo.Count Mod 4 = 0 Then
                    recuprationCnt = detailInfo.Count / 4
                Else
                    recuprationCnt = detailInfo.Count \ 4 + 1
                End If

                '現状の計算結果を合計値にする
                '尚、もし明細がこの判定時1件しかないとした場合recuprationCntの値は
                '４行あたり1とするので、明細１件で行数は1です。
                totalCnt += recuprationCnt

            Catch ex As Exception
                'キャストエラーとなった場合０が返る
                Return 0
            End Try

        Next

        Return totalCnt
    End Function

    ' Add By No.46
    ' Start [46]No46-1
    Public Function GetRecuprationSyoteiPage(ByVal styleInvoices As IList) As Integer
        ' Works like GetRecuprationPage but for style 09: it reads the Syotei list and packs three
        ' items per page.
        Dim recuprationCnt As Integer = 0   '療養費の行数
        Dim totalCnt As Integer = 0         '療養費の行数の累計
        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                Dim detailInfo As IList = CType(styleInvoice, Business.Invoice.OptionStyleInvoice).GetRecuperationEmergencySyoteiDetailList()

                '明細がない場合は０
                If detailInfo Is Nothing Then
                    Return 0
                End If


                ' Ceiling of Count / 3: 7 items give 3 pages and 6 give 2.
                If detailInfo.Count Mod 3 = 0 Then
                    recuprationCnt = detailInfo.Count / 3
                Else
                    recuprationCnt = detailInfo.Count \ 3 + 1
                End If

                ' ３行あたり1作成するので、行数計算
                totalCnt += recuprationCnt

            Catch ex As Exception
                'キャストエラーとなった場合０が返る
                Return 0
            End Try

        Next

        Return totalCnt
    End Function
    ' End [46]No46-1
    ' End By No.46

    Public Function getMax(ByVal ParamArray scores As Integer()) As Integer

        ' At least one argument is required, because scores(0) is read before the loop. The loop
        ' then keeps the largest of the remaining values.
        Dim maxValue As Integer = scores(0)

        For i As Integer = 1 To UBound(scores)

            If maxValue < scores(i) Then

                maxValue = scores(i)

            End If

        Next

        Return maxValue

    End Function

    ''' <summary>
    '''  印刷レイアウトの値を設定する
    ''' </summary>
    ''' <param name="styleNo"></param>
    ''' <remarks></remarks>
    Private Sub getCount(ByVal styleNo As String)
        ' Loads the per-style capacities into the instance fields that GetDetailPage reads. Each
        ' branch sets only the fields its layout uses. Fields a branch does not set, and every
        ' field for an unlisted style, keep their previous values, which are 0 until first set.
        Select Case styleNo
            ' These styles have a residence area, so they get residence capacities, but the
            ' special-note capacities are not set.
            Case "03", "14", "27"
                Me.basicDetailCnt = BASICDETAILCNT123
                Me.detailDetailCnt = DETAILCNT
                Me.basicDetailJusyoCnt = BASICDETAILCNTJUSYO12
                Me.detailDetailJusyoCnt = DETAILCNTJUSYO
            ' These styles get special-note capacities but no residence capacities.
            Case "04", "15"
                Me.basicDetailCnt = BASICDETAILCNT123
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT34
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            Case "08"
                Me.basicDetailCnt = BASICDETAILCNT458
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT34
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            Case "05", "16", "06", "17"
                Me.basicDetailCnt = BASICDETAILCNT458
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT567
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            Case "09", "10"
                Me.basicDetailCnt = BASICDETAILCNT679
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT567
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            Case "29", "30"
                Me.basicDetailCnt = BASICDETAILCNT458
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT89
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            Case "31"
                Me.basicDetailCnt = BASICDETAILCNT679
                Me.detailDetailCnt = DETAILCNT2
                Me.basicSpecificCnt = BASICSPECIFICCNT89
                Me.detailSpecificCnt = DETAILSPECIFICCNT2
            ' These large-detail styles set only the detail capacities.
            Case "07", "18", "19"
                Me.basicDetailCnt = BASICDETAILCNT10
                Me.detailDetailCnt = DETAILCNT3
            Case "20", "21", "22", "23", "25"
                Me.basicDetailCnt = BASICDETAILCNT11TO12
                Me.detailDetailCnt = DETAILCNT3

                ' Add By No.59
                ' Start [59]No59-1

            Case "28"
                '基本項目欄最大箇所行数
                Me.basicDetailCnt = BASICDETAILCNT13
                '明細欄最大箇所行数
                Me.detailDetailCnt = DETAILCNT
                ' Style 28 uses the larger residence base count together with the shared residence
                ' page capacity.
                Me.basicDetailJusyoCnt = BASICDETAILCNTJUSYO13
                Me.detailDetailJusyoCnt = DETAILCNTJUSYO

            Case Else
                Return
        End Select

    End Sub

    ''' <summary>
    ''' XML名の設定
    ''' </summary>
    ''' <param name="styleNo"></param>
    ''' <remarks></remarks>
    Private Sub setFilePath(ByVal styleNo As String)

        ' Add By No.29
        ' Start [29]No29-1

        Select Case styleNo
            ' Selects the basic and detail templates for the style. An unlisted style keeps the
            ' previous names, which start empty.
            Case "03", "14"
                Me.basicXml = "Basic.xml"
                Me.detailXml = "Detail.xml"
            Case "27"
                Me.basicXml = "Basic2.xml"
                Me.detailXml = "Detail.xml"
            Case "04", "15"
                Me.basicXml = "Basic3.xml"
                Me.detailXml = "Detail2.xml"
            Case "08"
                Me.basicXml = "Basic4.xml"
                Me.detailXml = "Detail2.xml"
            Case "05", "16", "06", "17"
                Me.basicXml = "Basic5.xml"
                Me.detailXml = "Detail2.xml"
            Case "09"
                Me.basicXml = "Basic6.xml"
                Me.detailXml = "Detail2.xml"
            Case "10"
                Me.basicXml = "Basic7.xml"
                Me.detailXml = "Detail2.xml"
            Case "29", "30"
                Me.basicXml = "Basic8.xml"
                Me.detailXml = "Detail2.xml"
            Case "31"
                Me.basicXml = "Basic9.xml"
                Me.detailXml = "Detail2.xml"
            Case "07", "19", "18"
                Me.basicXml = "Basic10.xml"
                Me.detailXml = "Detail3.xml"
            Case "20", "21"
                Me.basicXml = "Basic11.xml"
                Me.detailXml = "Detail3.xml"
            Case "22", "23", "25"
                Me.basicXml = "Basic12.xml"
                Me.detailXml = "Detail3.xml"
            Case "28"
                Me.basicXml = "Basic13.xml"
                Me.detailXml = "Detail.xml"
        End Select

        ' The recuperation template and CSV are set for every style. Style 09 uses the Syotei
        ' pair, which matches its printer and page counter.
        If styleNo = "09" Then
            Me.recuperationXml = "RecuperationSyotei.xml"
            Me.recuperationCsv = "RecuperationSyotei.csv"
        Else
            Me.recuperationXml = "Recuperation.xml"
            Me.recuperationCsv = "Recuperation.csv"
        End If

        ' End [29]No29-1

    End Sub

End Class
End Namespace
