Imports System.IO
Imports System.Text

''' <summary>
''' LZH形式の書庫を作成・解凍するクラス
''' </summary>
''' <remarks>
''' 書庫は無圧縮(-lh0-)・レベル0ヘッダ(CRC-16付き)で作成するので、どのLZH解凍ソフトでも開けます。
''' 解凍できるのも -lh0- のレベル0ヘッダだけで、それ以外の圧縮方式はArchiveExceptionになります。
''' ファイル名はShift_JISで格納します。
''' </remarks>
Public Class LzhArchiver

#Region " 定数定義 "

    ''' <summary>無圧縮の圧縮方式ID</summary>
    Private Const METHOD_STORED As String = "-lh0-"
    ''' <summary>ヘッダの固定部分の長さ(ヘッダサイズ・チェックサムの2バイトを除く、ファイル名とCRCを含まない)</summary>
    Private Const HEADER_FIXED_SIZE As Integer = 20
    ''' <summary>ファイル属性(アーカイブ)</summary>
    Private Const ATTRIBUTE_ARCHIVE As Byte = &H20
    ''' <summary>コピー用バッファサイズ</summary>
    Private Const BUFFER_SIZE As Integer = 65536

#End Region

    ''' <summary>
    ''' The constructor is Friend, so code outside the assembly gets instances from
    ''' ArchiverFactory.GetLzhArchiver.
    ''' </summary>
    Friend Sub New()
    End Sub

#Region " 書庫作成 "

    ''' <summary>
    ''' ファイルを書庫にする
    ''' </summary>
    ''' <param name="sourceFile">書庫に入れるファイルのパス</param>
    ''' <param name="archiveFile">作成する書庫のパス(既にあれば上書き)</param>
    ''' <exception cref="ArchiveException">書庫を作成できなかった場合</exception>
    Public Sub Archive(ByVal sourceFile As String, ByVal archiveFile As String)
        Try
            Dim info As New FileInfo(sourceFile)
            Dim name As Byte() = GetNameEncoding().GetBytes(info.Name)
            ' The header size must fit in one byte: 20 fixed bytes, plus the name, plus 2 CRC
            ' bytes, at most 255. This accepts names of up to 233 Shift_JIS bytes.
            If name.Length > 255 - (HEADER_FIXED_SIZE + 2) Then
                Throw New ArchiveException("ファイル名が長すぎます：" & info.Name)
            End If
            Dim size As Long = info.Length
            ' Both size fields are 32-bit, so a file that does not fit in a UInteger is refused
            ' before anything is written.
            If size > UInteger.MaxValue Then
                Throw New ArchiveException("ファイルが大きすぎます：" & info.Name)
            End If

            ' FileShare.ReadWrite lets the source be read even while another process has it open
            ' for writing.
            Using src As New FileStream(sourceFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                Using dst As New FileStream(archiveFile, FileMode.Create, FileAccess.Write)
                    ' CRCはデータを書いた後に分かるので、ヘッダは書き終えてから書き直す
                    Dim header As Byte() = CreateHeader(name, CUInt(size), info.LastWriteTime, 0)
                    dst.Write(header, 0, header.Length)
                    Dim crc As UShort = CopyData(src, dst, size)
                    ' One zero byte after the data is the end marker; ExtractArchive stops when it
                    ' reads a header size of 0.
                    dst.WriteByte(0)
                    ' Rewriting in place works because the final header is exactly as long as the
                    ' placeholder. Only the CRC bytes and the checksum change.
                    dst.Seek(0, SeekOrigin.Begin)
                    header = CreateHeader(name, CUInt(size), info.LastWriteTime, crc)
                    dst.Write(header, 0, header.Length)
                End Using
            End Using
        Catch ex As ArchiveException
            ' ArchiveExceptions raised above pass through unchanged. Other failures are wrapped
            ' with the archive path below.
            Throw
        Catch ex As Exception
            Throw New ArchiveException("書庫の作成に失敗しました：" & archiveFile, ex)
        End Try
    End Sub

#End Region

#Region " 解凍 "

    ''' <summary>
    ''' 書庫のファイルをすべてフォルダに解凍する(同名のファイルは上書き)
    ''' </summary>
    ''' <param name="archiveFile">書庫のパス</param>
    ''' <param name="destDir">解凍先フォルダ</param>
    ''' <exception cref="ArchiveException">書庫を解凍できなかった場合</exception>
    Public Sub ExtractArchive(ByVal archiveFile As String, ByVal destDir As String)
        Try
            Using src As New FileStream(archiveFile, FileMode.Open, FileAccess.Read)
                Do
                    ' ReadByte gives -1 at end of stream, so an archive without the zero
                    ' terminator still ends cleanly after its last entry.
                    Dim headerSize As Integer = src.ReadByte()
                    ' サイズ0(または書庫の終わり)が書庫の終端
                    If headerSize <= 0 Then
                        Exit Do
                    End If
                    ' The array holds headerSize + 2 bytes: the size byte, the checksum byte, and
                    ' the headerSize bytes counted from offset 2.
                    Dim header(headerSize + 1) As Byte
                    header(0) = CByte(headerSize)
                    ' This fills offsets 1 through headerSize + 1, covering the checksum byte and
                    ' the rest of the header.
                    ReadFully(src, header, 1, headerSize + 1)

                    ' The level is checked before the checksum because offsets 20 onward are only
                    ' laid out this way for level 0 headers.
                    Dim level As Integer = header(20)
                    If level <> 0 Then
                        Throw New ArchiveException("対応していないヘッダ形式です(レベル" & level & ")：" & archiveFile)
                    End If
                    ' The array is exactly as long as the header, so the checksum runs over every
                    ' header byte from offset 2.
                    If header(1) <> CheckSum(header) Then
                        Throw New ArchiveException("書庫のヘッダが壊れています：" & archiveFile)
                    End If
                    Dim method As String = Encoding.ASCII.GetString(header, 2, 5)
                    If method <> METHOD_STORED Then
                        Throw New ArchiveException("対応していない圧縮方式です(" & method & ")：" & archiveFile)
                    End If

                    Dim packedSize As Long = BitConverter.ToUInt32(header, 7)
                    Dim originalSize As Long = BitConverter.ToUInt32(header, 11)
                    Dim stamp As DateTime = FromDosTime(BitConverter.ToUInt32(header, 15))
                    Dim nameLength As Integer = header(21)
                    Dim name As String = GetNameEncoding().GetString(header, 22, nameLength)
                    ' The CRC follows the name directly. For example, an 8-byte name puts it at
                    ' offsets 30 and 31. A name length that overruns the array throws and is
                    ' wrapped as a general failure.
                    Dim crc As UShort = BitConverter.ToUInt16(header, 22 + nameLength)
                    ' With -lh0- the stored bytes are the file itself, so differing sizes mean the
                    ' header is corrupt.
                    If packedSize <> originalSize Then
                        Throw New ArchiveException("書庫のヘッダが壊れています：" & archiveFile)
                    End If

                    ' Backslashes in the stored name become local separators. Any subfolders the
                    ' name contains are created beneath destDir.
                    Dim destFile As String = Path.Combine(destDir, name.Replace("\"c, Path.DirectorySeparatorChar))
                    Dim folder As String = Path.GetDirectoryName(destFile)
                    If Not Directory.Exists(folder) Then
                        Directory.CreateDirectory(folder)
                    End If
                    Dim dataCrc As UShort
                    Using dst As New FileStream(destFile, FileMode.Create, FileAccess.Write)
                        ' Exactly originalSize bytes are copied, which leaves the stream at the
                        ' next entry's header size byte.
                        dataCrc = CopyData(src, dst, originalSize)
                    End Using
                    ' The check runs after the file has been written and closed, so a file with a
                    ' mismatched CRC stays on disk when the exception is raised.
                    If dataCrc <> crc Then
                        Throw New ArchiveException("CRCが一致しません(" & name & ")：" & archiveFile)
                    End If
                    ' The timestamp is set after the stream is closed, so closing the file cannot
                    ' overwrite it.
                    File.SetLastWriteTime(destFile, stamp)
                Loop
            End Using
        Catch ex As ArchiveException
            Throw
        Catch ex As Exception
            Throw New ArchiveException("書庫の解凍に失敗しました：" & archiveFile, ex)
        End Try
    End Sub

#End Region

#Region " 内部処理 "

    ''' <summary>
    ''' レベル0ヘッダを作成する
    ''' </summary>
    Private Function CreateHeader(ByVal name As Byte(), ByVal size As UInteger, _
                                  ByVal stamp As DateTime, ByVal crc As UShort) As Byte()
        ' For example, a 12-byte name gives headerSize 34 and a 36-byte array.
        Dim headerSize As Integer = HEADER_FIXED_SIZE + name.Length + 2
        Dim header(headerSize + 1) As Byte
        header(0) = CByte(headerSize)
        ' The layout is: method at offset 2, packed and original size at 7 and 11, DOS time at 15,
        ' attribute at 19, level at 20, name length at 21, name from 22, then the CRC.
        Encoding.ASCII.GetBytes(METHOD_STORED, 0, 5, header, 2)
        BitConverter.GetBytes(size).CopyTo(header, 7)
        BitConverter.GetBytes(size).CopyTo(header, 11)
        BitConverter.GetBytes(ToDosTime(stamp)).CopyTo(header, 15)
        header(19) = ATTRIBUTE_ARCHIVE
        header(20) = 0
        header(21) = CByte(name.Length)
        name.CopyTo(header, 22)
        BitConverter.GetBytes(crc).CopyTo(header, 22 + name.Length)
        ' The checksum is filled last, because it sums bytes 2 onward and so needs every other
        ' field in place first.
        header(1) = CheckSum(header)
        Return header
    End Function

    ''' <summary>
    ''' ヘッダのチェックサム(3バイト目以降の合計の下位8ビット)
    ''' </summary>
    Private Function CheckSum(ByVal header As Byte()) As Byte
        Dim sum As Integer = 0
        For i As Integer = 2 To header.Length - 1
            ' Masking at each step keeps the sum within 0 to 255. For example, 0xF0 plus 0x20
            ' gives 0x10.
            sum = (sum + header(i)) And &HFF
        Next
        Return CByte(sum)
    End Function

    ''' <summary>
    ''' 指定バイト数をコピーし、そのCRC-16を返す
    ''' </summary>
    Private Function CopyData(ByVal src As Stream, ByVal dst As Stream, ByVal size As Long) As UShort
        Dim buffer(BUFFER_SIZE - 1) As Byte
        Dim crc As Integer = 0
        Dim rest As Long = size
        While rest > 0
            ' Each read asks for at most the buffer size or the bytes still needed, whichever is
            ' smaller, so CInt cannot overflow.
            Dim count As Integer = src.Read(buffer, 0, CInt(Math.Min(rest, buffer.Length)))
            If count <= 0 Then
                Throw New ArchiveException("書庫が途中で終わっています。")
            End If
            crc = UpdateCrc(crc, buffer, count)
            dst.Write(buffer, 0, count)
            rest -= count
        End While
        ' UpdateCrc only XORs with 16-bit values and shifts right, so crc stays within 16 bits and
        ' CUShort cannot overflow.
        Return CUShort(crc)
    End Function

    ''' <summary>
    ''' CRC-16(多項式 0xA001、初期値0)を更新する
    ''' </summary>
    Private Function UpdateCrc(ByVal crc As Integer, ByVal data As Byte(), ByVal count As Integer) As Integer
        For i As Integer = 0 To count - 1
            crc = crc Xor data(i)
            For bit As Integer = 0 To 7
                If (crc And 1) <> 0 Then
                    ' This is the reflected form of polynomial 0xA001, the CRC-16 that LZH headers
                    ' carry.
                    crc = (crc >> 1) Xor &HA001
                Else
                    crc >>= 1
                End If
            Next
        Next
        Return crc
    End Function

    Private Sub ReadFully(ByVal src As Stream, ByVal buffer As Byte(), ByVal offset As Integer, ByVal count As Integer)
        While count > 0
            Dim read As Integer = src.Read(buffer, offset, count)
            If read <= 0 Then
                Throw New ArchiveException("書庫が途中で終わっています。")
            End If
            offset += read
            count -= read
        End While
    End Sub

    Private Function ToDosTime(ByVal stamp As DateTime) As UInteger
        ' DOS time cannot go before 1980, so earlier stamps are stored as midnight, 1 January
        ' 1980.
        If stamp.Year < 1980 Then
            stamp = New DateTime(1980, 1, 1)
        End If
        ' Seconds are stored in 2-second units, so odd seconds lose one. For example, 13:45:31
        ' gives (13<<11)|(45<<5)|15 = 28079.
        Dim time As UInteger = CUInt((stamp.Hour << 11) Or (stamp.Minute << 5) Or (stamp.Second \ 2))
        ' The year offset goes in bits 9 and up, the month in bits 5 to 8, and the day in bits 0
        ' to 4.
        Dim day As UInteger = CUInt(((stamp.Year - 1980) << 9) Or (stamp.Month << 5) Or stamp.Day)
        ' The date word takes the upper 16 bits and the time word the lower 16.
        Return (day << 16) Or time
    End Function

    Private Function FromDosTime(ByVal value As UInteger) As DateTime
        Try
            Return New DateTime(CInt((value >> 25) + 1980), CInt((value >> 21) And &HF), CInt((value >> 16) And &H1F), _
                                CInt((value >> 11) And &H1F), CInt((value >> 5) And &H3F), CInt((value And &H1F) * 2))
        Catch ex As ArgumentOutOfRangeException
            ' A stamp that decodes to an impossible date or time, such as month 0, gives the
            ' current time instead of stopping the extraction.
            Return DateTime.Now
        End Try
    End Function

    Private Function GetNameEncoding() As Encoding
        ' The same encoding is used for writing and reading names, so names that Shift_JIS can
        ' encode come back unchanged.
        Return Encoding.GetEncoding("Shift_JIS")
    End Function

#End Region

End Class
