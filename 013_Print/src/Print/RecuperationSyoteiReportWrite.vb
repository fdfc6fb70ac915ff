' Writes the recuperation emergency-treatment report as CSV: one record naming the XML layout,
' then page blocks for each invoice that has detail entries. CreateCsv drives the output. For
' every third detail of an invoice it starts a page with the H1, H5, H2, H3 and H4 records from
' the helper methods and a T1 page-number record. Unless it is that invoice's last page, it also
' adds a T2 continuation record. Each detail then gets a D1 record. Page numbers are shared across
' invoices and with the caller through the ByRef iPageNum counter, which only GetPage advances.
Imports System.Collections
Imports System.IO
Imports System.Windows.Forms
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.ControlMaster.TO
Namespace Print
    ''' <summary>
    ''' Holds only the output path and file name given to the constructor; each CreateCsv call
    ''' builds its own CsvWriter from them.
    ''' </summary>
    Public Class RecuperationSyoteiReportWrite
        
        '次ページへ内容
        Public Shared NEXTPAGEMESSAGE As String = "次ページへ"
        '頁目
        Private PAGESU As String = "頁目"

        '出力先パス
        Private filePath As String
        '出力ファイル名
        Private fileName As String

        '*****************************************************************
        'メソッド名 : コンストラクタ
        '処理概要   : ファイルクラスにパス,ファイル名の設定
        '*****************************************************************
        Public Sub New(ByVal path As String, ByVal file As String)

            Me.filePath = path
            Me.fileName = file

        End Sub

        '*****************************************************************
        'メソッド名 : CreateCsv
        '処理概要   : CSV作成メソッド
        '*****************************************************************
        Public Sub CreateCsv(ByVal iSumPage As Integer, ByVal styleInvoices As IList, ByRef iPageNum As Integer)

            ' Records are only collected through AddRecord; Write is called once, after every
            ' invoice has been processed.
            Dim csvWrite As New CsvWriter(Me.filePath, Me.fileName)

            ' index counts details within the current invoice and decides where pages break;
            ' iPageCnt counts the pages already started for that invoice. Both are reset after
            ' each invoice.
            Dim index As Integer = 0
            Dim iPageCnt As Integer = 0
            ' Number of pages the current invoice needs, at three details per page.
            Dim iNextPage As Integer = 0

            Dim styleInvoice As OptionStyleInvoice = Nothing
            Dim syoteiDetailList As IList = Nothing

            Dim total As TotalInfo = Nothing

            '基本情報セット
            Dim header As New ArrayList()
            ' The first record names the XML layout used with this CSV; it is added before any
            ' invoice is looked at.
            header.Add("XML_ID=""RecuperationSyotei"" XML_File=""RecuperationSyotei.xml""")

            csvWrite.AddRecord(header)


            '情報を各種類ごとにまとめる
            ' No file is written when no invoice has an entry.
            Dim isOutput As Boolean = False
            ' Every element must be an OptionStyleInvoice, or DirectCast throws
            ' InvalidCastException. The Catch only rethrows it, so one wrong element stops the
            ' whole report before Write is reached.
            For Each styleInvoiceTemp As IStyleInvoice In styleInvoices

                Try
                    styleInvoice = DirectCast(styleInvoiceTemp, OptionStyleInvoice)

                    ' An invoice with no detail list is skipped without setting isOutput.
                    If styleInvoice.GetRecuperationEmergencySyoteiDetailList() Is Nothing Then Continue For

                    '明細情報が0件の場合は出力しない
                    If styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count = 0 Then Continue For
                    isOutput = True

                    syoteiDetailList = styleInvoice.GetRecuperationEmergencySyoteiDetailList()

                    ' Rounds the page count up: 6 details give 6 / 3 = 2 pages, and 7 details give
                    ' 7 \ 3 + 1 = 3 pages.
                    If syoteiDetailList.Count Mod 3 = 0 Then
                        iNextPage = syoteiDetailList.Count / 3
                    Else
                        iNextPage = (syoteiDetailList.Count \ 3) + 1
                    End If

                    For Each syoteiDetail As RecuperationEmergencySyoteiDetail In syoteiDetailList

                        ' A page starts at details 0, 3, 6 and so on, so each page holds up to
                        ' three D1 records after its header records.
                        If index Mod 3 = 0 Then

                            'データ行１レコードを作成
                            iPageCnt = iPageCnt + 1

                            csvWrite.AddRecord(Me.SetBasicData(styleInvoiceTemp.GetBasicInfo()))
                            csvWrite.AddRecord(Me.GetHeadLabelData(styleInvoiceTemp))
                            ' Only the first TotalInfo is printed, so the invoice's total list
                            ' must hold at least one entry.
                            total = DirectCast(styleInvoiceTemp.GetTotalInfoList()(0), TotalInfo)
                            csvWrite.AddRecord(Me.SetTotalInfoData(total))
                            csvWrite.AddRecord(Me.SetSupplyInfoData(styleInvoiceTemp.GetBasicInfo()))
                            ' The H4 summary comes from the invoice's single emergency record and
                            ' is repeated on every page, like the other header records.
                            csvWrite.AddRecord(Me.SetEmergencyDetailData(styleInvoice.GetRecuperationEmergencySyotei()))
                            ' GetPage advances the shared iPageNum, so each page gets the next
                            ' number across all invoices, not just within this one.
                            csvWrite.AddRecord(Me.GetPage(iSumPage, iPageNum))
                            ' With 7 details, pages 1 and 2 get the T2 record; page 3 does not,
                            ' because there iPageCnt equals iNextPage.
                            If iPageCnt < iNextPage Then
                                csvWrite.AddRecord(Me.SetNextPageMessage())
                            End If

                        End If


                        '明細2セット
                        csvWrite.AddRecord(Me.SetEmergencyConData(index, syoteiDetail))


                        '出力件数をカウントアップ
                        index = index + 1

                    Next

                    ' Resetting here makes the next invoice start a new page and restart its
                    ' detail labels at 1, while iPageNum keeps counting.
                    index = 0
                    iPageCnt = 0

                Catch ex As Exception
                    Throw
                End Try

            Next

            If isOutput Then csvWrite.Write()

        End Sub

        ''' <summary>
        ''' Builds the T1 record holding the total page count and the current page number. iPageNum
        ''' is incremented before it is added, so a counter of 0 yields page 1, and the caller sees
        ''' the new value.
        ''' </summary>
        Public Function GetPage(ByVal iTotalPage As Integer, ByRef iPageNum As Integer) As ArrayList
            Dim list As New ArrayList()

            list.Add("T1")
            list.Add(iTotalPage)
            iPageNum = iPageNum + 1
            list.Add(iPageNum)

            Return list

        End Function

        ''' <summary>
        ''' T2 record carrying the text of the public shared NEXTPAGEMESSAGE field; assigning that
        ''' field changes the text for every instance.
        ''' </summary>
        Public Function SetNextPageMessage() As ArrayList
            Dim list As New ArrayList()
            list.Add("T2")
            list.Add(NEXTPAGEMESSAGE)
            Return list

        End Function

        '*****************************************************************
        'メソッド名 : SetBasicData
        '処理概要   : 請求書ヘッダーのレコード情報を設定します
        '*****************************************************************
        Public Function SetBasicData(ByVal basic As BasicInfo) As ArrayList

            Dim list As New ArrayList

            Dim identification As IdentificationNo
            Dim officeInfo As Business.Ledger.MOffice.TO.Office
            Dim userInfo As Business.Ledger.MUser.TO.User

            Dim oRecuperationSyoteiData As New DataRecuperationSyotei
            officeInfo = basic.GetOffice()
            userInfo = basic.GetUser()
            ' The style names come from this lookup on the invoice's style number and month. The
            ' lookup must find an entry, because its members are read below without a Nothing
            ' check.
            identification = oRecuperationSyoteiData.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceYmm())

            'レコード識別
            list.Add("H1")
            '書式フル名称（被保険者記録票）
            list.Add(identification.GetStyleFullName())
            '書式サブ名称
            list.Add(identification.GetStyleSubName())
            '書式帳票名
            list.Add(identification.GetStyleName())
            '対象年
            list.Add(Util.StringConverter.ToServiceSubjectYears(basic.GetServiceYmm()))

            '請求者情報（１～３）
            For index As Short = 1 To 3
                '請求者番号
                list.Add(basic.GetDefrayerNo(index))
                '受給者番号
                list.Add(basic.GetBeneficiaryNo(index))
            Next

            '保険者・事業所情報
            list.Add(userInfo.GetInsuranceNo())
            list.Add(officeInfo.GetOfficeNo())

            '被保険者情報
            list.Add(userInfo.GetInsuredNo())
            ' The reading and the name are both passed through LeftB with 46 as the limit.
            list.Add(Util.StringConverter.LeftB(userInfo.GetHurigana(), 46))
            list.Add(Util.StringConverter.LeftB(userInfo.GetName(), 46))
            list.Add(Util.DateUtil.ToJapaneseDate(userInfo.GetBirthDay()))
            list.Add(userInfo.GetGenderName())
            list.Add(basic.GetCareStateName())
            '旧措置者であれば"旧措置者"と表示する
            If basic.GetStyleNo().Equals("08") Then
                list.Add(Util.StringConverter.ToOldMeasureException(basic.GetOldMeasure()))
            Else
                list.Add(String.Empty)
            End If

            list.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))
            list.Add(Util.DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))

            Return list

        End Function

        '*****************************************************************
        'メソッド名 : SetTotalInfoData
        '処理概要   : 合計金額情報
        '*****************************************************************
        Private Function SetTotalInfoData(ByVal total As TotalInfo) As ArrayList
            Dim contents As New ArrayList
            'レコード識別
            contents.Add("H2")
            '単位数単価
            contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUnitPrice()))
            '地域単価
            Dim iAreaUnitPrice As String
            ' The area unit price is always written as the fixed text "10.00", not taken from the
            ' totals.
            iAreaUnitPrice = "10.00"
            contents.Add(iAreaUnitPrice)

            '請求額
            contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeAmountClaimed()))
            '利用者加重額
            contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetInsuranceTradingVolumeUserWeightedAmount()))

            '[公費情報]
            Dim publicExpenseId As Short
            ' Three public-expense slots of three fields each, so every H2 record has 14 fields:
            ' the tag, four insurance fields and nine public-expense fields.
            For publicExpenseId = 1 To 3
                '単位数単価
                contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUnitPrice(publicExpenseId)))
                '請求額
                contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeAmountClaimed(publicExpenseId)))
                '利用者加重額
                contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(total.GetPublicExpenseTradingVolumeUserWeightedAmount(publicExpenseId)))
            Next

            Return contents

        End Function

        '*****************************************************************
        'メソッド名 : SetSupplyInfoData
        '処理概要   : 給付額情報設定
        '*****************************************************************
        Private Function SetSupplyInfoData(ByVal supplyInfo As BasicInfo) As ArrayList
            Dim contents As New ArrayList

            'レコード識別
            contents.Add("H3")
            '保険対象　給付率 
            contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetInsureBenefitRate()))
            '[公費情報] 
            '給付率
            For publicExpenseId As Short = 1 To 3
                ' H3 holds the tag, the insurance benefit rate and one benefit rate for each of
                ' the three public-expense slots, five fields in all.
                contents.Add(Util.StringConverter.ToCommaEditZeroToSpace(supplyInfo.GetBenefitRate(publicExpenseId)))
            Next

            Return contents

        End Function

        '*****************************************************************
        'メソッド名 : SetEmergencyDetailData
        '処理概要   : 緊急時施設療養情報設定
        '*****************************************************************
        Private Function SetEmergencyDetailData(ByVal emergencyDetail As RecuperationEmergencySyotei) As ArrayList

            ' H4 is the tag plus twelve values in fixed positions, each formatted by
            ' ToCommaEditZeroToSpace.
            Return New ArrayList From {
                "H4",
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySyoteiSubTotal()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatMentEmergencySyoteiUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySyoteiDays()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencySubTotal()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatMentEmergencyUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyDays()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRehabilitationUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetOperationUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetAnesthetizingUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetRadiationTherapyUnits()),
                Util.StringConverter.ToCommaEditZeroToSpace(emergencyDetail.GetTreatmentEmergencyTotal())
            }

        End Function

        '*****************************************************************
        'メソッド名 : SetEmergencyConData
        '処理概要   : 緊急時施設療養明細情報設定
        '*****************************************************************
        Private Function SetEmergencyConData(ByVal iPageCnt As Integer, ByVal emergencyCon As RecuperationEmergencySyoteiDetail) As ArrayList

            Dim conList As New ArrayList
            conList.Add("D1")
            ' The label is the 1-based detail number within the invoice followed by PAGESU.
            conList.Add(iPageCnt + 1 & Me.PAGESU)

            ' Fixed slot counts keep every D1 record the same width. It holds 3 Syotei wound name
            ' and date pairs, 3 wound name and date pairs, 20 recapitulation lines and 4
            ' house-call and hospital fields, 38 fields in all.
            For iSeq As Short = 1 To 3
                conList.Add(emergencyCon.GetSyoteiWoundName(iSeq))
                conList.Add(Util.DateUtil.ToJapaneseDate(emergencyCon.GetSyoteiStartDate(iSeq)))
            Next

            For iSeq As Short = 1 To 3
                conList.Add(emergencyCon.GetWoundName(iSeq))
                conList.Add(Util.DateUtil.ToJapaneseDate(emergencyCon.GetStartDate(iSeq)))
            Next

            For iSeq As Short = 1 To 20
                conList.Add(emergencyCon.GetRecapitulation(iSeq))
            Next

            conList.Add(emergencyCon.GetHouseCallMedicalInstitutionName())
            conList.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHouseCallDays()))
            conList.Add(emergencyCon.GetMedicalInstitutionHospitalName())
            conList.Add(Util.StringConverter.ToCommaEditZeroToSpace(emergencyCon.GetHospitalDays()))

            Return conList

        End Function

        '*****************************************************************
        '概要:書式区分に基づくヘッダーラベルの設定（緊急時対応医療拡充加算付き）
        '引数:styleInvoice 請求書情報
        '戻値:ヘッダーラベル情報
        '*****************************************************************
        Private Function GetHeadLabelData(ByVal styleInvoice As IStyleInvoice) As ArrayList
            Dim contents As New ArrayList
            Dim styleNo As String = styleInvoice.GetBasicInfo().GetStyleNo()
            contents.Add("H5")
            ' Styles in the first group get the 要介護状態区分 label and the second group gets 要支援状態区分.
            ' Any other style number produces an H5 record holding only its tag.
            Select Case styleNo
                Case "03", "04", "05", "29", "06", "18", "20", "22", "25", "08", "09", "31", "10"
                    contents.Add("要介護状態区分")
                Case "14", "15", "16", "30", "17", "19", "21", "23"
                    contents.Add("要支援状態区分")
            End Select

            Return contents
        End Function

    End Class
End Namespace
