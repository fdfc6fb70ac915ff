' Read-only queries on an open IDbConnection that list service kinds, either unfiltered or
' filtered by a month string.
Imports Business.Common

Namespace Business.Master.DAO

    Public Interface IServiceKindControlMasterDAO


        ''' <summary>
        ''' 事業所で現在有効なサービス種類マスタ情報のリストを取得する。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns>サービス種類マスタ管理情報のList</returns>
        Function FindAllServiceKinds(ByRef con As System.Data.IDbConnection) As System.Collections.IList

        ''' <summary>
        ''' Month-scoped counterpart of FindAllServiceKinds; yyyymm is an unchecked string.
        ''' </summary>
        Function FindServiceKinds(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String) As System.Collections.IList


    End Interface
End Namespace
