' Writes the single-record CSV for the special-case payment-decision notice, whose columns depend
' on the identification code. CreateCsv opens a CsvWriter on the stored path and name, adds the
' one H1 record built by GetHead, and writes the file. GetHead emits 13 shared columns, then a
' code-specific tail: 18 columns in total for 7511, 19 for 7512, 20 for 7513, 21 for 7514 and 22
' for 7515. Any other code raises a BusinessException before the file is written.
Imports Util.StringConverter
Imports Business.Reexamination.TO
Imports Business.Reexamination.TO.PaymentNotificationDefinition


Namespace Print
''' <summary>
''' 支払い決定通知(特例)に関するWriterです。
''' </summary>
''' <remarks></remarks>
Public Class PaymentDecisionNotificationReportWrite
    ''' <summary>
    ''' Set by the constructor and read only when CreateCsv opens its CsvWriter.
    ''' </summary>
    Private filePath As String
    Private fileName As String


    ''' <summary>
    ''' 支払決定通知用のWriterの生成
    ''' </summary>
    ''' <param name="path">ファイルの出力パス</param>
    ''' <param name="file">出力するファイル</param>
    ''' <remarks></remarks>
    Public Sub New(path As String, [file] As String)
        filePath = path
        fileName = [file]
    End Sub

    ''' <summary>
    ''' CSVを生成する
    ''' </summary>
    ''' <param name="details">帳票出力に使うデータ群</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv(details As ReceiveData, identificationNo As String)
        Dim resultArr As New ArrayList

        ' Exactly one record is added, so the file holds a single H1 line, or nothing at all if
        ' GetHead throws first.
        Dim csv As New CsvWriter(filePath, fileName)
        csv.AddRecord(GetHead(details, identificationNo))
        csv.Write()
    End Sub

    ''' <summary>
    ''' CSV書き込み用のヘッダーデータを取得する
    ''' </summary>
    ''' <param name="details"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHead(details As ReceiveData, identificationNo As String) As ArrayList
        Dim result As New ArrayList
        result.Add("H1")
        ' The examination month is turned into display text and joined to a fixed Japanese phrase,
        ' so this column holds a ready-made sentence fragment.
        result.Add(ToExaminationYM(details.GetHeaderData(PaymentNotificationHeaders.ExaminationYearMonth)) & "として下記金額を支払決定し")
        ' Joins the two number parts with a hyphen, for example "12" and "345" become "12-345".
        result.Add(String.Format("{0}-{1}", details.GetHeaderData(PaymentNotificationHeaders.Number1), details.GetHeaderData(PaymentNotificationHeaders.Number2)))
        result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeNo))
        result.Add(details.GetHeaderData(PaymentNotificationHeaders.CareTypeName))
        result.Add(details.GetHeaderData(PaymentNotificationHeaders.PaymentTypeName))
        result.Add(details.GetHeaderData(PaymentNotificationHeaders.InsurerNumber))
        ' The money columns all use the same ReceiptKey conversion so the shared part keeps one
        ' format across every code.
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ServicePayLimitPoint), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.ServiceCost), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.PublicDecisionPoint), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.TotalCost), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.HealthInsuranceCost), editMode.ReceiptKey))
        result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.InfeasibilityCost), editMode.ReceiptKey))
        ' The literal is on the left, so a Nothing identificationNo just fails each test and falls
        ' through to the exception branch.
        If "7511".Equals(identificationNo) Then
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.SelfPayCost), editMode.ReceiptKey))
            ' Codes 7511, 7512 and 7513 read name, version, date and number fields carrying their
            ' own code suffix.
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeDepositIrregularName7511))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatVersionName7511))
            result.Add(Util.DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.PaymentManageDate7511)))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatNumber7511))
        ElseIf "7512".Equals(identificationNo) Then
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.FittingCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.MedicalCost), editMode.ReceiptKey))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeDepositIrregularName7512))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatVersionName7512))
            result.Add(Util.DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.PaymentManageDate7512)))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatNumber7512))
        ElseIf "7513".Equals(identificationNo) Then
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.FittingCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NochargeKyufuCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NyugaiCost), editMode.ReceiptKey))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeDepositIrregularName7513))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatVersionName7513))
            result.Add(Util.DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.PaymentManageDate7513)))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatNumber7513))
        ElseIf "7514".Equals(identificationNo) Then
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.FittingCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.MedicalCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NochargeSoufuCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NochargeTokuteiShien), editMode.ReceiptKey))
            ' Codes 7514 and 7515 share the unsuffixed name, version, date and number fields and
            ' differ only in their cost columns.
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeDepositIrregularName))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatVersionName))
            result.Add(Util.DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.PaymentManageDate)))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatNumber))
        ElseIf "7515".Equals(identificationNo) Then
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.FittingCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.MedicalCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NochargeSoufuCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.RyuyouCost), editMode.ReceiptKey))
            result.Add(ToCommaEditSpaceToSpace(details.GetHeaderData(PaymentNotificationHeaders.NochargeTokuteiShien), editMode.ReceiptKey))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.OfficeDepositIrregularName))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatVersionName))
            result.Add(Util.DateUtil.ToJapaneseDate(details.GetHeaderData(PaymentNotificationHeaders.PaymentManageDate)))
            result.Add(details.GetHeaderData(PaymentNotificationHeaders.MediaCreatNumber))
        Else
            ' Pauses for one second, then throws the EKB008 message, so any code outside 7511 to
            ' 7515 stops CSV creation and printing.
            Threading.Thread.Sleep(1000)
            Throw New Business.BusinessException(Util.Resource.UIMessageResource.GetInstance().GetUIMessage("EKB008").GetMessage, New Exception)
        End If

        ' Column count depends on the branch taken, and the matching layout chosen by the print
        ' class expects exactly that count.
        Return result
    End Function
End Class
End Namespace
