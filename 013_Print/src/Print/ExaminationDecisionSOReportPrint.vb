' Produces the SO variant of the examination-decision report. ExaminationDecisionSOReportWrite
' writes ExaminationDecisionSO.csv under the application's Report folder, and
' ExaminationDecisionSOReportPrint prints it through DoReportPrint with the
' ExaminationDecisionSO.xml layout. Records are read through the ExaminationDecisionSODefinition
' fields and carry fewer amounts: the header keeps only the care and per-service trailer amounts,
' and the detail has no first-period medical columns. Repeating the header every twelve details,
' and writing a single header when there are none, work as in the ExaminationDecision.csv writer.
Imports System.IO
Imports Util

Namespace Print
Public Class ExaminationDecisionSOReportPrint
    Inherits PrinterBase


    ''' <summary>
    ''' Printing is gated on CreateCsv's result. In the code shown, CreateCsv returns True once
    ''' Write has returned, so the layout prints whenever CSV creation finishes without an
    ''' exception.
    ''' </summary>
    Public Sub Print(ByVal splitData As Business.Reexamination.TO.ReceiveData)

        Dim obj As New ExaminationDecisionSOReportWrite(Application.StartupPath & "\Report", "ExaminationDecisionSO.csv")
        If obj.CreateCsv(splitData) Then
            DoReportPrint(Application.StartupPath & "\Report\ExaminationDecisionSO.xml", Application.StartupPath & "\Report\ExaminationDecisionSO.csv", 1, "l")
        End If
    End Sub

End Class

''' <summary>
''' Holds the folder and file name for the SO CSV and builds its header and detail records from a
''' ReceiveData.
''' </summary>
Public Class ExaminationDecisionSOReportWrite

    Private filePath As String
    Private fileName As String

    Public Sub New(ByVal path As String, ByVal file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    ''' <summary>
    ''' Same header grouping as the non-SO writer: 12 details give one header, 13 give two (before
    ''' row 0 and row 12), and 0 details give one header and no details. The Boolean result lets
    ''' Print skip printing.
    ''' </summary>
    Public Function CreateCsv(ByVal examinationDecisionSO As Business.Reexamination.TO.ReceiveData) As Boolean

        Dim csv As New CsvWriter(Me.filePath, Me.fileName)

        ' lineCount always equals row at the check below, so headers fall on multiples of 12.
        Dim lineCount As Integer = 0
        'detail分ループ
        If examinationDecisionSO.GetDetailCount > 0 Then
            For row As Integer = 0 To examinationDecisionSO.GetDetailCount - 1

                '改ページ制御
                If lineCount Mod 12 = 0 Then
                    ' Row 0 is always passed, so each repeated header reads trailer row 0 and the
                    ' copies are identical.
                    csv.AddRecord(GetHead(0, examinationDecisionSO))
                End If
                csv.AddRecord(GetDetail(row, examinationDecisionSO))
                lineCount = lineCount + 1
            Next
            '0件の場合
        Else
            csv.AddRecord(GetHead(0, examinationDecisionSO))
        End If

        ' All records are handed to the CsvWriter before this single Write call; the True below is
        ' returned only after it.
        csv.Write()
        Return True

    End Function

    '物件：必須
    Public Function GetHead(ByVal row As Integer, ByVal DecisionHeader As Business.Reexamination.TO.ReceiveData) As System.Collections.ArrayList

        ' Builds the H1 record: the five header values, then the care and per-service trailer
        ' amounts for the given trailer row. The order of the Add calls fixes the column
        ' positions.
        Dim List As New ArrayList

        List.Add("H1")      '1

        '契約主番号
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.ContructionNo))
        '契約分番号
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.ContructionBranchNo))
        '審査年月
        List.Add(Util.StringConverter.ToExaminationYM(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.ReexaminationYearMonth)))
        '発行日
        List.Add(Util.DateUtil.ToJapaneseDate(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.ReexaminationDate)))
        '対象月
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOHeaders.ObjectReexaminationYearMonth))

        '介護保険請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.BeforeCareBillingAmount)))
        '介護保険決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.AfterCareBillingAmount)))
        '訪問介護請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.BeforeVisiteCareBillingAmount)))
        '訪問介護決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.AfterVisiteCareBillingAmount)))
        '通所介護請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.BeforeCommutingCareBillingAmount)))
        '通所介護決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.AfterCommutingCareBillingAmount)))
        '短期入所請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.BeforeShortStayBillingAmount)))
        '短期入所決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.AfterShortStayBillingAmount)))
        '訪問入浴請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.BeforeVisitBathBillingAmount)))
        '訪問入浴決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSOTrailers.AfterVisitBathBillingAmount)))


        Return List

    End Function

    ''' <summary>
    ''' Builds the D1 record for one detail row: the service kind name, the target month converted
    ''' with ToJapaneseAlphabeticalMonth(…, True), then the period, first-month and stop-month
    ''' amounts. row must be a valid detail index.
    ''' </summary>
    Public Function GetDetail(ByVal row As Integer, ByVal DecisionDetails As Business.Reexamination.TO.ReceiveData) As System.Collections.ArrayList

        Dim List As New ArrayList

        List.Add("D1")      '1

        'サービス種別名称
        List.Add(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.ServiceKindName))
        '対象月
        List.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.ObjectReexaminationYearMonth), True))
        '上期請求集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.BeforeFirstHoBillingAmount)))
        '上期決定集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.AfterFirstHoBillingAmount)))
        '下期請求集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.BeforeSecondHoBillingAmount)))
        '下期決定集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.AfterSecondHoBillingAmount)))
        '初回開始遅延月請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.BeforeFirstTimeMonthBillingAmount)))
        '初回開始遅延月決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.AfterFirstTimeMonthBillingAmount)))
        '中止月請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.BeforeStopMonthBillingAmount)))
        '中止月決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionSODefinition.ExaminationDecisionSODetails.AfterStopMonthBillingAmount)))

        ' One empty trailing field ends each SO detail record, one fewer than the
        ' ExaminationDecision detail; keep it to preserve the record's field count.
        List.Add(String.Empty)

        Return List

    End Function

End Class
End Namespace
