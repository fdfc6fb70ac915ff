Imports System.IO.Compression
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Archiver
Imports Solratra.Zalvaria.Jigyosyo.Util.IO

''' <summary>
''' 送付ファイル(国保連への伝送・媒体用CSVファイル)作成クラス
''' </summary>
''' <remarks>
''' 送信用情報クラス(SenderInvoiceInfo、SenderBenefitInfo、SenderReexaminationInfo)が作ったレコードの
''' 前にコントロールレコード、後ろにエンドレコードを付け、各データレコードにレコード種別と
''' レコード番号(連番)を付けて、Shift_JIS・改行CRLFのファイル「ファイル名.csv」に書き出します。
''' コントロールレコード(12項目)：
''' レコード種別(1),レコード番号,ボリューム通番,レコード件数,データ種別,福祉事務所特定番号,
''' 保険者番号,事業所番号,都道府県番号,媒体区分,処理対象年月,ファイル管理番号
''' データレコード：レコード種別(2),レコード番号,送信用情報クラスのレコード
''' エンドレコード：レコード種別(3),レコード番号
''' 圧縮指定の場合はLZH書庫「ファイル名.lzh」にし(CSVは削除)、伝送(インターネット)の媒体区分の場合は
''' ZIP書庫「ファイル名.zip」も作ります(CSVも残します。結合画面はインターネットでもCSVを使います)。
''' </remarks>
Public Class CSVFileCreator

#Region "定数"
    ''' <summary>レコード種別：コントロールレコード</summary>
    Friend Const CONTROL_RECORD As String = "1"
    ''' <summary>レコード種別：データレコード</summary>
    Friend Const DATA_RECORD As String = "2"
    ''' <summary>レコード種別：エンドレコード</summary>
    Friend Const END_RECORD As String = "3"

    ''' <summary>ボリューム通番</summary>
    Private Const VOLUME_SEQ_NO As String = "0"
    ''' <summary>福祉事務所特定番号(事業所からの請求では使わない)</summary>
    Private Const WELFARE_OFFICE_NO As String = "0"
    ''' <summary>保険者番号(事業所からの請求では使わない)</summary>
    Private Const INSURER_NO As String = "000000"
    ''' <summary>ファイル管理番号</summary>
    Private Const FILE_MANAGEMENT_NO As String = "0"
#End Region

#Region "ファイル作成"
    ''' <summary>
    ''' 送付ファイルを作成する
    ''' </summary>
    ''' <param name="claimYear">請求年月情報(事業所番号・請求年月・交換情報識別番号)</param>
    ''' <param name="csvData">データレコード(CSV文字列)のリスト</param>
    ''' <param name="directory">作成先フォルダ</param>
    ''' <param name="fileName">ファイル名(拡張子なし)</param>
    ''' <param name="medium">媒体区分</param>
    ''' <param name="compression">LZH書庫にする場合True</param>
    ''' <returns>作成できた場合True</returns>
    Public Function GenerateFile(ByVal claimYear As ClaimYear, _
                                 ByVal csvData As IList, _
                                 ByVal directory As String, _
                                 ByVal fileName As String, _
                                 ByVal medium As String, _
                                 ByVal compression As Boolean) As Boolean

        ' basePath is the folder plus the file name without extension. Each output file (csv, lzh,
        ' zip) adds its own extension to it.
        Dim basePath As String = SenderFileManipulator.AddSeparator(directory) & fileName
        Dim csvFilePath As String = basePath & CommonConst.CSV_FILE_EXTENTION

        Dim buffer As New StringBuilder
        ' The count starts at 1 because the control record is always record 1, which
        ' CreateControlRecord writes as a fixed "1". With three data records, they are numbered 2,
        ' 3 and 4, and the end record is 5.
        Dim recordNo As Integer = 1

        'コントロールレコード
        buffer.Append(CreateControlRecord(claimYear, csvData.Count, medium)).Append(vbCrLf)

        'データレコード
        For Each data As String In csvData
            ' The number is raised before it is written, so the first data record gets 2,
            ' following the control record.
            recordNo += 1
            ' Each data string is written as given, after the type and number, with no quoting or
            ' escaping added here.
            buffer.Append(DATA_RECORD).Append(",").Append(recordNo).Append(",").Append(data).Append(vbCrLf)
        Next

        'エンドレコード
        recordNo += 1
        ' The end record's number is the data count plus 2, so it always continues the same
        ' sequence.
        buffer.Append(END_RECORD).Append(",").Append(recordNo).Append(vbCrLf)

        'Shift_JISで書き出す
        FileManipulator.CreateFile(csvFilePath, buffer.ToString(), True)

        ' Compression is checked first, so an internet-medium file with compression on gets only
        ' the LZH archive and no ZIP.
        If compression Then
            'LZH書庫
            ArchiverFactory.GetLzhArchiver().Archive(csvFilePath, basePath & CommonConst.LZH_FILE_EXTENTION)
            ' The CSV is deleted only after the archive call returns, so a failed archive step
            ' does not remove the source.
            FileManipulator.DeleteFile(csvFilePath)
        ElseIf medium = New NationalTreatyDenso().DenData.GetTransmitMediaKubn() Then
            'ZIP書庫
            CreateZipFile(csvFilePath, fileName & CommonConst.CSV_FILE_EXTENTION, basePath & CommonConst.ZIP_FILE_EXTENTION)
        End If

        ' Nothing here returns False. Without a Try block, any exception from writing or archiving
        ' goes straight to the caller.
        Return True
    End Function
#End Region

#Region "内部処理"
    ''' <summary>
    ''' コントロールレコードを作成する
    ''' </summary>
    ''' <param name="claimYear">請求年月情報</param>
    ''' <param name="count">データレコード件数</param>
    ''' <param name="medium">媒体区分</param>
    Private Function CreateControlRecord(ByVal claimYear As ClaimYear, ByVal count As Integer, ByVal medium As String) As String
        ' The record count passed in covers data records only, not the control and end records.
        ' For example, an office number "1310000001" gives a prefecture number of "13". Left
        ' returns the whole string if it is shorter than 2 characters.
        Dim officeNo As String = claimYear.GetOfficeNo()
        ' 都道府県番号は事業所番号の先頭2桁です。
        Dim items() As String = { _
            CONTROL_RECORD, _
            "1", _
            VOLUME_SEQ_NO, _
            CStr(count), _
            GetDataKind(claimYear.GetExchangeInfoIdentificationNo()), _
            WELFARE_OFFICE_NO, _
            INSURER_NO, _
            officeNo, _
            Microsoft.VisualBasic.Left(officeNo, 2), _
            medium, _
            claimYear.GetClaimMonth(), _
            FILE_MANAGEMENT_NO}
        ' The 12 items are joined with commas and no quoting, matching how the data records are
        ' built.
        Return String.Join(",", items)
    End Function

    ''' <summary>
    ''' 交換情報識別番号からデータ種別を取得する(SenderFileの逆)
    ''' </summary>
    ''' <param name="exchangeInfoIdentificationNo">交換情報識別番号</param>
    Private Function GetDataKind(ByVal exchangeInfoIdentificationNo As String) As String
        ' Both claim identifiers, 7111 and 7113, map to "711". Any other value gives an empty data
        ' type field in the control record instead of an error.
        Select Case exchangeInfoIdentificationNo
            '請求データ
            Case "7111", "7113"
                Return "711"
            '給付管理票データ
            Case "8121"
                Return "821"
            '再審査申立データ
            Case "71B1"
                Return "71B"
        End Select
        Return String.Empty
    End Function

    ''' <summary>
    ''' ファイルをZIP書庫にする(既にあれば上書き)
    ''' </summary>
    ''' <param name="sourceFile">書庫に入れるファイル</param>
    ''' <param name="entryName">書庫内のファイル名</param>
    ''' <param name="archiveFile">作成する書庫</param>
    Private Sub CreateZipFile(ByVal sourceFile As String, ByVal entryName As String, ByVal archiveFile As String)
        ' File.Create overwrites an existing archive. The nested Using blocks close the entry
        ' stream first, then the archive, and the file stream last.
        Using stream As System.IO.FileStream = System.IO.File.Create(archiveFile)
            Using archive As New ZipArchive(stream, ZipArchiveMode.Create)
                Dim entry As ZipArchiveEntry = archive.CreateEntry(entryName)
                Using output As System.IO.Stream = entry.Open()
                    ' The whole CSV is read into memory and written as a single entry named
                    ' without a folder, so the archive holds just the file name.
                    Dim bytes() As Byte = System.IO.File.ReadAllBytes(sourceFile)
                    output.Write(bytes, 0, bytes.Length)
                End Using
            End Using
        End Using
    End Sub
#End Region

End Class
