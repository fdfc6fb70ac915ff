' Builds a one-record CSV for the support sheet. CreateCsv opens a CsvWriter on the stored path
' and name, adds the H1 record from GetHeader and writes it. GetHeader combines the print date,
' the environment and contact fields from SupportDao, and the unit-master import state from
' ServiceMasterController.
Imports Business.Invoice
Imports System.IO
Imports KDS_DL_SUPPORT
Imports Business.Reexamination.TO.CommonDataDefinition
Namespace Print
    Public Class SupportReportWrite

        'CSVパス
        Dim filePath As String
        'CSVファイル名
        Dim fileName As String

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">書き込み対象のCSVパス</param>
        ''' <param name="file">書き込み対象のCSV名</param>
        ''' <remarks></remarks>
        Sub New(ByVal path As String, ByVal file As String)
            Me.filePath = path
            Me.fileName = file
        End Sub

        ''' <summary>
        ''' CSV書き込み
        ''' </summary>
        ''' <remarks></remarks>
        Public Sub CreateCsv()

            'CSVライター
            Dim writer As CsvWriter
            ' No detail records follow, so the file holds only the header record.
            writer = New CsvWriter(filePath, fileName)

            'ヘッダーレコード設定
            writer.AddRecord(GetHeader)

            '書込み
            writer.Write()

        End Sub

        ''' <summary>
        ''' ヘッダー設定
        ''' </summary>
        ''' <returns>ヘッダーレコード</returns>
        ''' <remarks>ヘッダー部分のCSVフォーマット
        ''' 「H1」
        ''' 印刷年月日
        ''' OSとサービスパック情報
        ''' インストールしてあるInternetExplorerバージョン情報
        ''' 介護給付費オンレセプト処理プログラムバージョン情報
        ''' 介護給付費用単位数マスタバージョン情報
        ''' 単位数マスタ自動更新結果
        ''' Fax番号
        ''' Email
        ''' HP
        ''' シリアルNo
        ''' </remarks>
        Public Function GetHeader() As ArrayList
            Dim record As New ArrayList
            Dim masData As Controller.Master.ServiceMasterController
            masData = New Controller.Master.ServiceMasterController
            Dim importMasterDate As String = ""
            ' importMasterDate is handed to IsImportedForTry2 and is later formatted into the
            ' trial label.
            Dim istry As Boolean = masData.IsImportedForTry2(importMasterDate)
            Dim ismaster As Boolean = masData.IsImported(True)
            ' Both version strings are built on every call, though each is used only in its own
            ' branch below.
            Dim tryVersion As String = "（" & Util.DateUtil.ToImportJapaneseMonthSupport(importMasterDate) & "版）"
            Dim masterVersion As String = "（" & Util.DateUtil.ToImportJapaneseMonth(masData.GetImportedDateOfCareService) & "版）"
            Dim dac As New SupportDao
            Dim info As New SupportInfoEntity

            ' マスタ情報と管理情報の取得
            info = dac.SupportInfoGet()

            'ヘッダー
            record.Add("H1")
            ' Uses the local clock in Gregorian form, with a four-digit year, a zero-padded month
            ' and day, and kanji separators.
            record.Add(DateTime.Now.ToString("yyyy年MM月dd日"))
            record.Add(info.OS + " " + info.ServicePack)
            record.Add(info.BrowserInfo)
            record.Add(info.Kaigo_L_Version)
            record.Add(info.Kaigo_D_Version)
            ' The trial master is checked first, so if both imports are reported the trial label
            ' wins. With neither, a dash is printed.
            If istry Then
                record.Add("試用版単位数マスタ" & tryVersion & "を取込み")
            ElseIf ismaster Then
                record.Add("介護給付費単位数表標準マスタを取込み" & masterVersion)
            Else
                record.Add("－")
            End If
            record.Add(info.Fax)
            record.Add(info.Email)
            record.Add(info.SoftwareHPAdress)
            record.Add(info.SerialNo)

            Return record
        End Function

    End Class
End Namespace
