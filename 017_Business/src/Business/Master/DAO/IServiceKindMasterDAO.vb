' Read-only queries on an open IDbConnection that return untyped lists of service kinds. Both
' members take only the connection, so any filtering is fixed in the implementing class.
Imports Business.Common

Namespace Business.Master.DAO

    Public Interface IServiceKindMasterDAO

        ''' <summary>
        ''' 事業所で現在有効なサービス種類マスタ情報のリストを取得する。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns>サービス種類マスタ管理情報のList</returns>
        Function FindAllServiceKinds(ByRef con As System.Data.IDbConnection) As System.Collections.IList


        ''' <summary>
        ''' SO用事業所で現在有効なサービス種類マスタ情報のリストを取得する。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns>サービス種類マスタのList</returns>
        Function FindSOServiceKinds(ByRef con As System.Data.IDbConnection) As System.Collections.IList


    End Interface
End Namespace
