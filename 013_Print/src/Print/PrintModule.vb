' Declares two C-calling-convention entry points in ReportPrinter.dll and the file-name and folder
' constants that callers combine into the paths passed to them. A report is a pair of files: a CSV
' data file and an XML layout template, usually with the same base name, e.g. USERS "Users.csv"
' with TMP_USERS "Users.xml". Callers prefix those names with a base folder and one of the folder
' constants, then pass the XML and CSV paths to ReportPrint, or a single XML path to
' ReportPrintXcp. Both functions report failure through a ByRef integer code and a caller-supplied
' StringBuilder. Because these are Const members, their values are copied into every referencing
' assembly when it is compiled, so a renamed file only takes effect after those assemblies are
' rebuilt.
Namespace Print
    ''' <summary>
    ''' 帳票共通モジュール
    ''' </summary>
    Public Module PrintModule
        ''' <summary>
        ''' Nativeライブラリ呼び出し宣言( Shift-JIS)
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("ReportPrinter.dll", EntryPoint:="ReportPrint", CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl)> _
        Public Function ReportPrint( _
           ByVal strXmlFile As String, _
           ByVal strCsvFile As String, _
           ByVal ingPrintMode As Integer, _
           ByVal strPrintName As String, _
           ByRef ingErrCode As Integer, _
           ByVal strErrMsg As System.Text.StringBuilder) As Integer
        End Function

        ''' <summary>
        ''' Takes one XML path, with no CSV path, but otherwise follows the same output contract as
        ''' ReportPrint: an integer result, an error code written through ByRef ErrCode, and message
        ''' text written into ErrMassage. Neither DllImport sets CharSet, so VB marshals the String
        ''' arguments and the StringBuilder as ANSI in the system code page. A path with characters
        ''' outside that code page therefore changes in conversion. The StringBuilder needs enough
        ''' capacity before the call, because the native side can only write into the buffer it is
        ''' handed.
        ''' </summary>
        <System.Runtime.InteropServices.DllImport("ReportPrinter.dll", EntryPoint:="ReportPrintXcp", CallingConvention:=System.Runtime.InteropServices.CallingConvention.Cdecl)> _
        Public Function ReportPrintXcp( _
           ByVal CapXMLFile As String, _
           ByVal PrintMode As Integer, _
           ByVal PrintName As String, _
           ByRef ErrCode As Integer, _
           ByVal ErrMassage As System.Text.StringBuilder) As Integer
        End Function

        '*****************************************************************************************************************
        'CSV名定数
        '*****************************************************************************************************************
        'リスト
        Public Const REEXAMINATIONREPORT As String = "ReexaminationReport.csv"                          '再審査依頼書（医療）(新)
        ''' <summary>
        ''' Each CSV name here has a TMP_ partner with the same base name and an .xml extension,
        ''' e.g. CAREPLANTARGETACHIEVEINFO and TMP_CAREPLANTARGETACHIEVEINFO. When renaming one,
        ''' rename the other so the pair still points at matching data and layout.
        ''' </summary>
        Public Const CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.csv"              'ケアプラン目標達成状況一覧表(新)
        Public Const CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.csv"                'ケアプラン目標管理一覧表(新)
        Public Const CAREPLANREGISTLIST As String = "CarePlanRegistList.csv"                            'ケアプラン登録一覧表(新)
        ''' <summary>
        ''' UNITAGENOTIFICATION, RETURNENUMERATION, EXAMINATIONDECISION, PAYMENTDECISIONBREAKDOWN,
        ''' MALPRACTICEDECISION and REEXAMINATIONDECISION also have SO variants near the end of the
        ''' module. The SO variants use different file names, so the two sets of files never
        ''' overwrite each other.
        ''' </summary>
        Public Const UNITAGENOTIFICATION As String = "UnitageNotification.csv"                          '単価変更通知書（明細）
        Public Const RETURNENUMERATION As String = "ReturnEnumeration.csv"                              '返戻内訳書（明細）兼納品書
        Public Const INSURANCE As String = "Insurance.csv"                                              '保険者一覧
        Public Const OFFICE As String = "Office.csv"                                                    '事業所一覧
        Public Const OFFICESERVICE As String = "OfficeService.csv"                                      '事業所別サービス提供者一覧
        Public Const CAREMANAGER As String = "CareManager.csv"                                          '担当者一覧
        Public Const USERS As String = "Users.csv"                                                      '利用者一覧
        ''' <summary>
        ''' The value has no trailing space; only the trailing comment does, so lookups by this name
        ''' are unaffected.
        ''' </summary>
        Public Const BENEFIT As String = "Benefit.csv"                                                  '給付率区分一覧 
        Public Const INVOICESEVEN2 As String = "InvoiceSeven2.csv"                                      '請求内訳書(改正後)
        Public Const EXAMINATIONDECISION As String = "ExaminationDecision.csv"                          '審査決定書（保険者別）
        ''' <summary>
        ''' One CSV name serves all five PaymentDecisionNotification templates
        ''' (TMP_PAYMENTDECISIONNOTIFICATION through TMP_PAYMENTDECISIONNOTIFICATION5). The template
        ''' choice is left to the caller.
        ''' </summary>
        Public Const PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.csv"          '支払決定通知書
        Public Const PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.csv"                '支払決定内容明細(SD1000)
        Public Const MALPRACTICEDECISION As String = "MalpracticeDecision.csv"                          '不正防止決定書送付書（保険者別）
        Public Const REEXAMINATIONDECISION As String = "ReexaminationDecision.csv"                      '再審査決定書（保険者別）
        ''' <summary>
        ''' BASIC, BASIC2 and DETAIL give the three pages of the invoice breakdown one CSV name
        ''' each. The templates come in many more variants: TMP_BASIC to TMP_BASIC13 and TMP_DETAIL
        ''' to TMP_DETAIL3. Several layouts can therefore read the same data file name.
        ''' </summary>
        Public Const BASIC As String = "Basic.csv"                                                      '請求内訳書(1枚目)
        Public Const BASIC2 As String = "Basic2.csv"                                                    '請求内訳書(2枚目)
        Public Const DETAIL As String = "Detail.csv"                                                    '請求内訳書(3枚目)
        Public Const SPECIFIC As String = "Specific.csv"                                                '特定診療費請求内訳書
        Public Const RECUPERATION As String = "Recuperation.csv"                                        '補完給付請求内訳書
        ''' <summary>
        ''' Partner of TMP_RECUPERATION_SYOTEI. It uses a separate file name from RECUPERATION, so
        ''' both data files can exist side by side.
        ''' </summary>
        Public Const RECUPERATION_SYOTEI As String = "RecuperationSyotei.csv"                                        '補完給付請求内訳書(所定疾患)
        Public Const INVOICEINFO As String = "InvoiceInfo.csv"                                          '請求情報一覧表
        Public Const INVOICELIST As String = "InvoiceList.csv"                                          '請求対象者一覧表
        Public Const PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.csv"            '促進費内訳書
        Public Const REDUCTIONINFOLIST As String = "ReductionInfoList.csv"                              '減免情報一覧
        Public Const SUPPORT As String = "Support.csv"                                                  '支援経過記録
        ''' <summary>
        ''' USER, USER2 and USER3 are three separate ledger data files, matched one-to-one by
        ''' TMP_USER, TMP_USER2 and TMP_USER3.
        ''' </summary>
        Public Const USER As String = "User.csv"                                                        '利用者台帳
        Public Const USER2 As String = "User2.csv"                                                      '利用者台帳（単価契約用）
        Public Const USER3 As String = "User3.csv"                                                      '利用者台帳（法改正後）
        ''' <summary>
        ''' The four DraftMakeItk names each pair with a TMP_DRAFTMAKEITK template of the same base
        ''' name.
        ''' </summary>
        Public Const DRAFTMAKEITKDETAILSP As String = "DraftMakeItkDetailSP.csv"                        '明細書作成中間リスト（サービス提供者ごと)
        Public Const DRAFTMAKEITKDETAILCM As String = "DraftMakeItkDetailCM.csv"                        '明細書作成中間リスト（担当者ごと)
        Public Const DRAFTMAKEITKPAYMENTDETAIL As String = "DraftMakeItkPaymentDetail.csv"              '入金一覧
        ''' <summary>
        ''' The value spells "Draftmake" with a lowercase m, and TMP_DRAFTMAKEITKNOTPAYMENTLIST uses
        ''' the same spelling. Keep both identical when editing, since they name one pair of files.
        ''' </summary>
        Public Const DRAFTMAKEITKNOTPAYMENTLIST As String = "DraftmakeItkNotPaymentList.csv"            '未請求者一覧
        '*****************************************************************************************************************
        'XMLパス定数　###テンプレートのパス###
        '*****************************************************************************************************************
        Public Const TMP_RIYOUSYASENTAKU As String = "Riyousyasentaku.xml"
        'リスト
        Public Const TMP_REEXAMINATIONREPORT As String = "ReexaminationReport.xml"                          '再審査依頼書（医療）
        ''' <summary>
        ''' Template names are resolved under the TMP_REPORT folder fragment, not under the CSV
        ''' folder. Both fragments currently hold the same text, so templates and data files end up
        ''' in the same folder.
        ''' </summary>
        Public Const TMP_CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.xml"              'ケアプラン目標達成状況一覧表
        Public Const TMP_CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.xml"                'ケアプラン目標管理一覧表
        Public Const TMP_CAREPLANREGISTLIST As String = "CarePlanRegistList.xml"                            'ケアプラン登録一覧表
        Public Const TMP_UNITAGENOTIFICATION As String = "UnitageNotification.xml"                          '単価変更通知書（明細）
        Public Const TMP_RETURNENUMERATION As String = "ReturnEnumeration.xml"                              '返戻内訳書（明細）兼納品書
        Public Const TMP_INSURANCE As String = "Insurance.xml"                                              '保険者一覧
        Public Const TMP_OFFICE As String = "Office.xml"                                                    '事業所一覧
        Public Const TMP_OFFICESERVICE As String = "OfficeService.xml"                                      '事業所別サービス提供者一覧
        Public Const TMP_CAREMANAGER As String = "CareManager.xml"                                          '担当者一覧
        Public Const TMP_USERS As String = "Users.xml"                                                      '利用者一覧
        Public Const TMP_BENEFIT As String = "Benefit.xml"                                                  '給付率区分一覧 
        Public Const TMP_INVOICESEVEN2 As String = "InvoiceSeven2.xml"                                      '請求内訳書(改正後)
        Public Const TMP_EXAMINATIONDECISION As String = "ExaminationDecision.xml"                          '審査決定書（保険者別）
        ''' <summary>
        ''' The suffixes 2 to 5 carry the same trailing comment as the unsuffixed name. Nothing in
        ''' this module says which variant applies; the caller decides.
        ''' </summary>
        Public Const TMP_PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.xml"              '支払決定通知書
        Public Const TMP_PAYMENTDECISIONNOTIFICATION2 As String = "PaymentDecisionNotification2.xml"              '支払決定通知書
        Public Const TMP_PAYMENTDECISIONNOTIFICATION3 As String = "PaymentDecisionNotification3.xml"              '支払決定通知書
        Public Const TMP_PAYMENTDECISIONNOTIFICATION4 As String = "PaymentDecisionNotification4.xml"              '支払決定通知書
        Public Const TMP_PAYMENTDECISIONNOTIFICATION5 As String = "PaymentDecisionNotification5.xml"              '支払決定通知書
        Public Const TMP_DRAFTMAKEITKDETAILSP As String = "DraftMakeItkDetailSP.xml"                        '明細書作成中間リスト（サービス提供者ごと)
        Public Const TMP_DRAFTMAKEITKDETAILCM As String = "DraftMakeItkDetailCM.xml"                        '明細書作成中間リスト（担当者ごと)
        Public Const TMP_DRAFTMAKEITKPAYMENTDETAIL As String = "DraftMakeItkPaymentDetail.xml"              '入金一覧
        Public Const TMP_DRAFTMAKEITKNOTPAYMENTLIST As String = "DraftmakeItkNotPaymentList.xml"            '未請求者一覧
        Public Const TMP_PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.xml"                '支払決定内容明細(SD1000)
        Public Const TMP_MALPRACTICEDECISION As String = "MalpracticeDecision.xml"                          '不正防止決定書送付書（保険者別）
        Public Const TMP_REEXAMINATIONDECISION As String = "ReexaminationDecision.xml"                      '再審査決定書（保険者別）
        ''' <summary>
        ''' The numeric suffix does not give the page by itself. As the trailing comments mark them,
        ''' TMP_BASIC, TMP_BASIC3, 5, 7, 9 and 11 are page-one layouts, TMP_BASIC2, 4, 6, 8, 10 and
        ''' 12 are page two, and TMP_BASIC13 is also page two.
        ''' </summary>
        Public Const TMP_BASIC As String = "Basic.xml"                                                      '請求内訳書(1枚目)
        Public Const TMP_BASIC2 As String = "Basic2.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC3 As String = "Basic3.xml"                                                    '請求内訳書(1枚目)
        Public Const TMP_BASIC4 As String = "Basic4.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC5 As String = "Basic5.xml"                                                    '請求内訳書(1枚目)
        Public Const TMP_BASIC6 As String = "Basic6.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC7 As String = "Basic7.xml"                                                    '請求内訳書(1枚目)
        Public Const TMP_BASIC8 As String = "Basic8.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC9 As String = "Basic9.xml"                                                    '請求内訳書(1枚目)
        Public Const TMP_BASIC10 As String = "Basic10.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC11 As String = "Basic11.xml"                                                    '請求内訳書(1枚目)
        Public Const TMP_BASIC12 As String = "Basic12.xml"                                                    '請求内訳書(2枚目)
        Public Const TMP_BASIC13 As String = "Basic13.xml"                                                    '請求内訳書(2枚目)
        ''' <summary>
        ''' TMP_DETAIL, TMP_DETAIL2 and TMP_DETAIL3 are alternative page-three layouts that all
        ''' share the single DETAIL data name.
        ''' </summary>
        Public Const TMP_DETAIL As String = "Detail.xml"                                                    '請求内訳書(3枚目)
        Public Const TMP_DETAIL2 As String = "Detail2.xml"                                                  '請求内訳書(3枚目)
        Public Const TMP_DETAIL3 As String = "Detail3.xml"                                                  '請求内訳書(3枚目)
        Public Const TMP_SPECIFIC As String = "Specific.xml"                                                '特定診療費請求内訳書
        Public Const TMP_RECUPERATION As String = "Recuperation.xml"                                        '補完給付請求内訳書
        ''' <summary>
        ''' Partner of RECUPERATION_SYOTEI. Its trailing comment matches that of TMP_RECUPERATION,
        ''' so go by the constant name rather than the comment to tell the two apart.
        ''' </summary>
        Public Const TMP_RECUPERATION_SYOTEI As String = "RecuperationSyotei.xml"                           '補完給付請求内訳書
        Public Const TMP_INVOICEINFO As String = "InvoiceInfo.xml"                                          '請求情報一覧表
        Public Const TMP_INVOICELIST As String = "InvoiceList.xml"                                          '請求対象者一覧表
        Public Const TMP_PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.xml"            '促進費内訳書
        Public Const TMP_REDUCTIONINFOLIST As String = "ReductionInfoList.xml"                              '減免情報一覧
        Public Const TMP_SUPPORT As String = "Support.xml"                                                  '支援経過記録
        Public Const TMP_USER As String = "User.xml"                                                        '利用者台帳
        Public Const TMP_USER2 As String = "User2.xml"                                                      '利用者台帳（単価契約用）
        ''' <summary>
        ''' Last of the base templates. The SO data and template names below form a separate set.
        ''' </summary>
        Public Const TMP_USER3 As String = "User3.xml"                                                      '利用者台帳（法改正後）
        '*****************************************************************************************************************
        'CSV出力パス定数　###実際に出すことができるパスのベース###
        '*****************************************************************************************************************
        Public Const CSV_REPORT As String = "\Report\"
        '*****************************************************************************************************************
        'テンプレートパス定数　###テンプレートのパスのベース###
        '*****************************************************************************************************************
        Public Const TMP_REPORT As String = "\Report\"
        ''' <summary>
        ''' Unlike CSV_REPORT and TMP_REPORT, this fragment has no trailing backslash. "C:\App"
        ''' &amp; CSV_REPORT &amp; USERS gives "C:\App\Report\Users.csv", but "C:\App" &amp;
        ''' CSV_OUT_REPORT &amp; USERS gives "C:\App\ReportUsers.csv", so the caller must add the
        ''' separator. All three fragments start with a backslash, which makes Path.Combine treat
        ''' them as rooted: Path.Combine("C:\App", CSV_REPORT) returns "\Report\" and drops the
        ''' base, so plain concatenation is what they fit.
        ''' </summary>
        Public Const CSV_OUT_REPORT As String = "\Report"
        '2014/09/17 障害No.DJ201404251_14 本番三次 追加-START
        '帳票作成モールが特殊変換のみのため洗い出し追加
        '***************************
        'CSV名定数
        '***************************
        Public Const INVOICEINFOSO As String = "InvoiceInfoSO.csv"                          '請求情報一覧表（作成用）
        '***************************
        'XML名定数
        '***************************
        Public Const TMP_INVOICEINFOSO As String = "InvoiceInfoSO.xml"                      '請求情報一覧表（作成用）
        ''' <summary>
        ''' SO data names pair with the TMP_ names of the same base, e.g. EXAMINATIONDECISIONSO with
        ''' TMP_EXAMINATIONDECISIONSO. The trailing comments mark them as the no-conversion form of
        ''' the report.
        ''' </summary>
        Public Const EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.csv"          '審査決定書（変換無）
        Public Const UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.csv"          '単価変更通知書（変換無
        Public Const RETURNENUMERATIONSO As String = "ReturnEnumerationSO.csv"              '返戻内訳書（変換無）
        ''' <summary>
        ''' PAYMENTDECISIONBREAKDOWNSO and MALPRACTICEDECISIONSO follow the same SO naming, so their
        ''' base name differs from the non-SO file only by the SO suffix.
        ''' </summary>
        Public Const PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.csv"              '支払決定内容明細書（変換無）
        Public Const MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.csv"              '不正防止決定書送付書（変換無）
        Public Const REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.csv"              '再審査決定書（変換無）

        '***************************
        'XMLパス定数　###テンプレートのパス###
        '***************************
        Public Const TMP_EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.xml"          '審査決定書（変換無し）
        ''' <summary>
        ''' Each SO template keeps its non-SO base name plus "SO". Code that builds SO names by
        ''' appending "SO" to a base name relies on this pattern.
        ''' </summary>
        Public Const TMP_UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.xml"          '単価変更通知書（変換無し）
        Public Const TMP_RETURNENUMERATIONSO As String = "ReturnEnumerationSO.xml"          '返戻内訳書（変換無し）
        Public Const TMP_PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.xml"          '支払決定内容明細書（変換無し）
        Public Const TMP_MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.xml"          '不正防止決定書送付書（変換無し）
        ''' <summary>
        ''' Last SO partner in this group. TMP_INVOICESEVENSO below follows the same SO suffix style
        ''' and is based on the InvoiceSeven name.
        ''' </summary>
        Public Const TMP_REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.xml"          '再審査決定書（変換無し）

        '☆★2020/10/22 書面レイアウト変更
        Public Const TMP_INVOICESEVENSO As String = "InvoiceSevenSO.xml"             '請求内訳書 変更後（変換無し）


    End Module
End Namespace
