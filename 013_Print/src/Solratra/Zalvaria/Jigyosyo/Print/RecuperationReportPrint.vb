' Produces the recuperation report by writing its CSV: it deletes any earlier
' Report\Recuperation.csv under the application startup folder, then has RecuperationReportWrite
' build a new one from the page total and the entity list.
Option Strict On

Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Print
    Public Class RecuperationReportPrint : Inherits PrinterBase


        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     印刷クラスのコンストラクタ
        ''' </summary>
        ''' <param name="control">コントロール</param>
        ''' --------------------------------------------------------------------
        Public Sub New(ByVal control As System.Windows.Forms.Control)
            MyBase.New(control)
        End Sub

        ''' --------------------------------------------------------------------
        ''' <summary>
        '''     帳票印刷
        ''' </summary>
        ''' <param name="iSumPage"></param>
        ''' <param name="entity"></param>
        ''' --------------------------------------------------------------------
        Public Sub Print(ByVal iSumPage As Integer, ByVal entity As IList)

            ' Removing the old file first means no earlier report can be read if CreateCsv does
            ' not produce a new one.
            If File.Exists(System.Windows.Forms.Application.StartupPath() & "\Report\Recuperation.csv") Then
                File.Delete(System.Windows.Forms.Application.StartupPath() & "\Report\Recuperation.csv")
            End If

            ' The folder and file name here must match the path checked and deleted above.
            Dim recuperation As New RecuperationReportWrite(System.Windows.Forms.Application.StartupPath & "\Report", "Recuperation.csv")

            recuperation.CreateCsv(iSumPage, entity)
        End Sub

    End Class
End Namespace
