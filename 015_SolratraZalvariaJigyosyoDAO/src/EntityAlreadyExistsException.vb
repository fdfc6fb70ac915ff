''' <summary>
''' 該当するデータが存在するときに発生する例外を表すクラス
''' </summary>
Public Class EntityAlreadyExistsException
    Inherits System.Data.DataException

    ''' <summary>
    ''' 重複したデータに対する例外を表すcEntityAlreadyExistsExceptionの新しいインスタンスを生成します。
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    Public Sub New(ByVal message As String)
        ' This also derives from DataException, so one Catch for DataException receives both this
        ' exception and EntityNotFoundException.
        MyBase.New(message)
    End Sub
End Class '=== <;EntityAlreadyExistsException>; END
