' Builds one CSV of invoice records for a claim month and writes it through CsvWriter to the
' folder and file name given at construction. CreateCsv walks the sender's invoice list once and
' routes each entry, by its insurance/public-expense division and its info division, to a record
' builder. Every builder also adds the entry's amounts into a running total passed by reference.
' Insurance entries feed one total and public-expense entries another, and these are emitted as H4
' and H7 after the loop. Entries under law number "12" are held back and written last as one T2
' record; other public-expense entries become D1 rows until the detail limit is passed, after
' which T1 overflow rows appear instead.
Option Strict On
Option Explicit On

Imports Business
Imports Business.Sender.TO
Imports Business.Sender

Namespace Print
''' <summary>
''' 介護請求書情報（介護予防_処遇改善）に関するレポート出力クラス
''' </summary>
''' <remarks></remarks>
Public Class InvoiceInfoSOReportWrite

    ''' <summary>
    ''' Compared with &gt; against a counter that starts at 0, so counts 0 through 15 give 16 D1
    ''' rows; the 17th and each later non-"12" public-expense entry produces a T1 overflow row
    ''' instead.
    ''' </summary>
    Private Const MaxKohiDetailRow As Integer = 15      ' 公費の最大データ数

    '--------------------------------------------------------------------------
    ' メンバ変数
    '--------------------------------------------------------------------------

    Private filePath As String
    Private fileName As String

    ''' <summary>
    ''' Only stores the target location; nothing is written until CreateCsv runs, and each CreateCsv
    ''' call builds a new CsvWriter over this same path and name.
    ''' </summary>
    Sub New(path As String, file As String)
        Me.filePath = path
        Me.fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを作成します。
    ''' </summary>
    ''' <param name="sendInvoice">送信情報保持クラス</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv(sendInvoice As ISenderInvoiceInfo)
        ' Records collect in csvOut in the order AddRecord is called and reach disk only at the
        ' final Write, so the output order is H1, per-entry rows in list order, H4, H7, then T2.
        Dim csvOut As CsvWriter = New CsvWriter(filePath, fileName)           ' CSV出力

        ' 変数
        Dim kohiDataCount As Integer = 0
        ' Holds the T2 record for law number "12". Each such entry replaces it, so only the last
        ' one's record is written, though all of them are summed. If no such entry occurs, this
        ' initial empty list is what gets added at the end.
        Dim recKohiSub As System.Collections.ArrayList = New System.Collections.ArrayList
        ' Accumulators start as fresh InvoiceInfo objects; the builders add into them through
        ' SetSumInvoiceInfo, and they are read only after the loop.
        Dim sumInsuranceInvoice As InvoiceInfo = New InvoiceInfo
        Dim sumPublicExpenseInvoice As InvoiceInfo = New InvoiceInfo

        ' ヘッダー
        csvOut.AddRecord(GetHead(sendInvoice))

        ' Division combinations with no matching Case, such as PublicExpenseCommon on an insurance
        ' entry, produce no record and add nothing to either total.
        For Each invoice As InvoiceInfo In sendInvoice.GetInvoiceInfoList()

            ' 公費・保険の種別に応じて処理をわける
            Select Case invoice.GetInsurancePublicExpense

                ' 通常の保険請求
                Case InvoiceInfo.InsurancePublicExpenseDivision.Insurance
                    Select Case invoice.GetInvoiceInfo()

                        ' 保険資格情報
                        Case InvoiceInfo.InvoiceInfoDivision.InsuranceQualificationInfo
                            ' H2 and H3 share one column layout, and both add into the insurance
                            ' total.
                            csvOut.AddRecord(SetInsuranceInvoiceInfoData1(invoice, sumInsuranceInvoice))

                            ' 保険_その他情報 
                        Case InvoiceInfo.InvoiceInfoDivision.InsuranceOtherInfo
                            csvOut.AddRecord(SetInsuranceInvoiceInfoData2(invoice, sumInsuranceInvoice))

                    End Select

                    ' 公費請求（県制度か、その他に応じて処理をわける）
                Case InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense
                    Select Case invoice.GetInvoiceInfo()

                        ' Qualification and common info for public expense are handled alike;
                        ' which row is built depends only on the law number.
                        Case InvoiceInfo.InvoiceInfoDivision.InsuranceQualificationInfo, InvoiceInfo.InvoiceInfoDivision.PublicExpenseCommon
                            ' String.Equals is an exact, case-sensitive comparison, so a number
                            ' with padding or extra characters takes the else branch.
                            If invoice.GetLawNo().Equals("12") Then     ' 県制度の場合
                                recKohiSub = SetPublicExpensePublicAssistanceInvoiceInfoData1(invoice, sumPublicExpenseInvoice)

                            Else    ' それ以外の場合
                                ' 最大行を超える場合
                                If kohiDataCount > MaxKohiDetailRow Then
                                    ' Past the limit no detail is written, but the amounts still
                                    ' go into the public-expense total, so H7 includes overflowed
                                    ' entries.
                                    csvOut.AddRecord(SetOverflowData())
                                    SetSumInvoiceInfo(invoice, sumPublicExpenseInvoice)

                                Else
                                    ' The claim year is passed so the D1 row carries the master's
                                    ' name column and the resident-cost columns.
                                    csvOut.AddRecord(SetPublicExpenseInvoiceInfoData(kohiDataCount, invoice, sumPublicExpenseInvoice, sendInvoice.GetClaimYear()))
                                End If                              ' **** 最大行数を超える場合の処理

                                ' Incremented for overflowed entries too; law number "12" entries
                                ' never count toward the limit.
                                kohiDataCount = kohiDataCount + 1   ' カウンターを１上げる

                            End If

                            ' 公費_その他情報
                        Case InvoiceInfo.InvoiceInfoDivision.InsuranceOtherInfo
                            ' T3 adds into the public-expense total even though its info division
                            ' is the same one that yields H3 for insurance entries.
                            csvOut.AddRecord(SetPublicExpensePublicAssistanceInvoiceInfoData2(invoice, sumPublicExpenseInvoice))

                    End Select
            End Select
        Next  ' **** 介護請求書保留詳細情報の取得終端

        ' 合計データ出力
        csvOut.AddRecord(SetSumInsuranceInvoiceInfoData(sumInsuranceInvoice))
        ' The H4 record above formats the insurance total with sumInvoice left as Nothing, so the
        ' SetSumInvoiceInfo inside it adds nothing and the total is not doubled; H7 takes only the
        ' two public-expense claimed amounts from the other total.
        csvOut.AddRecord(SetPublicExpenseInvoiceInfoSumData(sumPublicExpenseInvoice))

        ' 県制度データ
        csvOut.AddRecord(recKohiSub)

        ' CSV書込み
        csvOut.Write()
    End Sub

    ''' <summary>
    ''' ヘッダーを取得します
    ''' </summary>
    ''' <param name="sendInvoice">送信介護請求書情報</param>
    ''' <returns>ヘッダーレコード</returns>
    ''' <remarks></remarks>
    Public Function GetHead(sendInvoice As ISenderInvoiceInfo) As ArrayList
        ' Header columns: the H1 tag, the office number from the claim year, and its service month
        ' converted by StringConverter.ToServiceSubjectYears.
        Return New ArrayList From {"H1", sendInvoice.GetClaimYear().GetOfficeNo(), Util.StringConverter.ToServiceSubjectYears(sendInvoice.GetClaimYear().GetServiceMonth())}
    End Function

    ''' <summary>
    ''' 保険_資格情報のレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetInsuranceInvoiceInfoData1(invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
        ' A Nothing entry yields Nothing and touches no total; CreateCsv passes the result
        ' straight to AddRecord.
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' After the tag come the service-cost count, amount, cost total, insurance claimed,
            ' public-expense claimed and user-weighted amount, then the specific-resident count,
            ' cost total, user-weighted, public-expense claimed and insurance claimed, twelve
            ' columns in all; reordering shifts every later column.
            retRecord.Add("H2")
            ' 請求書枚数
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))


            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed()))


            ' 保険情報の合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function


    ''' <summary>
    ''' 保険_その他情報のレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetInsuranceInvoiceInfoData2(invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Same columns as H2 under a different tag.
            retRecord.Add("H3")
            ' 請求書枚数
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed()))

            ' 保険合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function


    ''' <summary>
    ''' 公費_県制度のレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetPublicExpensePublicAssistanceInvoiceInfoData1(invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Public-expense layout of eight columns, dropping the insurance-claimed and
            ' user-weighted figures that H2 carries; the sum below still adds all eleven fields.
            retRecord.Add("T2")
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))

            ' 公費_県制度の合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function

    ''' <summary>
    ''' 公費_その他情報のレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetPublicExpensePublicAssistanceInvoiceInfoData2(invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Same columns as T2; CreateCsv writes this record in place rather than holding it
            ' back.
            retRecord.Add("T3")
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))

            ' 公費_その他情報の合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function

    ''' <summary>
    ''' 保険情報の合計データのレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetSumInsuranceInvoiceInfoData(invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Same value columns as H2; CreateCsv calls this with the accumulated insurance total
            ' as invoice.
            retRecord.Add("H4")
            ' 請求書枚数
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed()))


            ' 保険情報の合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function

    ''' <summary>
    ''' 公費の合計データのレコードを取得します。
    ''' </summary>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetPublicExpenseInvoiceInfoSumData(invoice As InvoiceInfo) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Only the two public-expense claimed amounts of the total are written, though every
            ' field was accumulated.
            retRecord.Add("H7")
            ' 公費請求額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))              ' サービス費用-金額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed()))  ' 特定入所者費用-金額 

            Return retRecord
        End If
    End Function

    ''' <summary>
    ''' 公費_県制度以外のレコードを取得します。
    ''' </summary>
    ''' <param name="icount">処理数（オーバーフローの検出に使用)</param>
    ''' <param name="invoice">請求情報保持クラス</param>
    ''' <param name="sumInvoice">合計データクラス(追加分のデータを集計するナ)</param>
    ''' <returns>レコード</returns>
    ''' <remarks></remarks>
    Public Function SetPublicExpenseInvoiceInfoData(icount As Integer, invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo, Optional claimYear As ClaimYear = Nothing) As ArrayList
        If invoice Is Nothing Then  ' 有効なデータがない場合
            Return Nothing

        Else    ' 有効なデータがある場合
            Dim retRecord As ArrayList = New ArrayList                                  ' 戻り値用レコード

            ' Without a claim year the row stops after six columns; with one it gains a name
            ' column and three resident-cost columns, ten in total.
            retRecord.Add("D1")
            retRecord.Add(invoice.GetLawNo())       ' 法制度番号

            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount()))
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal()))   ' 総合計使用額
            retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed()))

            ' 請求年月がある場合
            If claimYear IsNot Nothing Then
                ' 公費マスタより法制度番号に該当する公費制度名称を取得する
                Dim publicExpense As Business.Master.TO.PublicExpense

                ' A BusinessException during the lookup comes back here as Nothing.
                publicExpense = GetPublicExpense(invoice.GetLawNo, claimYear)

                ' When the lookup fails or finds nothing, an empty name column is written so the
                ' following columns stay in place.
                If publicExpense IsNot Nothing Then
                    retRecord.Add(publicExpense.GetName())      ' 法制度名称 
                Else
                    retRecord.Add("")
                End If

                ' IsSpecificEntrance repeats the same master lookup; a lookup failure also yields
                ' False, which gives the dash placeholders rather than figures.
                If IsSpecificEntrance(invoice.GetLawNo, claimYear) = False Then
                    ' 入所者負担なしの場合
                    retRecord.Add("　――――　")                    ' 人数
                    retRecord.Add("　―――――――――　")            ' 費用額
                    retRecord.Add("　――――――――――　")          ' 入所者負担額
                Else
                    ' 入所者負担ありの場合
                    retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))              ' 人数
                    retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))      ' 費用額
                    retRecord.Add(Util.StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))    ' 入所者負担額
                End If

            End If

            ' サービス費用の合計データにデータを加算する
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return retRecord
        End If
    End Function

    ''' <summary>
    ''' オーバーフローだった場合のレコードを取得します
    ''' </summary>
    ''' <returns>セットしたレコード</returns>
    ''' <remarks></remarks>
    Public Function SetOverflowData() As ArrayList
        ' Fixed two-column marker carrying no amounts, so the caller sums the overflowed entry
        ' separately.
        Return New ArrayList From {"T1", "オーバーフロー"}
    End Function
    ''' <summary>
    ''' 請求情報のデータを合計データに加算します。
    ''' </summary>
    ''' <param name="invoice">請求情報クラス</param>
    ''' <param name="sumInvoice">請求情報合計データクラス</param>
    ''' <remarks></remarks>
    Private Sub SetSumInvoiceInfo(invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo)
        ' 合計データクラスにデータを加算する
        If sumInvoice IsNot Nothing Then
            ' Skipped entirely when sumInvoice is Nothing. All eleven figures are added, including
            ' those a given layout does not print; for example, two entries with service-cost
            ' amounts 1000 and 2500 leave 3500 in the total.
            sumInvoice.AddServiceCostCount(invoice.GetServiceCostCount())
            sumInvoice.AddServiceCostAmount(invoice.GetServiceCostAmount())
            sumInvoice.AddServiceCostCostTotal(invoice.GetServiceCostCostTotal())
            sumInvoice.AddServiceCostInsuranceAmountClaimed(invoice.GetServiceCostInsuranceAmountClaimed())
            sumInvoice.AddServiceCostPublicExpenseAmountClaimed(invoice.GetServiceCostPublicExpenseAmountClaimed())
            sumInvoice.AddServiceCostUserWeightedAmount(invoice.GetServiceCostUserWeightedAmount())
            sumInvoice.AddSpecificImprisonedPersonCount(invoice.GetSpecificImprisonedPersonCount())
            sumInvoice.AddSpecificImprisonedPersonCostTotal(invoice.GetSpecificImprisonedPersonCostTotal())
            sumInvoice.AddSpecificImprisonedPersonUserWeightedAmount(invoice.GetSpecificImprisonedPersonUserWeightedAmount())
            sumInvoice.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed())
            sumInvoice.AddSpecificImprisonedPersonInsuranceAmountClaimed(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed())
        End If

    End Sub

    ''' <summary>
    ''' 公費マスタデータを取得します。
    ''' </summary>
    ''' <param name="lawNo">法制度番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetPublicExpense(lawNo As String, claimYear As ClaimYear) As Business.Master.TO.PublicExpense
        Dim dc As SenderDataController

        ' A new controller is made per call, and only BusinessException is caught, so other
        ' exceptions still propagate to CreateCsv.
        Try
            dc = New SenderDataController
            Return dc.GetPublicExpense(lawNo, claimYear.GetServiceMonth())

        Catch ex As BusinessException
            Return Nothing

        End Try
    End Function

    ''' <summary>
    ''' 特定入所者の公費制度存在していた場合、True.ない場合False
    ''' </summary>
    ''' <param name="lawNo">法制度番号</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function IsSpecificEntrance(lawNo As String, claimYear As ClaimYear) As Boolean
        Dim dc As SenderDataController
        Dim publicExpense As Business.Master.TO.PublicExpense

        Try
            dc = New SenderDataController                                                   ' 事業者制御クラス
            publicExpense = dc.GetPublicExpense(lawNo, claimYear.GetServiceMonth())         ' 公費マスタクラス
            If publicExpense Is Nothing Then
                Return False
            End If

            ' Returns True at the first service flagged IsSpecificEntrance; a master with no
            ' services falls through to False.
            For Each publicExpeneseService As Business.Master.TO.PublicExpenseService In publicExpense.GetPublicExpenseServices
                If publicExpeneseService.IsSpecificEntrance = True Then
                    Return True
                End If
            Next

            Return False

        Catch ex As BusinessException
            Return False

        End Try
    End Function


End Class
End Namespace
