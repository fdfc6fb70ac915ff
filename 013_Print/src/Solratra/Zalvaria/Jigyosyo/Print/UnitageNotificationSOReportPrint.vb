' Prints the unitage notification summary table. UnitageNotificationSOReportWrite builds
' UnitageNotificationSO.csv under the application's Report folder. The inherited DoReportPrint
' then prints it with the UnitageNotificationSO.xml layout.
Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 単位数お知らせ（総括対応表）ＣＳＶ出力処理
    ''' </summary>
    ''' <remarks></remarks>
#End Region
    Public Class UnitageNotificationSOReportPrint
        Inherits Solratra.Zalvaria.Jigyosyo.Print.PrinterBase

#Region "UnitageNotificationSOReportPrint"
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
#End Region
        Public Sub New()
        End Sub
#End Region

#Region "775 単位数お知らせ（総括対応表）印刷処理"
#Region " Print "
        ''' <summary>
        ''' 単位数お知らせ（総括対応表）印刷処理
        ''' </summary>
        ''' <remarks></remarks>
#End Region
        Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New UnitageNotificationSOReportWrite(Application.StartupPath & "\Report", "UnitageNotificationSO.csv")

            ' CreateCsv returns False when there are no detail rows; in that case no CSV is
            ' written and DoReportPrint is not called.
            If writer.CreateCsv(entity) Then
                DoReportPrint(Application.StartupPath & "\Report\UnitageNotificationSO.xml", Application.StartupPath & "\Report\UnitageNotificationSO.csv", 1, "l")
            End If
        End Sub

#End Region

    End Class
End Namespace
