' Writes the benefit report CSV into the application's Report folder from a list of style-level
' benefit records. It then either opens a preview with DoReportPrint, using the matching XML
' layout, or sends the report straight to print with DoPrint. The CSV must be written first,
' because both calls read Benefit.csv by name.
#Region "インポート"
Imports Business.Benefit.TO
Imports System.Windows.Forms
#End Region

Namespace Print
    Public Class BenefitReportPrint
        Inherits PrinterBase

#Region "コンストラクタ"

        ''' <summary>
        ''' インスタンスを生成します
        ''' </summary>
        ''' <param name="control"></param>
        ''' <remarks></remarks>
        Public Sub New(ByVal control As System.Windows.Forms.Control)
            MyBase.New(control)
        End Sub

#End Region

#Region "印刷処理"

        Public Sub Print(ByVal styleBenefitsList As IList, ByVal printPreview As Boolean)
            'CSVファイル作成
            Dim reportWrite As New BenefitReportWrite(Application.StartupPath & "\Report", "Benefit.csv")
            'CSVファイル作成
            reportWrite.CreateCsv(styleBenefitsList)

            If printPreview Then

                ' The preview path passes full paths for the layout and the data file. The direct
                ' print path below passes only the two file names, plus a report identifier.
                DoReportPrint(Application.StartupPath & "\Report\Benefit.xml" _
                                , Application.StartupPath & "\Report\Benefit.csv" _
                                , 1, "l")

            Else
                DoPrint("ELRARO007", "Benefit.csv", "Benefit.xml")
            End If

        End Sub

#End Region

    End Class
End Namespace
