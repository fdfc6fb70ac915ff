' Collects the fixed file names and folder fragments used for report printing, and declares the
' two native entry points that do the printing. Constants come in pairs: a CSV name and a
' TMP_-prefixed XML name with the same base name, so code that builds one file can find its
' partner by prefix; the SO-suffixed group follows the same pattern. ReportPrint takes both an XML
' and a CSV path, while ReportPrintXcp takes only the XML, so callers choose the entry point by
' which files they have prepared. Both return an Integer and report details through a by-reference
' error code and a caller-supplied message buffer.
Imports System.Runtime.InteropServices

Public Module PrintModuleHlp

#Region "定数(CSVファイル名)"
    ''' <summary>
    ''' Each value here is a bare file name with no folder part, so a full path needs a directory
    ''' joined in front of it, and CSV_REPORT ends with a separator for that purpose.
    ''' </summary>
    Public Const REEXAMINATIONREPORT As String = "ReexaminationReport.csv"                 ''' XML利用
    Public Const CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.csv"     ''' XML利用
    Public Const CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.csv"       ''' XML利用
    Public Const CAREPLANREGISTLIST As String = "CarePlanRegistList.csv"                   ''' XML利用
    Public Const UNITAGENOTIFICATION As String = "UnitageNotification.csv"                   ''' XML利用
    Public Const RETURNENUMERATION As String = "ReturnEnumeration.csv"                     ''' XML利用
    Public Const INSURANCE As String = "Insurance.csv"                                     ''' XML利用
    Public Const OFFICE As String = "Office.csv"                                           ''' XML利用
    Public Const OFFICESERVICE As String = "OfficeService.csv"                             ''' XML利用
    Public Const CAREMANAGER As String = "CareManager.csv"                                 ''' XML利用
    Public Const USERS As String = "Users.csv"                                             ''' XML利用
    Public Const BENEFIT As String = "Benefit.csv"                                         ''' XML利用
    Public Const INVOICESEVEN2 As String = "InvoiceSeven2.csv"                             ''' XML利用
    Public Const EXAMINATIONDECISION As String = "ExaminationDecision.csv"                 ''' XML利用
    Public Const PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.csv"   ''' XML利用
    Public Const PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.csv"       ''' XML利用
    Public Const MALPRACTICEDECISION As String = "MalpracticeDecision.csv"                 ''' XML利用
    Public Const REEXAMINATIONDECISION As String = "ReexaminationDecision.csv"             ''' XML利用
    Public Const BASIC As String = "Basic.csv"
    Public Const BASIC2 As String = "Basic2.csv"
    Public Const DETAIL As String = "Detail.csv"
    Public Const SPECIFIC As String = "Specific.csv"
    Public Const RECUPERATION As String = "Recuperation.csv"
    Public Const RECUPERATION_SYOTEI As String = "RecuperationSyotei.csv"
    ''' <summary>
    ''' 374対応 定数(CSVファイルを書き込み) ''' 
    ''' </summary>
    ''' <remarks>374対応</remarks>
    Public Const INVOICEINFO As String = "InvoiceInfo.csv"                                 ''' XML利用
    Public Const INVOICELIST As String = "InvoiceList.csv"                                 ''' XML利用
    Public Const PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.csv"   ''' XML利用
    Public Const REDUCTIONINFOLIST As String = "ReductionInfoList.csv"                   ''' XML利用
    Public Const SUPPORT As String = "Support.csv"                                         ''' XML利用

    'User2追加のため
    Public Const USER As String = "User.csv"
    ''' <summary>
    ''' USER and USER2 are separate files, and each also has its own TMP_ XML name in the next
    ''' region.
    ''' </summary>
    Public Const USER2 As String = "User2.csv"                                             ''' XML利用


    ''' <summary>
    ''' 選択リストの再作成依頼
    ''' </summary>
    Public Const TMP_RIYOUSYASENTAKU As String = "Riyousyasentaku.xml"

#End Region

#Region "定数(XMLファイル名)"
    ''' <summary>
    ''' These use the same base names as the CSV region with an .xml extension; nothing but this
    ''' naming convention ties a CSV constant to its XML constant, so renaming one side breaks the
    ''' pairing.
    ''' </summary>
    Public Const TMP_REEXAMINATIONREPORT As String = "ReexaminationReport.xml"                 ''' XML利用
    Public Const TMP_CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.xml"     ''' XML利用
    Public Const TMP_CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.xml"       ''' XML利用
    Public Const TMP_CAREPLANREGISTLIST As String = "CarePlanRegistList.xml"                   ''' XML利用
    Public Const TMP_UNITAGENOTIFICATION As String = "UnitageNotification.xml"                   ''' XML利用
    Public Const TMP_RETURNENUMERATION As String = "ReturnEnumeration.xml"                     ''' XML利用
    Public Const TMP_INSURANCE As String = "Insurance.xml"                                     ''' XML利用
    Public Const TMP_OFFICE As String = "Office.xml"                                           ''' XML利用
    Public Const TMP_OFFICESERVICE As String = "OfficeService.xml"                             ''' XML利用
    Public Const TMP_CAREMANAGER As String = "CareManager.xml"                                 ''' XML利用
    Public Const TMP_USERS As String = "Users.xml"                                             ''' XML利用
    Public Const TMP_BENEFIT As String = "Benefit.xml"                                         ''' XML利用
    Public Const TMP_INVOICESEVEN2 As String = "InvoiceSeven2.xml"                             ''' XML利用
    Public Const TMP_EXAMINATIONDECISION As String = "ExaminationDecision.xml"                 ''' XML利用
    Public Const TMP_PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.xml"  ''' XML利用
    ''' <summary>
    ''' The 2 and 3 variants exist only as XML names, and this module has no CSV constant with these
    ''' suffixes, so they cannot be paired by the convention above.
    ''' </summary>
    Public Const TMP_PAYMENTDECISIONNOTIFICATION2 As String = "PaymentDecisionNotification2.xml"  ''' XML利用
    Public Const TMP_PAYMENTDECISIONNOTIFICATION3 As String = "PaymentDecisionNotification3.xml"  ''' XML利用
    Public Const TMP_PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.xml"       ''' XML利用
    Public Const TMP_MALPRACTICEDECISION As String = "MalpracticeDecision.xml"                 ''' XML利用
    Public Const TMP_REEXAMINATIONDECISION As String = "ReexaminationDecision.xml"             ''' XML利用
    Public Const TMP_BASIC As String = "Basic.xml"
    Public Const TMP_BASIC2 As String = "Basic2.xml"
    Public Const TMP_DETAIL As String = "Detail.xml"
    Public Const TMP_SPECIFIC As String = "Specific.xml"
    Public Const TMP_RECUPERATION As String = "Recuperation.xml"
    Public Const TMP_RECUPERATION_SYOTEI As String = "RecuperationSyotei.xml"
    ''' <summary>
    ''' 374対応 定数(CSVファイルを書き込み) ''' 
    ''' </summary>
    ''' <remarks>374対応</remarks>
    Public Const TMP_INVOICEINFO As String = "InvoiceInfo.xml"                                 ''' XML利用
    Public Const TMP_INVOICELIST As String = "InvoiceList.xml"                                 ''' XML利用
    Public Const TMP_PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.xml"   ''' XML利用
    Public Const TMP_REDUCTIONINFOLIST As String = "ReductionInfoList.xml"                   ''' XML利用
    Public Const TMP_SUPPORT As String = "Support.xml"                                         ''' XML利用

    'User2追加のため
    Public Const TMP_USER As String = "User.xml"
    Public Const TMP_USER2 As String = "User2.xml"


#End Region

#Region "定数(フォルダ)"
    ''' <summary>
    ''' CSV_REPORT and TMP_REPORT hold the same text, with a separator on both sides, so base folder
    ''' &amp; CSV_REPORT &amp; file name forms a path without doubled or missing separators; for
    ''' example, a base of C:\App with Users.csv gives C:\App\Report\Users.csv.
    ''' </summary>
    Public Const CSV_REPORT As String = "\Report\"
    Public Const TMP_REPORT As String = "\Report\"
    ''' <summary>
    ''' Unlike the two constants above, this one has no trailing separator, so it names the folder
    ''' itself; appending a file name directly would fuse the two, as in \ReportUsers.csv.
    ''' </summary>
    Public Const CSV_OUT_REPORT As String = "\Report"
#End Region

#Region "定数(XCP追加分)"
    ''' <summary>
    ''' 支給決定通知票CSVファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const INVOICEINFOSO As String = "InvoiceInfoSO.csv"

    ''' <summary>
    ''' 支給決定通知票XMLファイル名(XML作成時のみ必要)
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_INVOICEINFOSO As String = "InvoiceInfoSO.xml"

    ''' <summary>
    ''' 認定結果通知票CSVファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.csv"

    ''' 増加支援枠効果額通知書ファイル名
    Public Const UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.csv"

    ''' 前期高齢者医療費一部負担金等還付額集計表
    Public Const RETURNENUMERATIONSO As String = "ReturnEnumerationSO.csv"

    ''' <summary>
    ''' 支給決定内訳書CSVファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.csv"

    ''' <summary>
    ''' 誤接骨指摘通知書CSVファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.csv"

    ''' <summary>
    ''' 再審査決定通知書CSVファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.csv"

    ''' <summary>
    ''' 認定結果通知票XMLファイル名(XML作成時のみ必要)
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.xml"

    ''' 増加支援枠効果額通知書ファイル名
    Public Const TMP_UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.xml"

    ''' 前期高齢者医療費一部負担金等還付額集計表
    Public Const TMP_RETURNENUMERATIONSO As String = "ReturnEnumerationSO.xml"

    ''' <summary>
    ''' 支給決定内訳書XMLファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.xml"

    ''' <summary>
    ''' 誤接骨指摘通知書XMLファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.xml"

    ''' <summary>
    ''' 再審査決定通知書XMLファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.xml"

    ''' <summary>
    ''' 請求書ファイル名
    ''' </summary>
    ''' <remarks>XCP</remarks>
    Public Const TMP_INVOICESEVENSO As String = "InvoiceSevenSO.xml"

#End Region

    ''' <summary>
    ''' The import uses Cdecl, so the caller clears the stack, and this must match the native export
    ''' or the stack is corrupted after each call. No CharSet is given, so the String arguments are
    ''' marshaled as ANSI text. strErrMsg is a StringBuilder so that the native side can write into
    ''' it, and its Capacity at call time sets the buffer size, so it must be large enough before
    ''' the call. ingErrCode is ByRef so that the native code can set it.
    ''' </summary>
    <DllImport("ReportPrinter.dll", EntryPoint:="ReportPrint", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ReportPrint(ByVal strXmlFile As String, ByVal strCsvFile As String,
                                ByVal ingPrintMode As Integer, ByVal strPrintName As String,
                                ByRef ingErrCode As Integer, ByVal strErrMsg As System.Text.StringBuilder) As Integer
    End Function

    ''' <summary>
    ''' This takes a single XML path and no CSV path; the print mode, printer name, by-reference
    ''' error code and StringBuilder message buffer follow the same marshaling rules as ReportPrint,
    ''' including the need to size the buffer before calling.
    ''' </summary>
    <DllImport("ReportPrinter.dll", EntryPoint:="ReportPrintXcp", CallingConvention:=CallingConvention.Cdecl)>
    Public Function ReportPrintXcp(ByVal CapXMLFile As String, ByVal PrintMode As Integer,
                                   ByVal PrintName As String, ByRef ErrCode As Integer,
                                   ByVal ErrMassage As System.Text.StringBuilder) As Integer
    End Function

End Module
