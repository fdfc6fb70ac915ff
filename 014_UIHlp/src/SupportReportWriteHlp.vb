' Builds the single-record CSV used by the support report. CreateCsv takes the row from GetHeader
' and writes it through CsvWriterHlp to the folder and file name given to the constructor.
' GetHeader collects, in order: a record tag, today's date, system and version data from
' SupportDao, a text describing which unit master is loaded, then contact details and the serial
' number.
Imports KDS_DL_SUPPORT
Imports Business.Master

Public Class SupportReportWriteHlp
    Private filePath As String  '作成するCsvファイルの存在パス
    Private fileName As String  'Csvファイルの名前

    '-----------------------------------------------------------------------------------
    '   機能　　:コンストラクタ
    '-----------------------------------------------------------------------------------

    Public Sub New(ByVal path As String, ByVal file As String)
        filePath = path
        fileName = file
    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:CSVへの書き出し処理
    '-----------------------------------------------------------------------------------

    Public Sub CreateCsv()
        'csv出力
        Dim writer As New CsvWriterHlp(Me.filePath, Me.fileName)

        'レコードを追加
        writer.AddRecord(Me.GetHeader())

        'csvに書き出す
        writer.Write()
    End Sub

    '-----------------------------------------------------------------------------------
    '   機能　　:ヘッダ処理
    '-----------------------------------------------------------------------------------

    Public Function GetHeader() As ArrayList
        Dim header As ArrayList = New ArrayList()
        Dim ctrl As New ServiceMasterControllerHlp

        '-------------------------------------単位数変更履歴データの取得--------------------------------------
        Dim bTry2 As Boolean = ctrl.IsImportedForTry2()
        ' True limits this to the standard master; a master loaded only as a trial gives False.
        Dim bLoadData As Boolean = ctrl.IsImported(True)
        ' The loaded date is converted by DateUtil; sVersion wraps it in full-width brackets
        ' followed by 版, and it is used only in the standard-master branch.
        Dim yyyyMM As String = Util.DateUtil.ToImportJapaneseMonth(ctrl.GetImportedDateOfCareService)
        Dim sVersion As String = "（" + yyyyMM + "版）"

        '-------------------------------------サポート情報の取得-----------------------------------------------
        Dim supportDao As New SupportDao
        Dim supportInfo As SupportInfoEntity = New SupportInfoEntity
        supportInfo = supportDao.SupportInfoGet()

        '-------------------------------------csvヘッダに書き込む時-------------------------------------------
        header.Add("H1")
        ' Today's date as year年month月day日 with two-digit month and day.
        header.Add(System.DateTime.Now.ToString("yyyy年MM月dd日"))
        header.Add(supportInfo.OS & " " & supportInfo.ServicePack)    'サービスパック
        header.Add(supportInfo.BrowserInfo)                           'DOT NETフレームワーク(バージョンをセル毎に書き込む)
        header.Add(supportInfo.Kaigo_L_Version)                       'プログラムのバージョン
        header.Add(supportInfo.Kaigo_D_Version)
        '-------------------------------------単位数変更履歴データ出力-------------------------------------------
        If bTry2 Then
            header.Add("試用版単位数マスタを取込み")
        ElseIf bLoadData = True Then
            header.Add("介護給付費単位数表標準マスタを取込み" & sVersion)
        Else
            header.Add("－")
        End If
        '-------------------------------------サポート情報の出力-------------------------------------------------
        header.Add(supportInfo.Fax)
        header.Add(supportInfo.Email)
        header.Add(supportInfo.SoftwareHPAdress)
        header.Add(supportInfo.SerialNo)

        Return header
    End Function
End Class
