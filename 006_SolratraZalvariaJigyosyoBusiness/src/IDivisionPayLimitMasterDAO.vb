' Declares three read-only queries over an open connection, each returning an untyped IList; only
' one takes a filter, a start-month string.
Imports System.Data.OleDb
''' <summary>
''' 区分支給限度額マスタIDAOインタフェース
''' </summary>
Public Interface IDivisionPayLimitMasterDAO

    Function FindByStartMonth(ByRef con As IDbConnection, _
                                     ByVal startMonth As String) As IList
    Function FindRecentDivisionPayLimit(ByRef con As IDbConnection) As IList

    Function FindRecentStartMonth(ByRef con As IDbConnection) As IList

End Interface
