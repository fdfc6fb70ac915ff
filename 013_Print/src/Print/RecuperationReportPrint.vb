' Prints the recuperation report by replacing Recuperation.csv in the application's Report folder
' with newly written data.
Imports System.Collections
Imports System.IO
Imports System.Windows.Forms
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Master.TO
Imports Business.ControlMaster.TO

Namespace Print
    Public Class RecuperationReportPrint
        Inherits PrinterBase

        Public Sub New(ByVal control As Control)
            MyBase.New(control)

        End Sub

        '*****************************************************************
        'メソッド名 : Print
        '処理概要   : 印刷処理実行メソッド
        '*****************************************************************
        Public Sub Print(ByVal iSumPage As Integer, ByVal entity As IList, ByRef iPageNum As Integer)

            'ファイルが存在していたら削除
            If File.Exists(Application.StartupPath & "\Report\Recuperation.csv") Then
                ' Any earlier file is removed before writing, so rows from a previous run are not
                ' left in place.
                File.Delete(Application.StartupPath & "\Report\Recuperation.csv")
            Else
            End If

            'CSVファイルに書き込む
            Dim recuperationReportWrite As New RecuperationReportWrite(Application.StartupPath & "\Report", "Recuperation.csv")
            ' iPageNum is passed on by reference, so any page counting done by the writer is
            ' visible to this method's caller.
            recuperationReportWrite.CreateCsv(iSumPage, entity, iPageNum)

        End Sub

    End Class
End Namespace
