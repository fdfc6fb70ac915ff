Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender

    ''' <summary>
    ''' 画面の文言（ラベル文字）をコードで取得するクラスです。
    ''' </summary>
    ''' <remarks>
    ''' SenderPrepareControl が作成媒体に応じて lbl_Drive の文言を切り替えるのに使います
    ''' （SenderFileMergeForm の同じラベルと同じ文言です）。
    ''' </remarks>
    Public Class LetterRepository

#Region "文言"
        ''' <summary>コードと文言</summary>
        Private Shared ReadOnly letters As New Dictionary(Of String, String) From { _
            {"L004", "作成ドライブ"}, _
            {"L008", "保存先"}}
#End Region

#Region "取得"
        ''' <summary>
        ''' 文言を取得する
        ''' </summary>
        ''' <param name="code">文言コード</param>
        ''' <returns>文言（コードが無い場合は空文字）</returns>
        Public Shared Function GetMessage(ByVal code As String) As String
            ' TryGetValue does one lookup and sets letter only on a hit. A code that is not one of
            ' the two keys, such as "L005", returns String.Empty instead of throwing
            ' KeyNotFoundException. Keys use the default ordinal comparer, so "l004" misses, and a
            ' Nothing code makes TryGetValue throw ArgumentNullException.
            Dim letter As String = Nothing
            If letters.TryGetValue(code, letter) Then
                Return letter
            End If
            Return String.Empty
        End Function
#End Region

    End Class

End Namespace
