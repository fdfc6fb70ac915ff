' Prints the support-category survey item sheet. SupportReportWrite first writes Support.csv under
' the application's Report folder. The inherited DoReportPrint then receives that file and the
' Support.xml layout from the same folder.
Imports System.Windows.Forms


Namespace Solratra.Zalvaria.Jigyosyo.Print
#Region " クラス仕様 "
    ''' <summary>
    ''' 障害支援区分認定調査項目出力ＣＳＶ出力処理
    ''' </summary>
    ''' <remarks></remarks>
#End Region
Public Class SupportReportPrint
    Inherits Solratra.Zalvaria.Jigyosyo.Print.PrinterBase


#Region "SupportReportPrint"
#Region " コンストラクタ "
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Sub New()
    End Sub
#End Region

#Region "381 障害支援区分認定調査項目出力ＣＳＶ出力処理"
#Region " Print "
    ''' <summary>
    ''' 障害支援区分認定調査項目印刷処理
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Sub Print()
        Dim supportReportWrite As New SupportReportWrite(Application.StartupPath & "\Report", "Support.csv")
        supportReportWrite.CreateCsv()
        ' CreateCsv has already run at this point, so the CSV path handed to DoReportPrint refers
        ' to the file just written.
        DoReportPrint(Application.StartupPath & "\Report\Support.xml", Application.StartupPath & "\Report\Support.csv", 1, "l")
    End Sub
#End Region

End Class
End Namespace
