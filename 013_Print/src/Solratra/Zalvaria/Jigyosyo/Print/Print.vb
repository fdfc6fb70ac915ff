' Prints reports through the native ReportPrinter.dll by pairing an XML template with CSV data, or
' by passing a single capsule file that bundles several templates and CSV files. CsvWriter buffers
' records as fully quoted comma-separated lines and writes them in Shift_JIS. PrinterBase runs the
' blocking native call on a thread-pool thread through an asynchronous delegate, deletes the CSV
' once the call returns, and vetoes closing of the root owner form until the callback sets
' completePrint. PrintFileUnite concatenates pipe-separated XML and CSV lists into a capsule and
' prints it through the same guarded asynchronous path. Native failures surface as PrintException,
' and Basic forwards master-data lookups by service code and year-month.
Imports System.Text
Imports System.Runtime.InteropServices
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.UI

Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region "dllモジュール"

''' <summary>
''' Printer.dll用モジュール
''' </summary>
Public Module PrintModule
    ''' <summary>
    ''' Empty module constructor; the constants and DllImport declarations below need no setup.
    ''' </summary>
    Sub New()
    End Sub

#Region "定数宣言"

    ''' <summary>
    ''' 帳票のID
    ''' </summary>
    ''' <remarks></remarks>
    Public Const REEXAMINATIONREPORT As String = "ReexaminationReport.csv"
    ''' <summary>
    ''' Each CSV data name has a TMP_ template name with the same stem, e.g. INSURANCE and
    ''' TMP_INSURANCE; DoPrint takes one of each as a bare file name because DoPrintTmp adds the
    ''' folder.
    ''' </summary>
    Public Const CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.csv"
    Public Const CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.csv"
    Public Const CAREPLANREGISTLIST As String = "CarePlanRegistList.csv"
    Public Const UNITAGENOTIFICATION As String = "UnitageNotification.csv"
    Public Const RETURNENUMERATION As String = "ReturnEnumeration.csv"
    Public Const INSURANCE As String = "Insurance.csv"
    Public Const OFFICE As String = "Office.csv"
    Public Const OFFICESERVICE As String = "OfficeService.csv"
    Public Const CAREMANAGER As String = "CareManager.csv"
    Public Const USERS As String = "Users.csv"
    Public Const BENEFIT As String = "Benefit.csv"
    Public Const INVOICESEVEN As String = "InvoiceSeven.csv"
    Public Const INVOICESEVEN2 As String = "InvoiceSeven2.csv"
    Public Const EXAMINATIONDECISION As String = "ExaminationDecision.csv"
    Public Const PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.csv"
    Public Const PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.csv"
    Public Const MALPRACTICEDECISION As String = "MalpracticeDecision.csv"
    Public Const REEXAMINATIONDECISION As String = "ReexaminationDecision.csv"
    Public Const BASIC As String = "Basic.csv"
    Public Const BASIC2 As String = "Basic2.csv"
    Public Const DETAIL As String = "Detail.csv"
    Public Const SPECIFIC As String = "Specific.csv"
    Public Const RECUPERATION As String = "Recuperation.csv"
    Public Const RECUPERATION_SYOTEI As String = "RecuperationSyotei.csv"
    Public Const INVOICEINFO As String = "InvoiceInfo.csv"
    Public Const INVOICELIST As String = "InvoiceList.csv"
    Public Const PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.csv"
    Public Const REDUCTIONINFOLIST As String = "ReductionInfoList.csv"
    Public Const SUPPORT As String = "Support.csv"
    Public Const USER As String = "User.csv"

    ''' <summary>
    ''' テンプレートのID
    ''' </summary>
    ''' <remarks></remarks>
    Public Const TMP_RIYOUSYASENTAKU As String = "Riyousyasentaku.xml"
    Public Const TMP_REEXAMINATIONREPORT As String = "ReexaminationReport.xml"
    Public Const TMP_CAREPLANTARGETACHIEVEINFO As String = "CarePlanTargetAchieveInfo.xml"
    Public Const TMP_CAREPLANTARGETLEDGERINFO As String = "CarePlanTargetLedgerInfo.xml"
    Public Const TMP_CAREPLANREGISTLIST As String = "CarePlanRegistList.xml"
    Public Const TMP_UNITAGENOTIFICATION As String = "UnitageNotification.xml"
    Public Const TMP_RETURNENUMERATION As String = "ReturnEnumeration.xml"
    Public Const TMP_INSURANCE As String = "Insurance.xml"
    Public Const TMP_OFFICE As String = "Office.xml"
    Public Const TMP_OFFICESERVICE As String = "OfficeService.xml"
    Public Const TMP_CAREMANAGER As String = "CareManager.xml"
    Public Const TMP_USERS As String = "Users.xml"
    Public Const TMP_BENEFIT As String = "Benefit.xml"
    Public Const TMP_INVOICESEVEN As String = "InvoiceSeven.xml"
    Public Const TMP_INVOICESEVEN2 As String = "InvoiceSeven2.xml"
    Public Const TMP_EXAMINATIONDECISION As String = "ExaminationDecision.xml"
    Public Const TMP_PAYMENTDECISIONNOTIFICATION As String = "PaymentDecisionNotification.xml"
    ''' <summary>
    ''' Templates 2 and 3 of this report have no CSV constant of their own in this module.
    ''' </summary>
    Public Const TMP_PAYMENTDECISIONNOTIFICATION2 As String = "PaymentDecisionNotification2.xml"
    Public Const TMP_PAYMENTDECISIONNOTIFICATION3 As String = "PaymentDecisionNotification3.xml"
    Public Const TMP_PAYMENTDECISIONBREAKDOWN As String = "PaymentDecisionBreakdown.xml"
    Public Const TMP_MALPRACTICEDECISION As String = "MalpracticeDecision.xml"
    Public Const TMP_REEXAMINATIONDECISION As String = "ReexaminationDecision.xml"
    Public Const TMP_BASIC As String = "Basic.xml"
    Public Const TMP_BASIC2 As String = "Basic2.xml"
    Public Const TMP_DETAIL As String = "Detail.xml"
    Public Const TMP_SPECIFIC As String = "Specific.xml"
    Public Const TMP_RECUPERATION As String = "Recuperation.xml"
    Public Const TMP_RECUPERATION_SYOTEI As String = "RecuperationSyotei.xml"
    Public Const TMP_INVOICEINFO As String = "InvoiceInfo.xml"
    Public Const TMP_INVOICELIST As String = "InvoiceList.xml"
    Public Const TMP_PROMOTIONEXPENSEPARTICULAR As String = "PromotionExpenseParticular.xml"
    Public Const TMP_REDUCTIONINFOLIST As String = "ReductionInfoList.xml"
    Public Const TMP_SUPPORT As String = "Support.xml"
    Public Const TMP_USER As String = "User.xml"

    ''' <summary>
    ''' Data and templates share one folder: StartupPath &amp; "\Report\" &amp; name, e.g.
    ''' ...\Report\Basic.csv and ...\Report\Basic.xml. Both backslashes are needed because the name
    ''' is appended directly.
    ''' </summary>
    Public Const CSV_REPORT As String = "\Report\"
    Public Const TMP_REPORT As String = "\Report\"

    ''' <summary>
    ''' No trailing backslash because CsvWriter inserts one between its directory and file name;
    ''' StartupPath &amp; "\Report" with Basic2.csv gives ...\Report\Basic2.csv, the same file as
    ''' CSV_REPORT &amp; BASIC2.
    ''' </summary>
    Public Const CSV_OUT_REPORT As String = "\Report"


    ''' <summary>
    ''' 帳票のID
    ''' </summary>
    ''' <remarks></remarks>
    Public Const INVOICEINFOSO As String = "InvoiceInfoSO.csv"
    ''' <summary>
    ''' The SO names keep the same stem pairing; TMP_INVOICESEVENSO below has no CSV constant in
    ''' this module.
    ''' </summary>
    Public Const TMP_INVOICEINFOSO As String = "InvoiceInfoSO.xml"
    Public Const EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.csv"
    Public Const UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.csv"
    Public Const RETURNENUMERATIONSO As String = "ReturnEnumerationSO.csv"
    Public Const PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.csv"
    Public Const MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.csv"
    Public Const REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.csv"

    ''' <summary>
    ''' テンプレートのID
    ''' </summary>
    ''' <remarks></remarks>
    Public Const TMP_EXAMINATIONDECISIONSO As String = "ExaminationDecisionSO.xml"
    Public Const TMP_UNITAGENOTIFICATIONSO As String = "UnitageNotificationSO.xml"
    Public Const TMP_RETURNENUMERATIONSO As String = "ReturnEnumerationSO.xml"
    Public Const TMP_PAYMENTDECISIONBREAKDOWNSO As String = "PaymentDecisionBreakdownSO.xml"
    Public Const TMP_MALPRACTICEDECISIONSO As String = "MalpracticeDecisionSO.xml"
    Public Const TMP_REEXAMINATIONDECISIONSO As String = "ReexaminationDecisionSO.xml"
    Public Const TMP_INVOICESEVENSO As String = "InvoiceSevenSO.xml"

#End Region

#Region "ReportPrint"

    ''' <summary>
    ''' DLLの関数定義
    ''' </summary>
    ''' <param name="strXmlFile">XMLファイル名称　パス付</param>
    ''' <param name="strCsvFile">CSVファイル名称　パス付</param>
    ''' <param name="ingPrintMode">印刷モードフラグ</param>
    ''' <param name="strPrintName">印刷ダイアログ表示時の印刷名称</param>
    ''' <param name="ingErrCode">エラー発生時エラーコード</param>
    ''' <param name="strErrMsg">エラー発生時システムエラーメッセージ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DllImport("ReportPrinter.dll", EntryPoint:="ReportPrint", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function ReportPrint(ByVal strXmlFile As String, _
                                ByVal strCsvFile As String, _
                                ByVal ingPrintMode As Integer, _
                                ByVal strPrintName As String, _
                                ByRef ingErrCode As Integer, _
                                ByVal strErrMsg As StringBuilder) As Integer
    End Function
#End Region

#Region "カプセル帳票印刷処理"

    ''' <summary>
    ''' DLLの関数定義
    ''' </summary>
    ''' <param name="CapXMLFile">XMLファイル名称　パス付</param>
    ''' <param name="PrintMode">印刷モードフラグ</param>
    ''' <param name="PrintName">印刷ダイアログ表示時の印刷名称</param>
    ''' <param name="ErrCode">エラー発生時エラーコード</param>
    ''' <param name="ErrMassage">エラー発生時システムエラーメッセージ</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    <DllImport("ReportPrinter.dll", EntryPoint:="ReportPrintXcp", CallingConvention:=CallingConvention.Cdecl)> _
    Public Function ReportPrintXcp(ByVal CapXMLFile As String, _
                                   ByVal PrintMode As Integer, _
                                   ByVal PrintName As String, _
                                   ByRef ErrCode As Integer, _
                                   ByVal ErrMassage As StringBuilder) As Integer
    End Function
#End Region

End Module
#End Region

#Region "エラー用"

''' <summary>
''' 印刷用のエラーオブジェクト
''' </summary>
''' <remarks></remarks>
Public Class PrintException
    Inherits Exception

#Region "フィールド"

    '--帳票のID
    Private strChohyoName As String

    '--エラーコード
    Private intErrCode As Integer

    '--エラーメッセージ
    Private strErrMsg As String

#End Region

#Region "コンストラクタ"

    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="chohyoName">帳票名称</param>
    ''' <param name="errCode">エラーコード</param>
    ''' <param name="errMsg">エラーメッセージ</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal chohyoName As String, ByVal errCode As Integer, ByVal errMsg As String)

        ' The values are kept only in these fields and the base Exception gets no message, so
        ' Message returns the default text; DoPrintCallback reads ErrMsg for this type.
        Me.strChohyoName = chohyoName
        Me.intErrCode = errCode
        Me.strErrMsg = errMsg

    End Sub
#End Region

#Region "プロパティ"

    ''' <summary>
    ''' 帳票名称(プロパティ)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ChohyoName() As String

        Get
            ' 帳票名称を返す
            Return strChohyoName
        End Get

    End Property

    ''' <summary>
    ''' エラーコード(プロパティ)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ErrCode() As Integer

        Get
            ' エラーコードを返す
            Return intErrCode
        End Get

    End Property

    ''' <summary>
    ''' エラーメッセージ(プロパティ)
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property ErrMsg() As String

        Get
            ' エラーメッセージを返す
            Return strErrMsg
        End Get

    End Property

#End Region

End Class
#End Region

#Region "CSV用のWriter"

''' <summary>
''' CSV用のWriter
''' </summary>
''' <remarks></remarks>
Public Class CsvWriter
    Private Const CSV_SEPARATER As String = ","
    Private Const DOUBLE_QUOTATION As String = """"
    Private fPath As String = ""
    Private fName As String = ""
    ''' <summary>
    ''' Formatted record lines held in memory until Write. Write never clears this list, so a second
    ''' Write rewrites the same records plus any added since.
    ''' </summary>
    Private al As New ArrayList

#Region "コンストラクタ"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="filePath">ファイルパス</param>
    ''' <param name="fileName">出力ファイル名</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal filePath As String, ByVal fileName As String)
        fPath = filePath
        fName = fileName
        ' A missing or empty directory falls back to the process's current directory at
        ' construction time, as the one-argument constructor does.
        If fPath Is Nothing Or fPath = "" Then
            fPath = Directory.GetCurrentDirectory()
        End If
    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="fileName"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal fileName As String)
        fPath = Directory.GetCurrentDirectory()
        fName = fileName
    End Sub

#End Region

#Region "Methods"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="rec"></param>
    ''' <remarks></remarks>
    Public Sub AddRecord(ByVal rec As ArrayList)

        ' A null record is rejected here; an empty list is accepted and later becomes a blank
        ' line.
        If IsNothing(rec) Then
            Throw New NullReferenceException
        End If
        ' The record is formatted now, so later changes to the caller's list do not reach the
        ' file.
        al.Add(CreateRecord(rec))

    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub Write()

        Dim fs As FileStream = Nothing
        Try
            ' File.Create overwrites any existing file; the path is built the same way GetFilePath
            ' reports it.
            fs = File.Create(fPath & "\" & fName)
            ' Each record is followed by Environment.NewLine, so the file ends with a line break;
            ' with no records the file is created empty.
            For i As Integer = 0 To al.Count - 1
                'ファイルの作成
                AddText(fs, al(i).ToString() & Environment.NewLine)
            Next
            fs.Close()

        Catch ex As Exception
            ' The handle is closed before rethrowing so the partly written file is not left
            ' locked.
            If fs IsNot Nothing Then
                fs.Close()
            End If
            Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' write時のファイル名を返す。Write成功後に出力ファイル名を取得するのに使用。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks>Writeが成功していなくても返す。</remarks>
    Public Function GetFilePath() As String
        ' Built from the stored fields only; ("C:\App\Report", "Basic2.csv") gives
        ' C:\App\Report\Basic2.csv. A directory that already ends in a backslash produces a
        ' doubled separator.
        Return fPath & "\" & fName
    End Function

#End Region

#Region "private methods"
    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="fs"></param>
    ''' <param name="value"></param>
    ''' <remarks></remarks>
    Private Sub AddText(ByVal fs As FileStream, ByVal value As String)
        ' Code page 932 is Shift_JIS, the same encoding the capsule header declares; the encoding
        ' is looked up again for every line.
        Dim sjis As Encoding = Encoding.GetEncoding(932)
        Dim b() As Byte = sjis.GetBytes(value)

        fs.Write(b, 0, b.Length)
    End Sub
    ''' <summary>
    ''' カンマ区切り、ダブルクォーテーションつきのレコードを作る。
    ''' </summary>
    ''' <param name="al">DBの各フィールドの値が入っているArraylist</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateRecord(ByVal al As ArrayList) As String
        ' An empty field list gives an empty string, which Write turns into a blank line.
        If al.Count = 0 Then
            Return ""
        End If

        Dim sb As New Text.StringBuilder
        'index:0
        Dim o As Object = al(0)
        ' Null fields become "" so every column is still quoted; {"A", Nothing, 3} formats as
        ' "A","","3".
        If o Is Nothing Then
            o = ""
        End If
        sb = sb.Append(AddDoubleQuotation(Convert.ToString(o)))

        ' The separator is added before each field after the first, so no trailing comma is
        ' produced.
        If al.Count > 1 Then
            Dim i As Integer
            For i = 1 To al.Count - 1
                sb.Append(CSV_SEPARATER)
                o = al(i)
                If o Is Nothing Then
                    o = ""
                End If
                sb.Append(AddDoubleQuotation(Convert.ToString(o)))

            Next
        End If

        Return sb.ToString

    End Function

    ''' <summary>
    ''' 渡された文字列にダブルクォーテーションをつける。文字列の中のダブルクォーテーションは""にする。
    ''' </summary>
    ''' <param name="s"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function AddDoubleQuotation(ByVal s As String) As String
        Dim sb As New Text.StringBuilder
        ' Embedded quotes are doubled before wrapping: He said "hi" becomes "He said ""hi""".
        ' CreateRecord replaces null fields with "" before calling this.
        Dim ss As String = s.Replace("""", """""")
        sb.Append("""")
        sb.Append(ss)
        sb.Append("""")
        Return sb.ToString
    End Function
#End Region
End Class
#End Region

#Region "印刷用クラス(基底クラス)"
''' <summary>
''' 印刷用クラス基底クラス
''' </summary>
''' <remarks></remarks>
Public MustInherit Class PrinterBase

#Region "フィールド"
    '-- 画面のコントロール
    Protected control As Control = Nothing
    '-- 印刷の完了フラグ
    Protected completePrint As Boolean = False
#End Region

#Region "コンストラクタ"
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="control">コントロール</param>
    ''' <remarks></remarks>
    Public Sub New(ByVal control As Control)
        ' The control is used only to find its form and walk to the root owner, so it must sit on
        ' a form before DoPrint runs; otherwise FindForm yields Nothing and GetRootForm throws.
        Me.control = control
    End Sub

    ''' <summary>
    ''' Leaves control as Nothing; a subclass must set it, as PrintFileUnite does, before DoPrint or
    ''' DoPrintXcp.
    ''' </summary>
    Public Sub New()
    End Sub
#End Region

#Region "印刷"
    ''' <summary>
    ''' 印刷処理を実行
    ''' </summary>
    ''' <param name="xmlFilePath">XMLファイルパス</param>
    ''' <param name="csvFilePath">CSVファイルパス</param>
    ''' <param name="printMode">印刷モードフラグ</param>
    ''' <remarks></remarks>
    Protected Sub DoReportPrint(ByVal xmlFilePath As String, _
                                    ByVal csvFilePath As String, _
                                    ByVal printMode As Integer, _
                                    ByVal chohyoName As String)

        ' Synchronous call into ReportPrinter.dll that blocks until the native print returns,
        ' which is why DoPrint runs it on a pool thread.
        Dim res As Integer
        Dim errCode As Integer
        Dim errMsg As StringBuilder

        Try
            Dim prtName As String = Nothing
            ' The native side writes its error text into this 1024-character buffer; prtName stays
            ' Nothing, so no print name is passed.
            errMsg = New StringBuilder(1024)
            ' The CSV is deleted right after the native call returns, before the result is
            ' checked, so it is gone on success and failure alike; if the call itself throws, the
            ' delete is skipped and the file stays.
            res = ReportPrint(xmlFilePath, csvFilePath, printMode, prtName, errCode, errMsg)

            '---CSV削除
            File.Delete(csvFilePath)


            '---処理結果
            If res <> 0 Then
                ' Any non-zero result is failure; the report name, native error code and buffer
                ' text travel together, e.g. res 1 with errCode 5 gives PrintException(chohyoName,
                ' 5, text).
                Throw New PrintException(chohyoName, errCode, errMsg.ToString())
            End If
        Catch ex As Exception
            ' On the DoPrint path the exception surfaces in DoPrintCallback through EndInvoke.
            Throw ex
        End Try

    End Sub

    ''' <summary>
    ''' 印刷処理を実行
    ''' </summary>
    ''' <param name="completeMsgCode">印刷完了時のメッセージコード</param>
    ''' <remarks></remarks>
    Protected Sub DoPrint(ByVal completeMsgCode As String, ByVal csvName As String, ByVal xmlName As String)

        ' DoPrintTmp becomes the worker; BeginInvoke below queues it on a thread-pool thread so
        ' the UI thread is not blocked.
        Dim printDelegate As New DoPrintDelegate(AddressOf DoPrintTmp)

        ' The handler goes on the outermost owner form, so closing the top-level window is
        ' cancelled by RootFormClosing until the callback detaches it.
        Dim rootForm As Form = Me.GetRootForm(control.FindForm())
        'フォームを閉じる時のイベントを追加する
        AddHandler rootForm.FormClosing, AddressOf RootFormClosing

        ' completeMsgCode travels as AsyncState to DoPrintCallback, which shows it after printing;
        ' this method returns at once without waiting.
        printDelegate.BeginInvoke(csvName, xmlName, AddressOf DoPrintCallback, completeMsgCode)

    End Sub

    ''' <summary>
    ''' 印刷処理(別スレッドで実行)
    ''' </summary>
    ''' <param name="csvName">印刷実行するCSVファイル名</param>
    ''' <param name="xmlName">印刷実行するXMLファイル名</param>
    ''' <remarks></remarks>
    Private Sub DoPrintTmp(ByVal csvName As String, ByVal xmlName As String)

        ' Written on the worker thread and read by RootFormClosing on the UI thread; only
        ' DoPrintCallback sets it back to True.
        Me.completePrint = False

        ' Only file names arrive here; xmlName "Basic.xml" resolves to
        ' StartupPath\Report\Basic.xml. Print mode 0 is fixed.
        Me.DoReportPrint(Application.StartupPath & TMP_REPORT & xmlName, _
                          Application.StartupPath & CSV_REPORT & csvName, 0, "l")
    End Sub

    ''' <summary>
    ''' 一番上の親を返す
    ''' </summary>
    ''' <param name="form">フォーム</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Protected Function GetRootForm(ByVal form As Form) As Form

        ' Follows Owner links recursively until a form has no owner; for a dialog owned by a child
        ' window owned by the main form, the main form is returned. A Nothing form throws on
        ' form.Owner.
        Dim result As Form = form.Owner
        'nullの場合
        If result Is Nothing Then
            Return form
        Else
            Return GetRootForm(result)
        End If
    End Function

    ''' <summary>
    ''' フォームクロージング処理
    ''' </summary>
    ''' <param name="sender">イベント発生元</param>
    ''' <param name="e">イベント引数</param>
    ''' <remarks></remarks>
    Protected Sub RootFormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs)
        ' Every close attempt on the root form is cancelled while a print is running.
        If Me.completePrint = False Then

            '親フォームを閉じる場合
            If e.CloseReason <> CloseReason.ApplicationExitCall Then
                ' Message N064 appears for closes other than Application.Exit, but the close is
                ' cancelled in both cases.
                MessageBoxViewer.ShowDialog("N064")
            End If

            'フォーム閉じる前の処理
            e.Cancel = True

        End If

    End Sub

    ''' <summary>
    ''' 
    ''' </summary>
    ''' <param name="ar"></param>
    ''' <remarks></remarks>
    Protected Sub DoPrintCallback(ByVal ar As IAsyncResult)
        ' AsyncState is the completeMsgCode passed to BeginInvoke.
        Dim msg As String = CStr(ar.AsyncState)
        Try
            ' EndInvoke has to go through the original delegate; it rethrows whatever the worker
            ' raised, including PrintException from DoReportPrint.
            DirectCast(DirectCast(ar, System.Runtime.Remoting.Messaging.AsyncResult).AsyncDelegate, DoPrintDelegate).EndInvoke(ar)
        Catch ex As Exception
            ' A failed print shows its error text instead of the completion message.
            Dim pe As PrintException = TryCast(ex, PrintException)
            If pe IsNot Nothing Then
                MessageBox.Show(pe.ErrMsg)
            Else
                MessageBox.Show(ex.Message)
            End If
            ' Clearing msg suppresses the completion dialog after an error, so the user sees only
            ' the error text.
            msg = Nothing
        End Try
        ' A Nothing or empty code means no completion dialog.
        If msg IsNot Nothing AndAlso Not msg.Equals("") Then
            MessageBoxViewer.ShowDialog(msg)
        End If

        '-- プリント処理を行ったスレッドが完了している場合に
        '-- フォームのクローズ処理を実行できるようにする
        Me.completePrint = True

        ' completePrint is set before the handler is removed so a close arriving in between is no
        ' longer cancelled. The root form is looked up again from control, so it matches the form
        ' used in DoPrint only if the owner chain is unchanged; this runs on the pool thread, not
        ' the UI thread.
        Dim rootForm As Form = Me.GetRootForm(control.FindForm())
        RemoveHandler rootForm.FormClosing, AddressOf RootFormClosing
    End Sub

    ''' <summary>
    ''' デリゲート定義
    ''' </summary>
    ''' <param name="csvName">印刷するCSVファイル名</param>
    ''' <param name="xmlName">印刷するXMLファイル名</param>
    ''' <remarks></remarks>
    Protected Delegate Sub DoPrintDelegate(ByVal csvName As String, ByVal xmlName As String)
#End Region
End Class
#End Region

#Region "印刷用クラス()"

''' <summary>
''' 印刷用クラス()
''' </summary>
''' <remarks></remarks>
Public Class PrintFileUnite
    Inherits PrinterBase

#Region "コンストラクタ"

    ''' <summary>
    '''
    ''' </summary>
    ''' <param name="control"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal control As Control)
        ' The base parameterless constructor runs first, then the protected field is set directly,
        ' giving the same state as PrinterBase.New(control).
        MyBase.control = control
    End Sub

#End Region

#Region "CSVファイルの結合"
    ''' <summary>
    ''' 指定csvファイルをカプセルXMLに結合...CSVはカプセルXML作成後削除する。
    ''' </summary>
    ''' <param name="csvFile"></param>
    ''' <param name="xmlFile"></param>
    ''' <remarks>ファイルが存在しない場合は、その行は飛ばす</remarks>
    Public Shared Function ReportCapsule(ByVal csvFile As String, ByVal xmlFile As String, ByVal capXMLFile As String) As Boolean
        ' Both arguments are pipe-separated path lists, e.g. "C:\R\A.xml|C:\R\B.xml"; their counts
        ' need not match, and missing files are skipped, including the single empty entry an empty
        ' string splits into.
        Dim xmlFiles() As String = xmlFile.Split("|"c)
        Dim csvFiles() As String = csvFile.Split("|"c)
        Dim i As Integer = 0
        Dim capsuleNo As Integer = 0
        Dim readNo As Integer = 0
        Dim readStr As String = String.Empty
        Dim writeStr As String = String.Empty

        Try

            'カプセル用ファイル出力
            capsuleNo = FreeFile()
            ' Output mode creates or truncates the capsule and locks it against other readers and
            ' writers until FileClose; FreeFile supplies an unused file number.
            FileOpen(capsuleNo, capXMLFile, OpenMode.Output, OpenAccess.Default, OpenShare.LockReadWrite)

            ' The capsule gets one declaration line and a CapsuleXML root; each template's first
            ' line is discarded below, so only this declaration heads the file.
            writeStr = "<?xml version=""1.0"" encoding=""Shift_JIS""?>"
            PrintLine(capsuleNo, writeStr)
            writeStr = "<CapsuleXML>"
            PrintLine(capsuleNo, writeStr)


            'XMLの書き込み 
            For i = 0 To xmlFiles.Length - 1

                'ファイル有無チェック
                If Not File.Exists(xmlFiles(i)) Then

                    Continue For

                End If

                ' 読み込みデータ
                readNo = FreeFile()
                ' ファイルオープン
                FileOpen(readNo, xmlFiles(i), OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
                ' 1行目を読み飛ばす
                LineInput(readNo)
                ' Every remaining template line is copied verbatim inside the root element.
                Do Until EOF(readNo)
                    'データ行を読む。
                    readStr = LineInput(readNo)

                    '出力データ作成
                    PrintLine(capsuleNo, readStr)
                Loop
                FileClose(readNo)
            Next

            ' The root is closed before any CSV data, so the CSV lines follow the closing tag
            ' rather than sitting inside it.
            writeStr = "</CapsuleXML>"
            PrintLine(capsuleNo, writeStr)

            'CSVの書き込み 
            For i = 0 To csvFiles.Length - 1
                'ファイル有無チェック
                If Not File.Exists(csvFiles(i)) Then

                    Continue For

                End If

                ' 読み込みデータ
                readNo = FreeFile()
                ' ファイルオープン
                FileOpen(readNo, csvFiles(i), OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
                ' 1行目を読む
                readStr = LineInput(readNo)

                '空ｶﾗﾑ
                readStr = readStr.Replace("""""", """")
                ' Only each CSV's first line is rewritten: doubled quotes collapse to one, then
                ' exactly one character is cut from each end, so "Name","Age" becomes Name","Age.
                ' An empty file or a first line shorter than two characters throws and takes the
                ' catch path.
                readStr = readStr.Substring(1, readStr.Length - 2)
                PrintLine(capsuleNo, readStr)

                ' Later CSV lines are copied unchanged, quotes included.
                Do Until EOF(readNo)
                    'データ行を読む。
                    readStr = LineInput(readNo)

                    '出力データ作成
                    PrintLine(capsuleNo, readStr)
                Loop
                FileClose(readNo)
            Next
            'カプセル出力者クロージング
            FileClose(capsuleNo)

            'CSVファイル消去
            DeleteCsvFile(csvFiles)

        Catch ex As Exception
            ' FileClose with no arguments closes every file opened with FileOpen in the program,
            ' not just these. The source CSVs and the partial capsule are then deleted before
            ' rethrowing; CSVs are deleted on success as well, so a call consumes its inputs
            ' either way.
            FileClose()
            DeleteCsvFile(csvFiles)
            If File.Exists(capXMLFile) Then
                File.Delete(capXMLFile)
            End If
            Throw ex
        End Try
        ' Success returns True; failure throws instead of returning False.
        Return True
    End Function
    ''' <summary>
    ''' ReportCapsuleをApped方式として使う場合のもの
    ''' </summary>
    ''' <param name="csvFile">加えるCSVファイル群</param>
    ''' <param name="capXMLFile">すでに処理済みなCapXMLファイル</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function ReportCapsule_Append(ByVal csvFile As String, ByVal capXMLFile As String) As Boolean
        ' Adds more CSV data to a capsule already built by ReportCapsule, splitting the
        ' pipe-separated list the same way.
        Dim csvFiles() As String = csvFile.Split("|"c)
        Dim i As Integer = 0
        Dim capsuleNo As Integer = 0
        Dim readNo As Integer = 0
        Dim readStr As String = String.Empty
        Dim writeStr As String = String.Empty

        Try
            ' A missing capsule ends the call with the default False and leaves the CSV files
            ' untouched.
            If Not File.Exists(capXMLFile) Then
                Exit Function

            End If
            'カプセル用ファイル出力// APPENDモード
            capsuleNo = FreeFile()
            ' Append mode writes after the existing content, so the new lines follow everything
            ' already in the capsule, including the closing CapsuleXML tag.
            FileOpen(capsuleNo, capXMLFile, OpenMode.Append, OpenAccess.Default, OpenShare.LockReadWrite)

            'CSVの書き込み 
            For i = 0 To csvFiles.Length - 1
                'ファイル有無チェック
                If Not File.Exists(csvFiles(i)) Then

                    Continue For

                End If

                ' 読み込みデータ
                readNo = FreeFile()
                ' ファイルオープン
                FileOpen(readNo, csvFiles(i), OpenMode.Input, OpenAccess.Read, OpenShare.LockReadWrite)
                ' 1行目を読む
                readStr = LineInput(readNo)

                '空ｶﾗﾑ
                readStr = readStr.Replace("""""", """")
                ' Same first-line rewrite as ReportCapsule: doubled quotes collapse, then one
                ' character is cut from each end.
                readStr = readStr.Substring(1, readStr.Length - 2)
                PrintLine(capsuleNo, readStr)

                Do Until EOF(readNo)
                    'データ行を読む。
                    readStr = LineInput(readNo)

                    '出力データ作成
                    PrintLine(capsuleNo, readStr)
                Loop
                FileClose(readNo)
            Next
            'カプセル出力者クロージング
            FileClose(capsuleNo)

            'CSVファイル消去
            DeleteCsvFile(csvFiles)

        Catch ex As Exception
            FileClose()
            DeleteCsvFile(csvFiles)
            ' On failure the existing capsule is deleted as well, so what an earlier ReportCapsule
            ' call wrote is lost with the new data.
            If File.Exists(capXMLFile) Then
                File.Delete(capXMLFile)
            End If
            Throw ex
        End Try
        Return True
    End Function

    ''' <summary>
    ''' 指定CSVファイルを消去
    ''' </summary>
    ''' <param name="csvFiles"></param>
    ''' <remarks></remarks>
    Public Shared Sub DeleteCsvFile(ByVal csvFiles() As String)
        Dim i As Integer = 0
        Dim path As String = String.Empty

        For i = 0 To csvFiles.Length - 1
            path = csvFiles(i)
            ' Missing paths are skipped, so a second call on the same list does nothing.
            If File.Exists(path) Then
                File.Delete(path)
            End If
        Next

    End Sub

#End Region

#Region "カプセル帳票印刷処理"

    ''' <summary>
    ''' カプセル帳票の印刷処理を実行
    ''' </summary>
    ''' <param name="CapXMLFile"></param>
    ''' <param name="PrintMode"></param>
    ''' <param name="chohyoName"></param>
    ''' <remarks></remarks>
    Public Shared Sub DoReportPrintXcp(ByVal CapXMLFile As String, _
                                    ByVal PrintMode As Integer, _
                                    ByVal chohyoName As String)

        Dim res As Integer
        Dim errCode As Integer
        Dim errMsg As StringBuilder

        Try
            Dim prtName As String = Nothing
            ' Same contract as DoReportPrint, but one capsule path replaces the template and CSV
            ' pair, and nothing is deleted afterwards, so the capsule file remains.
            errMsg = New StringBuilder(1024)
            'カプセル帳票にてCALL
            res = PrintModule.ReportPrintXcp(CapXMLFile, PrintMode, prtName, errCode, errMsg)

            '---処理結果
            If res <> 0 Then
                Throw New PrintException(chohyoName, errCode, errMsg.ToString())
            End If
        Catch ex As Exception
            Throw ex
        End Try

    End Sub


#End Region

#Region "印刷のためのmethodなど"
    ''' <summary>
    ''' カプセル帳票印刷処理(別スレッドで実行)
    ''' </summary>
    ''' <param name="csvName">印刷するカプセルXMLファイル</param>
    ''' <param name="xmlName">未使用</param>
    ''' <remarks></remarks>
    Private Sub DoPrintTmpXcp(ByVal csvName As String, ByVal xmlName As String)

        ' csvName carries the full capsule path and is used without the StartupPath prefix that
        ' DoPrintTmp adds; xmlName is ignored.
        Me.completePrint = False

        ' Print mode 0, as in DoPrintTmp.
        DoReportPrintXcp(csvName, 0, "1")

    End Sub
    ''' <summary>
    ''' Capsule counterpart of DoPrint: same root-form close guard and same callback, with the
    ''' capsule path in the delegate's csvName slot and an empty xmlName.
    ''' </summary>
    Public Sub DoPrintXcp(ByVal completeMsgCode As String, ByVal csvName As String)

        Dim printDelegate As New DoPrintDelegate(AddressOf DoPrintTmpXcp)

        Dim rootForm As Form = Me.GetRootForm(control.FindForm())
        AddHandler rootForm.FormClosing, AddressOf RootFormClosing

        printDelegate.BeginInvoke(csvName, String.Empty, AddressOf DoPrintCallback, completeMsgCode)

    End Sub
#End Region

End Class


#End Region

''' <summary>
''' Forwards master-data lookups to shared singleton instances, passing codes and year-month
''' unchanged; the reason and situation lists additionally choose a list by year-month.
''' </summary>
Public Class Basic
#Region "Sub New"

    Public Sub New()

    End Sub

#End Region

#Region "GetCareService"
    ''' <summary>
    ''' GetCareService
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>サービスマスタデータ</returns>
    ''' <remarks></remarks>
    Public Function GetCareService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String) As Business.Master.TO.CareService

        Return Business.Master.ServiceMaster.GetInstance.GetInvoiceCareService(serviceKindCode, serviceItemCode, yyyymm)

    End Function


#End Region

#Region "GetServiceKind"
    ''' <summary>
    ''' GetServiceKind
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>BS05100サービス種類マスタデータ</returns>
    ''' <remarks></remarks>
    Public Function GetServiceKind(ByVal serviceKindCode As String, ByVal yyyymm As String) As Business.Master.TO.ServiceKind

        Return Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(serviceKindCode, yyyymm)

    End Function

#End Region

#Region "GetCancelReasonList"
    ''' <summary>
    ''' GetCancelReasonList
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetCancelReasonList(ByVal yyyymm As String) As IList

        ' yyyymm must be numeric or CInt throws; "200603" is below 200604 and gets the 1803 list,
        ' while "200604" and later get the current list.
        If CInt(yyyymm) < 200604 Then
            Return Business.ControlMaster.CodeNameMaster.GetInstance.Get1803CancelReasons()
        End If

        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetCancelReasons()

    End Function

#End Region

#Region "GetAfterSituationList"
    ''' <summary>
    ''' GetAfterSituationList
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>IList</returns>
    ''' <remarks></remarks>
    Public Function GetAfterSituations(ByVal yyyymm As String) As IList

        ' Same 200604 cutover as GetCancelReasonList.
        If CInt(yyyymm) < 200604 Then
            Return Business.ControlMaster.CodeNameMaster.GetInstance.Get1803AfterSituations()
        End If

        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetAfterSituations()

    End Function
#End Region

#Region "GetBeforeSituationList"
    ''' <summary>
    ''' GetBeforeSituationList
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>IList</returns>
    ''' <remarks></remarks>
    Public Function GetBeforeSituations(ByVal yyyymm As String) As IList

        ' yyyymm is not used; every period receives the same list.
        Return Business.ControlMaster.CodeNameMaster.GetInstance.GetBeforeSituations()

    End Function
#End Region

#Region "GetIdentificationNo"
    ''' <summary>
    ''' GetIdentificationNo
    ''' </summary>
    ''' <param name="styleNo">様式番号</param>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>BS05200識別番号マスタデータ</returns>
    ''' <remarks></remarks>
    Public Function GetIdentificationNo(ByVal styleNo As String, ByVal yyyymm As String) As Business.ControlMaster.TO.IdentificationNo

        ' Lookup is by style number and period together.
        Return Business.ControlMaster.IdentificationNoMaster.GetInstance.GetIdentificationNoFromStyleNo(styleNo, yyyymm)

    End Function

#End Region

#Region "GetEnterpriseService"
    ''' <summary>
    ''' GetEnterpriseService
    ''' </summary>
    ''' <param name="yyyymm">対象年月</param>
    ''' <returns>事業所サービスデータ</returns>
    ''' <remarks></remarks>
    Public Function GetEnterpriseService(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As Business.Master.TO.EnterpriseService

        Return Business.Master.ServiceMaster.GetInstance.GetEnterpriseService(serviceKindCode, serviceItemCode, yyyymm, insuranceNo)

    End Function

#End Region
End Class
''' <summary>
''' Print2 is the only printing entry here, and it only regenerates the Basic2 CSV; the control is
''' kept for the base class's print path.
''' </summary>
Public Class BasicReportPrint
    Inherits PrinterBase

#Region "コンストラクタ"

    Public Sub New(ByVal control As Control)
        MyBase.New(control)
    End Sub

#End Region


    ''' <summary>
    ''' iSumPage and the list are passed unchanged to BasicReportWrite.CreateCsv.
    ''' </summary>
    Public Sub Print2(ByVal iSumPage As Integer, _
                      ByVal styleInvoiceList As System.Collections.IList)

        'CSVファイルを削除
        If File.Exists(Application.StartupPath & CSV_REPORT & BASIC2) = True Then
            ' Any previous Basic2.csv is removed before a new one is produced.
            File.Delete(Application.StartupPath & CSV_REPORT & BASIC2)    ' ファイルの削除
        End If

        ' The directory lacks a trailing backslash; joined with BASIC2 through a backslash, as
        ' CsvWriter does, it names the same file deleted above.
        Dim basic2Writer As New BasicReportWrite(Application.StartupPath & CSV_OUT_REPORT, BASIC2)
        basic2Writer.CreateCsv(iSumPage, _
                              styleInvoiceList)
    End Sub
End Class
End Namespace
