' Prints the support-center report. Print first writes Report\Support.csv under the application
' folder through SupportReportWriteHlp. It then hands the Support.xml layout and that CSV to the
' inherited DoReportPrint.
Imports KDS_DL_SUPPORT

Public Class SupportReportPrintHlp
    Inherits PrinterBaseHlp

    '-----------------------------------------------------------------------------------
    '   機能　　:印刷準備処理 
    '-----------------------------------------------------------------------------------
    '変更日 2008.02.21
    '変更内容 プリンタ設定項目追加によるPG修正
    '-----------------------------------------------------------------------------------
    Public Sub New()
    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:サポートセンター印刷
    '-----------------------------------------------------------------------------------

    Public Sub Print()
        'Ｃｓｖの書き出し処理呼び出し
        Dim rw As New SupportReportWriteHlp(Application.StartupPath & "\Report", "Support.csv")
        ' Must run before DoReportPrint, which reads this CSV; the folder and file name match the
        ' path passed on the next line.
        rw.CreateCsv()

        Me.DoReportPrint(Application.StartupPath & "\Report\Support.xml", Application.StartupPath & "\Report\Support.csv", 1, "l")

    End Sub


End Class
