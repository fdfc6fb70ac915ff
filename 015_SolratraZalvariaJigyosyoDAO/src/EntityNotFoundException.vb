''' <summary>
''' 該当するデータが存在しないことを表す例外
''' </summary>
Public Class EntityNotFoundException
    Inherits System.Data.DataException

    ''' <summary>
    ''' 存在しないデータに対する例外を表すcEntityNotFoundException
    ''' </summary>
    ''' <param name="message">例外の原因を表すメッセージ</param>
    Public Sub New(ByVal message As String)
        ' This derives from DataException, not DAOException, so a Catch for DAOException does not
        ' catch it.
        MyBase.New(message)
    End Sub
End Class '=== <;EntityNotFoundException>; END
