''' <summary>
''' 認証エラーを表す例外
''' </summary>
Public Class AuthenticationException
    Inherits System.Exception

    ''' <summary>コンストラクタ</summary>
    ''' <param name="message">メッセージ</param>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

End Class
