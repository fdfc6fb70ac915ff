' Declares one query filtered by four strings: code kind, grouping code kind, grouping code and
' start date; it returns an untyped list.
Imports System.Data.OleDb

''' <summary>
''' サービスコード検索区分マスタIDAOインタフェース
''' </summary>
Public Interface IServiceCodeSearchTypeMasterDAO
    Function FindByType(ByRef con As IDbConnection, ByVal codeKindNo As String, _
                        ByVal groupingCodeKindNo As String, _
                        ByVal groupingCode As String, ByVal startDate As String) As IList

End Interface
