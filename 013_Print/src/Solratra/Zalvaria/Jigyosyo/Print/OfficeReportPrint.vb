' Exports a list of Office objects to Office.csv and prints it with the Office.xml layout through
' DoReportPrint. OfficeReportWrite splits the list into pages of 50 offices. Each page opens with
' an "H1" record and a "T1" record that carries the total page count. These are followed by one
' "D1" record per office, ending with a running number.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print

    ''' <summary>
    ''' 事業所一覧をCSV出力する処理を担います
    ''' </summary>
    Public Class OfficeReportPrint
        Inherits PrinterBase

        ''' <summary>
        ''' CreateCsv returns nothing, so DoReportPrint runs even for an empty list.
        ''' </summary>
        Public Sub Print(ByVal entity As IList)
            Dim report As New OfficeReportWrite(Application.StartupPath & "\Report", "Office.csv")
            report.CreateCsv(entity)
            'レポートフォーマット定義ファイルからプログラムで組込すレポートにバインドさせるために
            '帳票処理を行う
            Me.DoReportPrint(Application.StartupPath & "\Report\Office.xml", _
                Application.StartupPath & "\Report\Office.csv", 1, "l")
        End Sub

    End Class

    Public Class OfficeReportWrite
        Private filePath As String
        Private fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

        ''' <summary>
        ''' Every element of officeList must be an Office, because the For Each converts each
        ''' element to that type. An empty list adds no records before Write.
        ''' </summary>
        Public Sub CreateCsv(ByVal officeList As IList)
            Dim records As New ArrayList
            Dim csv As New CsvWriter(filePath, fileName)

            Dim rowCount As Integer = 0
            Dim totalPage As Integer = 0
            ' Page count is the ceiling of Count / 50. For example, 100 offices give 2 pages, 101
            ' give 101 \ 50 + 1 = 3, and zero gives 0.
            If officeList.Count Mod 50 = 0 Then
                totalPage = officeList.Count / 50
            Else
                totalPage = officeList.Count \ 50 + 1
            End If
            'CSVファイルにレコードを追加
            For Each office As Office In officeList
                '各ページの先頭にヘッダーとページ数を追加
                If rowCount Mod 50 = 0 Then
                    ' Because this condition runs before rowCount is incremented, H1 and T1 land
                    ' before offices 1, 51, 101 and so on.
                    csv.AddRecord(GetHead())
                    csv.AddRecord(GetPage(totalPage))
                End If

                'レコード
                rowCount += 1
                ' rowCount has already been incremented, so the appended value is a 1-based number
                ' that continues across pages rather than restarting per page.
                records = GetDetail(office)
                records.Add(rowCount)
                csv.AddRecord(records)
            Next
            csv.Write()
        End Sub

        ''' <summary>
        ''' ヘッダー行のデータ項目定義を行う
        ''' </summary>
        Public Function GetHead() As ArrayList
            Dim headers As New ArrayList
            '出力する列数をあらかじめAddしておく
            headers.Add("H1")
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

        Public Function GetDetail(ByVal office As Office) As ArrayList

            Dim detail As New ArrayList

            ' Fields are positional: tag, office number, name, office type name, and the
            ' own-office flag converted by ToCircle.
            detail.Add("D1")
            detail.Add(office.GetOfficeNo)                                              '事業所番号
            detail.Add(office.GetOfficeName)                                            '事業所名
            detail.Add(office.GetBusinessOfficeTypeName)                                '事業所区分
            detail.Add(StringConverter.ToCircle(office.IsOwnOffice))                   '自事業所

            Return detail

        End Function
    End Class

End Namespace
