' Writes the CSV for the seven-type invoice report, three insured persons to a page. CreateCsv
' makes two passes over the same list: the first only counts pages, and the second writes H1 and
' T1 rows at each page start plus a D1 row per invoice. A new page starts after every third
' invoice or whenever the defrayer number or insurance number changes, so entries with the same
' pair must be next to each other to share pages. GetDetail rebuilds the full style through
' DataInvoiceSeven2 and adds up to eleven service lines.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.Collections
Imports Business.Benefit
Imports Business.Benefit.TO
Imports Business.ControlMaster.TO
Imports Business.Master
Imports Util
Imports Util.StringConverter
Imports Util.DateUtil

Namespace Print
Public Class InvoiceSeven2ReportWrite
    Inherits PrinterBase

    Private filePath As String      ' ファイルパス
    Private fileName As String      ' ファイル名

    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    ''' <summary>
    ''' CSVファイルを作成
    ''' </summary>
    ''' <param name="styleBenefits">一覧リスト</param>
    ''' <remarks></remarks>
    Public Sub CreateCsv(ByVal styleBenefits As IList)
        Dim writer As New CsvWriter(filePath, fileName)
        Dim index As Integer = 0        '用紙の行数をカウント。（最大３）当初最大で６だったが、利用者情報が多くなったため。
        ' ki and kn hold the defrayer and insurance numbers of the current page; they start empty
        ' so the first record always opens a page.
        Dim ki As String = String.Empty
        Dim kn As String = String.Empty
        Dim iPageNo As Integer = 0
        Dim basicInfo As Business.Benefit.TO.InvoiceSevenBasicInfo2 = Nothing

        For Each style As IStyleInvoiceSeven2 In styleBenefits
            basicInfo = style.GetInvoiceSevenBasicInfo
            ' Example: pair A with 4 invoices followed by pair B with 2 opens pages at A1, A4 and
            ' B1, so iPageNo ends at 3.
            If index Mod 3 = 0 Or Not (ki.Equals(basicInfo.GetDefrayerNo) And _
                          kn.Equals(basicInfo.GetInsuranceNo)) Then  'index 予備計算
                ' index is reset only when the pair changes. As a result, the D1 record number
                ' starts again at 1 for each pair but keeps counting across that pair's pages.
                If Not (ki.Equals(basicInfo.GetDefrayerNo) And kn.Equals(basicInfo.GetInsuranceNo)) Then index = 0
                iPageNo += 1
                ki = basicInfo.GetDefrayerNo
                kn = basicInfo.GetInsuranceNo

            End If
            index += 1
        Next
        basicInfo = Nothing
        ' The second pass starts with ki and kn left over from the end of the first pass. index is
        ' set back to 0, so the first record still opens a page.
        index = 0
        For Each style As IStyleInvoiceSeven2 In styleBenefits
            basicInfo = style.GetInvoiceSevenBasicInfo
            If index Mod 3 = 0 Or Not (ki.Equals(basicInfo.GetDefrayerNo) And _
                          kn.Equals(basicInfo.GetInsuranceNo)) Then  'index 予備計算
                If Not (ki.Equals(basicInfo.GetDefrayerNo) And kn.Equals(basicInfo.GetInsuranceNo)) Then index = 0

                '1レコードでCSV一行を表す。
                writer.AddRecord(GetHead(basicInfo))
                ' iPageNo now holds the total from the first pass, so every T1 row carries the
                ' total page count.
                writer.AddRecord(GetPage(iPageNo))
                ki = basicInfo.GetDefrayerNo
                kn = basicInfo.GetInsuranceNo

            End If
            index += 1
            ' index has just been incremented, so the record number passed here counts from 1.
            writer.AddRecord(GetDetail(basicInfo, index))
        Next

        'ファイルに書き込む
        writer.Write()

    End Sub

    ''' <summary>
    ''' ヘッダー作成
    ''' </summary>
    ''' <param name="basic">props</param>
    ''' <returns>レイアウトに従ったリスト</returns>
    ''' <remarks></remarks>
    Public Function GetHead(ByVal basic As InvoiceSevenBasicInfo2) As ArrayList
        ' The H1 row holds the full and short style names from the identification-number master,
        ' the service period text, the defrayer, insurer and office numbers, and the unit price.
        Dim items As New ArrayList()
        Dim vData As New DataInvoiceSeven2
        Dim vIdentificationNo As IdentificationNo = Nothing
        vIdentificationNo = vData.GetIdentificationNo(basic.GetStyleNo, basic.GetServiceMonth)
        items.Add("H1")
        items.Add(vIdentificationNo.GetStyleFullName)
        items.Add(vIdentificationNo.GetStyleName)
        items.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceMonth))
        items.Add(basic.GetDefrayerNo)
        items.Add(basic.GetInsuranceNo)
        items.Add(basic.GetOfficeNo)
        items.Add(basic.GetUnitPricePoint)          '単価

        Return items
    End Function

    ''' <summary>
    ''' 明細データ作成
    ''' </summary>
    ''' <param name="basicInfo">props</param>
    ''' <returns>指定レイアウトに従ったリスト</returns>
    ''' <remarks></remarks>
    Public Function GetDetail(ByVal basicInfo As InvoiceSevenBasicInfo2, ByVal iCount As Integer) As ArrayList
        Dim vData As New DataInvoiceSeven2

        ' The full style is rebuilt from the basic info through the factory, which gives access to
        ' the list of service lines.
        Dim style As IStyleInvoiceSeven2 = vData.GetStyleInvoiceSeven2(basicInfo)
        Dim l As IList = style.GetInvoiceSevenInfoList
        Dim basic As Business.Benefit.TO.InvoiceSevenBasicInfo2 = style.GetInvoiceSevenBasicInfo
        Dim items As New ArrayList
        Dim i As Integer = 0
        items.Add("D1")                                                             'データ区分
        items.Add(iCount.ToString)                                                                   'レコード番号 
        items.Add(basic.GetInsuredNo)                                             '被保険者番号
        ' The kana reading and the name are both limited with LeftB to 48.
        items.Add(StringConverter.LeftB(basic.GetUser.GetHurigana, 48))                                                                             'フリガナ
        items.Add(basic.GetBeneficiaryNo)                           '受給者番号
        items.Add(StringConverter.LeftB(basic.GetUser.GetName, 48))              '氏名
        items.Add(DateUtil.ToJapaneseDate(basic.GetBirthDay))       '生年月日
        items.Add(basic.GetSexName)                              '性別
        items.Add(basic.GetCareStateName)                               '要介護状態区分
        items.Add(basic.GetChargeCareManagerNumber)                          '居宅介護支援事業所番号（届出番号）
        items.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd))          '資格取得年月日
        items.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd))           '資格喪失年月日
        items.Add(DateUtil.ToJapaneseDate(basic.GetCreationDate))       '作成年月日
        items.Add(StringConverter.ToCommaEditZeroToZero(basic.GetServiceUnitageTotal)) '総単位数（合計）
        items.Add(StringConverter.ToCommaEditZeroToZero(basic.GetAmountClaimed)) '介護給付費合計単位数
        ' At most 11 service lines are written, six columns each. If there is a 12th line, a
        ' single overflow marker takes its place and the loop stops; for example, 13 lines give 11
        ' blocks plus the marker.
        For Each s As Business.Benefit.TO.InvoiceSevenBasicInfo2 In l
            If i = 11 Then
                items.Add("オーバーフロー")
                Exit For
            End If
            i += 1
            items.Add(s.GetServiceCodeHyphen)                   'サービスコード
            ' If the master lookup fails, the service name is left blank instead of stopping the
            ' report, and the six-column block stays aligned.
            Try
                Dim o As Business.Master.TO.CareService = vData.GetCareService(s.GetServiceKindCode, s.GetServiceItemCode, s.GetServiceMonth)
                items.Add(o.GetServiceName)                     '　サービス内容
            Catch ex As Exception
                items.Add(String.Empty)                     '　サービス内容
            End Try
            items.Add(StringConverter.ToCommaEditZeroToZero(s.GetUnitage))            '　単位数
            items.Add(s.GetTimes)                               '　回数
            items.Add(StringConverter.ToCommaEditZeroToZero(s.GetServiceUnitage))             '　サービス単位数
            items.Add(s.GetRecapitulation)                   '摘要

        Next


        Return items

    End Function

    ''' <summary>
    ''' 総ページ数行作成
    ''' </summary>
    ''' <param name="iTotalPage">総ページ数</param>
    ''' <returns>T1区分と総ページ数のリスト</returns>
    ''' <remarks></remarks>
    Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
        Dim items As New ArrayList()
        items.Add("T1")
        items.Add(iTotalPage)
        Return items

    End Function
End Class
End Namespace
