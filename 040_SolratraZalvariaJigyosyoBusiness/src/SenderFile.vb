''' <summary>
''' Holds one parsed send file: a header split into string fields, plus a list of detail lines added
''' one at a time. The header getters read the fixed positions 4, 7 and 10, so SetSenderFileHeader
''' must be called with at least eleven elements before those getters or CreateClaimYear run.
''' CreateClaimYear builds a new ClaimYear from those header fields but does not store it; callers
''' keep it by calling SetClaimYear.
''' </summary>
Public Class SenderFile
    Private header() As String = Nothing '送信ファイルのヘッダー
    Private details As System.Collections.IList = New System.Collections.ArrayList '送信ファイルの詳細データ
    '請求年情報データ
    Private claimYear As ClaimYear = Nothing
    '送信ファイルのヘッダーを取得する。
    Public Function GetSenderFileHeader() As String()
        Return header
    End Function

    Public Function GetSenderFileHeaderElementCount() As Integer
        ' Throws NullReferenceException while the header is still Nothing, as do the positional
        ' getters below.
        Return header.Length
    End Function
    '送信ファイルのヘッダーのデータ種別を取得する。
    Public Function GetSenderFileHeaderDataKind() As String
        Return header(4)
    End Function
    '送信ファイルのヘッダーの事業所番号を取得する。
    Public Function GetSenderFileHeaderOfficeNo() As String
        Return header(7)
    End Function
    '送信ファイルのヘッダーの請求年月を取得する。
    Public Function GetSenderFileHeaderClaimMonth() As String
        Return header(10)
    End Function
    Public Function GetClaimYear() As ClaimYear
        Return claimYear
    End Function
    '送信ファイルの詳細データを取得する。
    Public Function GetSenderFileDetails() As System.Collections.IList
        Return details
    End Function
    '送信ファイルの詳細レコードの件数を取得する。
    Public Function GetSenderFileDetailCount() As Integer
        Return details.Count
    End Function
    '送信ファイルのヘッダーをセットする。
    Public Sub SetSenderFileHeader(ByVal header() As String)
        Me.header = header
    End Sub
    '送信ファイルの詳細レコードを追加する。
    Public Sub AddSenderFileDetails(ByVal detail As String)
        details.Add(detail)
    End Sub
    '請求年情報のセット
    Public Sub SetClaimYear(ByVal claimYear As ClaimYear)
        Me.claimYear = claimYear
    End Sub

    ''' <summary>
    ''' 請求年情報を作成する。
    ''' </summary>
    Public Function CreateClaimYear() As ClaimYear
        Dim newClaimYear As New ClaimYear
        newClaimYear.SetOfficeNo(GetSenderFileHeaderOfficeNo())
        newClaimYear.SetClaimMonth(GetSenderFileHeaderClaimMonth())
        newClaimYear.SetServiceMonth("999912")
        newClaimYear.SetExchangeInfoIdentificationNo(GetIdentificationNo(GetSenderFileHeaderDataKind()))
        Return newClaimYear
    End Function
    ''' <summary>
    ''' Maps the data kind at header position 4 to a four-character number, so "711" gives "7111";
    ''' any kind not listed gives String.Empty, which CreateClaimYear stores unchanged.
    ''' </summary>
    Private Function GetIdentificationNo(ByVal dataKind As String) As String
        Select Case dataKind
            '７１１は、請求データ
            Case "711"
                Return "7111"
            '８２１は、実績データ
            Case "821"
                Return "8121"
            '７１Ｂは、事業所住所付加情報データ
            Case "71B"
                Return "71B1"
        End Select
        Return String.Empty
    End Function
End Class
