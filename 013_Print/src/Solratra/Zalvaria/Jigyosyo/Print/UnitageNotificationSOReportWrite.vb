' Turns received summary-table unitage data into a CSV for the UnitageNotificationSO layout.
' CreateCsv walks the detail rows, putting a GetHead H1 record before every sixteenth row and a
' GetDetail D1 record for each row, then writes everything at once. Fields are read from
' ReceiveData by the keys in UnitageNotificationSODefinition. The record shapes match the
' non-summary writer, except that the processing month is converted by
' StringConverter.ToExaminationYM without a suffix.
Option Strict On


Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO.UnitageNotificationSODefinition
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports System.IO
Imports Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO

Namespace Solratra.Zalvaria.Jigyosyo.Print

#Region " クラス仕様 "
    ''' <summary>
    ''' 単位数お知らせ（総括対応表）出力クラス
    ''' </summary>
    ''' <remarks>単位数お知らせ（総括対応表）出力支援クラス</remarks>
#End Region
    Public Class UnitageNotificationSOReportWrite

#Region "    インスタンス変数     "

#Region "        パス関連         "
        ''' <summary>ファイルパス</summary>
        Private filePath As String

        ''' <summary>ファイル名</summary>
        Private fileName As String
#End Region


#End Region

#Region "    コンストラクタ         "

#Region "761 単位数お知らせ（総括対応表）CSV作成"

#Region " コンストラクタ "
        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <param name="file">ファイル名</param>
        ''' <remarks></remarks>
#End Region
        ''' <summary>
        ''' Only stores the target; a CsvWriter is created from it inside each CreateCsv call.
        ''' </summary>
        Public Sub New(ByVal path As String, ByVal file As String)
            filePath = path
            fileName = file
        End Sub

#End Region

#End Region

#Region "    パブリックメソッド      "
#Region "783 単位数お知らせ（総括対応表）CSV作成"
#Region " CreateCsv "
        ''' <summary>
        ''' 単位数お知らせ（総括対応表）CSV作成
        ''' </summary>
        ''' <remarks></remarks>
#End Region
        Public Function CreateCsv(ByVal unitageNotificationReport As ReceiveData) As Boolean
            'CSV書込用ハンドラー
            Dim csvWriter As New CsvWriter(filePath, fileName)

            Dim iRowPointer As Integer = 0

            ' No record is added and no file is written when there are no detail rows; False tells
            ' the caller to skip printing.
            If unitageNotificationReport.GetDetailCount <= 0 Then
                Return False
            End If


            ' A header precedes rows 0, 16, 32 and so on, so 33 rows produce three H1 records, the
            ' last one followed by a single D1.
            For iRowPointer = 0 To unitageNotificationReport.GetDetailCount - 1 Step 1

                '1ページは16行とする
                If iRowPointer Mod 16 = 0 Then
                    csvWriter.AddRecord(GetHead(unitageNotificationReport))
                End If
                csvWriter.AddRecord(GetDetail(iRowPointer, unitageNotificationReport))
            Next

            'ファイル情報をCSVに書込み
            csvWriter.Write()

            ' True is returned only after Write, once the file exists for printing.
            Return True

        End Function

#End Region

#End Region


#Region "    プライベートメソッド    "
#Region "762 単位数お知らせ（総括対応表）ヘッダー部取得"
#Region " GetHead "
        ''' <summary>
        ''' 単位数お知らせ（総括対応表）ヘッダー表示情報の取得処理
        ''' </summary>
        ''' <returns>単位数お知らせ（総括対応表）ヘッダー表示情報(ArrayList)</returns>
        ''' <remarks></remarks>
#End Region
        ''' <summary>
        ''' Builds one H1 record: document number, ledger type, converted processing month,
        ''' Japanese-format transfer date, then the three payment fields.
        ''' </summary>
        Public Function GetHead(ByVal notificationHeaders As ReceiveData) As ArrayList
            Dim notificationHeader As New ArrayList     '単位数お知らせ（総括対応表）ヘッダー部情報

            '単位数お知らせ（総括対応表）ヘッダー情報設定
            ' 1行目の設定
            notificationHeader.Add("H1")
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.HubunNo))

            '２行目以降
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.DaityoSbts))
            ' Unlike the non-summary header, the month comes from StringConverter.ToExaminationYM
            ' and gets no suffix.
            notificationHeader.Add(StringConverter.ToExaminationYM(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.ShoriYm)))
            notificationHeader.Add(Util.DateUtil.ToJapaneseDate(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.OofurikomiYmd)))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.ShiharDaihyo))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.ShiharDaihyoTnsk))
            notificationHeader.Add(notificationHeaders.GetHeaderData(UnitageNotificationSOHeaders.ShiharGaiyou))

            GetHead = notificationHeader

        End Function
#End Region

#Region "763 単位数お知らせ（総括対応表）詳細部取得"
#Region " GetDetail "
        ''' <summary>
        ''' 単位数お知らせ（総括対応表）詳細表示情報の取得処理
        ''' </summary>
        ''' <returns>単位数お知らせ（総括対応表）詳細表示情報(ArrayList)</returns>
        ''' <remarks></remarks>
#End Region
        ''' <summary>
        ''' Builds one D1 record with ten fields from the detail row at the given index, in the
        ''' order the layout reads them.
        ''' </summary>
        Public Function GetDetail(ByVal row As Integer, ByVal notificationDetails As ReceiveData) As ArrayList
            Dim notificationDetail As New ArrayList     '単位数お知らせ（総括対応表）詳細部情報

            notificationDetail.Add("D1")
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.StyleNo))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.StyleName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.InsuredNo))
            notificationDetail.Add(DateUtil.ToJapaneseAlphabeticalMonth(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.ServiceYM)))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.KashoContentsName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.SsSisetuContentsName))
            ' Unitage is comma-edited, and the Spase0Ze0ToSpace mode decides how blank or zero
            ' text prints.
            notificationDetail.Add(StringConverter.ToCommaEditSpaceToSpace(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.Unitage), StringConverter.editMode.Spase0Ze0ToSpace))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.SinryoKaName))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.SinryoKaData))
            notificationDetail.Add(notificationDetails.GetDetailData(row, UnitageNotificationSODetails.RecapitulationData))

            GetDetail = notificationDetail

        End Function
#End Region

#End Region

    End Class

End Namespace
