Imports System.Windows.Forms
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 単位数お知らせ出力処理
    ''' </summary>
    ''' <remarks></remarks>
#End Region

    Public Class UnitageNotificationReportPrint
        Inherits Solratra.Zalvaria.Jigyosyo.Print.PrinterBase

#Region "UnitageNotificationReportPrint"
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
#End Region
        Public Sub New()
        End Sub
#End Region

#Region "755 単位数お知らせ印刷処理"

#Region " Print "
        ''' <summary>
        ''' 単位数お知らせ印刷処理
        ''' </summary>
        ''' <remarks></remarks>
#End Region
        Public Sub Print(ByVal entity As ReceiveData)
            Dim writer As New UnitageNotificationReportWrite(Application.StartupPath & "\Report", "UnitageNotification.csv")

            ' CreateCsv returns True only when the data has at least one detail row; with none,
            ' nothing is written or printed.
            If writer.CreateCsv(entity) Then
                MyBase.DoReportPrint(Application.StartupPath & "\Report\UnitageNotification.xml", Application.StartupPath & "\Report\UnitageNotification.csv", 1, "l")
            End If

        End Sub
#End Region
    End Class

End Namespace
