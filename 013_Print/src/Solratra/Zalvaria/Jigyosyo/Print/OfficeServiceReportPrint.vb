Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 事業所サービスリストをCSV出力する処理を担います
    ''' </summary>
    Public Class OfficeServiceReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' The CSV result is not checked, so the report is printed even when the service list is
        ''' empty.
        ''' </summary>
        Public Sub Print(ByVal subjectYears As String, ByVal entity As System.Collections.IList, ByVal office As Office)
            Dim report As New OfficeServiceReportWrite(Application.StartupPath & "\Report", "OfficeService.csv")
            report.CreateCsv(subjectYears, entity, office)
            'レポートフォーマット定義ファイルからプログラムで組込すレポートにバインドさせるために
            '帳票処理を行う
            Me.DoReportPrint(Application.StartupPath & "\Report\OfficeService.xml", _
                Application.StartupPath & "\Report\OfficeService.csv", 1, "l")
        End Sub

    End Class

    Public Class OfficeServiceReportWrite
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Every element of entity must be an OfficeService, and office supplies the header on
        ''' every page. A new page starts after each 11 services, so 23 services give headers before
        ''' items 0, 11 and 22.
        ''' </summary>
        Public Sub CreateCsv(ByVal subjectYears As String, ByVal entity As System.Collections.IList, ByVal office As Office)
            Dim csv As New CsvWriter(filePath, fileName)

            Dim rowCount As Integer = 0
            Dim totalPage As Integer = 0
            ' Page count is Count / 11 rounded up. For example, 22 services give 2 pages, and 23
            ' give 23 \ 11 + 1 = 3.
            If entity.Count Mod 11 = 0 Then
                totalPage = entity.Count / 11
            Else
                totalPage = entity.Count \ 11 + 1
            End If
            'CSVファイルにレコードを追加
            For Each service As OfficeService In entity

                '各ページの先頭にヘッダーとページ数を追加
                If rowCount Mod 11 = 0 Then
                    csv.AddRecord(GetHead(subjectYears, office))
                    csv.AddRecord(GetPage(totalPage))
                End If
                'レコード
                csv.AddRecord(GetDetail(service))

                rowCount += 1
            Next
            csv.Write()
        End Sub

        ''' <summary>
        ''' ヘッダー行のデータ項目定義を行う
        ''' </summary>
        Public Function GetHead(ByVal subjectYears As String, ByVal office As Office) As ArrayList
            Dim headers As New ArrayList
            '出力する列数をあらかじめAddしておく
            headers.Add("H1")
            headers.Add(subjectYears)
            headers.Add(office.GetOfficeNo)
            headers.Add(office.GetOfficeName)
            Return headers
        End Function

        ''' <summary>
        ''' 合計ページ行のデータ項目定義を行う
        ''' </summary>
        ''' <param name="iTotalPage">総ページ数</param>
        Public Function GetPage(ByVal iTotalPage As Integer) As ArrayList
            Dim totalRows As New ArrayList

            '出力する列数をあらかじめAddしておく
            totalRows.Add("T1")
            totalRows.Add(iTotalPage)
            Return totalRows
        End Function

        ''' <summary>
        ''' The record begins with the tag, kind code, kind name and area type name. It continues
        ''' with the discount and social welfare reduction fields and, for some kinds, five cost
        ''' fields.
        ''' </summary>
        Public Function GetDetail(ByVal service As OfficeService) As ArrayList

            Dim detail As New ArrayList
            Dim serviceKnd As ServiceKind = service.GetServiceKind
            Dim foodResidentCost As OfficeServiceFoodResidentBaseCost = service.GetFoodResidentCost

            detail.Add("D1")
            detail.Add(service.GetServiceKindCode)                                 'サービス種類コード
            detail.Add(service.GetServiceKindName)                                  'サービス種類名
            detail.Add(service.GetAreaTypeName)                                     '地域区分
            ' The discount column is always present, but it is blank when the service kind does
            ' not accept a discount, so later columns keep their position.
            If serviceKnd.CanInputDiscount = True Then
                detail.Add(StringConverter.ToPercentZeroToZero(service.GetDiscountRate))             '割引率
            Else
                detail.Add(String.Empty)                             '割引率
            End If

            detail.Add(StringConverter.ToPresence(service.IsSocialWelfareReduction)) '社会福祉法人軽減

            ' Unlike the discount, the five cost columns are left out entirely rather than
            ' blanked. A record therefore has 12 fields when costs apply and 7 when they do not.
            If serviceKnd.CanSetFoodResidentCost = True Then
                detail.Add(StringConverter.ToCommaEditZeroToZeroYen(foodResidentCost.GetFoodCost))         '食費基準費用額
                detail.Add(StringConverter.ToCommaEditZeroToZeroYen(foodResidentCost.GetUnitPrivateRoomCost))      'ユニット型個室基準費用額
                detail.Add(StringConverter.ToCommaEditZeroToZeroYen(foodResidentCost.GetUnitSemiPrivateRoomCost))    'ユニット型準個室基準費用額
                detail.Add(StringConverter.ToCommaEditZeroToZeroYen(foodResidentCost.GetPrivateRoomCost))         '個室基準費用額
                detail.Add(StringConverter.ToCommaEditZeroToZeroYen(foodResidentCost.GetLargeRoomCost))           '多床室基準費用額
            End If

            Return detail
        End Function

    End Class

End Namespace
