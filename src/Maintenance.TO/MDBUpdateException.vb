''' <summary>
''' MDB更新処理で発生する例外を表すクラス
''' </summary>
Public Class MDBUpdateException
    Inherits Exception

    ''' <summary>
    ''' MDBUpdateExceptionクラスの新しいインスタンスを生成します
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    ''' <param name="innerException">もとになった例外</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub
End Class
