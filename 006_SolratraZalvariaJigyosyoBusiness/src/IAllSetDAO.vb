Imports System.Data.OleDb
''' <summary>
''' Reads and single-flag updates take a plain connection. The combined update takes a transaction,
''' so both flags change together or not at all, under the caller's commit.
''' </summary>
Public Interface IAllSetDAO

    ''' <summary>
    ''' 事業所台帳利用可否フラグを取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    function FindLimitOfficeLedgerUse(ByRef con As IDbConnection) As String

    ''' <summary>
    ''' マスタメンテナンス利用可否フラグを取得する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    function FindLimitMasterUse(ByRef con As IDbConnection) As String

    ''' <summary>
    ''' 事業所台帳利用可否フラグを更新する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="limitFlg">事業所台帳利用可否フラグ</param>
    sub UpdateOfficeLedgerUse(ByRef con As IDbConnection, ByVal limitFlg As String)

    ''' <summary>
    ''' マスタメンテナンス利用可否フラグを更新する
    ''' </summary>
    ''' <param name="con">コネクション</param>
    ''' <param name="limitFlg">マスタメンテナンス利用可否フラグ</param>
    sub UpdateMasterUse(ByRef con As IDbConnection, ByVal limitFlg As String)

    ''' <summary>
    ''' 事業所台帳・マスタメンテナンス利用可否フラグを更新する
    ''' </summary>
    ''' <param name="tx">トランザクション</param>
    ''' <param name="limitFlg">マスタメンテナンス利用可否フラグ</param>
    sub UpdateOfficeLedgerUseAndMasterUse(ByVal tx As IDbTransaction, ByVal limitFlg As String)

End Interface
