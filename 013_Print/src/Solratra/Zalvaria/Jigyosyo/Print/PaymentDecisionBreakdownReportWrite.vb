' Turns one ReceiveData into a list of positional CSV records for the payment breakdown report and
' writes them through CsvWriter. CreateCsv drives the process. It asks GetHead and the three
' trailer builders for a heading block (record types H1, T1, T2, T3), and it asks GetDetail for
' one D1 record per detail row. The heading block is repeated before every tenth detail. Each
' builder returns a new ArrayList whose first item is the record type; the remaining items come
' from the ReceiveData getters, and most of them pass through
' StringConverter.ToCommaEditSpaceToSpace. The only shared state is the output folder and file
' name fixed at construction.
Namespace Solratra.Zalvaria.Jigyosyo.Print
''' --------------------------------------------------------------------------------------------------------
''' <summary>
'''     給付費内訳書　帳票出力クラス
''' </summary>
''' <remarks></remarks>
''' -----------------------------------------------------------------------------------------------
''' <history>
''' <hi 日時="2011/11/07">
'''     新規作成
''' </hi>
''' </history>
''' -----------------------------------------------------------------------------------------------
Public Class PaymentDecisionBreakdownReportWrite

    ''' <summary>
    ''' Output folder passed unchanged to CsvWriter by CreateCsv; it is assigned only in the
    ''' constructor.
    ''' </summary>
    Private filePath As String

    ''' <summary>
    ''' Output file name paired with filePath; it is also assigned only in the constructor, so one
    ''' instance always targets the same folder and file name.
    ''' </summary>
    Private fileName As String

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     コンストラクタ
    ''' </summary>
    ''' <param name="path">帳票ファイルパス</param>
    ''' <param name="file">帳票ファイル名</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Sub New(ByVal path As String, ByVal file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''     帳票出力用CSVファイルの作成   
    ''' </summary>
    ''' <param name="paymentDecision">出力対象のデータ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Public Sub CreateCsv(ByVal paymentDecision As Business.Reexamination.TO.ReceiveData)

        ''CSVデータクラスの生成（ファイルパス、ファイル名）
        Dim csv As CsvWriter = New CsvWriter(filePath, fileName)
        ' Counts the detail records added so far. It starts at 0 and advances in step with r, so
        ' it always equals r, and it drives the every-tenth-row heading check.
        Dim lineCnt As Integer = 0
        ' With no detail rows the loop is skipped, and the Else branch still adds one heading
        ' block. With one or more rows, the first pass (lineCnt 0) adds the block. Either way the
        ' output always holds at least one H1/T1/T2/T3 group.
        If paymentDecision.GetDetailCount > 0 Then
            For r As Integer = 0 To paymentDecision.GetDetailCount - 1
                ' Repeats the four heading records before details 0, 10, 20 and so on, so each
                ' group of up to ten D1 records has its own H1/T1/T2/T3 block in front of it.
                ' Example: 23 detail rows give blocks before rows 0, 10 and 20, for 3 × 4 + 23 =
                ' 35 records in all.
                If (lineCnt Mod 10) = 0 Then
                    ' ヘッダ配列がCSVの１レコード分にあたります。
                    csv.AddRecord(GetHead(paymentDecision))
                    ' Trailer rows 0, 1 and 2 are fixed arguments, so every repeated block carries
                    ' the same trailer values whichever detail group it heads. The order H1, T1,
                    ' T2, T3 is the same as in the Else branch.
                    csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
                    csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
                    csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
                End If
                ' 明細部配列
                csv.AddRecord(GetDetail(lineCnt, r, paymentDecision))

                ' Incremented after the detail record is added, so the modulo test on the next
                ' pass sees how many details have already been added.
                lineCnt += 1
            Next

        Else
            ' ヘッダ配列がCSVの１レコード分にあたります。
            csv.AddRecord(GetHead(paymentDecision))
            ' Same heading records and trailer rows 0, 1 and 2 as the first block of the paged
            ' branch, but with no D1 records after them.
            csv.AddRecord(GetPaymentBreakdownTrailers1(0, paymentDecision))
            csv.AddRecord(GetPaymentBreakdownTrailers2(1, paymentDecision))
            csv.AddRecord(GetPaymentBreakdownTrailers3(2, paymentDecision))
        End If

        ' Called once, after every record has been added, on both the paged path and the
        ' heading-only path.
        csv.Write()
    End Sub

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''   CSV作成
    ''' </summary>
    ''' <param name="breakdownHeader">給付費内訳書ヘッダー 詳細(CSV出力内容)</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Function GetHead(ByVal breakdownHeader As Business.Reexamination.TO.ReceiveData) As ArrayList
        ' A new list is built on every call, so no two records passed to AddRecord share an
        ' ArrayList.
        Dim csvRecord As New ArrayList

        Dim strRecord As String
        ' The record-type marker is always the first element. The five header fields after it are
        ' positional, so changing the order of the Add calls shifts every later column.
        strRecord = "H1" ''レコード区分
        csvRecord.Add(strRecord)
        csvRecord.Add(breakdownHeader.GetHeaderData(Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownHeaders.evlOfficeId)) ''事業者名
        csvRecord.Add(breakdownHeader.GetHeaderData(Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownHeaders.evlOfficeNo)) ''事業所名称名
        ' The year-month and the billing date are reformatted through Util helpers; the office
        ' fields and the certificate number are added exactly as GetHeaderData returns them.
        csvRecord.Add(Util.StringConverter.ToExaminationYM(breakdownHeader.GetHeaderData(Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownHeaders.ayear))) ''年月
        csvRecord.Add(Util.DateUtil.ToJapaneseDate(breakdownHeader.GetHeaderData(Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownHeaders.billingDate))) ''請求年月日

        csvRecord.Add(breakdownHeader.GetHeaderData(Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownHeaders.evlInsNo)) ''証番号


        ' Six items in all: H1 plus five header fields.
        Return csvRecord
    End Function

    ''' -----------------------------------------------------------------------------------------------
    ''' <summary>
    '''  明細データ設定
    ''' </summary>
    ''' <param name="row">対象の一覧表の行数</param>
    ''' <param name="breakdownDetails">一覧データ</param> 
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Function GetDetail(ByVal activeCnt As Integer, ByVal row As Integer, ByVal breakdownDetails As Business.Reexamination.TO.ReceiveData) As ArrayList
        ' Builds one D1 record for detail row `row` of the ReceiveData. CreateCsv passes its loop
        ' index r, so `row` runs from 0 to GetDetailCount - 1.
        Dim csvRecord As New ArrayList
        Dim strRecord As String
        strRecord = "D1" '' CSVのレコード区分
        csvRecord.Add(strRecord)
        ' The service division code is added as read. The year-month goes through
        ' DateUtil.ToJapaneseAlphabeticalMonth, whereas the header's year-month uses
        ' StringConverter.ToExaminationYM.
        csvRecord.Add(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.serviceDivCode)) ''事業所
        csvRecord.Add(Util.DateUtil.ToJapaneseAlphabeticalMonth(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.ayear))) ''年月

        ' All ten remaining rate, unit and amount fields go through ToCommaEditSpaceToSpace with
        ' editMode.ゼロ空白. A new numeric column needs the same call to be formatted like its
        ' neighbours.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.benefitRate), Util.StringConverter.editMode.ゼロ空白)) ''給付率
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.serviceUnit), Util.StringConverter.editMode.ゼロ空白)) ''単位数
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.unitPrice), Util.StringConverter.editMode.ゼロ空白)) ''１単位あたりの単価
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.servicePrice), Util.StringConverter.editMode.ゼロ空白)) ''単価
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.insTotalUnit), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）合計単位数
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.insTotalPrice), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）給付対象額
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.insPublicExpense), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）公費
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.prices), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）給付額
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.grantable), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）助成額
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownDetails.GetDetailData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownDetails.nonInsGivenAmount), Util.StringConverter.editMode.ゼロ空白)) ''（保険対象）給付額（保険給付（償還払い）

        ' Thirteen items: D1 plus twelve detail fields, in the column order set by the Add calls
        ' above.
        Return csvRecord


    End Function

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''  フッター1データ設定
    ''' </summary>
    ''' <param name="row">現在の行数</param>
    ''' <param name="breakdownTrailerRecord1">本体一覧</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Function GetPaymentBreakdownTrailers1(ByVal row As Integer, ByVal breakdownTrailerRecord1 As Business.Reexamination.TO.ReceiveData) As ArrayList

        ' Builds the T1 record from trailer row `row`; CreateCsv always passes 0.
        Dim csvRecord As New ArrayList

        Dim strRecord As String
        strRecord = "T1" ''レコード区分
        csvRecord.Add(strRecord)
        ' Every value in this record, including the consumption-tax field, is formatted with
        ' ToCommaEditSpaceToSpace in editMode.ゼロ空白.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udConsumTaxUnit), Util.StringConverter.editMode.ゼロ空白))  ''(他制度からの上乗せ）消費税額（公費）

        ' Priority amounts 1 to 8 sit in this record, and 9 and 10 continue in T2, so the two
        ' builders together carry the full sequence.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority1), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（1）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority2), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（2）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority3), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（3）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority4), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（4）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority5), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（5）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority6), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（6）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority7), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（7）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord1.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers1.udPriority8), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（8）

        ' Ten items: T1 plus nine trailer fields.
        Return csvRecord

    End Function

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''  フッター2データ設定
    ''' </summary>
    ''' <param name="row">現在の行数</param>
    ''' <param name="breakdownTrailerRecord2">一覧データ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Private Function GetPaymentBreakdownTrailers2(ByVal row As Integer, ByVal breakdownTrailerRecord2 As Business.Reexamination.TO.ReceiveData) As ArrayList
        ' Builds the T2 record from trailer row `row`. CreateCsv always passes 1, so this record
        ' reads a different trailer row from T1.
        Dim csvRecord As New ArrayList

        Dim strRecord As String
        strRecord = "T2" ''レコード区分
        csvRecord.Add(strRecord)

        ' Continues the priority amounts from T1 with 9 and 10. These are read through the
        ' PaymentBreakdownTrailers2 enumeration, not PaymentBreakdownTrailers1.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udPriority9), Util.StringConverter.editMode.ゼロ空白))  ''(他制度からの上乗せ）優先順位金額（9）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udPriority10), Util.StringConverter.editMode.ゼロ空白)) ''(他制度からの上乗せ）優先順位金額（10）

        ' Two supporting and two non-supporting amounts follow, then the total and its two split
        ' amounts. The order of the Add calls fixes their columns.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udSupporting1), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）給付対象額（1：被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udSupporting2), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）給付額（2：被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udNoSupporting1), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）給付対象額（1：非被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udNoSupporting2), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）給付額（2：非被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udTotalGivenDividend), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）還付額（調整分）（合計）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udGivenDividend1), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）還付額（調整分）(1：被扶養 ）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord2.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers2.udGivenDividend2), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）還付額（調整分）(2：非被扶養 ）
        ' Ten items: T2 plus nine trailer fields.
        Return csvRecord

    End Function

    ''' --------------------------------------------------------------------------------------------------------
    ''' <summary>
    '''  フッター3データ設定
    ''' </summary>
    ''' <param name="row">現在の行数</param>
    ''' <param name="breakdownTrailerRecord3">一覧データ</param>
    ''' <remarks></remarks>
    ''' -----------------------------------------------------------------------------------------------
    ''' <history>
    ''' <hi 日時="2011/11/07">
    '''     新規作成
    ''' </hi>
    ''' </history>
    ''' -----------------------------------------------------------------------------------------------
    Private Function GetPaymentBreakdownTrailers3(ByVal row As Integer, ByVal breakdownTrailerRecord3 As Business.Reexamination.TO.ReceiveData) As ArrayList
        ' Builds the T3 record from trailer row `row`; CreateCsv always passes 2.
        Dim csvRecord As New ArrayList

        Dim strRecord As String
        strRecord = "T3" ''レコード区分
        csvRecord.Add(strRecord)

        ' The billing totals come as two pairs, Total1/Total2 followed by NoTotal1/NoTotal2,
        ' formatted like every other trailer amount.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udBillingTypeTotal1), Util.StringConverter.editMode.ゼロ空白))  ''(合計／地方単独医療）請求額（1：被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udBillingTypeTotal2), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）請求額（2：被扶養者）

        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udBillingTypeNoTotal1), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）請求額（1：非被扶養者）
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udBillingTypeNoTotal2), Util.StringConverter.editMode.ゼロ空白)) ''(合計／地方単独医療）請求額（2：非被扶養者）

        ' The received amount and the two count fields come next. The two udReserve fields are
        ' formatted the same way and take the last two positions.
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udRecived), Util.StringConverter.editMode.ゼロ空白)) ''基金より受領済額
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udTotWorks), Util.StringConverter.editMode.ゼロ空白)) ''請求内訳書総数
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udCareServiceUnitPrice), Util.StringConverter.editMode.ゼロ空白)) ''サービス単価等集計対象数 
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udReserve1), Util.StringConverter.editMode.ゼロ空白))
        csvRecord.Add(Util.StringConverter.ToCommaEditSpaceToSpace(breakdownTrailerRecord3.GetTrailerData(row, Business.Reexamination.TO.PaymentBreakdownDefinition.PaymentBreakdownTrailers3.udReserve2), Util.StringConverter.editMode.ゼロ空白))
        ' Ten items: T3 plus nine trailer fields, the same size as T1 and T2.
        Return csvRecord


    End Function

End Class
End Namespace
