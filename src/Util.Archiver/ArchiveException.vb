''' <summary>
''' 書庫の作成・解凍で発生する例外を表すクラス
''' </summary>
Public Class ArchiveException
    Inherits Exception

    ''' <summary>
    ''' ArchiveExceptionクラスの新しいインスタンスを生成します
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' ArchiveExceptionクラスの新しいインスタンスを生成します
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    ''' <param name="innerException">もとになった例外</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
