Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO

''' <summary>
''' 送付ファイル読込クラス
''' </summary>
''' <remarks>
''' CSVFileCreatorが作る形式の送付ファイル(Shift_JIS)を読み、送付ファイルTO(SenderFile)にします。
''' 先頭行をヘッダ(項目ごとに「"」を外した配列)にし、データレコードはレコード種別と
''' レコード番号を除いた残りをそのまま明細にします。エンドレコードは読み飛ばします。
''' ヘッダの項目数・データ種別の確認は呼出元(SenderDataValidator)が行います。
''' </remarks>
Public Class SenderFileReader

    ''' <summary>
    ''' 送付ファイルを読み込む
    ''' </summary>
    ''' <param name="filePath">送付ファイルパス</param>
    ''' <returns>送付ファイルTO</returns>
    Public Shared Function Read(ByVal filePath As String) As SenderFile
        Dim senderFile As New SenderFile
        ' The whole file is read at once as Shift_JIS. A missing or unreadable file throws from
        ' here to the caller.
        Dim lines() As String = System.IO.File.ReadAllLines(filePath, System.Text.Encoding.GetEncoding("Shift_JIS"))

        'ヘッダ(空のファイルは項目数0のヘッダ)
        If lines.Length = 0 Then
            senderFile.SetSenderFileHeader(New String() {})
            Return senderFile
        End If
        ' The header is split on every comma, so a quoted header item that contains a comma
        ' becomes two items.
        Dim header() As String = lines(0).Split(","c)
        For i As Integer = 0 To header.Length - 1
            header(i) = Unquote(header(i))
        Next
        senderFile.SetSenderFileHeader(header)

        '明細(データレコード)
        For i As Integer = 1 To lines.Length - 1
            ' A limit of three splits off only the record type and record number. The rest stays
            ' intact, commas and quotes included, so X,5,a,"b,c" leaves a,"b,c" as the third item.
            Dim items() As String = lines(i).Split(New Char() {","c}, 3)
            ' Lines with fewer than three items and lines of any other record type, such as the
            ' end record, are dropped without error.
            If items.Length = 3 AndAlso Unquote(items(0)).Equals(CSVFileCreator.DATA_RECORD) Then
                senderFile.AddSenderFileDetails(items(2))
            End If
        Next

        Return senderFile
    End Function

    ''' <summary>
    ''' 項目の前後の空白と「"」を外す
    ''' </summary>
    Private Shared Function Unquote(ByVal item As String) As String
        Return item.Trim().Trim(""""c)
    End Function

End Class
