' Turns received unitage-notification data into a CSV for the UnitageNotification layout.
' CreateCsv walks the detail rows in order. It puts a GetHead H1 record in front of every
' sixteenth row and a GetDetail D1 record for each row. All records are written in one Write call.
' Header and detail fields are read from ReceiveData by the enum keys in
' UnitageNotificationDefinition.
Option Strict On


Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.UnitageNotificationDefinition
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO


Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 単位数お知らせ出力クラス
    ''' </summary>
    ''' <remarks>単位数お知らせ出力支援クラス</remarks>
#End Region

    Public Class UnitageNotificationReportWrite

#Region "    インスタンス変数     "

        ''' <summary>
        ''' Suffix appended to the converted processing month in the header's third data field.
        ''' </summary>
        Public Const SHINSA As String = "審査分"

#Region "        パス関連         "

        ''' <summary>ファイルパス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String

#End Region

#End Region

#Region "    コンストラクタ         "

#Region "741 単位数お知らせCSV作成"
#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <param name="file">ファイル名</param>
        ''' <remarks></remarks>
#End Region
        ''' <summary>
        ''' Only stores the target; CreateCsv builds a new CsvWriter from it on each call.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub
#End Region

#End Region

#Region "    パブリックメソッド      "

#Region "743,748 単位数お知らせCSV作成"

#Region " CreateCsv "
        ''' <summary>
        ''' 単位数お知らせCSV作成
        ''' </summary>
        ''' <remarks>送付機関２情報CSV作成処理</remarks>
#End Region
        Public Function CreateCsv(ByVal unitageNotificationReport As ReceiveData) As Boolean
            'CSV書込用ハンドラー
            Dim csvWriter As New CsvWriter(filePath, fileName)

            Dim iRowPointer As Integer = 0

            ' Returning before any record is added means no file is written for empty data, and
            ' the caller skips printing.
            If unitageNotificationReport.GetDetailCount <= 0 Then
                Return False
            End If

            ' A header precedes rows 0, 16, 32 and so on. For example, 20 rows give H1, sixteen D1
            ' records, H1, then four D1 records.
            For iRowPointer = 0 To unitageNotificationReport.GetDetailCount - 1 Step 1

                '1ページは16行とする
                If iRowPointer Mod 16 = 0 Then
                    csvWriter.AddRecord(GetHead(unitageNotificationReport))
                End If
                csvWriter.AddRecord(GetDetail(iRowPointer, unitageNotificationReport))

            Next

            'ファイル情報をCSVに書込み
            csvWriter.Write()

            ' Reached only after Write, so True tells the caller the CSV is ready to print.
            Return True

        End Function
#End Region

#End Region



#Region "    プライベートメソッド    "
#Region "744 単位数お知らせヘッダー部取得"
#Region " GetHead "
        ''' <summary>
        ''' サービス提供年月表示情報の取得処理
        ''' </summary>
        ''' <returns>請求書発行件数総括情報表(ArrayList)</returns>
        ''' <remarks>請求書発行件数総括情報(ArrayList)を生成する。</remarks>
#End Region
        ''' <summary>
        ''' Builds one H1 record: document number, ledger type, converted processing month with the
        ''' suffix, Japanese-format transfer date, then the three payment fields, in the layout's
        ''' order.
        ''' </summary>
        Public Function GetHead(ByVal notificationHeaders As ReceiveData) As ArrayList
            Dim notificationHeader As New ArrayList    '単位数お知らせヘッダー部情報


            '単位数お知らせヘッダー情報設定
            ' 1行目の設定
            notificationHeader.Add("H1")
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.HubunNo))

            '２行目以降 
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.DaityoSbts))
            ' The processing month goes through DateUtil.ToJapaneseMonth before the suffix is
            ' concatenated.
            notificationHeader.Add(Util.DateUtil.ToJapaneseMonth(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.ShoriYm)) & _
                                    SHINSA)
            notificationHeader.Add(Util.DateUtil.ToJapaneseDate(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.OofurikomiYmd)))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.ShiharDaihyo))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.ShiharDaihyoTnsk))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationHeaders.ShiharGaiyou))

            GetHead = notificationHeader

        End Function
#End Region

#Region "745 単位数お知らせ詳細部"

#Region " GetDetail "

        ''' <summary>
        ''' 請求書発行件数総括情報の取得処理
        ''' </summary>
        ''' <returns>請求書発行件数総括情報(ArrayList)</returns>
        ''' <remarks>単位数お知らせ詳細部情報(ArrayList)を生成する。</remarks>
#End Region
        ''' <summary>
        ''' Builds one D1 record from the detail row at the given index. Its ten fields follow a
        ''' fixed order, which the layout expects.
        ''' </summary>
        Public Function GetDetail(ByVal row As Integer, ByVal notificationDetails As ReceiveData) As ArrayList
            Dim notificationDetail As New ArrayList                                 '単位数お知らせ詳細部情報

            notificationDetail.Add("D1")
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.StyleNo))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.StyleName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.InsuredNo))
            ' The service year-month is converted by DateUtil.ToJapaneseAlphabeticalMonth rather
            ' than printed raw.
            notificationDetail.Add(DateUtil.ToJapaneseAlphabeticalMonth(notificationDetails.GetDetailData(row, UnitageNotificationDetails.ServiceYM)))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.KashoContentsName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.SsSisetuContentsName))
            ' Unitage is comma-edited, and the Spase0Ze0ToSpace mode decides how blank or zero
            ' text is shown.
            notificationDetail.Add(StringConverter.ToCommaEditSpaceToSpace(notificationDetails.GetDetailData(row, UnitageNotificationDetails.Unitage), StringConverter.editMode.Spase0Ze0ToSpace))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.SinryoKaName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.SinryoKaData))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationDetails.RecapitulationData))


            GetDetail = notificationDetail

        End Function

#End Region

#End Region

    End Class

End Namespace
