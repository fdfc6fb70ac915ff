' Builds the CSV data file for the emergency and designated-disease facility treatment sheet from
' a list of style invoices. CreateCsv queues a form-ID record. Then, for each invoice with detail
' rows, it emits a header block before every third detail row and one D1 record per row. The
' header block holds H1 basic, H5 label, H2 totals, H3 rates, H4 treatment totals, T1 page count
' and, except on an invoice's last page, T2. Each helper returns one record as an ArrayList
' starting with its tag. All records go to disk in a single Write at the end.
Option Strict On
Option Explicit On

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 緊急時施設療養・所定疾患施設療養帳票（ＣＳＶ作成用）クラス
    ''' </summary>
    Public Class RecuperationSyoteiReportWrite

        ''' <summary>ファイルパス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

        ''' <summary>ページに表示するメッセージに使用する</summary>
        Private PAGESU As String = "頁目"

        ''' <summary>次ページへメッセージに使用する</summary>
        Public Shared NEXTPAGEMESSAGE As String = "次ページへ"


        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">フォーマットファイルのパス</param>
        ''' <param name="file">フォーマットファイル名</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)
            ' Both values are kept only for CreateCsv, which hands them to a new CsvWriter on each
            ' call.
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' CSV作成機能。
        ''' </summary>
        ''' <param name="iSumPage">総ページ数</param>
        ''' <param name="styleInvoices">明細書のリスト</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList)
            Dim writer As New CsvWriter(filePath, fileName)
            Dim emergencydetailList As IList
            Dim iPageCnt As Integer = 0
            Dim iMaxPageCnt As Integer
            Dim iCountCnt As Integer = 0
            Dim tmpEmergencydetailcon As Business.Invoice.TO.RecuperationEmergencySyoteiDetail


            iMaxPageCnt = 0
            emergencydetailList = Nothing
            Dim styleInvoice As OptionStyleInvoice = Nothing
            Dim record As ArrayList

            Dim totalInfoLists As IList = Nothing
            Dim totalInfo As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.TotalInfo = Nothing

            record = New ArrayList

            '-----帳票ＩＤ
            record.Add("XML_ID=""RecuperationSyotei"" XML_File=""RecuperationSyotei.xml""")
            ' The form-ID record is queued once, ahead of every invoice; nothing reaches disk
            ' until Write at the end.
            writer.AddRecord(record)



            ' No file is written when no invoice has an entry.
            Dim isOutput As Boolean = False
            For Each iStyleInvoice As Business.Invoice.IStyleInvoice In styleInvoices
                Try

                    ' An element that is not an OptionStyleInvoice makes this cast throw, and the
                    ' filtered Catch below handles exactly that case.
                    styleInvoice = DirectCast(iStyleInvoice, OptionStyleInvoice)

                    ' An invoice with no detail list, or an empty one, is skipped and the
                    ' remaining invoices are still processed and written.
                    If styleInvoice.GetRecuperationEmergencySyoteiDetailList Is Nothing Then
                        Continue For
                    End If

                    If styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count = 0 Then
                        Continue For
                    End If
                    ' Set once any invoice has at least one detail row and never cleared, so one
                    ' non-empty invoice is enough for the file to be written.
                    isOutput = True

                    emergencydetailList = styleInvoice.GetRecuperationEmergencySyoteiDetailList

                    ' Three detail rows fit on a page, so the page count rounds up. With 7 rows, 7
                    ' Mod 3 = 1, so 7 \ 3 + 1 = 3 pages; 6 rows give exactly 2.
                    If emergencydetailList.Count Mod 3 = 0 Then
                        iMaxPageCnt = CInt(emergencydetailList.Count / 3)
                    Else
                        iMaxPageCnt = (emergencydetailList.Count \ 3) + 1
                    End If


                    For Each tmpEmergencydetailcon In emergencydetailList
                        ' iCountCnt counts rows within the current invoice, so header blocks start
                        ' at rows 0, 3, 6 and so on. Each block repeats the invoice-level records,
                        ' so every printed page carries them.
                        If iCountCnt Mod 3 = 0 Then
                            iPageCnt = iPageCnt + 1
                            '****************************************************************
                            ' 基本情報
                            writer.AddRecord(SetBasicData(iStyleInvoice.GetBasicInfo))
                            '****************************************************************
                            ' ヘッダーラベル
                            writer.AddRecord(GetHeadLabelData(iStyleInvoice))

                            '***************************************************************
                            ' 合計単位数等
                            totalInfoLists = iStyleInvoice.GetTotalInfoList
                            ' Only the first TotalInfo is used, so the list must hold at least one
                            ' entry for Item(0) to succeed.
                            totalInfo = DirectCast(totalInfoLists.Item(0), Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.TotalInfo)

                            'total情報
                            writer.AddRecord(SetTotalInfoData(totalInfo))
                            '***************************************************************
                            ' 支給情報欄　
                            writer.AddRecord(SetSupplyInfoData(iStyleInvoice.GetBasicInfo))
                            '****************************************************************
                            ' 緊急時に関する情報
                            writer.AddRecord(SetEmergencyDetailData(styleInvoice.GetRecuperationEmergencySyotei))
                            '****************************************************************
                            ' ページ情報
                            writer.AddRecord(GetPage(iSumPage))
                            '****************************************************************
                            ' ページ判定
                            If iPageCnt < iMaxPageCnt Then
                                ' With 3 pages, the T2 record is added on pages 1 and 2 only,
                                ' since iPageCnt equals iMaxPageCnt on the last page.
                                writer.AddRecord(SetNextPageMessage())
                            End If

                        End If

                        ' iCountCnt is passed as the row index, and SetEmergencyConData labels the
                        ' row with iCountCnt + 1. The labels therefore run 1, 2, 3, 4 and so on
                        ' across all pages of one invoice rather than restarting on each page.
                        writer.AddRecord(SetEmergencyConData(iCountCnt, tmpEmergencydetailcon))

                        iCountCnt = iCountCnt + 1

                    Next

                    ' Both counters restart for the next invoice, so its first row opens a new
                    ' header block and its page test starts again from page 1.
                    iCountCnt = 0
                    iPageCnt = 0

                Catch ex As InvalidCastException When Not TypeOf iStyleInvoice Is OptionStyleInvoice
                    ' Only an invoice of a style without this sheet ends the method; any other
                    ' error is passed on to the caller.
                    Exit Sub

                End Try
            Next

            ' Because the filtered Catch leaves through Exit Sub, this Write is not reached in
            ' that case, and records already queued for earlier invoices are not saved.
            If isOutput Then writer.Write()
        End Sub

        ''' <summary>
        ''' 基本情報を作成します。
        ''' </summary>
        ''' <param name="basic">基本情報</param>
        ''' <returns>作成した情報</returns>
        ''' <remarks></remarks>
        Public Function SetBasicData(ByVal basic As Business.Invoice.TO.BasicInfo) As ArrayList
            Dim result As New ArrayList
            Dim office As Business.Ledger.MOffice.TO.Office
            Dim user As Business.Ledger.MUser.TO.User
            Dim dpPrintWrite As DataRecuperationSyotei
            Dim identificationNo As IdentificationNo

            ' H1 record: the fields follow in a fixed order, so adding or removing one shifts
            ' every later column the form reads.
            result.Add("H1")

            '***************************
            '//表示:事業所情報を流し込む
            dpPrintWrite = New DataRecuperationSyotei
            office = basic.GetOffice
            user = basic.GetUser
            ' The style names are looked up from the invoice's style number and service year-month
            ' through a new DataRecuperationSyotei.
            identificationNo = dpPrintWrite.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

            'Major
            result.Add(identificationNo.GetStyleFullName)
            'Sub
            result.Add(identificationNo.GetStyleSubName)
            'Name
            result.Add(identificationNo.GetStyleName)

            result.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))

            ' Three public-expense slots each add a payer number and then a recipient number,
            ' giving six fields in slot order 1, 2, 3.
            For index As Short = 1 To 3
                '公費負担者番号
                result.Add(basic.GetDefrayerNo(index))
                '公費受給者番号
                result.Add(basic.GetBeneficiaryNo(index))
            Next
            '保険者番号
            result.Add(user.GetInsuranceNo)
            '事業所番号
            result.Add(office.GetOfficeNo)
            '被保険者番号
            result.Add(user.GetInsuredNo)

            'フリガナ 46バイトを越える場合カットする
            result.Add(StringConverter.LeftB(user.GetHurigana, 46))
            '氏名 46バイトを越える場合カットする
            result.Add(StringConverter.LeftB(user.GetName, 46))

            '生年月日
            result.Add(DateUtil.ToJapaneseDate(user.GetBirthDay))
            '性別
            result.Add(user.GetGenderName)
            '状態区分
            result.Add(basic.GetCareStateName)
            '旧措置者である場合
            If basic.GetStyleNo().Equals("08") Then
                result.Add(StringConverter.ToOldMeasureException(basic.GetOldMeasure))
            Else
                ' The empty field keeps the column count the same for every style.
                result.Add(String.Empty)
            End If
            '限度額適用期間自
            result.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
            '限度額適用期間至
            result.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))


            Return result

        End Function

        ''' <summary>
        ''' 合計単位数等
        ''' </summary>
        ''' <param name="total"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetTotalInfoData(ByVal total As Business.Invoice.TO.TotalInfo) As ArrayList
            Dim result As New ArrayList
            Dim index As Short


            ' H2 record: the tag, four insurance fields including the fixed unit price "10.00",
            ' then three fields for each of three public-expense slots, 14 fields in all.
            result.Add("H2")


            '介護給付費サービス合計単位数
            result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice()))
            '１単位の単価
            result.Add("10.00")
            '介護給付費請求額　
            result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed()))
            '利用者負担分　
            result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount()))

            For index = 1 To 3
                '公費分単位数
                result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(index)))
                '公費分請求額
                result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(index)))
                '公費分利用者負担額
                result.Add(StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(index)))
            Next

            Return result

        End Function

        ''' <summary>
        ''' 支給情報欄　
        ''' </summary>
        ''' <param name="supplyInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetSupplyInfoData(ByVal supplyInfo As Business.Invoice.TO.BasicInfo) As ArrayList
            Dim result As New ArrayList
            Dim index As Short

            ' H3 record: the tag, the insurance benefit rate, then the three public-expense
            ' benefit rates, five fields in all.
            result.Add("H3")

            '保険給付率
            result.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))
            '公費給付率
            For index = 1 To 3
                result.Add(StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(index)))
            Next

            Return result

        End Function

        ''' <summary>
        ''' 緊急時に関する情報
        ''' </summary>
        ''' <param name="emergencyDetail"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetEmergencyDetailData(ByVal emergencyDetail As Business.Invoice.TO.RecuperationEmergencySyotei) As ArrayList
            Dim result As New ArrayList

            ' H4 record: the tag plus twelve amounts from the invoice-level summary, so every
            ' header block of one invoice repeats the same values.
            result.Add("H4")

            '所定疾患　小計
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySyoteiSubTotal))
            '　単位数
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatMentEmergencySyoteiUnits))
            '　日数
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySyoteiDays))
            '緊急時治療　小計・単位数・日数
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySubTotal))
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatMentEmergencyUnits))
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyDays))
            'リハビリテーション
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRehabilitationUnits))
            '処置
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentUnits))
            '手術
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetOperationUnits))
            '麻酔
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetAnesthetizingUnits))
            '放射線治療
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRadiationTherapyUnits))
            ' 合計　
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyTotal))

            Return result

        End Function

        ''' <summary>
        ''' 緊急時明細情報
        ''' </summary>
        ''' <param name="iPageCnt"></param>
        ''' <param name="emergencyCon"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetEmergencyConData(ByVal iPageCnt As Integer, ByVal emergencyCon As Business.Invoice.TO.RecuperationEmergencySyoteiDetail) As ArrayList
            Dim result As New ArrayList
            Dim index As Short

            ' D1 record for one detail row: the tag, a row label, three designated-disease
            ' name/date pairs, three emergency name/date pairs, twenty summary texts and four
            ' house-call/hospital fields, 38 fields in all.
            result.Add("D1")

            ' The label is the 1-based row number within the invoice followed by PAGESU, so row
            ' index 4 gives "5" plus PAGESU.
            result.Add(CStr(iPageCnt + 1) & PAGESU)

            For index = 1 To 3
                '傷病
                result.Add(emergencyCon.GetSyoteiWoundName(index))
                '開始日
                result.Add(DateUtil.ToJapaneseDate(emergencyCon.GetSyoteiStartDate(index)))
            Next

            For index = 1 To 3
                '傷病
                result.Add(emergencyCon.GetWoundName(index))
                '開始日
                result.Add(DateUtil.ToJapaneseDate(emergencyCon.GetStartDate(index)))
            Next

            ' Twenty summary entries, read with indexes 1 to 20, each become a separate column.
            For index = 1 To 20
                result.Add(emergencyCon.GetRecapitulation(index))
            Next

            '往診医療機関名　
            result.Add(emergencyCon.GetHouseCallMedicalInstitutionName)
            '往診日数　
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHouseCallDays))
            '[入院の場合]医療機関名
            result.Add(emergencyCon.GetMedicalInstitutionHospitalName)
            '日数　
            result.Add(StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHospitalDays))

            Return result
        End Function

        ''' <summary>
        ''' ページの出力作成機能
        ''' </summary>
        ''' <param name="iTotalPage"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim result As New ArrayList

            ' The T1 record carries the total page count supplied by the caller, the same on every
            ' page, added as an Integer rather than as text.
            result.Add("T1")
            result.Add(iTotalPage)

            Return result
        End Function



        ''' <summary>
        ''' 次ページメッセージ作成メソッド
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function SetNextPageMessage() As ArrayList
            Dim result As New ArrayList

            ' NEXTPAGEMESSAGE is Shared and public, so changing it alters the T2 text for every
            ' instance.
            result.Add("T2")
            result.Add(NEXTPAGEMESSAGE)

            Return result
        End Function


        ''' <summary>
        ''' ヘッダーラベル情報
        ''' </summary>
        ''' <param name="styleInvoice"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
            Dim basic As Business.Invoice.TO.BasicInfo
            Dim result As New ArrayList

            basic = styleInvoice.GetBasicInfo
            Dim styleno As String

            styleno = basic.GetStyleNo

            result.Add("H5")

            ' The style number picks the state-category label: the first list gets the care-need
            ' label and the second gets the support-need label.
            Select Case styleno
                '--------要介護状態区分
                Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"

                    result.Add("要介護状態区分")

                    '--------要支援状態区分
                Case "14", "15", "16", "17", "19", "21", "23"

                    result.Add("要支援状態区分")

                ' Any other style leaves the record with only its tag, one field shorter than in
                ' the other cases.
                Case Else

            End Select

            Return result
        End Function


    End Class

End Namespace
