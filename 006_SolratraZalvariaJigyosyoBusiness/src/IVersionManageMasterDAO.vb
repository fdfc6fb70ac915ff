Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

''' <summary>
''' バージョン管理マスタのAccessインターフェース
''' </summary>
Public Interface IVersionManageMasterDAO

    ''' <summary>
    ''' パラメータの主キーを条件としたマスタ情報を取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョン情報</returns>
    ''' <remarks>該当するデータがない場合はエラー</remarks>
    Function FindByPrimaryKey(ByRef con As IDbConnection, _
                              ByVal objectID As String, _
                              ByVal objectType As String) _
                              As Version

    ''' <summary>
    ''' パラメータの主キーを条件としたマスタ情報を取得する(DBロック取得)
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="objectID">オブジェクトID</param>
    ''' <param name="objectType">オブジェクト区分</param>
    ''' <returns>バージョン情報</returns>
    ''' <remarks>該当するデータがない場合はエラー</remarks>
    Function FindByPrimaryKeyForUpdate(ByRef tx As IDbTransaction, _
                                       ByVal objectID As String, _
                                       ByVal objectType As String) _
                                       As Version

    ''' <summary>
    ''' バージョン管理マスタを更新する
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="version">バージョン管理情報</param>
    Sub UpdateVersionManage(ByRef tx As IDbTransaction, _
                            ByVal version As Version)

End Interface
