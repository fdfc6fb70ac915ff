' Builds a list-style CSV of invoice totals from three separately typed lists: general invoices
' (IStyleInvoice), seven-type invoices (IStyleInvoiceSeven2) and SO invoices
' (IStyleInvoiceSevenSO). CreateCsv first asks CreatPage for the total page count. It then walks
' styleNoRank in its fixed order, sending styles 12 and 24 to the seven-type list, 28 to the SO
' list and every other entry to the general list. Each GetHead, GetPage and GetDetail overload
' returns one CSV record. H1 and T1 rows open a page, and at most 20 D1 rows follow each pair.
' Records reach the file through one Write call at the end.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports Business.Invoice
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Sender.DataSource
Imports Util
Imports Util.StringConverter
Imports Util.DateUtil
Imports Util.MsgUtil

Namespace Print
Public Class InvoiceListReportWrite

    Private filePath As String      ' ファイルパス
    Private fileName As String      ' ファイル名

    'スタイル順位リスト初期化
    Dim styleNoRank As ArrayList = New ArrayList(New String() {"03", "14", "27", _
                                                                "04", "15", "05", "16", "29", "30", "06", _
                                                                "17", "07", "19", "20", "21", "22", "23", "25", _
                                                                "12", "24", "28", "08", "09", "31", "10", _
                                                                ""})


    ''' <summary>
    ''' The constructor only stores the target folder and file name; nothing is opened or created
    ''' until CreateCsv runs.
    ''' </summary>
    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub


    ''' <summary>
    ''' スタイル別CSVを作成します。
    ''' </summary>
    ''' <param name="styles">明細一覧</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv(ByVal styles As IList, ByVal invoiceSevens As IList, ByVal invoiceSevenSos As IList)

        ' Records added below reach the file only through the Write call at the end of this
        ' method.
        Dim writer As CsvWriter = New CsvWriter(filePath, fileName)
        ' index is reset for each rank entry, so index Mod 20 is 0 on the first matching invoice
        ' of a style and on every 20th one after it.
        Dim index As Integer = 0        '用紙の行数をカウント。（最大20）

        ' Every T1 row carries this same total, so it must be known before any page is written;
        ' CreatPage computes it up front from all three lists.
        Dim iTotalPage As Integer = 0
        ' Taken once, so every H1 header in the file shows the same creation date even if writing
        ' runs past midnight.
        Dim createDate As DateTime = DateTime.Now
        '明細数から総ページ数を計算する
        iTotalPage = CreatPage(styles, invoiceSevens, invoiceSevenSos)
        '出力済みのスタイル番号を保持する
        Dim PrintList As IList = New ArrayList

        'スタイル別に明細をCSVへ書き込む
        Dim sd As String
        Dim FormNo28 As String = "18"
        Dim FormNo7 As String = "07"
        ' Output is grouped by style in rank order, not in list order; each list is scanned once
        ' for each rank entry.
        For Each sd In styleNoRank
            ' Style 07 is never matched directly. The rank slot holding 07 is rewritten to 18, so
            ' style-18 invoices are written at that position.
            If sd.Equals(FormNo7) Then sd = FormNo28

            ' Styles 12 and 24 are read only from invoiceSevens, and their rows use the
            ' InvoiceSevenBasicInfo2 overloads of GetHead and GetDetail.
            If sd.Equals("12") OrElse sd.Equals("24") Then
                index = 0
                For Each style As IStyleInvoiceSeven2 In invoiceSevens
                    If sd = style.GetInvoiceSevenBasicInfo.GetStyleNo Then
                        '設定情報が20件つど、もしくは新しい明細（設定情報）の１行目を書き込む時
                        If index Mod 20 = 0 OrElse PrintList.Contains(style.GetInvoiceSevenBasicInfo.GetStyleNo) = False Then 'index 予備計算
                            ' A header pair opens a page whenever index hits a multiple of 20. For
                            ' example, 45 style-12 invoices get headers before rows 1, 21 and 41,
                            ' which makes three pages.
                            writer.AddRecord(GetHead(style, createDate))
                            writer.AddRecord(GetPage(iTotalPage))
                            ' PrintList gains one entry per page, so it can hold the same style
                            ' number more than once; the code only ever calls Contains on it.
                            PrintList.Add(style.GetInvoiceSevenBasicInfo.GetStyleNo)
                        End If
                        writer.AddRecord(GetDetail(style))
                        index += 1
                    End If
                Next
            ElseIf sd.Equals("28") Then
                index = 0
                ' Style 28 is taken only from the SO list, with the same 20-row paging as the
                ' other branches.
                For Each style As IStyleInvoiceSevenSO In invoiceSevenSos
                    If sd = style.GetBasicInfo.GetStyleNo Then
                        '設定情報が20件つど、もしくは新しい明細（設定情報）の１行目を書き込む時
                        If index Mod 20 = 0 OrElse PrintList.Contains(style.GetBasicInfo.GetStyleNo) = False Then 'index 予備計算
                            writer.AddRecord(GetHead(style, createDate))
                            writer.AddRecord(GetPage(iTotalPage))
                            PrintList.Add(style.GetBasicInfo.GetStyleNo)
                        End If
                        writer.AddRecord(GetDetail(style))
                        index += 1
                    End If
                Next
            Else
                ' Every other rank entry, including the 07 slot now set to 18, is matched against
                ' the general invoice list.
                index = 0
                For Each style As IStyleInvoice In styles
                    If sd.Equals(FormNo7) Then sd = FormNo28
                    If sd = style.GetBasicInfo.GetStyleNo Then
                        '設定情報が20件つど、もしくは新しい明細（設定情報）の１行目を書き込む時
                        If index Mod 20 = 0 OrElse PrintList.Contains(style.GetBasicInfo.GetStyleNo) = False Then 'index 予備計算
                            writer.AddRecord(GetHead(style, createDate))
                            writer.AddRecord(GetPage(iTotalPage))
                            PrintList.Add(style.GetBasicInfo.GetStyleNo)

                        End If
                        writer.AddRecord(GetDetail(style))
                        index += 1
                    End If
                Next
            End If

        Next

        'ファイルに書き込む
        writer.Write()

    End Sub

    ''' <summary>
    ''' Builds the H1 row for a general invoice: office number, the style name looked up by style
    ''' number and service month, and the creation date in Japanese era form. A new
    ''' SenderDataListController is created for each header.
    ''' </summary>
    Public Function GetHead(ByVal style As IStyleInvoice, ByVal sysdate As Date) As ArrayList

        Dim items As New ArrayList()
        Dim invoice As Business.Invoice.TO.BasicInfo = style.GetBasicInfo
        Dim senderController As New SenderDataListController
        Dim identicationNo As IdentificationNo = senderController.GetIdentificationNo(invoice.GetStyleNo, invoice.GetServiceYmm)
        items.Add("H1")
        items.Add(invoice.GetOfficeNo)
        items.Add(identicationNo.GetStyleName)
        items.Add(DateUtil.ToJapaneseDate(sysdate))


        Return items
    End Function

    ''' <summary>
    ''' The T1 row holds the document-wide total page count, not the current page number; CreateCsv
    ''' writes it right after every H1 row.
    ''' </summary>
    Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
        Dim items As New ArrayList()
        items.Add("T1")
        items.Add(iTotalPage)
        Return items
    End Function
    ''' <summary>
    ''' Builds one D1 row for a seven-type invoice. The rank loop only acts as a guard: a style
    ''' number that is not in styleNoRank gets an empty list back. The claimed amount fills the
    ''' benefit-total column and then either the insured or the uninsured column.
    ''' </summary>
    Public Function GetDetail(ByVal style As IStyleInvoiceSeven2) As ArrayList
        Dim datas As New ArrayList
        For Each sd As String In styleNoRank
            If sd = style.GetInvoiceSevenBasicInfo.GetStyleNo Then
                Dim basicInfo As Business.Benefit.TO.InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo
                datas.Add("D1")                                                             'データ区分
                datas.Add(DateUtil.ToJapaneseMonth(basicInfo.GetServiceMonth))              '作成年月
                datas.Add(basicInfo.GetInsuredNo)                                           '被保険者番号
                datas.Add(basicInfo.GetInsuranceNo)                                         '保険者番号
                '被保険者名
                Dim strUserName As String = basicInfo.GetUser.GetName
                ' The name is cut by character count to 13. For example, a 15-character name keeps
                ' its first 13 characters, whereas InvoiceSeven2ReportWrite limits names with
                ' LeftB instead.
                If strUserName.Length > 13 Then strUserName = strUserName.Substring(0, 13)
                datas.Add(strUserName)
                datas.Add(StringConverter.ToCommaEditZeroToSpace(style.GetInvoiceSevenBasicInfo.GetServiceUnitageTotal)) '総単位数（合計）
                datas.Add(StringConverter.ToCommaEditZeroToSpace(style.GetInvoiceSevenBasicInfo.GetAmountClaimed)) '介護給付費合計単位数
                ' Both branches add exactly two columns, so the padding columns after them stay in
                ' fixed positions.
                If basicInfo.GetUser.IsLifeInsurance Then
                    datas.Add(String.Empty)     '保険分単位数
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(style.GetInvoiceSevenBasicInfo.GetAmountClaimed))    '保険外単位数
                Else
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(style.GetInvoiceSevenBasicInfo.GetAmountClaimed))     '保険分単位数
                    datas.Add(String.Empty)    '保険外単位数
                End If
                ' Fourteen empty columns follow; the SO detail row pads with the same fourteen,
                ' keeping the two layouts aligned.
                datas.Add(String.Empty)     '種類支給限度基準を超える単位数
                datas.Add(String.Empty)     '種類支給限度管理対象単位数
                datas.Add(String.Empty)     '１単位に加重した総数単位
                datas.Add(String.Empty)     '公１単位に対するク実施金額（円以降（十の位））
                datas.Add(String.Empty)     '公１単位に対するク実施金額（十の位）
                datas.Add(String.Empty)     '公１単位に対するク実施金額（一の位）
                datas.Add(String.Empty)     '公１単位に対するク実施金額（小数点）
                datas.Add(String.Empty)     '１単位に加重する総報酬額０円（国保連）
                datas.Add(String.Empty)     '１単位に対する総報制限前の単位数
                datas.Add(String.Empty)     '１単位に対する報制限前の単位数
                datas.Add(String.Empty)     '報酬額を算定した際超える部分の単位数
                datas.Add(String.Empty)     '制限単位数内の総報制限後の単位数
                datas.Add(String.Empty)     '公１単位に対する制限後の単位数
                datas.Add(String.Empty)     '報酬額を単位算定した際超える部分総報酬額
                Return datas
            End If
        Next
        ' Reached only when the style number is not in styleNoRank; an empty list is returned.
        Return datas
    End Function


    '--------------------------------------------------------------------------------------------------
    ' メソッド
    '--------------------------------------------------------------------------------------------------

#Region "CsvOutput"

    ''' <summary>
    ''' Adds up pages in three phases. General and seven-type invoices add ceil(n/20) for each
    ''' distinct style. SO invoices add an estimate: the larger of the number of SO-only styles and
    ''' ceil(total SO count/20).
    ''' </summary>
    Private Function CreatPage(ByVal styles As IList, ByVal invoiceSevens As IList, ByVal invoiceSevenSos As IList) As Integer
        Dim StyleNoList As IList = New ArrayList
        Dim PageNoNo1 As Integer = 0
        Dim iPageNo28 As Integer = 0
        Dim iPageNoSo As Integer = 0

        ' StyleNoList collects distinct style numbers in first-seen order, and all three phases
        ' share it.
        For Each style As IStyleInvoice In styles
            If Not StyleNoList.Contains(style.GetBasicInfo.GetStyleNo) Then
                StyleNoList.Add(style.GetBasicInfo.GetStyleNo)
            End If
        Next

        '基本情報
        For idx As Integer = 0 To StyleNoList.Count - 1
            ' The matching invoices of each style are gathered and ceil(n/20) pages are added. For
            ' example, 45 invoices give 45\20+1 = 3 pages and 40 give 40/20 = 2.
            Dim styleList As IList = New ArrayList
            For Each style As IStyleInvoice In styles
                If StyleNoList(idx).ToString.Equals(style.GetBasicInfo.GetStyleNo) Then
                    styleList.Add(style)
                End If
            Next
            If styleList.Count Mod 20 = 0 Then
                ' CInt of the floating-point division is exact here because Count is a multiple of
                ' 20.
                PageNoNo1 = CInt(styleList.Count / 20) + PageNoNo1
            Else
                PageNoNo1 = (styleList.Count \ 20) + 1 + PageNoNo1
            End If
        Next

        ' Seven-type style numbers go into the same list. The loop after it therefore also visits
        ' the general styles, which match no seven-type invoice; since 0 Mod 20 = 0, they add no
        ' pages.
        For Each style As IStyleInvoiceSeven2 In invoiceSevens
            If Not StyleNoList.Contains(style.GetInvoiceSevenBasicInfo.GetStyleNo) Then
                StyleNoList.Add(style.GetInvoiceSevenBasicInfo.GetStyleNo)
            End If
        Next

        '基本情報
        For idx As Integer = 0 To StyleNoList.Count - 1
            Dim styleList As IList = New ArrayList
            For Each style As IStyleInvoiceSeven2 In invoiceSevens
                If StyleNoList(idx).ToString.Equals(style.GetInvoiceSevenBasicInfo.GetStyleNo) Then
                    styleList.Add(style)
                End If
            Next
            If styleList.Count Mod 20 = 0 Then
                iPageNo28 = CInt(styleList.Count / 20) + iPageNo28
            Else
                iPageNo28 = (styleList.Count \ 20) + 1 + iPageNo28
            End If
        Next

        '基本情報
        For Each style As IStyleInvoiceSevenSO In invoiceSevenSos
            ' Each SO style number not already seen in the earlier lists counts as one page; a
            ' style already present from another list adds nothing here.
            If Not StyleNoList.Contains(style.GetBasicInfo.GetStyleNo) Then
                StyleNoList.Add(style.GetBasicInfo.GetStyleNo)
                iPageNoSo = iPageNoSo + 1
            End If
        Next

        ' The SO count is raised to at least ceil(total SO invoices/20). Two new SO styles with 25
        ' invoices give max(2, 2) = 2, and one style with 45 gives max(1, 3) = 3. With no SO
        ' invoices, 0 Mod 20 = 0 and the count stays 0.
        If invoiceSevenSos.Count Mod 20 = 0 Then
            If iPageNoSo < CInt(invoiceSevenSos.Count / 20) Then
                iPageNoSo = CInt(invoiceSevenSos.Count / 20)
            End If
        Else
            If iPageNoSo < (invoiceSevenSos.Count \ 20) + 1 Then
                iPageNoSo = (invoiceSevenSos.Count \ 20) + 1
            End If
        End If

        ' CreateCsv writes this sum into every T1 row.
        Return PageNoNo1 + iPageNo28 + iPageNoSo
    End Function

    ''' <summary>
    ''' Same H1 layout as the general overload, but the style number and month come from
    ''' InvoiceSevenBasicInfo2, whose month getter is GetServiceMonth.
    ''' </summary>
    Public Function GetHead(ByVal style As IStyleInvoiceSeven2, ByVal sysdate As Date) As ArrayList

        Dim items As New ArrayList()
        Dim invoice As Business.Benefit.TO.InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo
        Dim senderController As New SenderDataListController
        Dim identicationNo As IdentificationNo = senderController.GetIdentificationNo(invoice.GetStyleNo, invoice.GetServiceMonth)
        items.Add("H1")
        items.Add(invoice.GetOfficeNo)
        items.Add(identicationNo.GetStyleName)
        items.Add(DateUtil.ToJapaneseDate(sysdate))

        Return items

    End Function

    ''' <summary>
    ''' Builds the D1 row for a general invoice. This is the only GetDetail overload that repeats
    ''' the 07-to-18 rewrite, so a style-18 invoice passes the rank guard even though 18 is not in
    ''' styleNoRank.
    ''' </summary>
    Public Function GetDetail(ByVal style As IStyleInvoice) As ArrayList
        Dim datas As New ArrayList
        Dim FormNo28 As String = "18"
        Dim FormNo7 As String = "07"
        For Each sd As String In styleNoRank
            If sd.Equals(FormNo7) Then sd = FormNo28
            If sd = style.GetBasicInfo.GetStyleNo Then
                Dim basicInfo As Business.Invoice.TO.BasicInfo = style.GetBasicInfo
                Dim totalCollection As Business.Invoice.TO.TotalCollection = style.GetTotalCollection
                datas.Add("D1")                                                             'データ区分
                datas.Add(DateUtil.ToJapaneseMonth(basicInfo.GetServiceYmm))                '作成年月
                datas.Add(basicInfo.GetInsuredNo)                                           '被保険者番号
                datas.Add(basicInfo.GetInsuranceNo)                                         '保険者番号
                '被保険者名
                Dim strUserName As String = basicInfo.GetUser.GetName
                If strUserName.Length > 13 Then strUserName = strUserName.Substring(0, 13)
                datas.Add(strUserName)
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetUnitNumberTotal))  '総単位数（合計）
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetCostAmountTotal))  '費用合計
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetAmountClaimed))    '保険請求額
                ' Public-expense claim amounts for indexes 1 to 3, one column each.
                For i As Short = 1 To 3
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetPublicExpenseAmountClaimed(i)))   '公費請求額
                Next
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetUserWeightedAmountTotal))  '利用者負担額
                ' Both branches write six columns (cost, claim, three public-expense claims, user
                ' share), so the trading-volume block after them stays aligned.
                If totalCollection.IsImprisonedPerson Then
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedCostAmountTotal))
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedPersonAmountClaimed))
                    For i As Short = 1 To 3
                        datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedPublicExpensePersonAmountClaimed(i)))
                    Next
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetImprisonedUserWeightedAmountTotal))
                ElseIf Not totalCollection.IsImprisonedPerson Then
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                End If
                ' The trading-volume block is five columns either way: the claim, three
                ' public-expense claims and the user share, or five blanks when the volume is 0.
                If totalCollection.GetTradingVolume <> 0 Then
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumeAmountClaimed))
                    For i As Short = 1 To 3
                        datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumePublicExpenseAmountClaimed(i)))
                    Next
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetTradingVolumeUserWeightedAmountTotal))
                ElseIf totalCollection.GetTradingVolume = 0 Then
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                    datas.Add(String.Empty)
                End If
                Return datas
            End If
        Next
        Return datas

    End Function
#End Region

    ''' <summary>
    ''' Builds the H1 row for SO invoices; the fields come from the same BasicInfo type the general
    ''' overload reads.
    ''' </summary>
    Public Function GetHead(ByVal style As IStyleInvoiceSevenSO, ByVal sysdate As Date) As ArrayList

        Dim items As New ArrayList()
        Dim invoice As Business.Invoice.TO.BasicInfo = style.GetBasicInfo
        Dim senderController As New SenderDataListController
        Dim identicationNo As IdentificationNo = senderController.GetIdentificationNo(invoice.GetStyleNo, invoice.GetServiceYmm)
        items.Add("H1")
        items.Add(invoice.GetOfficeNo)
        items.Add(identicationNo.GetStyleName)
        items.Add(DateUtil.ToJapaneseDate(sysdate))

        Return items

    End Function

    ''' <summary>
    ''' Uses the seven-type column layout, with the cost total in the second amount column. For
    ''' users with IsLifeInsurance set, the uninsured column takes public-expense claim 1 instead of
    ''' the claimed amount.
    ''' </summary>
    Public Function GetDetail(ByVal style As IStyleInvoiceSevenSO) As ArrayList
        Dim datas As New ArrayList
        For Each sd As String In styleNoRank
            If sd = style.GetBasicInfo.GetStyleNo Then
                Dim basicInfo As Business.Invoice.TO.BasicInfo = style.GetBasicInfo
                Dim totalCollection As Business.Invoice.TO.TotalCollection = style.GetTotalCollection
                datas.Add("D1")                                                             'データ区分
                datas.Add(DateUtil.ToJapaneseMonth(basicInfo.GetServiceYmm))              '作成年月
                datas.Add(basicInfo.GetInsuredNo)                                           '被保険者番号
                datas.Add(basicInfo.GetInsuranceNo)                                         '保険者番号
                '被保険者名
                Dim strUserName As String = basicInfo.GetUser.GetName
                If strUserName.Length > 13 Then strUserName = strUserName.Substring(0, 13)
                datas.Add(strUserName)
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetUnitNumberTotal)) '総単位数（合計）
                datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetCostAmountTotal))  '介護給付費合計単位数
                If basicInfo.GetUser.IsLifeInsurance Then
                    datas.Add(String.Empty)                                                         '保険分単位数
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetPublicExpenseAmountClaimed(1)))  '保険外単位数'自費点数
                Else
                    datas.Add(StringConverter.ToCommaEditZeroToSpace(totalCollection.GetAmountClaimed)) '保険分単位数
                    datas.Add(String.Empty)                                                         '保険外単位数
                End If
                datas.Add(String.Empty)     '種類支給限度基準を超える単位数
                datas.Add(String.Empty)     '種類支給限度管理対象単位数
                datas.Add(String.Empty)     '１単位に加重した総数単位
                datas.Add(String.Empty)     '公１単位に対するク実施金額（円以降（十の位））
                datas.Add(String.Empty)     '公１単位に対するク実施金額（十の位）
                datas.Add(String.Empty)     '公１単位に対するク実施金額（一の位）
                datas.Add(String.Empty)     '公１単位に対するク実施金額（小数点）
                datas.Add(String.Empty)     '１単位に加重する総報酬額０円（国保連）
                datas.Add(String.Empty)     '１単位に対する総報制限前の単位数
                datas.Add(String.Empty)     '１単位に対する報制限前の単位数
                datas.Add(String.Empty)     '報酬額を算定した際超える部分の単位数
                datas.Add(String.Empty)     '制限単位数内の総報制限後の単位数
                datas.Add(String.Empty)     '公１単位に対する制限後の単位数
                datas.Add(String.Empty)     '報酬額を単位算定した際超える部分総報酬額
                Return datas
            End If
        Next
        Return datas
    End Function


End Class
End Namespace
