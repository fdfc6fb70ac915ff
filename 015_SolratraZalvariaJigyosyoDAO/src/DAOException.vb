''' <summary>
''' DAOレイヤーで発生する例外を表すクラス
''' </summary>
Public Class DAOException
	Inherits Exception

	''' <summary>
	''' DAOExceptionクラスの新しいインスタンスを生成します
	''' </summary>
	''' <param name="message">例外の原因を表すメッセージ</param>
	''' <param name="innerException">もとになった例外</param>
	Public Sub New(ByVal message As String, ByVal innerException As Exception)
		' The original exception is kept as InnerException, so its OLE DB error details stay
		' available.
		MyBase.New(message, innerException)
	End Sub
End Class
