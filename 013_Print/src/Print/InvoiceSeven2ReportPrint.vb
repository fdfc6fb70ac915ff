' Prints the seven-type invoice report. Both entry points rebuild InvoiceSeven2.csv in the Report
' folder through InvoiceSeven2ReportWrite and then pass it, together with the InvoiceSeven2.xml
' layout, to PrinterBase. Print calls DoReportPrint with full paths, while ReportPrint calls
' DoPrint with a report ID and bare file names.
Imports System
Imports System.Collections
Imports Business.Benefit.TO
Namespace Print
<ComClass()> Public Class InvoiceSeven2ReportPrint
    Inherits PrinterBase

    ''' <summary>
    ''' COM clients of this ComClass create instances through this public parameterless constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ByVal control As Windows.Forms.Control)
        MyBase.New(control)
    End Sub

    ''' <summary>
    ''' レポート出力
    ''' </summary>
    ''' <param name="styleBenefits"></param>
    ''' <remarks></remarks>
    Public Sub Print(ByVal styleBenefits As IList)
        'CSVファイルを作成
        Dim writer As New InvoiceSeven2ReportWrite(Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven2.csv")

        writer.CreateCsv(styleBenefits)

        'csvファイル、xmlファイル
        MyBase.DoReportPrint(Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven2.xml", Windows.Forms.Application.StartupPath & "\Report\InvoiceSeven2.csv", 1, "l")
    End Sub

    Public Sub ReportPrint(ByVal styleBenefits As IList)
        'CSVファイルを作成
        Dim writer As New InvoiceSeven2ReportWrite(Windows.Forms.Application.StartupPath & "\Report", "InvoiceSeven2.csv")

        writer.CreateCsv(styleBenefits)

        MyBase.DoPrint("IKI008", "InvoiceSeven2.csv", "InvoiceSeven2.xml")
    End Sub

End Class
End Namespace
