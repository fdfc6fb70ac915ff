Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Reexamination.TO
''' <summary>
''' 審査結果受信データ転送オブジェクト
''' </summary>
''' <remarks>
''' The records of one report (one style number) of a CSV file returned by the federation,
''' split into the header record, the detail records and the trailer (total) records. Each record
''' keeps all its columns, so the zero-based positions of the *Definition enums index it directly.
''' Only data records (FileFormatRecordKind 2) are kept; their ReportKind column tells the kind:
''' 1 header, 2 detail, 3 trailer. Control and end records are skipped. When a report repeats its
''' header on every page, the first header is kept.
''' </remarks>
Public Class ReceiveData

    ''' <summary>
    ''' データレコードのレコード種別
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DATA_RECORD As Integer = 2

    ''' <summary>
    ''' 帳票種別：ヘッダー
    ''' </summary>
    ''' <remarks></remarks>
    Public Const HEADER_RECORD As Integer = 1

    ''' <summary>
    ''' 帳票種別：明細
    ''' </summary>
    ''' <remarks></remarks>
    Public Const DETAIL_RECORD As Integer = 2

    ''' <summary>
    ''' 帳票種別：トレーラー
    ''' </summary>
    ''' <remarks></remarks>
    Public Const TRAILER_RECORD As Integer = 3

    ''' <summary>
    ''' ヘッダーレコード
    ''' </summary>
    ''' <remarks></remarks>
    Private header As String() = Nothing

    ''' <summary>
    ''' 明細レコードのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private details As New List(Of String())

    ''' <summary>
    ''' トレーラーレコードのリスト
    ''' </summary>
    ''' <remarks></remarks>
    Private trailers As New List(Of String())

#Region "ゲッター"

    ''' <summary>
    ''' ヘッダーの項目を取得します。
    ''' </summary>
    ''' <param name="index">項目の位置(*Headers)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetHeaderData(ByVal index As Integer) As String
        Return header(index)
    End Function

    ''' <summary>
    ''' 明細の件数を取得します。
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetailCount() As Integer
        Return details.Count
    End Function

    ''' <summary>
    ''' 明細の項目を取得します。
    ''' </summary>
    ''' <param name="row">明細の行(0から)</param>
    ''' <param name="index">項目の位置(*Details)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetailData(ByVal row As Integer, ByVal index As Integer) As String
        Return details(row)(index)
    End Function

    ''' <summary>
    ''' 明細1レコードの項目数を取得します。
    ''' </summary>
    ''' <param name="row">明細の行(0から)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetDetailDataCount(ByVal row As Integer) As Integer
        Return details(row).Length
    End Function

    ''' <summary>
    ''' トレーラーの項目を取得します。
    ''' </summary>
    ''' <param name="row">トレーラーの行(0から)</param>
    ''' <param name="index">項目の位置(*Trailers)</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetTrailerData(ByVal row As Integer, ByVal index As Integer) As String
        Return trailers(row)(index)
    End Function

#End Region

#Region "セッター"

    ''' <summary>
    ''' 受信ファイルの1レコード(項目の配列)を種別ごとに追加します。
    ''' </summary>
    ''' <param name="record">1レコードの項目</param>
    ''' <remarks></remarks>
    Public Sub AddRecord(ByVal record As String())
        ' 列0:ファイルの形式レコード種別、列3:帳票種別(どの様式でも同じ位置)
        If record.Length < 4 OrElse Val(record(0)) <> DATA_RECORD Then
            Return
        End If
        Select Case Val(record(3))
            Case HEADER_RECORD
                If header Is Nothing Then
                    header = record
                End If
            Case DETAIL_RECORD
                details.Add(record)
            Case TRAILER_RECORD
                trailers.Add(record)
        End Select
    End Sub

#End Region

End Class
End Namespace
