' Builds the CSV for the recuperation emergency-treatment sheet from a list of invoices. CreateCsv
' writes one header record and then, for each invoice that has emergency detail rows, opens a page
' block every four rows. Each block holds the H1 basic, H5 label, H2 total, H3 supply, H4
' emergency and T1 page records, plus T2 when more blocks of that invoice follow. One D1 record is
' added per detail row. The Set and Get helpers each return one record as an ArrayList whose first
' item is its record tag. The file is written only if at least one invoice had detail rows.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class RecuperationReportWrite
    ''' <summary>
    ''' ページ目を表す語句
    ''' </summary>
    ''' <remarks></remarks>
    Private PAGESU As String = "頁目"
    ''' <summary>
    ''' Shared across all instances, so changing it changes the T2 record of every writer;
    ''' SetNextPageMessage reads it each time it builds a record.
    ''' </summary>
    Public Shared NEXTPAGEMESSAGE As String = "次ページへ"
    Private filePath As String
    Private fileName As String
    ''' <summary>
    ''' The folder and file name are only stored here; CreateCsv builds a new CsvWriter from them on
    ''' each call.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを生成する
    ''' </summary>
    ''' <param name="iSumPage">総ページ数</param>
    ''' <param name="styleInvoices">出力データ</param>
    Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList)
        ' Records are added to this writer as the loop runs and go to the file only through the
        ' single Write call at the end.
        Dim dataWrite As CsvWriter = New CsvWriter(filePath, fileName)
        Dim list As IList


        ' j counts detail rows within the current invoice and g counts the page blocks already
        ' opened for it; both go back to 0 after each invoice.
        Dim j As Integer = 0
        'レセプト印刷時の出力ページ
        Dim g As Integer = 0
        Dim SumPageCsv As Integer = 0

        Dim OptionStyleInvoice As Business.Invoice.OptionStyleInvoice = Nothing
        list = Nothing

        Dim arr As ArrayList

        Dim total As TotalInfo
        Dim totalList As IList = Nothing
        total = Nothing
        arr = New ArrayList
        '見出し情報をcsvに格納
        arr.Add("XML_ID=""Recuperation"" XML_File=""Recuperation.xml""")
        dataWrite.AddRecord(arr)

        ' Each item must be an OptionStyleInvoice. Any other type fails the DirectCast, the Catch
        ' ends the method, and nothing is written.
        ' No file is written when no invoice has an entry.
        Dim isOutput As Boolean = False
        For Each styleInvoice As Business.Invoice.IStyleInvoice In styleInvoices
            Try
                OptionStyleInvoice = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice)

                '緊急時治療管理の明細情報
                'RecuperationEmergency
                If OptionStyleInvoice.GetRecuperationEmergencyDetailList Is Nothing Then
                    ' A missing or empty detail list skips this invoice; the others are
                    ' still written.
                    Continue For
                End If
                If OptionStyleInvoice.GetRecuperationEmergencyDetailList.Count = 0 Then
                    Continue For
                End If
                isOutput = True
                list = DirectCast(OptionStyleInvoice.GetRecuperationEmergencyDetailList, IList)

                '出力するページ数
                'Recuperation(緊急）は最大4件
                If list.Count Mod 4 = 0 Then
                    SumPageCsv = CInt(list.Count / 4)
                Else
                    SumPageCsv = CInt(list.Count \ 4) + 1
                End If

                '緊急時治療管理の明細情報
                'RecuperationEmergencyDetail
                For Each eDetail As Business.Invoice.TO.RecuperationEmergencyDetail In list
                    ' A new page block opens before row 0, 4, 8 and so on. With 6 rows, blocks
                    ' open before the first and the fifth row.
                    If j Mod 4 = 0 Then
                        g = g + 1
                        '基本情報
                        dataWrite.AddRecord(SetBasicData(styleInvoice.GetBasicInfo()))

                        '見出しラベル
                        dataWrite.AddRecord(GetHeadLabelData(styleInvoice))
                        '合計情報データ
                        totalList = DirectCast(styleInvoice.GetTotalInfoList, IList)
                        ' Only the first total is used. An empty total list throws, and the error
                        ' is passed on to the caller.
                        total = DirectCast(totalList(0), TotalInfo)
                        dataWrite.AddRecord(SetTotalInfoData(total))

                        '供給情報データ。
                        dataWrite.AddRecord(SetSupplyInfoData(styleInvoice.GetBasicInfo()))

                        '緊急時情報データ
                        dataWrite.AddRecord(SetEmergencyDetailData(OptionStyleInvoice.GetRecuperationEmergency()))

                        'その他情報
                        'ページ数
                        dataWrite.AddRecord(GetPage(iSumPage))

                        'Recuperation の場合、1枚の用紙に記載する明細は最大4件
                        If g < SumPageCsv Then
                            '次ページへ
                            '次のCSVでページをまたぐ場合
                            dataWrite.AddRecord(SetNextPageMessage())
                        End If

                    End If
                    ' The D1 label comes from the row index, not the page number, so with 6 rows
                    ' the sixth row (j = 5) is labelled 6 followed by PAGESU.
                    dataWrite.AddRecord(SetEmergencyConData(j, eDetail))


                    j = j + 1
                Next

                ' Resetting here makes the next invoice open a fresh page block at its first row
                ' and restart its row labels at 1.
                j = 0
                g = 0
            Catch ex As InvalidCastException When Not TypeOf styleInvoice Is Business.Invoice.OptionStyleInvoice
                ' An invoice of a style without this sheet ends the method, so no file is
                ' written. Any other error is passed on to the caller.
                Exit Sub
            End Try
        Next

        'CSVの書き込み実行
        If isOutput Then dataWrite.Write()
    End Sub

    '基本情報
    Public Function SetBasicData(ByVal basic As BasicInfo) As ArrayList
        ' Builds the H1 record; the style names come from the identification-number lookup for the
        ' invoice's style and service month.
        Dim arr As New ArrayList
        Dim office As Office
        Dim user As Business.Ledger.MUser.TO.User
        Dim data As New DataRecuperation

        Dim name As IdentificationNo

        '基本データ
        arr.Add("H1")

        office = basic.GetOffice
        user = basic.GetUser
        name = data.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceYmm)

        'データの設定
        '負担者等の名称
        arr.Add(name.GetStyleFullName)
        arr.Add(name.GetStyleSubName)
        arr.Add(name.GetStyleName)

        arr.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm))
        '負担者番号
        For index As Short = 1 To 3
            arr.Add(basic.GetDefrayerNo(index))
            arr.Add(basic.GetBeneficiaryNo(index))
        Next
        arr.Add(user.GetInsuranceNo)
        arr.Add(office.GetOfficeNo)

        'ID
        arr.Add(user.GetInsuredNo)
        '名前などの氏名、性別、生年月日
        'フリガナが全角23文字より多い場合は、全角46文字に切り捨てる
        arr.Add(Util.StringConverter.LeftB(user.GetHurigana, 46))
        '氏名が全角23文字より多い場合は、全角46文字に切り捨てる
        arr.Add(Util.StringConverter.LeftB(user.GetName, 46))
        arr.Add(Util.DateUtil.ToJapaneseDate(user.GetBirthDay))
        arr.Add(user.GetGenderName)
        '要介護状態区分
        arr.Add(basic.GetCareStateName)

        ' 32.旧措置者等の経過措置率の対象となるか
        If basic.GetStyleNo.Equals("08") Then
            arr.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure))
        Else
            arr.Add(String.Empty)
        End If

        arr.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))
        arr.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))

        Return arr
    End Function

    '合計情報
    Private Function SetTotalInfoData(ByVal total As TotalInfo) As ArrayList
        Dim arr As New ArrayList

        '基本データ
        arr.Add("H2")

        '保険単位数
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice))
        '利用者負担率
        arr.Add("10.00")
        '保険請求額
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed))

        '利用者負担額
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount))

        '公費数３分ループ
        For index As Short = 1 To 3
            '単位数
            arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(index)))
            '給付額
            arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(index)))
            '利用者負担額
            arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(index)))
        Next
        Return arr
    End Function

    '保険請求額集計表、特定入所者費用集計表
    Private Function SetSupplyInfoData(ByVal supplyInfo As BasicInfo) As ArrayList
        Dim arr As New ArrayList

        '基本データ
        arr.Add("H3")

        '保険給付率（未使用）
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate))

        ' The three benefit rates follow the insurance benefit rate, so an H3 record always has
        ' the tag and four values.
        For index As Short = 1 To 3
            '自己負担給付率
            arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(index)))
        Next
        Return arr
    End Function

    '緊急時治療管理(緊急時治療管理)
    Private Function SetEmergencyDetailData(ByVal emergencyDetail As RecuperationEmergency) As ArrayList
        ' Builds the H4 record as the tag plus nine values. The record is built from the
        ' invoice-level emergency summary, not from a detail row, so every page block of one
        ' invoice repeats the same H4 record.
        Dim arr As New ArrayList

        '基本データ
        arr.Add("H4")
        '緊急時治療管理小計
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySubTotal))
        '単位・回数／治療管理（緊急加算）
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyUnits))
        '単位・回数／治療管理（緊急加算日数）
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyDays))
        '単位・回数／リハビリテーション科加算
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRehabilitationUnits))
        '単位・回数／手技
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentUnits))
        '単位・回数／手術
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetOperationUnits))

        '単位・回数／麻酔
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetAnesthetizingUnits))
        '単位・回数／放射線治療管理
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRadiationTherapyUnits))

        '緊急時治療管理合計
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyTotal))
        Return arr
    End Function

    '緊急時治療管理(緊急時治療管理 ).	0～3件	3件×110バイト	0以外

    '明細情報（明細・合計を出力する）
    Private Function SetEmergencyConData(ByVal iPageCnt As Integer, ByVal emergencyCon As RecuperationEmergencyDetail) As ArrayList
        ' Builds a D1 record of 32 columns: the tag, the row label, three disease-name and
        ' start-date pairs, twenty detail cells, then two name-and-days pairs.
        Dim arr As New ArrayList

        '基本データ
        arr.Add("D1")
        '頁
        arr.Add(iPageCnt + 1 & PAGESU)
        ' The names and start dates are interleaved as name 1, date 1, name 2 and so on.
        For index As Short = 1 To 3
            '傷病名称
            arr.Add(emergencyCon.GetWoundName(index))
            '開始年月日
            arr.Add(Util.DateUtil.ToJapaneseDate(emergencyCon.GetStartDate(index)))
        Next index
        For index As Short = 1 To 20
            'レコード明細
            arr.Add(emergencyCon.GetRecapitulation(index))
        Next index
        '在宅診療機関名称
        arr.Add(emergencyCon.GetHouseCallMedicalInstitutionName())
        '日数
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHouseCallDays))
        '医療機関・入院先名称
        arr.Add(emergencyCon.GetMedicalInstitutionHospitalName())
        '日数
        arr.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHospitalDays))
        Return arr

    End Function
    ''' <summary>
    ''' Builds a T1 record holding the tag and the total page count, stored as an Integer rather
    ''' than formatted text.
    ''' </summary>
    Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
        Dim arrList As New ArrayList

        arrList.Add("T1")
        arrList.Add(iTotalPage)

        Return arrList
    End Function

    Public Function SetNextPageMessage() As ArrayList
        Dim arr As New ArrayList
        arr.Add("T2")
        arr.Add(NEXTPAGEMESSAGE)
        Return arr
    End Function
    ''' <summary>
    ''' 見出しラベルデータを作成します。
    ''' </summary>
    ''' <param name="styleInvoice"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHeadLabelData(ByVal styleInvoice As Business.Invoice.IStyleInvoice) As ArrayList
        Dim list As ArrayList = New ArrayList
        Dim basic As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
        Dim StyleNo As String = basic.GetStyleNo

        list.Add("H5")

        ' A style outside both lists gets an H5 record holding only its tag and no label text.
        Select Case StyleNo
            Case "03", "04", "05", "06", "18", "20", "22", "25", "08", "09", "10"
                list.Add("要介護状態区分")
            Case "14", "15", "16", "17", "19", "21", "23"
                list.Add("要支援状態区分")
        End Select
        Return list
    End Function
End Class
End Namespace
