' Turns style-level benefit records into a tagged CSV for the benefit report layout. CreateCsv
' first counts the total pages across all styles. It then writes, for each page of each style, a
' block of records: T4 with the page total, H1 with the basic header, T1 with the tail labels,
' then up to 35 D1 detail rows. A T3 overflow record separates the pages of one style, and a T2
' totals record closes each style. One more T4 ends the file. The Get* builders each return one
' record as an ArrayList, tagged in its first column.
#Region "インポート"
Imports Business.Benefit.TO
#End Region

Namespace Print
    Public Class BenefitReportWrite

#Region "変数宣言"

        ''' <summary>
        ''' ファイルパス
        ''' </summary>
        ''' <remarks></remarks>
        Private filePath As String

        ''' <summary>
        ''' ファイル名
        ''' </summary>
        ''' <remarks></remarks>
        Private fileName As String

#End Region

#Region "コンストラクタ"

        ''' <summary>
        ''' インスタンスを生成します
        ''' </summary>
        ''' <param name="path"></param>
        ''' <param name="file"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal path As String, ByVal file As String)

            'ファイルパス設定
            filePath = path
            'ファイル名設定
            fileName = file

        End Sub

#End Region

#Region "CSV作成処理"

        ''' <summary>
        ''' CSV作成処理
        ''' </summary>
        ''' <param name="styleBenefitsList">給付管理票一覧（スタイル単位）</param>
        ''' <remarks></remarks>
        Public Sub CreateCsv(ByVal styleBenefitsList As IList)

            'CSVファイルクラス
            Dim writer As New CsvWriter(filePath, fileName)

            ' iRows counts the detail rows on the current page and is reset for each style. When
            ' it passes 34, a page holds 35 rows and a new page block starts.
            Dim iRows As Integer = 0
            Dim iTotalPage As Integer = 0
            Dim countDetailList As IList
            Dim detailInfoList As IList

            '全ページ数計算
            For Each countBenefit As Business.Benefit.IStyleBenefit In styleBenefitsList
                ' Each style starts on a fresh page, so its pages are rounded up on their own. For
                ' example, 70 details give 70 / 35 = 2 pages, 36 give 36 \ 35 + 1 = 2, and 0 give
                ' 0. The sum is the value written into every T4 record.
                countDetailList = countBenefit.GetDetailInfoList()
                If countDetailList.Count Mod 35 = 0 Then
                    ' The Count is an exact multiple of 35 here, so the floating division converts
                    ' back to a whole number of pages.
                    iTotalPage += CInt(countDetailList.Count / 35)
                Else
                    iTotalPage += countDetailList.Count \ 35 + 1
                End If
            Next

            ' The records of each style are written in the order the styles appear in the input
            ' list. The headers and tails are rebuilt from the same style object for every page.
            Dim styleBenefit As Business.Benefit.IStyleBenefit

            'データ取得部
            For Each styleBenefit In styleBenefitsList

                ' A style with no detail rows gets no T4, H1 or T1 block. Its T2 tail record is
                ' still written after the empty loop.
                detailInfoList = styleBenefit.GetDetailInfoList()

                '行番号を初期化
                iRows = 0

                ' For 40 details, rows 0 to 34 go on the first page. At row 35 a T3 record is
                ' written, then a new T4, H1 and T1, and rows 35 to 39 fill the second page.
                For Each detailInfo As BenefitDetailInfo In detailInfoList

                    '1ページの明細行数を超えた時
                    If iRows > 34 Then
                        ' This test is only reached after at least 36 rows of the same style. In
                        ' that case the T3 "next page" record comes before the repeated header of
                        ' the following page.
                        If detailInfoList.Count <> 1 Then
                            'オーバーフローデータ設定
                            writer.AddRecord(SetOverflow())
                        End If
                        '行番号を初期化
                        iRows = 0
                    End If

                    'ページの最初の明細行ならば
                    If iRows = 0 Then
                        'ページ設定
                        writer.AddRecord(GetPage(iTotalPage))
                        '基本部（ヘッダ部）設定
                        writer.AddRecord(GetHead(styleBenefit))
                        'テール部（ヘッダ部）設定
                        writer.AddRecord(GetTailHeader(styleBenefit))
                    End If

                    '明細部設定
                    writer.AddRecord(GetDetail(iRows, detailInfo))

                    '行番号インクリメント
                    iRows += 1
                Next

                'テール部設定
                writer.AddRecord(GetTail(styleBenefit))
            Next

            'ページ設定
            writer.AddRecord(GetPage(iTotalPage))

            '出力
            writer.Write()

        End Sub

        ''' <summary>
        ''' 基本部(ヘッダ部)を取得します
        ''' </summary>
        ''' <param name="styleBenefit">給付管理票（スタイル単位）</param>
        ''' <remarks></remarks>
        Private Function GetHead(ByVal styleBenefit As Business.Benefit.IStyleBenefit) As ArrayList

            '基本（ヘッダ部）情報（TO）
            Dim basicInfo As BenefitBasicInfo = styleBenefit.GetBasicInfo()
            '終端情報（TO）
            Dim terminalInfo As BenefitTerminalInfo = styleBenefit.GetTerminalInfo()

            'データ取得用
            Dim masterData As New Data

            ' The style's full name is looked up by style number together with the service month.
            ' The name can therefore differ between months for the same style.
            Dim identification As Business.ControlMaster.TO.IdentificationNo _
                = masterData.GetIdentificationNo(basicInfo.GetStyleNo(), basicInfo.GetServiceMonth())

            'List定義
            Dim head As New ArrayList
            ' H1 always carries 24 columns. Both branches of the care-state test and of the
            ' address test add the same number of values, which keeps later columns in the same
            ' position.
            head.Add("H1")
            head.Add(basicInfo.GetMakingDivisionName())
            head.Add(identification.GetStyleFullName())
            head.Add(Util.StringConverter.ToServiceSubjectYears(basicInfo.GetServiceMonth()))
            head.Add(basicInfo.GetUser().GetInsuranceNo())
            ' The free-text fields are cut with LeftB: 48 for the names here, 42 for the office
            ' name and 32 in detail rows. This keeps each value within the width the layout
            ' allows.
            head.Add(Util.StringConverter.LeftB(basicInfo.GetUser().GetInsurance(basicInfo.GetServiceMonth()).GetInsuranceName(), 48))
            head.Add(basicInfo.GetUser().GetInsuredNo())
            head.Add(Util.StringConverter.LeftB(basicInfo.GetUser().GetHurigana(), 48))
            head.Add(Util.StringConverter.LeftB(basicInfo.GetUser().GetName(), 48))
            ' The birthday and the insurance start and end months are converted to Japanese-era
            ' text through Util.DateUtil before they are written.
            head.Add(Util.DateUtil.ToJapaneseDate(basicInfo.GetUser().GetBirthDay()))
            head.Add(basicInfo.GetUser().GetGenderName())
            head.Add(basicInfo.GetCareStateName())
            ' The supply limit amount is formatted by ToCommaEditZeroToZero, the same formatter
            ' used for every unit amount in D1 and T2.
            head.Add(Util.StringConverter.ToCommaEditZeroToZero(terminalInfo.GetAmountSuppliedLimit()))
            head.Add(Util.DateUtil.ToJapaneseMonth(basicInfo.GetUserInsuranceStartYmd()))

            '要介護状態区分コードが"06"の時は終了年月を空白とする
            If "06".Equals(basicInfo.GetCareStateCode()) Then
                head.Add(String.Empty)
            Else
                head.Add(Util.DateUtil.ToJapaneseMonth(basicInfo.GetUserInsuranceEndYmd()))
            End If

            head.Add(basicInfo.GetCreationTypeName())
            head.Add(basicInfo.GetOffice().GetOfficeNo())
            head.Add(basicInfo.GetChargeCareManagerNumber())
            head.Add(Util.StringConverter.LeftB(basicInfo.GetOffice().GetOfficeName(), 42))

            ' The office address takes three columns. When both address lines are filled, they go
            ' into the first two columns and the third is blank. When either line is empty, the
            ' first two are blank and the joined text goes into the third. For example, Address1
            ' "X" with an empty Address2 gives "", "", "X".
            If Not basicInfo.GetOffice().GetOfficeAddress().GetAddress1().Equals(String.Empty) _
            And Not basicInfo.GetOffice().GetOfficeAddress().GetAddress2().Equals(String.Empty) Then
                head.Add(basicInfo.GetOffice().GetOfficeAddress().GetAddress1())
                head.Add(basicInfo.GetOffice().GetOfficeAddress().GetAddress2())
                head.Add(String.Empty)
            Else
                head.Add(String.Empty)
                head.Add(String.Empty)
                head.Add(basicInfo.GetOffice().GetOfficeAddress().GetAddress1() _
                          & basicInfo.GetOffice().GetOfficeAddress().GetAddress2())
            End If

            ' The consignment office number and care manager number are added as they come, with
            ' no length cut.
            head.Add(basicInfo.GetConsignmentOfficeNo())
            head.Add(basicInfo.GetConsignmentChargeCareManagerNumber())

            Return head
        End Function

        ''' <summary>
        ''' 明細部を取得します
        ''' </summary>
        ''' <param name="ActiveCnt"></param>
        ''' <param name="detailInfo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal ActiveCnt As Integer, ByVal detailInfo As BenefitDetailInfo) As ArrayList

            '出力内容設定
            Dim detailList As New ArrayList
            ' D1 has seven columns: the tag, the service office name, office number, business
            ' office type, service kind name, kind code and planned units. The row index passed in
            ' is not written.
            detailList.Add("D1")
            detailList.Add(Util.StringConverter.LeftB(detailInfo.GetServiceOfficeName(), 32))
            detailList.Add(detailInfo.GetServiceOfficeNo())
            detailList.Add(detailInfo.GetBusinessOfficeTypeName())
            detailList.Add(Util.StringConverter.LeftB(detailInfo.GetServiceKindName(), 32))
            detailList.Add(detailInfo.GetServiceKindCode())
            detailList.Add(Util.StringConverter.ToCommaEditZeroToZero(detailInfo.GetSupplyPlanUnitage()))

            Return detailList
        End Function

        ''' <summary>
        ''' ページ部を取得します
        ''' </summary>
        ''' <param name="iTotalPage"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList

            ' T4 carries only the total page count, which is the same value in every T4 record of
            ' the file.
            Dim Page As New ArrayList
            Page.Add("T4")
            Page.Add(iTotalPage)

            Return Page
        End Function

        ''' <summary>
        ''' テール部(ヘッダ部)を取得します
        ''' </summary>
        ''' <param name="styleBenefit"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetTailHeader(ByVal styleBenefit As Business.Benefit.IStyleBenefit) As ArrayList

            '基本（ヘッダ部）情報（TO）
            Dim basicInfo As BenefitBasicInfo = styleBenefit.GetBasicInfo()

            Dim tail As New ArrayList
            ' T1 holds the two subtotal captions for the tail block. They are only printed for
            ' service months before 2006-04.
            tail.Add("T1")

            '2006年4月以降は指定と基準を区別して印字しない
            If CInt(basicInfo.GetServiceMonth()) >= 200604 Then
                tail.Add(String.Empty)
                tail.Add(String.Empty)
            Else
                tail.Add("指定サービス分小計")
                tail.Add("基準該当サービス分小計")
            End If

            Return tail
        End Function

        ''' <summary>
        ''' テール部を取得します
        ''' </summary>
        ''' <param name="styleBenefit"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetTail(ByVal styleBenefit As Business.Benefit.IStyleBenefit) As ArrayList

            '基本（ヘッダ部）情報（TO）
            Dim basicInfo As BenefitBasicInfo = styleBenefit.GetBasicInfo()
            '終端情報（TO）
            Dim terminalInfo As BenefitTerminalInfo = styleBenefit.GetTerminalInfo()

            Dim tail As New ArrayList
            ' T2 carries two subtotals and the planned unit total. It has the same month split as
            ' T1, so captions and figures appear together or not at all.
            tail.Add("T2")

            '2006年4月以降は指定と基準を区別して印字しない
            If CInt(basicInfo.GetServiceMonth()) >= 200604 Then
                tail.Add(String.Empty)
                tail.Add(String.Empty)
            Else
                tail.Add(Util.StringConverter.ToCommaEditZeroToZero _
                                                            (terminalInfo.GetSpecifiedServiceSubTotales()))
                tail.Add(Util.StringConverter.ToCommaEditZeroToZero _
                                               (terminalInfo.GetStandardPertinentServiceSubTotales()))
            End If

            ' The total planned units are written in every case, whatever the service month.
            tail.Add(Util.StringConverter.ToCommaEditZeroToZero _
                 (terminalInfo.GetSupplyPlanTotalUnits()))

            Return tail
        End Function

        ''' <summary>
        ''' オーバーフロー部を取得します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function SetOverflow() As ArrayList

            Dim overFlow As New ArrayList
            ' T3 carries only the next-page message from Util.StringConverter. It is written
            ' between the pages of one style, never after the last page.
            overFlow.Add("T3")
            overFlow.Add(Util.StringConverter.NextPageMessage)

            Return overFlow
        End Function

#End Region

    End Class
End Namespace
