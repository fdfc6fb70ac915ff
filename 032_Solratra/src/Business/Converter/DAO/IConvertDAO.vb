' Declares three data-access contracts, each with one method that reads a whole master table
' through a connection the caller passes in. The contracts share no state, and handling the
' connection is left to the caller. Results come back as a non-generic IList.
Imports System.Data
Imports Business.Master.TO
Imports Business.Ledger.TO
Imports Business.Ledger.Office.TO

Namespace Business.Converter.DAO

    ''' <summary>
    ''' Callers must cast each element of the returned IList themselves, because the contract fixes
    ''' no element type.
    ''' </summary>
    Public Interface IUserLedgerConvertDAO

        ''' <summary>
        ''' 全ユーザマスタを検索します。
        ''' _システム新ユーザマスタ_
        ''' </summary>
        ''' <returns>条件に合致するIList。
        ''' 検索一致のデータが複数行存在する場合はList内に複数のデータが返ります。
        ''' 検索一致のデータが存在しない場合はList.Counter=0の状態で返ります。</returns>
        ''' <remarks>デフォルトソート(ユーザコード)あり。</remarks>
        Function FindAllUsers(ByVal con As IDbConnection) As IList

    End Interface

    ''' <summary>
    ''' Takes no filter, so each call reads every office row.
    ''' </summary>
    Public Interface IOfficeLedgerConvertDAO

        ''' <summary>
        ''' 全事務所マスタを検索します。
        ''' _システム新事務所マスタ_
        ''' </summary>
        ''' <returns>条件に合致するIList。
        ''' 検索一致のデータが複数行存在する場合はList内に複数のデータが返ります。
        ''' 検索一致のデータが存在しない場合はList.Counter=0の状態で返ります。</returns>
        ''' <remarks>デフォルトソート(事務所コード)あり。</remarks>
        Function FindAllOffices(ByVal con As IDbConnection) As IList

    End Interface

    ''' <summary>
    ''' Shares no members with the other two contracts, so it can be implemented alone.
    ''' </summary>
    Public Interface IInsuranceLedgerConvertDAO

        ''' <summary>
        ''' 全保険会社マスタを検索します。
        ''' _システム新保険会社マスタ_
        ''' </summary>
        ''' <returns>条件に合致するIList。
        ''' 検索一致のデータが複数行存在する場合はList内に複数のデータが返ります。
        ''' 検索一致のデータが存在しない場合はList.Counter=0の状態で返ります。</returns>
        ''' <remarks>デフォルトソート(保険会社コード)あり。</remarks>
        Function FindAllInsurances(ByVal con As IDbConnection) As IList

    End Interface

End Namespace
