' Declares one query filtered by a serviceYmm string over a connection, returning an untyped list.
Imports System.Data.OleDb
''' <summary>
''' サービス単価マスタIDAOインタフェース
''' </summary>
Public Interface IServiceUnitPriceMasterDAO
    Function FindByServiceMonth(ByRef con As IDbConnection, _
                                ByVal serviceYmm As String) As IList
End Interface
