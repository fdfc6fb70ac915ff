' Builds the CSV behind the invoice list report from a list of IStyleInvoice objects, twenty per
' page. CreateCsv works out the page count first. Before every twentieth entry it writes an H1
' header and a T1 page-count record, then one D1 detail record per entry. GetHead and GetDetail
' read each entry's basic information and total collection. GetDetail pads absent blocks with
' empty strings so every D1 record has the same width.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

    Public Class InvoiceListReportWrite


        ' CSV出力パス
        Private filePath As String

        ' CSV出力ファイル名
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub



        ''' <summary>
        ''' Every item in styles must be an IStyleInvoice, since For Each casts each one. The date
        ''' is read once, so every page header carries the same value.
        ''' </summary>
        Public Sub CreateCsv(ByVal styles As IList)

            Dim outcsv As New CsvWriter(filePath, fileName)
            Dim iTotalCount As Integer = 0
            Dim iTotalPage As Integer = 0
            Dim _datetime As Date = Date.Now
            ' The page count is the ceiling of Count / 20: 40 entries give 2, 45 give 45 \ 20 + 1
            ' = 3, and an empty list gives 0. With an empty list no record is added before Write.
            If styles.Count Mod 20 = 0 Then
                iTotalPage = styles.Count / 20
            Else
                iTotalPage = styles.Count \ 20 + 1
            End If

            For Each style As IStyleInvoice In styles
                ' iTotalCount counts entries already written, so headers go before entries 1, 21,
                ' 41 and so on. With 45 entries the file holds three H1/T1 pairs.
                If iTotalCount Mod 20 = 0 Then
                    ' ヘッダ設定
                    outcsv.AddRecord(Me.GetHead(style, _datetime))
                    outcsv.AddRecord(GetPage(iTotalPage))
                End If
                ' 明細項目
                outcsv.AddRecord(Me.GetDetail(style))
                iTotalCount = iTotalCount + 1
            Next

            outcsv.Write()

        End Sub

        ''' <summary>
        ''' ヘッダ行データを取得/設定する
        ''' </summary>
        ''' <param name="style">請求書</param>
        ''' <returns>配列</returns>
        ''' <remarks></remarks>
        Public Function GetHead(ByVal style As IStyleInvoice, ByVal sysdate As Date) As ArrayList

            Dim array As New ArrayList
            Dim basicInfo As BasicInfo = style.GetBasicInfo()
            Dim inst As New SenderDataListController
            ' The style name comes from the identification-number master, looked up by the entry's
            ' style number and service month. Each page header uses the first entry of that page,
            ' so headers differ when entries do.
            Dim identify As IdentificationNo = inst.GetIdentificationNo(basicInfo.GetStyleNo(), basicInfo.GetServiceYmm)

            array.Add("H1")
            array.Add(basicInfo.GetOfficeNo)
            array.Add(identify.GetStyleName)
            array.Add(DateUtil.ToJapaneseDate(sysdate))

            Return array
        End Function

        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim array As New ArrayList
            ' Every page gets the same T1 record, which carries the total page count rather than
            ' the current page number.
            array.Add("T1")
            array.Add(iTotalPage)

            Return array
        End Function

        Public Function GetDetail(ByVal style As IStyleInvoice) As ArrayList
            Dim array As New ArrayList
            Dim basicInfo As BasicInfo = style.GetBasicInfo()
            Dim totalCollection As TotalCollection = style.GetTotalCollection()
            ' Every D1 record has 23 fields: the tag, service month, insured and insurance
            ' numbers, user name, three totals, three public-expense claims and the user burden.
            ' Six specific-entrant fields and five trading-volume fields follow, blank when
            ' absent.
            array.Add("D1")
            array.Add(DateUtil.ToJapaneseMonth(basicInfo.GetServiceYmm))
            array.Add(basicInfo.GetInsuredNo)
            array.Add(basicInfo.GetInsuranceNo)
            Dim strUserName As String = basicInfo.GetUser.GetName()

            ' 13桁を超える場合は13桁に切り詰める
            If strUserName.Length > 13 Then
                ' A 15-character name keeps only its first 13 characters; names of 13 or fewer
                ' pass unchanged.
                strUserName = strUserName.Substring(0, 13)
            End If

            array.Add(strUserName)
            array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetUnitNumberTotal))
            array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetCostAmountTotal))
            array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetAmountClaimed))

            ' Indexes 1 to 3 select the three public-expense slots, which are written in that
            ' order.
            For i As Short = 1 To 3
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetPublicExpenseAmountClaimed(i)))
            Next
            array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetUserWeightedAmountTotal))

            ' The two branches test opposite conditions, so exactly one runs and the six columns
            ' are always present.
            If totalCollection.IsImprisonedPerson Then
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedCostAmountTotal))
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedPersonAmountClaimed))
                For i As Short = 1 To 3
                    array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedPublicExpensePersonAmountClaimed(i)))
                Next
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedUserWeightedAmountTotal))
            ElseIf Not totalCollection.IsImprisonedPerson Then
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
            End If

            ' The trading-volume block is filled only when the trading volume is non-zero; the
            ' amounts themselves are not checked.
            If Not totalCollection.GetTradingVolume = 0 Then
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumeAmountClaimed))
                For i As Short = 1 To 3
                    array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumePublicExpenseAmountClaimed(i)))
                Next
                array.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumeUserWeightedAmountTotal))
            ElseIf totalCollection.GetTradingVolume = 0 Then
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
                array.Add(String.Empty)
            End If

            Return array
        End Function
    End Class
End Namespace
