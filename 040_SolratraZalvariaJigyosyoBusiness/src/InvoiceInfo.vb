''' <summary>
''' Accumulates the totals for one claim-information record and turns them into one CSV line. The
''' record is keyed by an insured/public-expense division, a law number and an invoice division.
''' Callers set the three key values, then call the Add methods repeatedly so that each counter and
''' amount grows as a running sum. GetCsvData reads the two divisions and picks one of six
''' formatting methods. The full layouts write fifteen fields, including the specific-imprisonment
''' totals, while the reduced "SO" layouts write nine and leave those totals out. With no setters
''' called, an instance formats as an insurance claim of kind Invoice with an empty law number and
''' zero totals.
''' </summary>
Public Class InvoiceInfo

    ''' <summary>
    ''' Defaults to Insurance, so GetCsvData takes the insurance branch unless
    ''' SetInsurancePublicExpense is called; its integer value (1 or 2) becomes the first CSV field.
    ''' </summary>
    Private insurancePublicExpense As InsurancePublicExpenseDivision = InsurancePublicExpenseDivision.Insurance '被保険者被扶養者区分
    ''' <summary>
    ''' Stored and written unchanged as the second CSV field; nothing in this class checks its
    ''' format or length.
    ''' </summary>
    Private lawNo As String = ""                                    '法別番号
    ''' <summary>
    ''' Chooses both the formatting method in GetCsvData and the two-digit third CSV field; for
    ''' example, the default Invoice (1) is written as "01".
    ''' </summary>
    Private invoiceInfo As InvoiceInfoDivision = InvoiceInfoDivision.Invoice    '請求情報区分
    ''' <summary>
    ''' The six serviceCost fields and five specificImprisonedPerson fields are running totals: each
    ''' Add method adds to them and nothing in this class resets them, so one instance holds the sum
    ''' for a single record.
    ''' </summary>
    Private serviceCostCount As Integer = 0                         '日数・回数
    Private serviceCostAmount As Long = 0                           '単位数又				
    Private serviceCostCostTotal As Long = 0                        '費用の額（計）
    Private serviceCostInsuranceAmountClaimed As Long = 0           '保険請求額
    Private serviceCostPublicExpenseAmountClaimed As Long = 0       '公費請求額	
    Private serviceCostUserWeightedAmount As Long = 0               '利用者負担額				
    ''' <summary>
    ''' Only the full (non-SO) layouts write these five totals; the SO layouts omit them, so amounts
    ''' added here do not appear in reduced output.
    ''' </summary>
    Private specificImprisonedPersonCount As Integer = 0            '特定収容日数				
    Private specificImprisonedPersonCostTotal As Long = 0           '費用の額（計）				
    Private specificImprisonedPersonInsuranceAmountClaimed As Long = 0    '保険請求額			
    Private specificImprisonedPersonPublicExpenseAmountClaimed As Long = 0    '公費請求額		
    Private specificImprisonedPersonUserWeightedAmount As Long = 0    '利用者負担額				

    ''' <summary>
    ''' The numeric values matter because CInt of the member is written directly as the first CSV
    ''' field.
    ''' </summary>
    Public Enum InsurancePublicExpenseDivision
        '被保険者被扶養者区分
        Insurance = 1
        PublicExpense = 2
    End Enum

    ''' <summary>
    ''' Several names are aliases sharing one value, so a Select Case on either name matches both;
    ''' for example, InvoicePublicExpenseClaim equals InvoicePublicExpense (0) and INVOICE_26 equals
    ''' InvoiceSevenSO (6). The value, not the name, becomes the CSV code through ToString("00").
    ''' </summary>
    Public Enum InvoiceInfoDivision
        '請求情報区分
        InvoicePublicExpense = 0    '公費請求書（前月分）
        InvoicePublicExpenseClaim = InvoicePublicExpense    'SenderInvoiceInfo の名前
        Invoice = 1                 '請求書
        InvoiceInsuranceClaimItacServiceAndFacilitiesService = Invoice    'SenderInvoiceInfo の名前
        InvoiceSeven = 2            '精算請求書
        Invoice7 = InvoiceSeven     'SenderInvoiceInfo の名前

        ''' <summary>
        ''' Values 5 and 6 route to the reduced nine-field layouts and are written as "05" and "06".
        ''' </summary>
        InvoiceSO = 5               '請求書（削減後）
        INVOICE_23_24_25 = InvoiceSO    'SenderSOInvoiceInfo の名前
        InvoiceSevenSO = 6          '精算請求書（削減後）
        INVOICE_26 = InvoiceSevenSO 'SenderSOInvoiceInfo の名前

        ''' <summary>
        ''' Only the PublicExpense branch of GetCsvData has a case for 99; under Insurance the
        ''' lookup finds no match and returns an empty string. When it is written, it becomes "00"
        ''' rather than "99".
        ''' </summary>
        InvoicePublicExpenseSO = 99 '公費請求書（前月分）（削減後）
        INVOICE_99 = InvoicePublicExpenseSO 'SenderSOInvoiceInfo の名前
    End Enum

    '被保険者被扶養者区分
    Public Function GetInsurancePublicExpense() As InsurancePublicExpenseDivision
        Return insurancePublicExpense
    End Function

    '法別番号
    Public Function GetLawNo() As String
        Return lawNo
    End Function

    '請求情報区分
    Public Function GetInvoiceInfo() As InvoiceInfoDivision
        Return invoiceInfo
    End Function

    '日数・回数
    Public Function GetServiceCostCount() As Integer
        Return serviceCostCount
    End Function

    '単位数又				
    Public Function GetServiceCostAmount() As Long
        Return serviceCostAmount
    End Function

    '費用の額（計）
    Public Function GetServiceCostCostTotal() As Long
        Return serviceCostCostTotal
    End Function

    '保険請求額
    Public Function GetServiceCostInsuranceAmountClaimed() As Long
        Return serviceCostInsuranceAmountClaimed
    End Function

    '公費請求額	
    Public Function GetServiceCostPublicExpenseAmountClaimed() As Long
        Return serviceCostPublicExpenseAmountClaimed
    End Function

    '利用者負担額				
    Public Function GetServiceCostUserWeightedAmount() As Long
        Return serviceCostUserWeightedAmount
    End Function

    '特定収容日数				
    Public Function GetSpecificImprisonedPersonCount() As Integer
        Return specificImprisonedPersonCount
    End Function

    '費用の額（計）				
    Public Function GetSpecificImprisonedPersonCostTotal() As Long
        Return specificImprisonedPersonCostTotal
    End Function

    '保険請求額			
    Public Function GetSpecificImprisonedPersonInsuranceAmountClaimed() As Long
        Return specificImprisonedPersonInsuranceAmountClaimed
    End Function

    '公費請求額		
    Public Function GetSpecificImprisonedPersonPublicExpenseAmountClaimed() As Long
        Return specificImprisonedPersonPublicExpenseAmountClaimed
    End Function

    '利用者負担額				
    Public Function GetSpecificImprisonedPersonUserWeightedAmount() As Long
        Return specificImprisonedPersonUserWeightedAmount
    End Function

    '被保険者被扶養者区分の設定
    Public Sub SetInsurancePublicExpense(ByVal insurancePublicExpense As InsurancePublicExpenseDivision)
        Me.insurancePublicExpense = insurancePublicExpense
    End Sub

    '法別番号
    Public Sub SetLawNo(ByVal lawNo As String)
        Me.lawNo = lawNo
    End Sub

    '請求情報区分の設定
    Public Sub SetInvoiceInfo(ByVal invoiceInfo As InvoiceInfoDivision)
        Me.invoiceInfo = invoiceInfo
    End Sub

    '日数・回数
    Public Sub AddServiceCostCount(ByVal serviceCostCount As Integer)
        ' Each Add method adds its argument to the running total, so a negative argument lowers
        ' it; under Visual Basic's default checked arithmetic, an Integer or Long sum that
        ' overflows raises an OverflowException instead of wrapping.
        Me.serviceCostCount += serviceCostCount
    End Sub

    '単位数又				
    Public Sub AddServiceCostAmount(ByVal serviceCostAmount As Long)
        Me.serviceCostAmount += serviceCostAmount
    End Sub

    '費用の額（計）
    Public Sub AddServiceCostCostTotal(ByVal serviceCostCostTotal As Long)
        Me.serviceCostCostTotal += serviceCostCostTotal
    End Sub

    '保険請求額
    Public Sub AddServiceCostInsuranceAmountClaimed(ByVal serviceCostInsuranceAmountClaimed As Long)
        Me.serviceCostInsuranceAmountClaimed += serviceCostInsuranceAmountClaimed
    End Sub

    '公費請求額	
    Public Sub AddServiceCostPublicExpenseAmountClaimed(ByVal serviceCostPublicExpenseAmountClaimed As Long)
        Me.serviceCostPublicExpenseAmountClaimed += serviceCostPublicExpenseAmountClaimed
    End Sub

    '利用者負担額				
    Public Sub AddServiceCostUserWeightedAmount(ByVal serviceCostUserWeightedAmount As Long)
        Me.serviceCostUserWeightedAmount += serviceCostUserWeightedAmount
    End Sub

    '特定収容日数				
    Public Sub AddSpecificImprisonedPersonCount(ByVal specificImprisonedPersonCount As Integer)
        Me.specificImprisonedPersonCount += specificImprisonedPersonCount
    End Sub

    '費用の額（計）				
    Public Sub AddSpecificImprisonedPersonCostTotal(ByVal specificImprisonedPersonCostTotal As Long)
        Me.specificImprisonedPersonCostTotal += specificImprisonedPersonCostTotal
    End Sub

    '保険請求額			
    Public Sub AddSpecificImprisonedPersonInsuranceAmountClaimed(ByVal specificImprisonedPersonInsuranceAmountClaimed As Long)
        Me.specificImprisonedPersonInsuranceAmountClaimed += specificImprisonedPersonInsuranceAmountClaimed
    End Sub

    '公費請求額		
    Public Sub AddSpecificImprisonedPersonPublicExpenseAmountClaimed(ByVal specificImprisonedPersonPublicExpenseAmountClaimed As Long)
        Me.specificImprisonedPersonPublicExpenseAmountClaimed += specificImprisonedPersonPublicExpenseAmountClaimed
    End Sub

    '利用者負担額				
    Public Sub AddSpecificImprisonedPersonUserWeightedAmount(ByVal specificImprisonedPersonUserWeightedAmount As Long)
        Me.specificImprisonedPersonUserWeightedAmount += specificImprisonedPersonUserWeightedAmount
    End Sub

    '請求情報データの取得
    Public Function GetCsvData() As String
        ' Dispatch depends on both divisions together: InvoiceSeven and InvoiceSevenSO reach the
        ' same methods under either division, while the plain and SO invoice cases go to methods
        ' specific to each division.
        Select Case GetInsurancePublicExpense()
            Case InsurancePublicExpenseDivision.Insurance
                '保険請求の場合　（被保険者被扶養者区分の論理値が1の場合）
                Select Case GetInvoiceInfo()
                    ' Invoice (1) and InvoicePublicExpense (0) share the full layout, but the
                    ' stored value is still written, so the third field comes out as "01" or "00".
                    Case InvoiceInfoDivision.Invoice, InvoiceInfoDivision.InvoicePublicExpense  '請求書,公費請求書（前月分）
                        Return GetCsvDataInsuranceClaimInvoice()
                    Case InvoiceInfoDivision.InvoiceSeven   '精算請求書
                        Return GetCsvDataInvoiceSeven()
                    ' There is no case here for InvoicePublicExpenseSO (99), so under Insurance it
                    ' falls through to the empty-string return below.
                    Case InvoiceInfoDivision.InvoiceSO  '請求書（削減後）
                        Return GetCsvDataInsuranceClaimInvoiceSO()
                    Case InvoiceInfoDivision.InvoiceSevenSO '精算請求書（削減後）
                        Return GetCsvDataInvoiceSevenSO()
                End Select
            ' The layout methods read the same state, so every line produced from this branch has
            ' "2" as its first field.
            Case InsurancePublicExpenseDivision.PublicExpense
                '公費請求の場合　(被保険者被扶養者区分の論理値が2の場合）
                Select Case GetInvoiceInfo()
                    Case InvoiceInfoDivision.Invoice, InvoiceInfoDivision.InvoicePublicExpense  '請求書,公費請求書（前月分）
                        Return GetCsvDataPublicExpenseClaimInvoice()
                    ' InvoiceSO (5) and InvoicePublicExpenseSO (99) share the reduced
                    ' public-expense layout, the only method that rewrites 99 as "00".
                    Case InvoiceInfoDivision.InvoiceSO, InvoiceInfoDivision.InvoicePublicExpenseSO  '請求書,公費請求書（前月分）（削減後）
                        Return GetCsvDataPublicExpenseClaimInvoiceSO()
                    Case InvoiceInfoDivision.InvoiceSeven   '精算請求書
                        Return GetCsvDataInvoiceSeven()
                    Case InvoiceInfoDivision.InvoiceSevenSO '精算請求書（削減後）
                        Return GetCsvDataInvoiceSevenSO()
                End Select
        End Select

        ' Reached when insurancePublicExpense holds a value other than 1 or 2, or when the invoice
        ' division has no case in its branch; the caller gets an empty string rather than an
        ' exception.
        Return ""
    End Function

    '保険請求・請求書（通常）の データの取得
    Public Function GetCsvDataInsuranceClaimInvoice() As String
        ' Builds fifteen fields in a fixed order: three key fields, six service-cost totals, the
        ' specific-imprisonment day count, one field written from an empty string, then four
        ' specific-imprisonment amounts.
        Dim cvsStr As New System.Text.StringBuilder
        ' CInt turns the enum into 1 or 2 before formatting, so the numeric code, not the member
        ' name, is written.
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                       '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                              '法別番号 1.01
        ' ToString("00") pads to at least two digits: Invoice (1) becomes "01", InvoiceSeven (2)
        ' becomes "02", and 99 stays "99".
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                          '請求情報区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                               '日数・回数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                             '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                     '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))            '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))            '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostUserWeightedAmount))              '利用者負担額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonCount))              '特定収容日数 4.02
        ' This placeholder has no matching property but fills the eleventh position; removing it
        ' would shift every later field left by one column.
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(""))
        ' The amounts in this block are written as cost total, user amount, public amount, then
        ' insurance amount, which differs from the order in which the fields and getters are
        ' declared; keep this order when editing.
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonCostTotal))              '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonUserWeightedAmount))         '利用者負担額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))          '公費請求額 1.01
        ' The last field goes through the ToEnd variant of the helper; if a field is appended
        ' after it, that call has to move to the new last field.
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVZero(Me.GetSpecificImprisonedPersonInsuranceAmountClaimed))          '保険請求額 1.01
        Return cvsStr.ToString
    End Function

    '精算請求書の データの取得
    Public Function GetCsvDataInvoiceSeven() As String
        ' Uses the same fifteen-field order as the insurance full layout; only the
        ' specific-imprisonment block differs, using the Space variants of the helper, while the
        ' service-cost block keeps the Zero variants.
        Dim cvsStr As New System.Text.StringBuilder
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                              '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                                     '法別番号 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                                '請求情報区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                                      '日数・回数 4.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                         '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                                  '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))                         '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))                         '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostUserWeightedAmount))                           '利用者負担額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVSpace(Me.GetSpecificImprisonedPersonCount))                              '特定収容日数 11.02 右寄せスペースパディング
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(""))
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVSpace(Me.GetSpecificImprisonedPersonCostTotal))                            '費用の額（計） 11.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVSpace(Me.GetSpecificImprisonedPersonUserWeightedAmount))                       '利用者負担額 11.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVSpace(Me.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))                        '公費請求額 11.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVSpace(Me.GetSpecificImprisonedPersonInsuranceAmountClaimed))                        '保険請求額 11.02
        Return cvsStr.ToString
    End Function

    '公費請求書の データの取得
    Public Function GetCsvDataPublicExpenseClaimInvoice() As String
        ' Matches GetCsvDataInsuranceClaimInvoice field for field, and its output differs only
        ' through the stored divisions; the two methods are separate copies, so a layout change
        ' made in one is not picked up by the other.
        Dim cvsStr As New System.Text.StringBuilder
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                              '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                                     '法別番号 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                                '請求情報区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                                      '日数・回数 4.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                         '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                                  '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))                         '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))                         '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostUserWeightedAmount))                           '利用者負担額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonCount))                           '特定収容日数 4.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(""))
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonCostTotal))                         '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonUserWeightedAmount))                    '利用者負担額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetSpecificImprisonedPersonPublicExpenseAmountClaimed))                     '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVZero(Me.GetSpecificImprisonedPersonInsuranceAmountClaimed))                     '保険請求額 1.01
        Return cvsStr.ToString
    End Function

    '保険請求・請求書（削減後）の データの取得
    Public Function GetCsvDataInsuranceClaimInvoiceSO() As String
        ' Reduced layout: the same first nine fields as the full layout, ending at the user
        ' amount, with no specific-imprisonment fields and no placeholder field.
        Dim cvsStr As New System.Text.StringBuilder
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                       '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                              '法別番号 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                          '請求情報区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                               '日数・回数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                             '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                     '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))            '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))            '公費請求額 1.01
        ' This is now the last field, so it takes the ToEnd variant that the full layouts use on
        ' the final insurance amount.
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVZero(Me.GetServiceCostUserWeightedAmount))              '利用者負担額 1.01
        Return cvsStr.ToString
    End Function

    '精算請求書（削減後）の データの取得
    Public Function GetCsvDataInvoiceSevenSO() As String
        ' Has the same field list as GetCsvDataInsuranceClaimInvoiceSO and is reached for
        ' InvoiceSevenSO under either division, so the first field may be "1" or "2" while the
        ' third is "06".
        Dim cvsStr As New System.Text.StringBuilder
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                              '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                                     '法別番号 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                                '請求情報区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                                      '日数・回数 4.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                         '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                                  '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))                         '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))                         '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVZero(Me.GetServiceCostUserWeightedAmount))                           '利用者負担額 1.01
        Return cvsStr.ToString
    End Function

    '公費請求書（削減後）の データの取得
    Public Function GetCsvDataPublicExpenseClaimInvoiceSO() As String
        ' Uses the same nine-field reduced layout, differing only in how the invoice division is
        ' written.
        Dim cvsStr As New System.Text.StringBuilder
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInsurancePublicExpense)))                              '被保険者被扶養者区分 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(Me.GetLawNo))                                                     '法別番号 1.01
        ' 99 is written as "00", the same code produced for InvoicePublicExpense (0); InvoiceSO
        ' (5) takes the else branch and is written as "05".
        If Me.GetInvoiceInfo = InvoiceInfoDivision.InvoicePublicExpenseSO Then
            cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV("00"))                                                        '請求情報区分 1.01
        Else
            cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSV(CInt(Me.GetInvoiceInfo()).ToString("00")))                                '請求情報区分 1.01
        End If
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCount))                                      '日数・回数 4.02
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostAmount))                                         '単位数 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostCostTotal))                                  '費用の額（計） 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostInsuranceAmountClaimed))                         '保険請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToCSVZero(Me.GetServiceCostPublicExpenseAmountClaimed))                         '公費請求額 1.01
        cvsStr.Append(Solratra.Zalvaria.Jigyosyo.Util.CSVUtil.ToEndCSVZero(Me.GetServiceCostUserWeightedAmount))                           '利用者負担額 1.01
        Return cvsStr.ToString
    End Function

End Class
