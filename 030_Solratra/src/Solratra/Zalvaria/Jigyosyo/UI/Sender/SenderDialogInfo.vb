Namespace Solratra.Zalvaria.Jigyosyo.UI.Sender
''' <summary>
''' ダイアログ情報クラスです。
''' </summary>
''' <remarks></remarks>
Public Class SenderDialogInfo
    ''' <summary>
    ''' These defaults mean the dialog was cancelled: an empty path and False. The dialog helpers
    ''' set both only on OK.
    ''' </summary>
    Private path As String = String.Empty
    Private result As Boolean = False

    ''' <summary>
    ''' パスを返します。
    ''' </summary>
    Public Function GetPath() As String
        Return path
    End Function

    ''' <summary>
    ''' 結果を返します。
    ''' </summary>
    Public Function IsResult() As Boolean
        Return result
    End Function

    ''' <summary>
    ''' パスを設定します。
    ''' </summary>
    ''' <param name="path">パス</param>
    Public Sub SetPath(ByVal path As String)
        Me.path = path
    End Sub

    ''' <summary>
    ''' 結果を設定します。
    ''' </summary>
    Public Sub SetResult(ByVal result As Boolean)
        Me.result = result
    End Sub
End Class
End Namespace
