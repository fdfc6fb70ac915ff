' Declares one query taking only a connection, returning an untyped list.
Imports System.Data.OleDb
''' <summary>
''' 外部サービス種類別上限単位数マスタIDAOインタフェース
''' </summary>
Public Interface IExternalServiceKindPayLimitMasterDAO

    Function FindAllExternalServiceKindPayLimit(ByRef con As IDbConnection) As IList

End Interface
