' Turns a sender's invoice information into a CSV of tagged rows and then prints a report from
' that CSV. CreateCsv walks the invoice list once and routes each invoice, by its
' insurance/public-expense division and its invoice division, to a row builder. Each builder emits
' one record (H2, H3, T2, D1 or T3), or the loop emits a T1 row, and the invoice's amounts go
' through SetSumInvoiceInfo into one of two running InvoiceInfo totals. After the loop the
' insurance total becomes an H4 row, the public-expense total an H7 row, and the held law-12 row
' follows them. D1 rows look up public-expense master data through SenderDataController, and a
' BusinessException there counts as no data. The print class writes the CSV first and then passes
' that same CSV path, with a layout file beside it, to DoReportPrint.
Option Explicit On

Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 	提出控　報告書をCSVに出力するクラスです。
    ''' </summary>
    Public Class InvoiceInfoReportWrite

        ''' <summary>
        ''' Directory and file name are kept only to be handed to a new CsvWriter at the start of
        ''' each CreateCsv call, so every call builds its rows in a fresh writer.
        ''' </summary>
        Private filePath As String
        Private fileName As String


        ''' <summary>
        '''   公費請求書情報　行数詳細
        ''' </summary>
        Private Const MaxKohiDetailRow As Integer = 15

        ''' <summary>
        '''   コンストラクタ
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        '''   CSVファイルを作成します。
        ''' </summary>
        Public Sub CreateCsv(ByVal sendInvoice As ISenderInvoiceInfo)

            ' Every row is handed to this writer through AddRecord in the order built below, and
            ' Write is called once, after the last row has been added.
            Dim csvWrite As New CsvWriter(filePath, fileName)
            ' Counts the non-law-12 public-expense summary invoices seen so far, including those
            ' past the limit; it decides between a D1 and a T1 row and is never reset inside the
            ' loop.
            Dim intKohiCount As Integer = 0
            ' 保険請求書サマリ
            Dim hokenSumInvoice As New InvoiceInfo
            ' 公費請求書サマリ（公費のみ）
            Dim kohiSumInvoice As New InvoiceInfo

            ' 地域生活支援（初訪数）データ
            Dim listLocalSupportVisiting As New ArrayList


            ' 出力するデータの作成
            csvWrite.AddRecord(GetHead(sendInvoice))


            Dim invoice As InvoiceInfo
            ' Invoices are handled in list order, which fixes the order of the detail rows and
            ' decides which invoices get the first fifteen D1 slots.
            For Each invoice In sendInvoice.GetInvoiceInfoList
                ' An invoice whose division matches neither insurance nor public expense, or whose
                ' invoice division has no case below, adds no row and is left out of both totals.
                Select Case invoice.GetInsurancePublicExpense
                    ' Insurance invoices feed only hokenSumInvoice, and both H2 and H3 rows add
                    ' into it; e.g. an H2 invoice with 10 units and an H3 invoice with 3 units add
                    ' 10 and then 3 to the count that H4 later prints.
                    Case CType(invoice.InsurancePublicExpenseDivision.Insurance, InvoiceInfo.InsurancePublicExpenseDivision) '保険
                        Select Case invoice.GetInvoiceInfo
                            Case CType(invoice.InvoiceInfoDivision.Invoice, InvoiceInfo.InvoiceInfoDivision) '役務合計
                                ' The builder both returns the H2 row and adds the invoice into
                                ' hokenSumInvoice, so dropping this call would also drop the
                                ' invoice from the H4 totals.
                                csvWrite.AddRecord(SetInsuranceInvoiceInfoData1(invoice, hokenSumInvoice))

                            Case CType(invoice.InvoiceInfoDivision.InvoiceSeven, InvoiceInfo.InvoiceInfoDivision) '加算
                                ' Only the InvoiceSeven division gets an H3 row; its fields are
                                ' the same as H2 apart from the record code.
                                csvWrite.AddRecord(SetInsuranceInvoiceInfoData2(invoice, hokenSumInvoice))
                        End Select
                    ' Every public-expense invoice adds into kohiSumInvoice, whichever of T2, D1,
                    ' T1 or T3 it produces, so H7 also counts the invoices cut off by the
                    ' overflow.
                    Case CType(invoice.InsurancePublicExpenseDivision.PublicExpense, InvoiceInfo.InsurancePublicExpenseDivision) '公費
                        Select Case invoice.GetInvoiceInfo
                            ' Both the InvoicePublicExpense and the Invoice divisions take this
                            ' path; the law number then picks between the held T2 row and the
                            ' numbered D1/T1 rows.
                            Case CType(invoice.InvoiceInfoDivision.InvoicePublicExpense, InvoiceInfo.InvoiceInfoDivision), _
                                CType(invoice.InvoiceInfoDivision.Invoice, InvoiceInfo.InvoiceInfoDivision) '説明・合計

                                ' 地域生活支援（初訪数）
                                If invoice.GetLawNo().Equals("12") Then

                                    ' The T2 row is not added here but held and written after H7;
                                    ' each law-12 invoice replaces the held list, so only the last
                                    ' one's row is written, while all of them add into
                                    ' kohiSumInvoice. Law-12 invoices never advance intKohiCount,
                                    ' and with none at all the empty list made at the start is
                                    ' added.
                                    listLocalSupportVisiting = SetPublicExpensePublicAssistanceInvoiceInfoData1(invoice, kohiSumInvoice)

                                Else

                                    ' The counter starts at 0, so D1 rows are written while it is
                                    ' 0 through 14, and each later invoice gets a T1 overflow row
                                    ' instead. With 20 such invoices, 15 D1 rows and 5 T1 rows
                                    ' are written.
                                    If MaxKohiDetailRow <= intKohiCount Then
                                        ' 行数が15行を超えた場合

                                        csvWrite.AddRecord(SetOverflowData())
                                        ' The overflow row carries no amounts, so the invoice is
                                        ' summed here directly to keep the H7 totals complete.
                                        SetSumInvoiceInfo(invoice, kohiSumInvoice)
                                    Else
                                        ' The claim year is passed so the D1 row also gets the
                                        ' public-expense name and the three specific-admission
                                        ' columns; the builder itself adds the invoice into
                                        ' kohiSumInvoice.
                                        csvWrite.AddRecord(SetPublicExpenseInvoiceInfoData(intKohiCount, _
                                                                                     invoice, _
                                                                                     kohiSumInvoice, _
                                                                                     sendInvoice.GetClaimYear()))
                                    End If
                                    ' Incremented on both branches, so it counts every non-law-12
                                    ' invoice on this path, not just the D1 rows written; the
                                    ' sixteenth such invoice sees 15 and gets a T1 row.
                                    intKohiCount += 1

                                End If

                            Case CType(invoice.InvoiceInfoDivision.InvoiceSeven, InvoiceInfo.InvoiceInfoDivision) '加算

                                ' T3 rows are added in place among the D1/T1 rows and leave
                                ' intKohiCount alone, so they never use up one of the fifteen D1
                                ' slots.
                                csvWrite.AddRecord(SetPublicExpensePublicAssistanceInvoiceInfoData2(invoice, kohiSumInvoice))

                        End Select
                End Select
            Next

            ' Called without a sumInvoice, so SetSumInvoiceInfo does nothing here and the total is
            ' not added into itself.
            csvWrite.AddRecord(SetSumInsuranceInvoiceInfoData(hokenSumInvoice))
            ' Of all the summed fields, H7 prints only the two public-expense claimed amounts.
            csvWrite.AddRecord(SetPublicExpenseInvoiceInfoSumData(kohiSumInvoice))
            ' 地域生活支援（初訪数）データ
            csvWrite.AddRecord(listLocalSupportVisiting)

            ' CSVファイルの書き出し
            csvWrite.Write()
        End Sub


        ''' <summary>
        '''   ヘッダーの追加
        ''' </summary>
        Public Function GetHead(ByVal sendInvoice As ISenderInvoiceInfo) As ArrayList
            Dim listInfo As New ArrayList

            ' The header has three fields: record code, office number and the converted service
            ' month, both values taken from the claim year.
            listInfo.Add("H1")
            ' 事業所番号
            listInfo.Add(sendInvoice.GetClaimYear().GetOfficeNo())
            ' サービス年月
            listInfo.Add(StringConverter.ToServiceSubjectYears(sendInvoice.GetClaimYear().GetServiceMonth()))

            Return listInfo
        End Function

        ''' <summary>
        '''   保険請求書情報１をセットします。
        ''' </summary>
        ''' <param name="invoice">請求書情報（登録する）</param>
        ''' <param name="sumInvoice">請求書集計情報（保険のみ）</param>
        Public Function SetInsuranceInvoiceInfoData1(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            ' A Nothing invoice returns before any summing, so it changes no totals; CreateCsv
            ' passes whatever is returned straight to AddRecord.
            If invoice Is Nothing Then
                Return Nothing
            End If

            ' Twelve fields in fixed order: record code, six service-cost values, then five
            ' specific-admission values; H3 and H4 use the same layout.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("H2")
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求保険（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            ' 利用者一部負担金合計
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            ' 特定入所者　対象（人数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            ' 	特定入所者　対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

            ' 	特定入所者　利用者負担合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            ' 	特定入所者　請求保険合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            ' 合計作成
            SetSumInvoiceInfo(invoice, sumInvoice)

            ' Returned after summing, so the total already holds this invoice by the time the row
            ' is added to the writer.
            Return listInvoiceInfo
        End Function

        ''' <summary>
        '''   保険請求書情報２をセットします。
        ''' </summary>
        ''' <param name="invoice">請求書情報</param>
        ''' <param name="sumInvoice">請求書集計情報（保険のみ）</param>
        Public Function SetInsuranceInvoiceInfoData2(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If

            ' Field for field the same as the H2 builder with only the record code changed, so a
            ' column change here must be made in H2 and H4 as well.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("H3")
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求保険（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            ' 利用者一部負担金合計
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            ' 特定入所者　対象（人数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            ' 	特定入所者　対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

            ' 	特定入所者　利用者負担合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            ' 	特定入所者　請求保険合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            ' 合計作成
            SetSumInvoiceInfo(invoice, sumInvoice)


            Return listInvoiceInfo
        End Function

        ''' <summary>
        '''   公費請求書情報　地域生活支援（初訪数）の作成
        ''' </summary>
        ''' <param name="invoice">請求書情報</param>
        ''' <param name="sumInvoice">請求書集計情報（公費のみ）</param>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData1(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList

            If invoice Is Nothing Then
                Return Nothing
            End If

            ' T2 and T3 share an eight-field layout: code, count, amount, cost total,
            ' public-expense claim, then three specific-admission values; the insurance-claim and
            ' user-burden columns are not written.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("T2")
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))

            ' 	特定入所者　対象（人数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            ' 	特定入所者　対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

            ' 合計作成
            SetSumInvoiceInfo(invoice, sumInvoice)

            ' Summing happens when the row is built, not when it is written, so a T2 list that
            ' CreateCsv later replaces has still been counted in kohiSumInvoice.
            Return listInvoiceInfo

        End Function

        ''' <summary>
        '''   公費請求書情報　加算の作成
        ''' </summary>
        ''' <param name="invoice">請求書情報</param>
        ''' <param name="sumInvoice">請求書集計情報（公費のみ）</param>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData2(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList

            If invoice Is Nothing Then
                Return Nothing
            End If

            ' Same eight fields as the T2 builder, with record code T3.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("T3")
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))

            ' 	特定入所者　対象（人数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            ' 	特定入所者　対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

            ' 合計作成
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return listInvoiceInfo

        End Function

        ''' <summary>
        '''   保険請求書情報　合計の作成
        ''' </summary>
        ''' <param name="invoice">請求書情報</param>
        Public Function SetSumInsuranceInvoiceInfoData(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList

            ' CreateCsv passes an InvoiceInfo it created itself, so this branch is not taken on
            ' that path.
            If invoice Is Nothing Then
                Return Nothing
            End If

            ' Uses the twelve-field H2 layout, filled from the accumulated insurance totals.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("H4")
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求保険（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            ' 利用者一部負担金合計
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            ' 特定入所者　対象（人数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            ' 	特定入所者　対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

            ' 	特定入所者　利用者負担合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            ' 	特定入所者　請求保険合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))

            ' 合計作成
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return listInvoiceInfo

        End Function

        ''' <summary>
        '''   公費請求書情報　合計の作成
        ''' </summary>
        ''' <param name="invoice">請求書情報</param>
        Public Function SetPublicExpenseInvoiceInfoSumData(ByVal invoice As InvoiceInfo) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If

            ' H7 has only the record code and two value fields.
            Dim listInvoiceInfo As New ArrayList
            ' レコード区分
            listInvoiceInfo.Add("H7")
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            ' 	特定入所者　請求公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

            Return listInvoiceInfo
        End Function

        ''' <summary>
        '''   公費請求書情報の作成
        ''' </summary>
        ''' <param name="icount">カウンタ</param>
        ''' <param name="invoice">請求書情報</param>
        ''' <param name="sumInvoice">請求書集計情報（公費のみ）</param>
        ''' <param name="claimYear">請求年</param>
        Public Function SetPublicExpenseInvoiceInfoData(ByVal icount As Integer, ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo, Optional ByVal claimYear As ClaimYear = Nothing) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If

            ' D1 layout: code, law number and four service-cost values, followed, only when a
            ' claim year is given, by the name and three specific-admission columns; ten fields
            ' with a claim year, six without.
            Dim listInvoiceInfo As New ArrayList

            ' レコード区分
            listInvoiceInfo.Add("D1")
            ' ＮＯ
            listInvoiceInfo.Add(invoice.GetLawNo())
            ' 対象（口数）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            ' 対象（内金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            ' 請求保険・公費合計（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            ' 請求公費（金額）
            listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))

            ' Without a claim year both master lookups are skipped and the row ends at the
            ' public-expense claim amount; the invoice is still summed below.
            If Not claimYear Is Nothing Then
                ' 公費の名称の取得
                Dim pe As PublicExpense = GetPublicExpense(invoice.GetLawNo(), claimYear)
                ' 公費サービス名
                If Not pe Is Nothing Then
                    listInvoiceInfo.Add(pe.GetName())
                Else
                    ' An empty field keeps the column count at ten when the law number has no
                    ' master entry or the lookup raised a BusinessException.
                    listInvoiceInfo.Add(String.Empty)
                End If

                ' A second lookup of the same law number and service month through a new
                ' SenderDataController; a missing entry or a BusinessException yields False, so
                ' the dash placeholders are written.
                Dim specificEntrance As Boolean = IsSpecificEntrance(invoice.GetLawNo(), claimYear)
                ' Dash placeholders fill the three columns when no service of this public expense
                ' is marked as specific admission, so the row has ten fields either way.
                If Not specificEntrance Then
                    ' 	特定入所者　対象（人数）
                    listInvoiceInfo.Add("　――――　")
                    ' 	特定入所者　対象（内金額）
                    listInvoiceInfo.Add("　―――――――――　")

                    ' 	特定入所者　請求公費合計（金額）
                    listInvoiceInfo.Add("　――――――――――　")
                Else
                    ' 	特定入所者　対象（人数）
                    listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
                    ' 	特定入所者　対象（内金額）
                    listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))

                    ' 	特定入所者　請求公費合計（金額）
                    listInvoiceInfo.Add(StringConverter.ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))

                End If
            End If

            ' Summed on every path, with or without a claim year and whatever the lookups
            ' returned.
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return listInvoiceInfo
        End Function

        ''' <summary>
        '''   行数オーバーフローデータを作成します。
        ''' </summary>
        Public Function SetOverflowData() As ArrayList

            Dim listOverflow As New ArrayList

            ' Two fixed fields, the T1 code and a label, with no invoice data, which is why
            ' CreateCsv sums the overflowed invoice itself.
            listOverflow.Add("T1")
            listOverflow.Add("オーバーフロー")

            Return listOverflow

        End Function

        ''' <summary>
        ''' Adds all eleven count and amount fields of invoice into sumInvoice through its Add
        ''' methods; when sumInvoice is Nothing nothing happens, which is how the H4 call avoids
        ''' adding the total into itself.
        ''' </summary>
        Private Sub SetSumInvoiceInfo(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo)

            ' invoice is read only inside this branch and must not be Nothing here; each row
            ' builder returns early on Nothing before calling, and the overflow path passes
            ' invoices taken from the list.
            If Not sumInvoice Is Nothing Then
                ' 対象（口数）
                sumInvoice.AddServiceCostCount(invoice.GetServiceCostCount())
                ' 対象（内金額）
                sumInvoice.AddServiceCostAmount(invoice.GetServiceCostAmount())
                ' 請求保険・公費合計（金額）
                sumInvoice.AddServiceCostCostTotal(invoice.GetServiceCostCostTotal())
                ' 請求保険（金額）
                sumInvoice.AddServiceCostInsuranceAmountClaimed(invoice.GetServiceCostInsuranceAmountClaimed())
                ' 請求公費（金額）
                sumInvoice.AddServiceCostPublicExpenseAmountClaimed(invoice.GetServiceCostPublicExpenseAmountClaimed())
                ' 利用者一部負担金合計（金額）
                sumInvoice.AddServiceCostUserWeightedAmount(invoice.GetServiceCostUserWeightedAmount())
                ' 特定入所者　対象（人数）
                sumInvoice.AddSpecificImprisonedPersonCount(invoice.GetSpecificImprisonedPersonCount())

                ' 	特定入所者　対象（内金額）
                sumInvoice.AddSpecificImprisonedPersonCostTotal(invoice.GetSpecificImprisonedPersonCostTotal())

                ' 	特定入所者　利用者負担合計（金額）
                sumInvoice.AddSpecificImprisonedPersonUserWeightedAmount(invoice.GetSpecificImprisonedPersonUserWeightedAmount())
                ' 	特定入所者　請求公費合計（金額）
                sumInvoice.AddSpecificImprisonedPersonPublicExpenseAmountClaimed(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed())
                ' 	特定入所者　請求保険合計（金額）
                sumInvoice.AddSpecificImprisonedPersonInsuranceAmountClaimed(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed())

            End If

        End Sub

        ''' <summary>
        ''' 	公費情報の取得
        ''' </summary>
        ''' <param name="lawNo">法律番号</param>
        ''' <param name="claimYear">請求年</param>
        ''' <returns>公費情報</returns>
        Private Function GetPublicExpense(ByVal lawNo As String, ByVal claimYear As ClaimYear) As PublicExpense
            ' Set on both the success and the failure path before it is returned.
            Dim pe As PublicExpense

            Try
                ' 公費を取得する
                Dim senderDC As New SenderDataController()
                ' A BusinessException from the controller gives Nothing, the same as a missing
                ' entry; any other exception goes on up to CreateCsv.
                pe = senderDC.GetPublicExpense(lawNo, claimYear.GetServiceMonth())
            Catch ex As BusinessException
                ' 取得できない
                pe = Nothing
            End Try
            Return pe

        End Function
        ''' <summary>
        ''' 	特定入所者情報の取得
        ''' </summary>
        ''' <param name="lawNo">法律番号</param>
        ''' <param name="claimYear">請求年</param>
        ''' <returns>特定入所者の有無</returns>
        Private Function IsSpecificEntrance(ByVal lawNo As String, ByVal claimYear As ClaimYear) As Boolean
            Try
                ' 公費情報を取得する
                Dim senderDC As New SenderDataController()
                ' The same lookup as in GetPublicExpense, done again rather than shared, so each
                ' D1 row built with a claim year queries the controller twice.
                Dim pe As PublicExpense = senderDC.GetPublicExpense(lawNo, claimYear.GetServiceMonth())
                If pe Is Nothing Then
                    Return False
                End If
                ' Returns on the first service marked as specific admission; e.g. services flagged
                ' False, True, False return True at the second one, and an empty service list
                ' returns False.
                For Each peService As PublicExpenseService In pe.GetPublicExpenseServices()
                    If peService.IsSpecificEntrance() Then
                        '特定入所者があった場合、trueを返す
                        Return True
                    End If
                Next
                'どのサービスにも特定入所者がなかった場合、falseを返す
                Return False
            Catch ex As BusinessException
                ' 取得できない
                Return False
            End Try
        End Function

    End Class

    ''' <summary>
    '''   提出控　請求書情報　報告書を印刷するクラスです。
    ''' </summary>
    Public Class InvoiceInfoSOReportPrint
        Inherits PrinterBase

        ''' <summary>
        '''   コンストラクタ
        ''' </summary>
        Public Sub New()

        End Sub


        ''' <summary>
        '''   CSVファイルを作成し、報告書を印刷します。
        ''' </summary>
        ''' <param name="entity">エンティティクラス</param>
        Public Sub Print(ByVal entity As ISenderInvoiceInfo)

            '  CSVを作成
            Dim iiSoReportWrite As New InvoiceInfoSOReportWrite(Application.StartupPath & "\Report", "InvoiceInfoSO.csv")
            ' The CSV must be fully written before DoReportPrint below reads it; both use
            ' StartupPath\Report\InvoiceInfoSO.csv, so changing the folder or file name here needs
            ' the same change in that call.
            iiSoReportWrite.CreateCsv(entity)

            '  印刷処理（報告書を印刷する）
            DoReportPrint(Application.StartupPath & "\Report\InvoiceInfoSO.xml", Application.StartupPath & "\Report\InvoiceInfoSO.csv", 1, "l")

        End Sub
    End Class

End Namespace
