''' <summary>
''' コード名称マスタ用アクセスクラス
''' </summary>
Public Interface ICodeNameMasterDAO
    ''' <summary>
    ''' Both lookups take a type string over a connection and return an untyped list.
    ''' </summary>
    Function FindByType(ByRef con As System.Data.IDbConnection, _
                        ByVal type As String) As System.Collections.IList
    Function FindByTypeId(ByRef con As System.Data.IDbConnection, _
                          ByVal type As String) As System.Collections.IList
End Interface
