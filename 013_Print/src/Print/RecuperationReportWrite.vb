' Builds the CSV data for a recuperation claim report sheet and leaves printing to other code.
' CreateCsv first adds one record that names the XML layout. It then walks the invoices and splits
' each invoice's emergency detail entries into pages of up to four D1 records. Each page starts
' with the H1, H5, H2, H3, H4 and T1 header records, plus T2 when more pages follow for that
' invoice. Only GetPage changes the ByRef page counter, so numbering carries on across invoices
' and across calls. The file is written only if at least one invoice had entries and no invoice of
' another style ended the run first.
Option Strict Off
Option Explicit On

Imports Business.Invoice.TO
Imports Business.Invoice


Namespace Print

    '----------------------------------------------------------------------------
    '
    '   機能：療養費請求書出力（未出力者）覚書
    '
    '   概要：療養費請求書報告書で使用するデータの出力を行うクラス。
    '
    '   作成日：2010/12/15
    '   作成者：
    '   備考：
    '
    '   更新日：
    '   更新者：
    '   備考：
    '
    '----------------------------------------------------------------------------
    '
    Public Class RecuperationReportWrite

        ''' <summary>
        ''' Text of the T2 record that SetNextPageMessage adds to every page except the last page of
        ''' an invoice.
        ''' </summary>
        Public Shared NEXTPAGEMESSAGE As String = "次ページへ"
        ''' <summary>
        ''' Suffix joined to the running entry number in each D1 record by SetEmergencyConData.
        ''' </summary>
        Private PAGESU As String = "頁目"

        Private filePath As String
        Private fileName As String


        ''' <summary>
        ''' Keeps the folder and file name that each CreateCsv call passes to a new CsvWriter.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub
        ''-----------------------------------------------------------------------------
        '' <summary>
        '' 療養費請求書(未出力者)覚書データをcsvファイルに書き込みます。 
        '' </summary> 
        '' <param name="iSumPage"> 
        '' </param> 
        '' <param name="styleInvoices"> 療養費請求データの配列
        '' </param> 
        '' <param name="iPageNum"> 
        '' </param> 
        '' <returns></returns> 
        '' <remarks></remarks> 
        '' <history> 
        '' </history> 
        ''-----------------------------------------------------------------------------
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList, ByRef iPageNum As Integer)

            ' Records are gathered with AddRecord and reach the file only through the Write call
            ' at the end of this method.
            Dim csvWrite As New CsvWriter(filePath, fileName)

            ' The three counters track one invoice at a time: entries written, pages needed and
            ' pages started. They are reset after each invoice.
            Dim iDataCnt As Integer = 0 'データのカウント
            Dim iAllCnt As Integer = 0 'データ総数
            Dim iPageCnt As Integer = 0 'ページのカウント


            ' These hold the current invoice's cast view, detail list and first total record, and
            ' are overwritten on each pass.
            Dim option_invoice As OptionStyleInvoice = Nothing      'オプション療養費請求クラス
            Dim emergencyList As IList = Nothing    '頭書情報一覧
            Dim totalInfoList As TotalInfo = Nothing

            Dim hd1 As New ArrayList
            ' The layout record is added once, before any invoice, so it heads the whole file and
            ' not each page.
            hd1.Add("XML_ID=""Recuperation"" XML_File=""Recuperation.xml""")
            csvWrite.AddRecord(hd1)

            ' No file is written when no invoice has an entry.
            Dim isOutput As Boolean = False
            ' Invoices are processed in list order, and their pages follow one another in that
            ' order.
            For Each styleInvoice As IStyleInvoice In styleInvoices

                Try

                    ' DirectCast throws InvalidCastException for any invoice of another type, and
                    ' the filtered Catch below handles it.
                    option_invoice = DirectCast(styleInvoice, OptionStyleInvoice)

                    'データの総数取得
                    If option_invoice.GetRecuperationEmergencyDetailList Is Nothing Then
                        Continue For
                    End If

                    If option_invoice.GetRecuperationEmergencyDetailList.Count = 0 Then
                        Continue For  '次の請求データへ
                    End If
                    isOutput = True

                    emergencyList = option_invoice.GetRecuperationEmergencyDetailList()

                    ' Page count is the ceiling of entries divided by four. For example, 8 entries
                    ' gives 8 / 4 = 2 pages, and 9 entries gives 9 \ 4 + 1 = 3 pages.
                    If emergencyList.Count Mod 4 = 0 Then
                        iAllCnt = emergencyList.Count / 4
                    Else
                        iAllCnt = emergencyList.Count \ 4 + 1
                    End If
                    'レコード追加
                    Dim eDetail As RecuperationEmergencyDetail
                    For Each eDetail In emergencyList

                        ' A new page starts at entries 0, 4, 8 and so on, and the full set of
                        ' header records is repeated for each page.
                        If iDataCnt Mod 4 = 0 Then
                            iPageCnt += 1

                            'レコード追加
                            csvWrite.AddRecord(Me.SetBasicData(styleInvoice.GetBasicInfo))
                            csvWrite.AddRecord(Me.GetHeadLabelData(styleInvoice))


                            ' Only the first element of the total info list is used. The call
                            ' assumes the list has at least one element.
                            totalInfoList = DirectCast(styleInvoice.GetTotalInfoList(0), TotalInfo)
                            csvWrite.AddRecord(Me.SetTotalInfoData(totalInfoList))

                            csvWrite.AddRecord(Me.SetSupplyInfoData(styleInvoice.GetBasicInfo))
                            csvWrite.AddRecord(Me.SetEmergencyDetailData(option_invoice.GetRecuperationEmergency))
                            ' GetPage raises iPageNum before writing it. A caller passing 0 sees 1
                            ' after the first page, and the next invoice continues from there.
                            csvWrite.AddRecord(Me.GetPage(iSumPage, iPageNum))

                            ' With 9 entries iAllCnt is 3, so pages 1 and 2 get the next-page
                            ' record and page 3 does not.
                            If iPageCnt < iAllCnt Then
                                csvWrite.AddRecord(Me.SetNextPageMessage())
                            End If

                        End If
                        ' The entry number runs across pages within an invoice. The fifth entry
                        ' (iDataCnt 4) is labelled 5 followed by PAGESU, not restarted at 1 on its
                        ' page.
                        csvWrite.AddRecord(Me.SetEmergencyConData(iDataCnt, eDetail))

                        iDataCnt += 1


                    Next
                    ' The reset makes the next invoice start a new page at its first entry.
                    iDataCnt = 0
                    iPageCnt = 0

                Catch ex As InvalidCastException When Not TypeOf styleInvoice Is OptionStyleInvoice

                    ' An invoice of a style without this sheet ends the method, so no file is
                    ' written. Any other error is passed on to the caller.
                    Exit Sub

                End Try

            Next

            ' Without any invoice that has entries, Write is never called and no file is produced.
            If isOutput Then csvWrite.Write()

        End Sub
        ''-----------------------------------------------------------------------------
        '' <summary>
        '' 基本情報をcsvに書込む形に変換します。
        '' </summary> 
        '' <param name="basic"> 基本情報
        '' </param> 
        '' <returns>variant型のList</returns> 
        '' <remarks></remarks> 
        '' <history> 
        '' </history> 
        ''-----------------------------------------------------------------------------
        Public Function SetBasicData(ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList


            ' The H1 record holds the basic information. Its field order must match what the
            ' report layout reads.
            Dim basicData As New ArrayList
            basicData.Add("H1")

            Dim rsrc As New DataRecuperation

            Dim officeInfo As Business.Ledger.MOffice.TO.Office = basic.GetOffice()
            Dim userInfo As Business.Ledger.MUser.TO.User = basic.GetUser
            ' The style names come from a lookup by style number and service month through
            ' DataRecuperation.
            Dim identificationInfo As Business.ControlMaster.TO.IdentificationNo = rsrc.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

            'データ作成
            basicData.Add(identificationInfo.GetStyleFullName)        '様式フルネーム
            basicData.Add(identificationInfo.GetStyleSubName)         '様式サブネーム
            basicData.Add(identificationInfo.GetStyleName)            '様式ネーム
            basicData.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))          '審査年月

            ' Three pairs are added, defrayer then beneficiary, for indexes 1 to 3.
            For loop1 As Short = 1 To 3
                basicData.Add(basic.GetDefrayerNo(loop1))
                basicData.Add(basic.GetBeneficiaryNo(loop1))
            Next loop1

            basicData.Add(userInfo.GetInsuranceNo)                    '保険者番号
            basicData.Add(officeInfo.GetOfficeNo)                     '施設コード
            basicData.Add(userInfo.GetInsuredNo)                      '被保険者番号
            ' Both name fields are cut to 46 with Util.StringConverter.LeftB.
            basicData.Add(Util.StringConverter.LeftB(userInfo.GetHurigana, 46))            '利用者名（カナ）
            basicData.Add(Util.StringConverter.LeftB(userInfo.GetName, 46))                '利用者名（漢字）
            basicData.Add(Util.DateUtil.ToJapaneseDate(userInfo.GetBirthDay))           '生年月日
            basicData.Add(userInfo.GetGenderName)                     '性別
            basicData.Add(basic.GetCareStateName)                                   '要介護度状態


            ' Only style "08" fills this field. Other styles add an empty string so the field
            ' count stays the same for every style.
            If basic.GetStyleNo().Equals("08") Then
                basicData.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure()))    '旧措置者・適用除外者
            Else
                basicData.Add(String.Empty)    '旧措置者・適用除外者
            End If

            ' Start and end of the insurance period follow as two separate fields.
            basicData.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))        '資格得喪期間
            basicData.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))

            Return basicData

        End Function
        ''''-----------------------------------------------------------------------------
        '''' <summary>
        '''' 総合計情報をcsvに書込む形に変換します。
        '''' </summary> 
        '''' <param name="total"> 総合計情報の配列
        '''' </param> 
        '''' <returns>variant型のList</returns> 
        '''' <remarks></remarks> 
        '''' <history> 
        '''' </history> 
        ''-----------------------------------------------------------------------------
        Private Function SetTotalInfoData(ByVal total As TotalInfo) As ArrayList

            ' The H2 record holds 14 fields: the tag, four insurance values (one of them the fixed
            ' "10.00"), and three triples of units, claimed amount and user share for public
            ' expense 1 to 3.
            Dim totalData As New ArrayList
            totalData.Add("H2")

            ' ToCommaEditZeroToSpace formats each amount before it is added.
            totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice()))     '保険給付分（単位数）
            totalData.Add("10.00")                                                                                     '10割
            totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed()))  '請求額（保険給付分）
            totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount()))    '一部負担金（保険給付分）

            For loop1 As Short = 1 To 3
                totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(loop1)))      '公費分（単位数）
                totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(loop1)))       '請求額（公費分）
                totalData.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(loop1)))       '一部負担金（公費分）
            Next

            Return totalData

        End Function
        '-----------------------------------------------------------------------------
        ' <summary>
        ' 給付率情報をcsvに書込む形に変換します。
        ' </summary>
        ' <param name="supplyInfo">給付率情報</param>
        ' <returns>variant型のList</returns>
        ' <remarks></remarks>
        ' <history></history>
        '-----------------------------------------------------------------------------
        Private Function SetSupplyInfoData(ByVal supplyInfo As BasicInfo) As ArrayList

            ' The H3 record holds the tag, the insurance benefit rate and the three public expense
            ' rates in index order.
            Dim supplyInfoData As New ArrayList
            supplyInfoData.Add("H3")
            supplyInfoData.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate()))  '保険給付分
            For loop1 As Short = 1 To 3
                supplyInfoData.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(loop1)))    '公費分
            Next
            Return supplyInfoData

        End Function
        '-----------------------------------------------------------------------------
        ' <summary>
        ' 救急医療情報をcsvに書込む形に変換します。
        ' </summary>
        ' <param name="emergencyDetail">救急医療情報</param>
        ' <returns>variant型のList</returns>
        ' <remarks></remarks>
        ' <history></history>
        '-----------------------------------------------------------------------------
        Private Function SetEmergencyDetailData(ByVal emergencyDetail As RecuperationEmergency) As ArrayList

            ' The H4 record holds nine totals from the invoice's single RecuperationEmergency. It
            ' is repeated unchanged on every page of that invoice.
            Dim emergencyDetailData As New ArrayList
            emergencyDetailData.Add("H4")

            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySubTotal()))  '救急医療診療報酬小計
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatMentEmergencyUnits()))       '救急医療吸入単位数
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyDays()))        '救急医療吸入日数
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRehabilitationUnits()))           '救急医療単位数(リハビリテーション)
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentUnits()))                '救急医療単位数(処置)
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetOperationUnits()))                '救急医療単位数(手術)
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetAnesthetizingUnits()))            '救急医療単位数(麻酔)
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRadiationTherapyUnits()))         '救急医療単位数(放射線治療)
            emergencyDetailData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyTotal()))       '救急医療合計


            Return emergencyDetailData
        End Function
        '-----------------------------------------------------------------------------
        ' <summary>
        ' 救急医療明細情報をcsvに書込む形に変換します。
        ' </summary>
        ' <param name="iPageCnt">データのカウント</param>
        ' <param name="emergencyCon">救急医療明細情報</param>
        ' <returns>variant型のList</returns>
        ' <remarks></remarks>
        ' <history></history>
        '-----------------------------------------------------------------------------
        Private Function SetEmergencyConData(ByVal iPageCnt As Integer, ByVal emergencyCon As Business.Invoice.TO.RecuperationEmergencyDetail) As ArrayList

            ' Each D1 record has 32 fields: tag, entry label, three wound name and start date
            ' pairs, 20 summary lines, then clinic name, visit days, hospital name and hospital
            ' days.
            Dim emergencyConData As New ArrayList
            emergencyConData.Add("D1")
            ' The iPageCnt parameter receives the zero-based entry count from CreateCsv, so adding
            ' 1 gives a label that starts at 1.
            emergencyConData.Add(CStr(iPageCnt + 1) + PAGESU)

            For loop1 As Short = 1 To 3
                emergencyConData.Add(emergencyCon.GetWoundName(loop1))     '傷病名
                emergencyConData.Add(Util.DateUtil.ToJapaneseDate(emergencyCon.GetStartDate(loop1)))       '発生年月日
            Next

            For loop1 As Short = 1 To 20
                emergencyConData.Add(emergencyCon.GetRecapitulation(loop1))     '摘要
            Next
            emergencyConData.Add(emergencyCon.GetHouseCallMedicalInstitutionName)       '診療所名称
            emergencyConData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHouseCallDays))                    '訪問診療診療日数
            emergencyConData.Add(emergencyCon.GetMedicalInstitutionHospitalName)       '病院等名称
            emergencyConData.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHospitalDays))                    '入院日数

            Return emergencyConData

        End Function
        '-----------------------------------------------------------------------------
        '' <summary>
        '' ”1頁目”を”(n頁目)総頁”のように表示するために
        '' 総ページ数とページ数をカンマ、括弧でつないだリストを返します。
        '' </summary> 
        '' <param name="iTotalPage">総ページ数</param> 
        '' <param name="iPageNum">ページ数</param> 
        '' <returns>variant型のList</returns>
        '' <remarks></remarks> 
        '' <history> 
        '' </history> 
        ''-----------------------------------------------------------------------------
        Public Function GetPage(ByVal iTotalPage As Integer, ByRef iPageNum As Integer) As ArrayList

            ' The T1 record carries the caller's total page count unchanged, followed by the new
            ' page number.
            Dim pageList As New ArrayList

            pageList.Add("T1")
            pageList.Add(iTotalPage)
            ' The incremented value is also returned to the caller through ByRef. This side effect
            ' is the only place the page counter advances.
            iPageNum = iPageNum + 1
            pageList.Add(iPageNum)

            Return pageList
        End Function
        '-----------------------------------------------------------------------------
        '' <summary>
        '' ”次ページへ”を出力させます。
        '' </summary>   
        '' <returns>variant型のList</returns>
        '' <remarks></remarks> 
        '' <history> 
        '' </history> 
        ''-----------------------------------------------------------------------------
        Public Function SetNextPageMessage() As ArrayList

            ' The T2 record holds only the tag and the shared NEXTPAGEMESSAGE text.
            Dim NextList As New ArrayList
            NextList.Add("T2")
            NextList.Add(NEXTPAGEMESSAGE)

            Return NextList

        End Function
        '-----------------------------------------------------------------------------
        '' <summary>
        '' 指定された様式によって出力するタイトルを切り替えます。
        '' </summary>  
        ''     '・様式03、04、05、06、08、09、10、18、20、22、25、29、31⇒"要介護状態区分"
        ''       '・様式14、15、16、17、19、21、23、30⇒"要支援状態区分"
        '' <param name="styleInvoice">療養費請求データのオブジェクト
        '' </param> 
        '' <returns>variant型のList</returns>
        '' <remarks></remarks> 
        '' <history> 
        '' </history> 
        ''-----------------------------------------------------------------------------
        Private Function GetHeadLabelData(ByVal styleInvoice As IStyleInvoice) As ArrayList

            ' The H5 record holds the label that matches the invoice's style number.
            Dim labelData As New ArrayList

            Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo()

            labelData.Add("H5")

            ' A style number in neither list adds no label, and the record then holds only the
            ' tag.
            Select Case styleNo
                Case "03", "04", "05", "29",
                     "06", "18", "20", "22",
                     "25", "08", "09", "31",
                     "10"

                    labelData.Add("要介護状態区分")

                Case "14", "15", "16", "30",
                     "17", "19", "21", "23"

                    labelData.Add("要支援状態区分")

            End Select

            Return labelData

        End Function

    End Class
End Namespace
