' SenderPrepareControl (030) names this class Solratra.Zalvaria.Jigyosyo.Util.CommonConst; it lives in this
' project because the sender classes are its only users.
Namespace Global.Solratra.Zalvaria.Jigyosyo.Util

    ''' <summary>
    ''' 共通定数クラス
    ''' </summary>
    ''' <remarks>送付ファイルの作成媒体と拡張子の定数です。</remarks>
    Public Class CommonConst

#Region "作成媒体"
        ''' <summary>作成媒体の選択肢「ＦＤ」</summary>
        Public Const MEDIUM_TYPE_FD_DISK As String = "ＦＤ"

        ''' <summary>媒体区分：伝送（電話回線・ISDN）</summary>
        Public Const MEDIUM_TYPE_PHONE As String = "1"

        ''' <summary>媒体区分：ＦＤ（指定フォルダも同じ）</summary>
        Public Const MEDIUM_TYPE_FD As String = "4"
#End Region

#Region "拡張子"
        ''' <summary>LZH書庫の拡張子</summary>
        Public Const LZH_FILE_EXTENTION As String = ".lzh"

        ''' <summary>ZIP書庫の拡張子</summary>
        Public Const ZIP_FILE_EXTENTION As String = ".zip"

        ''' <summary>CSVファイルの拡張子</summary>
        Public Const CSV_FILE_EXTENTION As String = ".csv"
#End Region

    End Class

End Namespace
