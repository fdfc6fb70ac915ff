Imports Solratra.Zalvaria.Jigyosyo.Business

''' <summary>
''' 請求書の業務ルールで発生する警告・確認用の例外クラス
''' </summary>
''' <remarks>
''' 画面側では BusinessException より先に捕捉され、確認ダイアログ（はい／いいえ）や警告として表示される。
''' </remarks>
Public Class InvoiceException
    Inherits BusinessException

    ''' <summary>
    ''' InvoiceExceptionクラスの新しいインスタンスを生成します
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    Public Sub New(ByVal message As String)
        MyBase.New(message)
    End Sub

    ''' <summary>
    ''' InvoiceExceptionクラスの新しいインスタンスを生成します
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    ''' <param name="innerException">もとになった例外</param>
    Public Sub New(ByVal message As String, ByVal innerException As Exception)
        MyBase.New(message, innerException)
    End Sub

End Class
