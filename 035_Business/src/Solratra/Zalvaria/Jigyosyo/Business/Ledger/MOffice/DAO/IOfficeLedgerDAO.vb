Imports System.Data.SqlClient
Imports System.Data

Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.DAO
    ''' <summary>
    ''' Writes take the caller's IDbTransaction and reads take an IDbConnection, so every call runs
    ''' on the caller's connection. Because both are ByRef, an implementation may reassign the
    ''' caller's variable. List results are an untyped IList, so callers must cast each element.
    ''' </summary>
    Public Interface IOfficeLedgerDAO
        ''' <summary>
        ''' 複数の事業所情報をDBに追加します。
        ''' </summary>
        ''' <param name="offices">事業所情報の一覧</param>
        ''' <param name="tx">トランザクション</param>
        Sub InsertOffices(ByRef tx As IDbTransaction, ByVal offices As IList)

        ''' <summary>
        ''' 事業所情報をＤＢに追加します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="office">事業所情報</param>
        Sub InsertOffice(ByRef tx As IDbTransaction, ByVal office As Office)

        ''' <summary>
        ''' 事業所情報を更新します。
        ''' </summary>
        ''' <param name="office">事業所情報</param>
        ''' <param name="tx">トランザクション</param>
        Sub UpdateOffice(ByRef tx As IDbTransaction, ByVal office As Office)

        ''' <summary>
        ''' 事業所を削除します。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="office">削除対象の事業所情報</param>
        Sub DeleteOffice(ByRef tx As IDbTransaction, ByVal office As Office)

        ''' <summary>
        ''' 事業所一覧を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>事業所一覧</returns>
        Function FindAllOffices(ByRef con As IDbConnection) As IList


        ''' <summary>
        ''' 事業所-サービス種類の一覧を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="officeNo">事業所No</param>
        ''' <returns>事業所-サービス種類の一覧</returns>
        Function FindOfficeServices(ByRef con As IDbConnection, ByVal officeNo As String) As IList


        ''' <summary>
        ''' 介護支援専門員の一覧を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="officeNo">事業所No</param>
        ''' <returns>介護支援専門員一覧</returns>
        Function FindCareManagers(ByRef con As IDbConnection, ByVal officeNo As String) As IList


        ''' <summary>
        ''' 事業所情報を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <param name="officeNo">事業所No</param>
        ''' <returns>事業所情報</returns>
        Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal officeNo As String) As Office


        ''' <summary>
        ''' 自事業所のみの情報を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>自事業所のみの情報</returns>
        Function FindOwnOffices(ByRef con As IDbConnection) As IList


        ''' <summary>
        ''' 事業所数を返します。
        ''' </summary>
        ''' <param name="con">DBコネクション</param>
        ''' <returns>事業所数</returns>
        Function GetOfficeCount(ByRef con As IDbConnection) As Integer

    End Interface

    Public Class OfficeLedgerDAOFactory
        ''' <summary>
        ''' Callers depend only on IOfficeLedgerDAO, so the implementation can change without
        ''' touching them.
        ''' </summary>
        Public Shared Function GetOfficeLedgerDAO() As IOfficeLedgerDAO
            ' The result of GetInstance is returned as is. Whether calls share one instance is
            ' decided by OfficeLedgerDAO.GetInstance, not here.
            Return OfficeLedgerDAO.GetInstance()
        End Function
    End Class

End Namespace
