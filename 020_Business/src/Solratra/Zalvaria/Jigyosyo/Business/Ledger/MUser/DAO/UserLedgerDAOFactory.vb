' Defines the factory and the interface through which callers reach user ledger data. Callers get
' an IUserLedgerDAO from UserLedgerDAOFactory.GetUserLedgerDAO and then call its members. The
' insert, update and delete members take an IDbTransaction, so the caller opens the transaction
' around them and then commits or rolls it back. The read and count members take only an
' IDbConnection. The lookups that take seqNo return the child records of one user.
Imports System.Data
Imports System.Data.SqlClient
Imports U_Logger.Dao
Imports Solratra.Zalvaria.Jigyosyo.U_Resource
Imports D_Common.D_Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.DAO

#Region "被保険者台帳DAOファクトリクラス"

    ''' <summary>
    ''' 被保険者台帳のDAOのインスタンスを生成する
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserLedgerDAOFactory
        ''' <summary>
        ''' Returns the implementation typed as the interface, so callers depend only on
        ''' IUserLedgerDAO and the concrete class can change without touching them.
        ''' </summary>
        Public Shared Function GetUserLedgerDAO() As IUserLedgerDAO

            ' Creation is delegated to UserLedgerDAO.GetInstance, which decides whether each call
            ' yields a new object.
            Return UserLedgerDAO.GetInstance()

        End Function
    End Class

#End Region

#Region "被保険者台帳DAOインターフェース"
    ''' <summary>
    '''被保険者台帳Userへのアクセス機能を提供します。
    ''' </summary>
    ''' <remarks></remarks>
    Public Interface IUserLedgerDAO


        ''' <summary>
        ''' User情報を複数親テーブル、子テーブル共に登録します。（UKが優先するのは親テーブルのIDのみ）
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="users">User情報リスト</param>
        ''' <remarks></remarks>
        Sub InsertUsers(ByRef tx As IDbTransaction, ByVal users As IList)

        ''' <summary>
        ''' User情報を複数親テーブル、子テーブル共に登録します。（UKが優先するのは親テーブルのIDのみ）
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="user">User情報</param>
        ''' <remarks></remarks>
        Sub InsertUser(ByRef tx As IDbTransaction, ByVal user As User)

        ''' <summary>
        ''' User情報を複数親テーブル、子テーブル共に更新します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <param name="user">User情報</param>
        ''' <remarks></remarks>
        Sub UpdateUser(ByRef tx As IDbTransaction, ByVal user As User)

        ''' <summary>
        ''' User情報を複数親テーブル、子テーブル共に削除します。
        ''' </summary>
        ''' <param name="tx">トランザクションオブジェクト</param>
        ''' <remarks></remarks>
        Sub DeleteUser(ByRef tx As IDbTransaction, ByVal user As User)

        ''' <summary>
        ''' User情報を全て取得します。
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <returns>User情報リスト</returns>
        ''' <remarks></remarks>
        Function FindAllUsers(ByRef con As IDbConnection) As IList

        ''' <summary>
        ''' Each seqNo lookup runs on the caller's connection and returns rows for the user with
        ''' that sequence number.
        ''' </summary>
        Function FindUserInsurances(ByRef con As IDbConnection, seqNo As Integer) As IList

        Function FindUserCareStates(ByRef con As IDbConnection, seqNo As Integer) As IList

        Function FindUserPublicExpenses(ByRef con As IDbConnection, seqNo As Integer) As IList

        ''' <summary>
        ''' Unlike its sibling lookups, this returns a single UserService instead of an IList.
        ''' </summary>
        Function FindUserService(ByRef con As IDbConnection, seqNo As Integer) As UserService

        Function FindUserFoodResidenceCosts(ByRef con As IDbConnection, seqNo As Integer) As IList

        Function FindUserSocialWelfareReductons(ByRef con As IDbConnection, seqNo As Integer) As IList

        Function FindUserJusyochiInfos(ByRef con As IDbConnection, seqNo As Integer) As IList

        ''' <summary>
        ''' Identifies one User by the pair of insured number and insurance number instead of by
        ''' seqNo.
        ''' </summary>
        Function FindByPrimaryKey(ByRef con As IDbConnection, insuredNo As String, insuranceNo As String) As User

        ''' <summary>
        ''' Overloaded: this version is chosen for a String insurance number and the next one for an
        ''' Office object.
        ''' </summary>
        Function GetUserCount(ByRef con As IDbConnection, insuranceNo As String) As Integer

        Function GetUserCount(ByRef con As IDbConnection, office As Office) As Integer

        Function GetUsePublicExpensesCount(ByRef con As IDbConnection, lawNo As String) As Integer

        Function GetAllUserCount(ByRef con As IDbConnection) As Integer

        ''' <summary>
        ''' The month arrives as a String, so the caller must format yyyymm itself before calling.
        ''' </summary>
        Function GetPrintUsers(ByRef con As IDbConnection, yyyymm As String) As IList

        ''' <summary>
        ''' User情報の最大SEQ_NO
        ''' </summary>
        ''' <param name="con">データベースコネクション</param>
        ''' <returns>最大SEQ_NO</returns>
        ''' <remarks></remarks>
        Function GetMaxSeqNo(ByRef con As IDbConnection) As Integer

        ''' <summary>
        ''' Like GetUserCount(String), this count is scoped by insurance number.
        ''' </summary>
        Function GetUserAdressCount(ByRef con As IDbConnection, insuranceNo As String) As Integer

        Function GetUserSocialWelfareReductionsCount(ByRef con As IDbConnection, insuranceNo As String) As Integer

    End Interface
#End Region

End Namespace
