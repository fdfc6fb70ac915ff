' Produces the benefit invoice (7) in the same way as the (7)(2) report. InvoiceSevenReportWrite
' turns IStyleInvoiceSeven objects into InvoiceSeven.csv under the Report folder, and the two
' print methods pass it with InvoiceSeven.xml to PrinterBase. A page holds up to six single-line
' D1 rows instead of three. Each D1 row carries one service entry taken straight from its record,
' with no per-service master lookups.
Imports System.Runtime.InteropServices
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Print
Public Class InvoiceSevenReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' The parameterless constructor serves callers without a control; the other overload passes
    ''' the control to PrinterBase.
    ''' </summary>
    Public Sub New()
    End Sub

    Public Sub New(ByVal control As System.Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    ''' <summary>
    ''' 給付費請求書(7)を印刷します。
    ''' </summary>
    ''' <param name="styleBenefits"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal styleBenefits As IList)

        ' CSVデータ作成
        Dim writer As New InvoiceSevenReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven.csv")
        writer.CreateCsv(styleBenefits)

        Me.DoReportPrint(System.Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven.xml", System.Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven.csv", 1, "l")
    End Sub

    Public Sub ReportPrint(ByVal styleBenefits As IList)

        ' CSVデータ作成
        Dim writer As New InvoiceSevenReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven.csv")
        writer.CreateCsv(styleBenefits)

        ' Uses the same report code I008 as the (7)(2) report, with bare file names rather than
        ' full paths.
        Me.DoPrint("I008", "InvoiceSeven.csv", "InvoiceSeven.xml")
    End Sub


End Class


    Public Class InvoiceSevenReportWrite
        Inherits PrinterBase
        Dim filePath As String
        Dim fileName As String

        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub


        ''' <summary>
        ''' Uses the same two passes as the (7)(2) writer, but a page breaks on every sixth record
        ''' or on a change of insurer/insured pair. Example: eight records for one pair open pages
        ''' at i=0 and i=6, so T1 holds 2 and the D1 numbers run from 1 to 8.
        ''' </summary>
        Public Sub CreateCsv(ByVal styleBenefits As IList)

            ' 一つ前のデータを保持するためのオブジェクト
            Dim basic As Benefit.TO.InvoiceSevenBasicInfo
            Dim writer As CsvWriter = New CsvWriter(filePath, fileName)
            Dim i As Integer = 0
            Dim sBeforeDefrayerNo As String = String.Empty  '保険者番号
            Dim sBeforeInsuranceNo As String = String.Empty '被保険者番号
            Dim sCountPage As Integer = 0
            basic = Nothing

            '全体の件数数える
            For Each ss As Business.Benefit.IStyleInvoiceSeven In styleBenefits
                basic = ss.GetInvoiceSevenBasicInfo()

                If i Mod 6 = 0 _
                Or Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                    ' A pair change resets i, so the new pair's numbering restarts at 1 on a fresh
                    ' page.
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

            ' The previous-pair strings keep the first pass's last values; the first record still
            ' opens a page because i is 0.
            basic = Nothing
            i = 0
            For Each s As Business.Benefit.IStyleInvoiceSeven In styleBenefits
                basic = s.GetInvoiceSevenBasicInfo()

                If i Mod 6 = 0 _
                Or Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                    If Not (sBeforeDefrayerNo.Equals(basic.GetDefrayerNo()) And sBeforeInsuranceNo.Equals(basic.GetInsuranceNo())) Then
                        '最初の１件目のみ以外
                        i = 0
                    End If

                    writer.AddRecord(Me.GetHead(basic))
                    ' Total page count for the whole file, not this page's number.
                    writer.AddRecord(Me.GetPage(sCountPage))
                    sBeforeDefrayerNo = basic.GetDefrayerNo()
                    sBeforeInsuranceNo = basic.GetInsuranceNo()

                End If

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
        Public Function GetHead(ByVal basic As Benefit.TO.InvoiceSevenBasicInfo) As System.Collections.ArrayList

            ' Same H1 layout as the (7)(2) header: the identification names for the style and
            ' month, the formatted service month, then the insurer, insured and office numbers and
            ' the unit price point.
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
        ''' <param name="basic"></param>
        ''' <param name="iCount"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetDetail(ByVal basic As Benefit.TO.InvoiceSevenBasicInfo, ByVal iCount As Integer) As System.Collections.ArrayList

            ' D1 row of 16 fields: tag, sequence number, insured number, kana and name cut to 48
            ' by LeftB, birthday, sex, care state, the insurance start, end and creation dates in
            ' Japanese format, care manager number, service code, unitage, amount claimed and
            ' recapitulation. Unlike the (7)(2) row it has no beneficiary number, and the care
            ' manager number comes after the creation date.
            Dim data As New ArrayList()
            Dim identification As ControlMaster.TO.IdentificationNo = Nothing
            Dim datainvoice As New DataInvoiceSeven()
            identification = datainvoice.GetIdentificationNo(basic.GetStyleNo(), basic.GetServiceMonth())

            data.Add("D1")
            data.Add(iCount.ToString())
            data.Add(basic.GetInsuredNo())
            data.Add(StringConverter.LeftB(basic.GetUser().GetHurigana(), 48))
            data.Add(StringConverter.LeftB(basic.GetUser().GetName(), 48))
            data.Add(DateUtil.ToJapaneseDate(basic.GetBirthDay()))
            data.Add(basic.GetSexName())

            data.Add(basic.GetCareStateName())

            data.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceStartYmd()))
            data.Add(DateUtil.ToJapaneseDate(basic.GetUserInsuranceEndYmd()))

            data.Add(DateUtil.ToJapaneseDate(basic.GetCreationDate()))
            data.Add(basic.GetChargeCareManagerNumber())
            data.Add(basic.GetServiceCodeHyphen())
            data.Add(StringConverter.ToCommaEditZeroToZero(basic.GetUnitage))
            data.Add(StringConverter.ToCommaEditZeroToZero(basic.GetAmountClaimed()))
            data.Add(basic.GetRecapitulation)

            Return data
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
