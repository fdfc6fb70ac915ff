' Builds a CSV of one billing claim's contents: an H1 header, one tagged row per invoice entry,
' then total rows. It also contains a small class that writes a CSV and passes it to a report
' printer. CreateCsv drives the work. It picks a row builder by insurance versus public expense
' and by entry type, and passes one of two InvoiceInfo accumulators ByRef. Each builder adds the
' entry's figures to that accumulator through SetSumInvoiceInfo, so the total rows can only be
' built after the loop has seen every entry. Public expense detail rows look up the public expense
' master by law number through SenderDataController, and a BusinessException there counts as not
' found.
#Region "Imports"

Imports Util.StringConverter
Imports Business
Imports Business.Sender
Imports Business.Sender.TO
Imports Business.Master.TO
Imports Util

#End Region

Namespace Print

    ''' <summary>
    ''' 請求内容出力クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class InvoiceInfoReportWrite

#Region "変数等定義"

        ''' <summary>
        ''' Caps the number of D1 detail rows for public expense entries whose law number is not
        ''' "12". Entries beyond it are written as T1 overflow rows but still count toward the
        ''' totals.
        ''' </summary>
        Const MaxKohiDetailRow As Integer = 15    '一ページあたりの行数 
        ''' <summary>
        ''' Target directory and file name of the CSV. They are set only by the constructor and
        ''' handed to CsvWriter in CreateCsv.
        ''' </summary>
        Private filePath As String, fileName As String

#End Region

#Region "コンストラクタ"
        ''' <summary>
        ''' InvoiceInfoReportWrite
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <param name="file">ファイル</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            '初期設定
            filePath = path
            fileName = file
        End Sub
#End Region

#Region "請求内容出力CSV作成処理"
        ''' <summary>
        ''' 請求内容出力CSV作成処理
        ''' </summary>
        ''' <param name="sendInvoice">請求実績</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal sendInvoice As ISenderInvoiceInfo)
            ' Every row goes through this writer in the order of the AddRecord calls below, and
            ' Write is called once after the last of them.
            Dim cw As New CsvWriter(filePath, fileName)
            ' Counts public expense entries of type None or type1 whose law number is not "12",
            ' whether written as D1 or as overflow. It is compared with MaxKohiDetailRow before
            ' being incremented.
            Dim detaiCount As Integer = 0
            ' Holds the T2 row for a law number "12" entry and stays an empty list when there is
            ' none. Each later law "12" entry replaces it, so only the last such entry's row is
            ' added after the totals.
            Dim kohiPASum As New ArrayList
            ' Accumulator for insurance entries only (H2 and H3 rows). Its sums become the H4 row.
            Dim info As New InvoiceInfo
            ' Accumulator for every public expense entry handled in the loop, including D1, T1
            ' overflow, T2 and T3 entries. Only its two public-expense-claimed totals reach the H7
            ' row.
            Dim kohiSum As New InvoiceInfo

            ' The header is added before any detail row, so it is the first row of the CSV.
            cw.AddRecord(GetHead(sendInvoice))
            'タイプ別にビュー項目を書き込みする。
            For Each invoice As InvoiceInfo In sendInvoice.GetInvoiceInfoList
                ' H1レコードは条件なし
                Select Case invoice.GetInsurancePublicExpense()
                    ' Type1 insurance entries give H2 rows and type2 give H3 rows. Entries of any
                    ' other type produce no row and are not summed.
                    Case InvoiceInfo.InsurancePublicExpenseDivision.Insurance '保険給付
                        Select Case invoice.GetInvoiceInfo
                            Case InvoiceInfo.InvoiceInfoDivision.type1
                                'タイプ1
                                cw.AddRecord(SetInsuranceInvoiceInfoData1(invoice, info))
                            Case InvoiceInfo.InvoiceInfoDivision.type2
                                'タイプ2
                                cw.AddRecord(SetInsuranceInvoiceInfoData2(invoice, info))
                        End Select

                    ' Public expense entries of type None and type1 share the T2/D1/T1 path, and
                    ' type2 gives a T3 row. Other types are skipped and not summed.
                    Case InvoiceInfo.InsurancePublicExpenseDivision.PublicExpense '公費給付
                        Select Case invoice.GetInvoiceInfo
                            Case InvoiceInfo.InvoiceInfoDivision.None, InvoiceInfo.InvoiceInfoDivision.type1
                                'タイプ3
                                '生活介護　（「12」のため詳細2行にて出力）
                                If invoice.GetLawNo.Equals("12") Then
                                    ' The T2 row is not added here but held until after the H7
                                    ' row. Its figures are still added to kohiSum now, so H7
                                    ' already includes them.
                                    kohiPASum = SetPublicExpensePublicAssistanceInvoiceInfoData1(invoice, kohiSum)
                                Else
                                    ' The counter starts at 0 and a detail row is written while it
                                    ' is 14 or less, so up to 15 D1 rows appear. From the 16th row
                                    ' on, each row becomes its own T1 overflow line.
                                    If MaxKohiDetailRow <= detaiCount Then
                                        'オーバーフロー
                                        cw.AddRecord(SetOverflowData())
                                        ' The overflow row carries no figures, so the entry is
                                        ' summed here directly. Example: with 17 such entries, 15
                                        ' D1 rows and 2 T1 rows are written, and all 17 are
                                        ' included in the H7 totals.
                                        SetSumInvoiceInfo(invoice, kohiSum)
                                    Else
                                        '詳細
                                        cw.AddRecord(SetPublicExpenseInvoiceInfoData(detaiCount, invoice, kohiSum, sendInvoice.GetClaimYear))
                                    End If
                                    ' Incremented for both detail and overflow rows but never for
                                    ' law number "12" entries, so those do not use up detail rows.
                                    detaiCount += 1
                                End If
                            ' Unlike T2, the T3 row is added in loop order, in between the other
                            ' detail rows.
                            Case InvoiceInfo.InvoiceInfoDivision.type2
                                'タイプ4
                                cw.AddRecord(SetPublicExpensePublicAssistanceInvoiceInfoData2(invoice, kohiSum))
                        End Select
                End Select
            Next

            ' The insurance accumulator is passed without a sum target, so building H4 adds
            ' nothing further. H4 lists the eleven totals gathered from the H2 and H3 entries.
            cw.AddRecord(SetSumInsuranceInvoiceInfoData(info))
            ' H7 is built from every public expense entry summed in the loop, not only the D1
            ' ones.
            cw.AddRecord(SetPublicExpenseInvoiceInfoSumData(kohiSum))

            '生活介護の詳細2行追加
            cw.AddRecord(kohiPASum)

            ' Runs after all rows, including the trailing T2 row, have been added.
            cw.Write()

        End Sub
#End Region

#Region "ヘッダー情報(H1)作成処理"
        ''' <summary>
        ''' ヘッダー情報(H1)作成処理
        ''' </summary>
        ''' <param name="sendInvoice">請求実績</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal sendInvoice As ISenderInvoiceInfo) As ArrayList
            ' The header row holds the "H1" tag, the office number and the service month converted
            ' by ToServiceSubjectYears. Both values come from the claim's ClaimYear.
            Dim list As New ArrayList()
            list.Add("H1")          'レコード識別
            list.Add(sendInvoice.GetClaimYear.GetOfficeNo)  '事業所番号
            list.Add(ToServiceSubjectYears(sendInvoice.GetClaimYear.GetServiceMonth))  '対象年月
            Return list
        End Function
#End Region

#Region "請求明細情報作成処理(保険給付タイプ1)"
        ''' <summary>
        ''' 保険給付、種別1
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetInsuranceInvoiceInfoData1(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            ' A null entry yields Nothing instead of a row and adds nothing to the totals.
            If invoice Is Nothing Then
                Return Nothing
            End If

            Dim list As New ArrayList
            list.Add("H2")
            ' These eleven figures follow a fixed column order shared with the H3 and H4 rows. A
            ' column change here needs the same change in SetInsuranceInvoiceInfoData2 and
            ' SetSumInsuranceInvoiceInfoData.
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return list
        End Function
#End Region

#Region "請求明細情報作成処理(保険給付タイプ2)"
        ''' <summary>
        ''' 保険給付、種別2
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetInsuranceInvoiceInfoData2(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            ' As with type1, a null entry returns Nothing and is not summed.
            If invoice Is Nothing Then
                Return Nothing
            End If

            Dim list As New ArrayList
            ' Identical to the H2 row except for its tag. Both kinds feed the same insurance
            ' accumulator in CreateCsv.
            list.Add("H3")
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)
            Return list
        End Function
#End Region

#Region "請求明細情報作成処理(公費給付生活介護)"
        ''' <summary>
        ''' 生活介護種別1
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData1(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
            ' A null entry returns Nothing and leaves the accumulator unchanged.
            If invoice Is Nothing Then
                Return Nothing
            End If

            Dim list As New ArrayList
            ' T2 carries seven figures: the service cost count, amount, cost total and public
            ' expense claim, then the specific imprisoned person count, cost total and public
            ' expense claim. Insurance and user-weighted amounts are left out, though
            ' SetSumInvoiceInfo still adds them to the accumulator.
            list.Add("T2")
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)
            Return list
        End Function
#End Region

#Region "請求明細情報作成処理(公費給付生活介護)"
        ''' <summary>
        ''' 生活介護種別2
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpensePublicAssistanceInvoiceInfoData2(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo) As ArrayList
            ' A null entry returns Nothing and leaves the accumulator unchanged.
            If invoice Is Nothing Then
                Return Nothing
            End If

            Dim list As New ArrayList
            ' Same seven-column layout as T2. CreateCsv adds it in place rather than holding it
            ' for the end.
            list.Add("T3")
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)
            Return list
        End Function
#End Region

#Region "請求明細情報作成処理(保険給付合計タイプ1,2)"
        ''' <summary>
        ''' 保険給付、種別1 2の全明細の合計
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetSumInsuranceInvoiceInfoData(ByVal invoice As InvoiceInfo, Optional ByRef sumInvoice As InvoiceInfo = Nothing) As ArrayList
            ' CreateCsv calls this with the insurance accumulator and no sum target, so the
            ' SetSumInvoiceInfo call below does nothing there.
            If invoice Is Nothing Then
                Return Nothing
            End If
            Dim list As New ArrayList
            ' The columns match those of H2 and H3, so each H4 column is the total of the same
            ' column in those rows.
            list.Add("H4")
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostInsuranceAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonUserWeightedAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
            list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed))
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)
            Return list
        End Function
#End Region

#Region "公費給付合計作成処理(公費給付生活介護以外)"
        ''' <summary>
        ''' 公費給付タイプ５,６の合計
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpenseInvoiceInfoSumData(ByVal invoice As InvoiceInfo) As ArrayList
            ' A null accumulator yields Nothing instead of a total row.
            If invoice Is Nothing Then
                Return Nothing
            End If
            ' The row is "H7" followed by two totals: the service cost public expense claim and
            ' the specific imprisoned person public expense claim.
            Return New ArrayList From {"H7", ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed),
                           ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed)}
        End Function
#End Region


#Region "公費給付明細情報作成処理(公費給付生活介護以外)"
        ''' <summary>
        ''' 公費給付タイプ５,６
        ''' </summary>
        ''' <param name="iCount">INDEX</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetPublicExpenseInvoiceInfoData(ByVal iCount As Integer, ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo, Optional claimYear As ClaimYear = Nothing) As ArrayList
            If invoice Is Nothing Then
                Return Nothing
            End If

            Dim list As New ArrayList
            ' Layout: "D1", the law number, and four service cost figures. When a ClaimYear is
            ' given, the public expense name and three specific imprisoned person columns follow.
            list.Add("D1")
            list.Add(invoice.GetLawNo)
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostAmount))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostCostTotal))
            list.Add(ToCommaEditZeroToSpace(invoice.GetServiceCostPublicExpenseAmountClaimed))
            ' Without a ClaimYear, the row ends after the four service cost figures and no master
            ' lookup is made. CreateCsv passes the claim's ClaimYear here.
            If claimYear IsNot Nothing Then
                ' Looks up the master by law number and service month. If GetPublicExpense returns
                ' Nothing, the name column is written as an empty string.
                Dim publicExpense As PublicExpense = GetPublicExpense(invoice.GetLawNo, claimYear)
                '事業名称
                If publicExpense IsNot Nothing Then
                    list.Add(publicExpense.GetName)
                Else
                    list.Add(String.Empty)
                End If
                '特定入所（短期入所）の場合のみ表示する
                If IsSpecificEntrance(invoice.GetLawNo, claimYear) = False Then
                    ' Used when no service of the master entry is marked for specific entrance, or
                    ' when the lookup raised a BusinessException. Three dash placeholder strings
                    ' then fill the columns instead of figures.
                    list.Add("　――――　")
                    list.Add("　―――――――――　")
                    list.Add("　――――――――――　")
                Else
                    ' The entry is summed below in both branches, so H7 includes its specific
                    ' imprisoned person claim even when the row shows placeholders.
                    list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCount))
                    list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonCostTotal))
                    list.Add(ToCommaEditZeroToSpace(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))
                End If
            End If
            '総数加算
            SetSumInvoiceInfo(invoice, sumInvoice)

            Return list
        End Function
#End Region

#Region "オーバーフローメッセージ作成処理"
        ''' <summary>
        ''' 公費給付タイプ７「オーバーフロー」
        ''' に表示されるオーバーフローを作成する。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetOverflowData() As ArrayList
            'オーバーフローメッセージ
            Return New ArrayList From {"T1", "オーバーフロー"}
        End Function
#End Region

#Region "総数作成処理"
        ''' <summary>
        ''' 請求内容の総数に現在のInvoiceInfoの値を足していく。
        ''' </summary>
        ''' <param name="invoice">INDEX</param>
        ''' <param name="sumInvoice">総数</param>
        ''' <remarks></remarks>
        Private Sub SetSumInvoiceInfo(ByVal invoice As InvoiceInfo, ByRef sumInvoice As InvoiceInfo)
            ' Does nothing when no accumulator is given, which is how H4 is built without adding
            ' to itself. Otherwise each of the eleven figures is added to the matching total
            ' through the accumulator's Add methods.
            If sumInvoice IsNot Nothing Then
                With sumInvoice
                    .AddServiceCostCount(invoice.GetServiceCostCount)
                    .AddServiceCostAmount(invoice.GetServiceCostAmount)
                    .AddServiceCostCostTotal(invoice.GetServiceCostCostTotal)
                    .AddServiceCostInsuranceAmountClaimed(invoice.GetServiceCostInsuranceAmountClaimed)
                    .AddServiceCostPublicExpenseAmountClaimed(invoice.GetServiceCostPublicExpenseAmountClaimed)
                    .AddServiceCostUserWeightedAmount(invoice.GetServiceCostUserWeightedAmount)
                    .AddSpecificImprisonedPersonCount(invoice.GetSpecificImprisonedPersonCount)
                    .AddSpecificImprisonedPersonCostTotal(invoice.GetSpecificImprisonedPersonCostTotal)
                    .AddSpecificImprisonedPersonUserWeightedAmount(invoice.GetSpecificImprisonedPersonUserWeightedAmount)
                    .AddSpecificImprisonedPersonPublicExpenseAmountClaimed(invoice.GetSpecificImprisonedPersonPublicExpenseAmountClaimed)
                    .AddSpecificImprisonedPersonInsuranceAmountClaimed(invoice.GetSpecificImprisonedPersonInsuranceAmountClaimed)
                End With
            End If
        End Sub
#End Region

#Region "公費給付マスタ取得"
        ''' <summary>
        ''' 公費給付マスタ情報取得
        ''' </summary>
        ''' <param name="lawNo">法番号</param>
        ''' <param name="claimYear">請求年月</param>
        ''' <returns>公費給付マスタエンティティ</returns>
        ''' <remarks></remarks>
        Private Function GetPublicExpense(ByVal lawNo As String, ByVal claimYear As ClaimYear) As PublicExpense
            ' A new SenderDataController is created for every lookup. The master entry is chosen
            ' by law number and the claim's service month.
            Try
                Dim senderDC As New SenderDataController
                Return senderDC.GetPublicExpense(lawNo, claimYear.GetServiceMonth)
            Catch ex As BusinessException
                ' A BusinessException is treated as no master entry. Exceptions of other types are
                ' not caught here.
                Return Nothing
            End Try
        End Function
#End Region

#Region "公費給付特定入所有無取得"
        ''' <summary>
        ''' 公費給付特定入所有無取得
        ''' </summary>
        ''' <param name="lawNo">法番号</param>
        ''' <param name="claimYear">請求年月</param>
        ''' <returns>True:有、False:無し</returns>
        ''' <remarks></remarks>
        Private Function IsSpecificEntrance(ByVal lawNo As String, ByVal claimYear As ClaimYear) As Boolean
            ' Makes its own lookup, separate from GetPublicExpense, so building one D1 row with a
            ' ClaimYear queries the master twice.
            Try
                Dim senderDC As New SenderDataController
                Dim pe As PublicExpense = senderDC.GetPublicExpense(lawNo, claimYear.GetServiceMonth)
                ' Returns True as soon as any service of the entry is marked for specific
                ' entrance. With no services, the loop ends and the result is False.
                For Each service As PublicExpenseService In pe.GetPublicExpenseServices
                    If service.IsSpecificEntrance Then Return True
                Next
                Return False
            Catch ex As BusinessException
                ' A BusinessException gives False, so the D1 row shows dash placeholders.
                Return False
            End Try
        End Function
#End Region

    End Class

    ''' <summary>
    ''' 請求内容出力CSV帳票クラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class InvoiceInfoSOReportPrint : Inherits PrinterBase

#Region "SO帳票印刷"
        ''' <summary>
        ''' 内容出力帳票SO印刷処理
        ''' </summary>
        ''' <param name="entity">請求実績</param>
        ''' <remarks></remarks>
        Public Sub Print(ByVal entity As ISenderInvoiceInfo)
            ' The CSV is produced by InvoiceInfoSOReportWrite, not by InvoiceInfoReportWrite, in
            ' the Report folder under the application startup path.
            Dim writer As New InvoiceInfoSOReportWrite(Application.StartupPath + "\Report", "InvoiceInfoSO.csv")
            writer.CreateCsv(entity)
            ' Printing must follow CSV creation, because the report reads the InvoiceInfoSO.csv
            ' path just written and uses InvoiceInfoSO.xml from the same folder.
            MyBase.DoReportPrint(Application.StartupPath + "\Report\InvoiceInfoSO.xml", Application.StartupPath + "\Report\InvoiceInfoSO.csv", 1, "l")
        End Sub
#End Region

    End Class


End Namespace
