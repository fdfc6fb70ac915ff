Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
''' <summary>
''' 検索条件コマンドクラスの基底クラスです。
''' </summary>
Public MustInherit Class AbstractSearchConditionCommand
    Implements ISearchConditionCommand

    ''' <summary>
    ''' SQLを作成します。
    ''' </summary>
    ''' <returns>作成されたSQL</returns>
    Public MustOverride Function GetSql() As String Implements ISearchConditionCommand.GetSql
    ''' <summary>
    ''' パラメータを設定する。
    ''' </summary>
    ''' <param name="command">SQLコマンド</param>
    Protected MustOverride Sub SetSQLParameter(ByVal command As IDbCommand)

    ''' <summary>
    ''' SQLとパラメータを設定する。
    ''' </summary>
    ''' <param name="command">SQLコマンド</param>
    Public Sub SetSQLCommandParameter(ByVal command As IDbCommand) Implements ISearchConditionCommand.SetSQLCommandParameter
        '-----------------
        'SQLを設定する。
        '-----------------
        command.CommandText = GetSql()

        '-----------------------------
        'パラメータを設定する。
        '-----------------------------
        SetSQLParameter(command)
    End Sub

End Class
End Namespace
