' Lets a search condition supply both its SQL text and its matching command parameters.
Namespace Business.Master.DAO

    ''' <summary>
    ''' 検索条件SQLコマンド用共通インターフェース
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface ISearchConditionCommand

        Sub SetSQLCommandParameter(ByVal command As System.Data.IDbCommand)

        Function GetSql() As String

    End Interface

End Namespace
