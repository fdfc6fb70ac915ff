' Prints the reduction information list. It first writes ReductionInfoList.csv into the Report
' folder under the application startup path, then hands that CSV and its XML layout to
' DoReportPrint from PrinterBase.
Namespace Print
Public Class ReductionInfoListReportPrint

    Inherits PrinterBase

    '==========================================================================================
    '
    '　機能：「減免申請書」を印刷させます。
    '
    '【public Method】
    'Print                                  ：印刷
    '
    '　作成日：2011/05/26
    '
    '　改訂日：
    '　改訂者：
    '　　備考：
    '
    '==========================================================================================

    ''' <summary>印刷処理</summary>
    ''' <remarks></remarks>
    Public Overloads Sub Print(ByVal promotion As Business.Promotion.IMunicipalityPromotion, _
                               ByVal claimMonth As String, _
                               ByVal serviceMonth As String, _
                               ByVal identificationNo As Business.ControlMaster.TO.IdentificationNo)

        Dim teblePath As String = System.Windows.Forms.Application.StartupPath & "\Report"
        Dim tebleFileName As String = "ReductionInfoList.csv"
        Dim lists As New ReductionInfoListReportWrite(teblePath, tebleFileName)
        ' The CSV must be complete before DoReportPrint reads it. The same arguments pass straight
        ' through to the writer.
        lists.CreateCsv(promotion, claimMonth, serviceMonth, identificationNo)


        ' These paths must name the same folder and file as teblePath and tebleFileName above, or
        ' the printer reads another file.
        Dim reportName As String = System.Windows.Forms.Application.StartupPath & "\Report\ReductionInfoList.xml"
        Dim tableName As String = System.Windows.Forms.Application.StartupPath & "\Report\ReductionInfoList.csv"

        DoReportPrint(reportName, tableName, 1, "l")

    End Sub

End Class
End Namespace
