' Builds the examination-decision report. ExaminationDecisionReportPrint has
' ExaminationDecisionReportWrite turn a ReceiveData into ExaminationDecision.csv under the
' application's Report folder. It then passes that CSV and the ExaminationDecision.xml layout to
' the inherited DoReportPrint. The writer emits positional records: an H1 header built from the
' header fields and trailer row 0, and one D1 record per detail row, with the header repeated
' before every twelfth detail. GetHead and GetDetail only read the ReceiveData, while CreateCsv
' gathers records in one CsvWriter and calls Write once at the end, before printing starts.
Imports System.IO
Imports Util


Namespace Print
''' <summary>
''' Printing front end for the examination-decision report; it owns no state and only sequences CSV
''' creation and the inherited print call.
''' </summary>
Public Class ExaminationDecisionReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' Order matters here: the CSV must be written before DoReportPrint reads it. The folder and
    ''' file name given to the writer must also match the CSV path passed to DoReportPrint,
    ''' otherwise DoReportPrint reads whatever file sits at its own path.
    ''' </summary>
    Public Sub Print(ByVal entity As Business.Reexamination.TO.ReceiveData)

        Dim obj As New ExaminationDecisionReportWrite(Application.StartupPath & "\Report", "ExaminationDecision.csv")
        obj.CreateCsv(entity)
        ' The layout path and the CSV path are built from the same StartupPath and Report folder,
        ' so both files are expected side by side next to the executable.
        DoReportPrint(Application.StartupPath & "\Report\ExaminationDecision.xml", _
            Application.StartupPath & "\Report\ExaminationDecision.csv", 1, "l")

    End Sub

End Class

''' <summary>
''' Converts one ReceiveData into the CSV records for ExaminationDecision.xml; it keeps only the
''' target folder and file name given to its constructor.
''' </summary>
Public Class ExaminationDecisionReportWrite

    Private filePath As String
    Private fileName As String

    Public Sub New(ByVal path As String, ByVal file As String)

        Me.filePath = path
        Me.fileName = file

    End Sub

    ''' <summary>
    ''' Writes every detail row in index order and inserts a header before rows 0, 12, 24 and so on,
    ''' so each group of up to twelve details carries its own H1 record. For example, 25 details
    ''' give H1, twelve D1, H1, twelve D1, H1, one D1. With no details, the Else branch writes a
    ''' single header so the report still has its header block.
    ''' </summary>
    Public Sub CreateCsv(ByVal examinationDecision As Business.Reexamination.TO.ReceiveData)

        Dim csv As New CsvWriter(Me.filePath, Me.fileName)

        ' lineCount is incremented once per detail, so it always equals row at the check below and
        ' drives the twelve-details-per-page header.
        Dim lineCount As Integer = 0

        'detail分ループ
        If examinationDecision.GetDetailCount > 0 Then
            For row As Integer = 0 To examinationDecision.GetDetailCount - 1

                '改ページ制御
                If lineCount Mod 12 = 0 Then
                    ' GetHead always receives 0 here, so every repeated header reads trailer row 0
                    ' and all header copies in one CSV are identical.
                    csv.AddRecord(GetHead(0, examinationDecision))
                End If
                ' The detail is added after the header check, so a header always comes before the
                ' detail that starts a new group of twelve.
                csv.AddRecord(GetDetail(row, examinationDecision))
                lineCount = lineCount + 1
            Next
            '0件の場合
        Else
            csv.AddRecord(GetHead(0, examinationDecision))
        End If

        ' Write is called once, after every header and detail record has been added.
        csv.Write()


    End Sub

    '物件：必須
    Public Function GetHead(ByVal row As Integer, ByVal DecisionHeader As Business.Reexamination.TO.ReceiveData) As System.Collections.ArrayList

        ' Builds the H1 record: the five header values, then the trailer amounts of the given
        ' trailer row. Fields are positional, so adding, removing or reordering a List.Add shifts
        ' every later column of the record.
        Dim List As New ArrayList

        ' The literal record type marks this record as the header, distinguishing it from the D1
        ' detail records written to the same CSV.
        List.Add("H1")      '1

        '契約主番号
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionHeaders.ContructionNo))
        '契約分番号
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionHeaders.ContructionBranchNo))
        '審査年月
        List.Add(Util.StringConverter.ToExaminationYM(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionHeaders.ReexaminationYearMonth)))
        '発行日
        List.Add(Util.DateUtil.ToJapaneseDate(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionHeaders.ReexaminationDate)))
        '対象月
        List.Add(DecisionHeader.GetHeaderData(Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionHeaders.ObjectReexaminationYearMonth))

        '医療依存上限額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.DependentAMedicalMaxAmount)))
        '医療重度上限額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.DependentHealthMedicalMaxAmount)))
        '医療依存請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeDependentMedicalBillingAmount)))
        '医療依存決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterDependentMedicalBillingAmount)))
        '医療重度請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeDependentHealthMedicalBillingAmount)))
        '医療重度決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterDependentHealthMedicalBillingAmount)))
        '後期高齢上限額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterHealthMaxAmount)))
        '後期高齢請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeAfterHealthBillingAmount)))
        '後期高齢決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterAfterHealthBillingAmount)))

        '健康管理費合計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.HealthExpense)))
        '介護保険請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeCareBillingAmount)))
        '介護保険決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterCareBillingAmount)))
        '訪問介護請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeVisiteCareBillingAmount)))
        '訪問介護決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterVisiteCareBillingAmount)))
        '通所介護請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeCommutingCareBillingAmount)))
        '通所介護決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterCommutingCareBillingAmount)))
        '短期入所請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeShortStayBillingAmount)))
        '短期入所決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterShortStayBillingAmount)))
        '訪問入浴請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.BeforeVisitBathBillingAmount)))
        '訪問入浴決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionHeader.GetTrailerData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionTrailers.AfterVisitBathBillingAmount)))

        Return List

    End Function

    ''' <summary>
    ''' Builds the D1 record for one detail row: the record type, the service kind name, the target
    ''' month converted by ToJapaneseAlphabeticalMonth with True, then the billed and decided
    ''' amounts in a fixed order. row goes straight to GetDetailData, so it must be a valid detail
    ''' index; CreateCsv only passes 0 to GetDetailCount - 1.
    ''' </summary>
    Public Function GetDetail(ByVal row As Integer, ByVal DecisionDetails As Business.Reexamination.TO.ReceiveData) As System.Collections.ArrayList

        Dim List As New ArrayList

        List.Add("D1")      '1

        'サービス種別名称
        List.Add(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.ServiceKindName))
        '対象月
        List.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.ObjectReexaminationYearMonth), True))
        '前期2回目～08回目医療請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeSecondHo08BillingAmount)))
        '前期2回目～08回目医療請求額（通常分）
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeSecondHo08NormalBillingAmount)))
        '遡及額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeSecondHo08RetroactionAmount)))
        '前期2回目～08回目医療決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterSecondHo08BillingAmount)))
        '前期2回目～08回目医療決定額（通常分）
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterSecondHo08NormalBillingAmount)))
        '遡及額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterSecondHo08RetroactionAmount)))
        '上期請求集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeFirstHoBillingAmount)))
        '上期決定集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterFirstHoBillingAmount)))
        '下期請求集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeSecondHoBillingAmount)))
        '下期決定集計額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterSecondHoBillingAmount)))
        '初回開始遅延月請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeFirstTimeMonthBillingAmount)))
        '初回開始遅延月決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterFirstTimeMonthBillingAmount)))
        '中止月請求額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.BeforeStopMonthBillingAmount)))
        '中止月決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterStopMonthBillingAmount)))
        '異動
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.InOutMonthBillingAmount)))
        '異動月決定額
        List.Add(Util.StringConverter.ToCommaEditSpaceToSpace(DecisionDetails.GetDetailData(row, Business.Reexamination.TO.ExaminationDecisionDefinition.ExaminationDecisionDetails.AfterInOutMonthBillingAmount)))
        ' Two empty trailing fields end every detail record; keep them so the field count of D1
        ' records stays the same.
        List.Add(String.Empty)
        List.Add(String.Empty)

        Return List

    End Function

End Class
End Namespace
