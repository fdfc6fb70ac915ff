''' <summary>
''' 国保連伝送の情報クラス
''' </summary>
''' <remarks>SenderPrepareControl が「伝送（インターネット）」の媒体区分を DenData から取得します。</remarks>
Public Class NationalTreatyDenso

    ''' <summary>伝送データ</summary>
    Private ReadOnly data As New DenData

    ''' <summary>
    ''' 伝送データを取得する
    ''' </summary>
    Public ReadOnly Property DenData() As DenData
        Get
            Return data
        End Get
    End Property

End Class

''' <summary>
''' 伝送データクラス
''' </summary>
Public Class DenData

    ''' <summary>媒体区分：伝送（インターネット）。SenderFileMergeForm の同じ選択肢と同じ値です。</summary>
    Private Const TRANSMIT_MEDIA_KUBN_INTERNET As String = "7"

    ''' <summary>
    ''' 送信媒体区分を取得する
    ''' </summary>
    ''' <returns>媒体区分</returns>
    Public Function GetTransmitMediaKubn() As String
        Return TRANSMIT_MEDIA_KUBN_INTERNET
    End Function

End Class
