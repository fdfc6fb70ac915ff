' Produces the benefit invoice (7)(2) by turning a list of IStyleInvoiceSeven2 objects into
' InvoiceSeven2.csv under the Report folder, then passing that CSV and the InvoiceSeven2.xml
' layout to the PrinterBase print routines. The CSV is a flat run of tagged rows. Each page opens
' with an H1 header and a T1 row holding the total page count, followed by up to three D1 detail
' rows. Pages break on every third row and on each change of the insurer/insured pair, so the list
' is walked twice: once to count pages and once to write them.
Imports System.Runtime.InteropServices
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print

<ComClass()> _
Public Class InvoiceSeven2ReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' The ComClass attribute requires this public parameterless constructor so that COM clients
    ''' can create the object.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal control As System.Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    ''' <summary>
    ''' 給付費請求書(7)(2)を印刷します。
    ''' </summary>
    ''' <param name="styleBenefits"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal styleBenefits As IList)

        ' CSVデータ作成
        Dim writer As New InvoiceSeven2ReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven2.csv")
        writer.CreateCsv(styleBenefits)

        Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven2.xml", System.Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven2.csv", 1, "l")
    End Sub

    Public Sub ReportPrint(ByVal styleBenefits As IList)

        ' CSVデータ作成
        Dim writer As New InvoiceSeven2ReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven2.csv")
        writer.CreateCsv(styleBenefits)

        ' As in Print, the CSV is written first because the print call reads it. This method
        ' passes report code I008 and bare file names to DoPrint, rather than the full paths that
        ' Print gives DoReportPrint.
        Me.DoPrint("I008", "InvoiceSeven2.csv", "InvoiceSeven2.xml")
    End Sub


End Class

Public Class InvoiceSeven2ReportWrite
    Inherits PrinterBase

    Dim filePath As String
    Dim fileName As String

    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub


    ''' <summary>
    ''' i is the running detail number within one insurer/insured pair. A page starts when i is a
    ''' multiple of 3 or when the pair differs from the previous record, and a pair change resets i
    ''' to 0. Example with pairs A,A,A,A,B: pages start at the 1st record (i=0), the 4th (i=3) and
    ''' the 5th (pair change). That gives a page count of 3 and D1 numbers 1,2,3,4,1.
    ''' </summary>
    Public Sub CreateCsv(ByVal styleBenefits As IList)

        ' 一つ前のデータを保持するためのオブジェクト
        Dim basic As Benefit.TO.InvoiceSevenBasicInfo2
        Dim writer As CsvWriter = New CsvWriter(filePath, fileName)
        Dim i As Integer = 0
        Dim sBeforeDefrayerNo As String = String.Empty  '保険者番号
        Dim sBeforeInsuranceNo As String = String.Empty '被保険者番号
        Dim sCountPage As Integer = 0
        basic = Nothing

        '全体の件数数える
        For Each ss As Business.Benefit.IStyleInvoiceSeven2 In styleBenefits
            basic = ss.GetInvoiceSevenBasicInfo()

            If i Mod 3 = 0 _
            Or Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                If Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                    '最初の１件目のみ以外
                    i = 0
                End If

                sCountPage += 1

                sBeforeDefrayerNo = basic.GetDefrayerNo()
                sBeforeInsuranceNo = basic.GetInsuranceNo()

            End If
            i += 1

        Next

        ' The previous-pair strings still hold the last record's pair from the first pass. The
        ' first record still opens a page because 0 Mod 3 is 0.
        basic = Nothing
        i = 0
        For Each s As Business.Benefit.IStyleInvoiceSeven2 In styleBenefits
            basic = s.GetInvoiceSevenBasicInfo()

            If i Mod 3 = 0 _
            Or Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                If Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                    '最初の１件目のみ以外
                    i = 0
                End If

                writer.AddRecord(Me.GetHead(basic))
                ' T1 carries the total page count from the first pass, the same value on every
                ' page, not the current page number.
                writer.AddRecord(Me.GetPage(sCountPage))
                sBeforeDefrayerNo = basic.GetDefrayerNo()
                sBeforeInsuranceNo = basic.GetInsuranceNo()

            End If

            ' i is incremented before the write so detail numbers start at 1. They continue across
            ' page breaks within one pair (4, 5, 6 on a second page) and restart only when the
            ' pair changes.
            i += 1
            writer.AddRecord(Me.GetDetail(basic, i))

        Next

        writer.Write()
    End Sub

    ''' <summary>
    ''' ヘッダー部の設定
    ''' </summary>
    ''' <param name="basic"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHead(ByVal basic As Benefit.TO.InvoiceSevenBasicInfo2) As System.Collections.ArrayList

        ' H1 row: the style full and short names from the identification master for the record's
        ' style number and service month, the month formatted by ToServiceSubjectYears, then the
        ' insurer, insured and office numbers and the unit price point.
        Dim data As New ArrayList()
        Dim datainvoice As New DataInvoiceSeven()

        '社名
        Dim identification As ControlMaster.TO.IdentificationNo = Nothing
        identification = datainvoice.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceMonth())

        data.Add("H1")
        data.Add(identification.GetStyleFullName())
        data.Add(identification.GetStyleName())
        data.Add(StringConverter.ToServiceSubjectYears(basic.GetServiceMonth()))

        data.Add(basic.GetDefrayerNo())
        data.Add(basic.GetInsuranceNo())
        data.Add(basic.GetOfficeNo())
        data.Add(basic.GetUnitPricePoint())

        Return data

    End Function

    ''' <summary>
    ''' 明細部の詳細設定
    ''' </summary>
    ''' <param name="basicInfo"></param>
    ''' <param name="iCount"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetail(ByVal basicInfo As Benefit.TO.InvoiceSevenBasicInfo2, ByVal iCount As Integer) As System.Collections.ArrayList

        ' Rebuilds the style object from basicInfo through the factory. Both the service-line list
        ' and the header fields are read from that rebuilt object, not from the argument.
        Dim style As Business.Benefit.IStyleInvoiceSeven2
        Dim list As IList
        Dim basic As Benefit.TO.InvoiceSevenBasicInfo2
        Dim data As DataInvoiceSeven2 = New DataInvoiceSeven2()

        style = data.GetStyleInvoiceSeven2(basicInfo)
        list = style.GetInvoiceSevenInfoList
        basic = style.GetInvoiceSevenBasicInfo()

        Dim arrData As New ArrayList()
        Dim Counter As Integer = 0


        ' A D1 row has 15 fixed fields: tag, sequence number, user data, dates and totals. Six
        ' fields follow for each service line: code, name, unitage, times, service unitage and
        ' recapitulation.
        arrData.Add("D1")
        arrData.Add(iCount.ToString())

        arrData.Add(basic.GetInsuredNo())
        arrData.Add(StringConverter.LeftB(basic.GetUser().GetHurigana, 48))
        arrData.Add(basic.GetBeneficiaryNo())
        arrData.Add(StringConverter.LeftB(basic.GetUser().GetName, 48))
        arrData.Add(DateUtil.ToJapaneseDate(basic.GetBirthDay()))

        arrData.Add(basic.GetSexName())
        arrData.Add(basic.GetCareStateName())
        arrData.Add(basic.GetChargeCareManagerNumber())


        arrData.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))
        arrData.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))
        arrData.Add(DateUtil.ToJapaneseDate(basic.GetCreationDate()))

        arrData.Add(StringConverter.ToCommaEditZeroToZero(basic.GetServiceUnitageTotal()))
        arrData.Add(StringConverter.ToCommaEditZeroToZero(basic.GetAmountClaimed()))

        For Each info As Benefit.TO.InvoiceSevenBasicInfo2 In list
            ' At most 11 service lines are written. The check runs before the increment, so
            ' exactly 11 lines add no marker, while a 12th line appends the overflow marker and
            ' ends the loop.
            If Counter = 11 Then
                arrData.Add("オーバーフロー")
                Exit For
            End If

            Counter += 1
            arrData.Add(info.GetServiceCodeHyphen())

            Try
                ' Any failure in the lookup writes an empty name instead, which keeps each line's
                ' six-field grouping aligned.
                Dim service As Business.Master.TO.CareService = data.GetCareService(info.GetServiceKindCode(), info.GetServiceItemCode(), info.GetServiceMonth())
                arrData.Add(service.GetServiceName())

            Catch ex As Exception
                arrData.Add(String.Empty)
            End Try

            arrData.Add(StringConverter.ToCommaEditZeroToZero(info.GetUnitage()))

            arrData.Add(info.GetTimes())
            arrData.Add(StringConverter.ToCommaEditZeroToZero(info.GetServiceUnitage()))
            arrData.Add(info.GetRecapitulation())

        Next


        Return arrData
    End Function

    ''' <summary>
    ''' ページ数
    ''' </summary>
    ''' <param name="iTotalPage"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPage(ByVal iTotalPage As Integer) As System.Collections.ArrayList
        Dim arrData As New ArrayList()

        arrData.Add("T1")
        arrData.Add(iTotalPage)

        Return arrData

    End Function


End Class

End Namespace
