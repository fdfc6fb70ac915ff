Imports System.IO
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
Imports Solratra.Zalvaria.Jigyosyo.Print

Namespace Controller.ExaminationOutcomePrint
    ''' <summary>
    ''' 審査結果印刷コントローラ
    ''' </summary>
    ''' <remarks>
    ''' 国保連から届いた審査結果のファイル（CSV、Shift_JIS）を読み、どの帳票かを判定して印刷する。
    ''' A file holds one report: data records (record kind 2) whose report kind is 1 header,
    ''' 2 detail or 3 trailer, in the layout of the report's *Definition class (023); ReceiveData
    ''' keeps them. The report is told by the style number (column 2) of the header record, one
    ''' style number per report printer (013). The style numbers of the federation's result
    ''' reports are not in the given files: 7511 to 7513 are the identification numbers that
    ''' PaymentDecisionNotificationReportPrint takes; the others are set here in the same way,
    ''' 75x1 for a report and 77x1 for its SO variant (単位数お知らせ 755, its 総括対応表 775).
    ''' Holds no state, like ReexaminationController.
    ''' </remarks>
    Public Class ExaminationOutcomePrintController

#Region " 定数定義 "

        ''' <summary>伝送通信ソフトの受信フォルダ（介護フォルダからの相対パス、ReexaminationManagerと同じ）</summary>
        Private Const RECEIVE_DIRECTORY As String = "\..\kaigo_d\DataRecv\"

        ''' <summary>審査結果のファイル</summary>
        Private Const RECEIVE_FILE_PATTERN As String = "*.csv"

        ''' <summary>様式番号：支払決定連絡票（識別番号）</summary>
        Public Const STYLE_PAYMENT_DECISION_NOTIFICATION1 As String = "7511"
        ''' <summary>
        ''' 7512 and 7513 share the summary above: all three numbers give one report name and go to
        ''' one printer class, which is also handed the number itself.
        ''' </summary>
        Public Const STYLE_PAYMENT_DECISION_NOTIFICATION2 As String = "7512"
        Public Const STYLE_PAYMENT_DECISION_NOTIFICATION3 As String = "7513"
        ''' <summary>様式番号：再審査結果</summary>
        Public Const STYLE_EXAMINATION_DECISION As String = "7521"
        ''' <summary>
        ''' A style number matches only as the exact text left in the header's style column after
        ''' trimming, so "7721" selects the SO printer while "07721" or "7721.0" match nothing.
        ''' </summary>
        Public Const STYLE_EXAMINATION_DECISION_SO As String = "7721"
        ''' <summary>様式番号：返戻内訳書一覧表</summary>
        Public Const STYLE_RETURN_ENUMERATION As String = "7531"
        Public Const STYLE_RETURN_ENUMERATION_SO As String = "7731"
        ''' <summary>様式番号：給付費内訳書</summary>
        Public Const STYLE_PAYMENT_DECISION_BREAKDOWN As String = "7541"
        Public Const STYLE_PAYMENT_DECISION_BREAKDOWN_SO As String = "7741"
        ''' <summary>様式番号：単位数お知らせ</summary>
        Public Const STYLE_UNITAGE_NOTIFICATION As String = "7551"
        Public Const STYLE_UNITAGE_NOTIFICATION_SO As String = "7751"
        ''' <summary>様式番号：不正診療決定通知書</summary>
        Public Const STYLE_MALPRACTICE_DECISION As String = "7561"
        Public Const STYLE_MALPRACTICE_DECISION_SO As String = "7761"
        ''' <summary>様式番号：再審査・審査決定内訳書一覧表</summary>
        Public Const STYLE_REEXAMINATION_DECISION As String = "7571"
        Public Const STYLE_REEXAMINATION_DECISION_SO As String = "7771"

#End Region

        ''' <summary>
        ''' 伝送通信ソフトの受信フォルダを取得する
        ''' </summary>
        Public Function GetReceiveDirectory() As String
            ' FullName resolves the "\..\" step, so a kaigo path of C:\app\kaigo gives
            ' C:\app\kaigo_d\DataRecv\, a sibling of the kaigo folder.
            Return New DirectoryInfo(ApplicationInfo.GetInstance().GetKaigoPath() & RECEIVE_DIRECTORY).FullName
        End Function

        ''' <summary>
        ''' フォルダとその下（実請求年月のフォルダ）にあるCSVファイルを、パスの順に取得する。
        ''' フォルダがない場合は空の配列
        ''' </summary>
        ''' <param name="folderPath">フォルダ</param>
        Public Function GetReceiveFiles(ByVal folderPath As String) As String()
            ' A missing folder gives an empty array instead of the exception GetFiles would throw;
            ' ShowOutcomes then shows zero files.
            If Not Directory.Exists(folderPath) Then
                Return New String() {}
            End If
            ' AllDirectories also takes the CSV files in every subfolder at any depth, so month
            ' folders need no separate search.
            Dim files As String() = Directory.GetFiles(folderPath, RECEIVE_FILE_PATTERN, SearchOption.AllDirectories)
            ' GetFiles returns files in no guaranteed order, so they are sorted by character code:
            ' "...\202401\b.csv" comes before "...\202402\a.csv", and "B.csv" before "a.csv". The
            ' screen lists the files in this order.
            Array.Sort(files, StringComparer.Ordinal)
            Return files
        End Function

        ''' <summary>
        ''' ファイルの帳票名を取得する
        ''' </summary>
        ''' <param name="filePath">ファイル</param>
        ''' <returns>帳票名。審査結果のファイルでない場合はNothing</returns>
        Public Function GetReportName(ByVal filePath As String) As String
            ' Each call reads and parses the whole file just to find the header's style number. A
            ' file with no header record gives Nothing, which matches no Case here.
            Select Case GetStyleNo(ReadRecords(filePath))
                ' This case list must stay the same as the one in PrintExaminationOutcome. A style
                ' handled only here would be listed but never printed. A style handled only there
                ' would never be listed, so it could not be chosen.
                Case STYLE_PAYMENT_DECISION_NOTIFICATION1, STYLE_PAYMENT_DECISION_NOTIFICATION2, STYLE_PAYMENT_DECISION_NOTIFICATION3
                    Return "支払決定連絡票"
                Case STYLE_EXAMINATION_DECISION
                    Return "再審査結果"
                Case STYLE_EXAMINATION_DECISION_SO
                    Return "再審査結果（SO系）"
                Case STYLE_RETURN_ENUMERATION
                    Return "返戻内訳書一覧表"
                Case STYLE_RETURN_ENUMERATION_SO
                    Return "返戻受付一覧表（SO入力）"
                Case STYLE_PAYMENT_DECISION_BREAKDOWN
                    Return "給付費内訳書"
                Case STYLE_PAYMENT_DECISION_BREAKDOWN_SO
                    Return "支払決定内訳書（訪問看護療養費）"
                Case STYLE_UNITAGE_NOTIFICATION
                    Return "単位数お知らせ"
                Case STYLE_UNITAGE_NOTIFICATION_SO
                    Return "単位数お知らせ（総括対応表）"
                Case STYLE_MALPRACTICE_DECISION
                    Return "不正診療決定通知書（不正請求）"
                Case STYLE_MALPRACTICE_DECISION_SO
                    Return "不正診療決定通知書（二重請求）"
                Case STYLE_REEXAMINATION_DECISION
                    Return "再審査・審査決定内訳書一覧表"
                Case STYLE_REEXAMINATION_DECISION_SO
                    Return "再審査・審査決定内訳書（総括票）一覧表"
            End Select
            ' Returned for an unknown style or a file with no header record; ShowOutcomes leaves
            ' such files out of the list.
            Return Nothing
        End Function

        ''' <summary>
        ''' ファイルを帳票に合った印刷クラスで印刷する（審査結果のファイルでない場合は何もしない）
        ''' </summary>
        ''' <param name="filePath">ファイル</param>
        Public Sub PrintExaminationOutcome(ByVal filePath As String)
            ' The file is read again here rather than reusing the listing's read, so it reflects
            ' the file as it is at print time.
            Dim records As IList(Of String()) = ReadRecords(filePath)
            Dim data As New ReceiveData
            ' Every parsed line, in file order, is handed to ReceiveData whatever its record kind.
            For Each record As String() In records
                data.AddRecord(record)
            Next

            ' The style is found with the same search GetReportName uses, so a listed file chooses
            ' the printer matching the name shown for it.
            Dim styleNo As String = GetStyleNo(records)
            ' There is no Case Else: an unknown style or a file with no header builds the data but
            ' prints nothing and raises no error.
            Select Case styleNo
                ' Only this printer takes styleNo, since one class serves three numbers and must
                ' be told which one it prints.
                Case STYLE_PAYMENT_DECISION_NOTIFICATION1, STYLE_PAYMENT_DECISION_NOTIFICATION2, STYLE_PAYMENT_DECISION_NOTIFICATION3
                    Dim print As New PaymentDecisionNotificationReportPrint
                    print.Print(data, styleNo)
                Case STYLE_EXAMINATION_DECISION
                    Dim print As New ExaminationDecisionReportPrint
                    print.Print(data)
                Case STYLE_EXAMINATION_DECISION_SO
                    Dim print As New ExaminationDecisionSOReportPrint
                    print.Print(data)
                Case STYLE_RETURN_ENUMERATION
                    Dim print As New ReturnEnumerationReportPrint
                    print.Print(data)
                Case STYLE_RETURN_ENUMERATION_SO
                    Dim print As New ReturnEnumerationSOReportPrint
                    print.Print(data)
                Case STYLE_PAYMENT_DECISION_BREAKDOWN
                    Dim print As New PaymentDecisionBreakdownReportPrint
                    print.Print(data)
                Case STYLE_PAYMENT_DECISION_BREAKDOWN_SO
                    Dim print As New PaymentDecisionBreakdownSOReportPrint
                    print.Print(data)
                Case STYLE_UNITAGE_NOTIFICATION
                    Dim print As New UnitageNotificationReportPrint
                    print.Print(data)
                Case STYLE_UNITAGE_NOTIFICATION_SO
                    Dim print As New UnitageNotificationSOReportPrint
                    print.Print(data)
                Case STYLE_MALPRACTICE_DECISION
                    Dim print As New MalpracticeDecisionReportPrint
                    print.Print(data)
                Case STYLE_MALPRACTICE_DECISION_SO
                    Dim print As New MalpracticeDecisionSOReportPrint
                    print.Print(data)
                Case STYLE_REEXAMINATION_DECISION
                    Dim print As New ReexaminationDecisionReportPrint
                    print.Print(data)
                Case STYLE_REEXAMINATION_DECISION_SO
                    Dim print As New ReexaminationDecisionSOReportPrint
                    print.Print(data)
            End Select
        End Sub

#Region "共通処理"

        ''' <summary>
        ''' ファイルのレコードを読む（項目ごとに前後の空白と「"」を外す。ReexaminationManagerと同じ）
        ''' </summary>
        ''' <param name="filePath">ファイル</param>
        Private Function ReadRecords(ByVal filePath As String) As IList(Of String())
            ' An empty file gives an empty list, and GetStyleNo then returns Nothing for it.
            Dim records As New List(Of String())
            ' ReadAllLines loads the whole file at once and decodes it as Shift_JIS. A missing or
            ' locked file throws an IOException, which the screen reports with its W043 message.
            For Each line As String In File.ReadAllLines(filePath, Encoding.GetEncoding("Shift_JIS"))
                ' Fields are taken by position, so a line's columns must follow its report's
                ' layout in the Definition classes.
                Dim items As String() = line.Split(","c)
                For i As Integer = 0 To items.Length - 1
                    ' Spaces are trimmed first and quotes second, so the field  "7521"  becomes
                    ' 7521.
                    items(i) = items(i).Trim().Trim(""""c)
                Next
                records.Add(items)
            Next
            Return records
        End Function

        ''' <summary>
        ''' 最初のヘッダーレコードの様式番号を取得する（ヘッダーレコードがない場合はNothing）
        ''' </summary>
        ''' <param name="records">ファイルのレコード</param>
        Private Function GetStyleNo(ByVal records As IList(Of String())) As String
            ' The first record that qualifies decides the style; later headers are not looked at.
            For Each record As String() In records
                ' 列0:レコード種別、列2:様式番号、列3:帳票種別（どの様式でも同じ位置）
                If record.Length >= 4 AndAlso Val(record(0)) = ReceiveData.DATA_RECORD _
                        AndAlso Val(record(3)) = ReceiveData.HEADER_RECORD Then
                    ' The style is returned as trimmed text, not converted with Val, so it must
                    ' equal a style constant character for character.
                    Return record(2)
                End If
            Next
            ' Nothing here means the file is not treated as an examination result by either
            ' caller.
            Return Nothing
        End Function

#End Region

    End Class

End Namespace
