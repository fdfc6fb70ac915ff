' Provides read-only lookups of invoice creation data: creator lists, creation info lists, a
' copy-source record and user addresses. Each public function runs the same steps: open a
' connection, pick a DAO for the office currently logged in, hand one query to that DAO with the
' connection, then close the connection. No state is kept between calls, so the functions can be
' called in any order. Data-layer failures pass through as DAOException, while any other failure
' is logged and wrapped in a BusinessException.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Invoice
Public Class CreationInfoList

    ''' <summary>
    ''' 作成者リストを取得する
    ''' </summary>
    ''' <param name="serviceYmm">対象サービス提供年月</param>
    ''' <param name="styleNo">帳票様式</param>
    ''' <param name="sortType">ソート順</param>
    ''' <returns>作成者リスト</returns>
    Public Function GetCreationUserList(ByVal serviceYmm As String, ByVal styleNo As String, ByVal sortType As Integer) As System.Collections.IList

        '「コネクション取得」をコールし戻り値としてコネクションを取得する
        Dim conn As System.Data.IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()
        ' The connection is opened before Try, so if opening it fails, no close is attempted and
        ' that exception leaves this function without being logged or wrapped here.
        Try
            ' The DAO is chosen again on every call from the login office, so a change of
            ' logged-in office between calls takes effect on the next call.
            Dim dao As Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO.ICreationInfoDAO = InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance.GetLoginOffice)
            Return dao.FindCreationUser(conn, serviceYmm, styleNo, sortType)
        Catch ex As DAOException
            ' DAOException is caught before the general handler, so it is neither logged here nor
            ' wrapped in BusinessException.
            Throw ex
        Catch ex As Exception
            '予期せぬエラー
            LogUtil.WriteLog(ex, Nothing)
            ' The caller gets the BSN001 resource message, and the original exception is kept as
            ' the inner exception.
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Finally
            If Not conn Is Nothing Then
                ' Runs after a normal return and after every exception, so the connection is not
                ' left open either way.
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' 作成情報リストを取得する
    ''' </summary>
    ''' <param name="user">作成者</param>
    ''' <param name="styleNo">帳票様式</param>
    ''' <param name="serviceYmm">対象サービス提供年月</param>
    ''' <returns>作成情報リスト</returns>
    Public Function GetCreationInfoList(ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String) As System.Collections.IList
        '「コネクション取得」をコールし戻り値としてコネクションを取得する
        Dim conn As System.Data.IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()
        Try
            Dim dao As Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO.ICreationInfoDAO = InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance.GetLoginOffice)
            ' The returned list must already be fully read, because Finally closes this connection
            ' as soon as the function returns.
            Return dao.FindCreationInfo(conn, user, styleNo, serviceYmm)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            '予期せぬエラー
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Finally
            If Not conn Is Nothing Then
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' 作成情報のコピー元情報を取得する
    ''' </summary>
    ''' <param name="user">作成者</param>
    ''' <param name="identificationNo">対象レコードの識別番号</param>
    ''' <param name="serviceYmm">対象サービス提供年月</param>
    ''' <returns>コピー元作成情報</returns>
    Public Function GetCreationInfoCopySource(ByVal user As User, ByVal identificationNo As String, ByVal serviceYmm As String) As [TO].CreationInfo
        '「コネクション取得」をコールし戻り値としてコネクションを取得する
        Dim conn As System.Data.IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

        Try
            Dim dao As Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO.ICreationInfoDAO = InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance.GetLoginOffice)
            ' Returns a single CreationInfo rather than a list; what comes back when no record
            ' matches the identification number is up to the DAO.
            Return dao.FindCopySource(conn, user, identificationNo, serviceYmm)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            '予期せぬエラー
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Finally
            If Not conn Is Nothing Then
                conn.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' ユーザー住所リストを取得する
    ''' </summary>
    ''' <param name="serviceYmm">対象サービス提供年月(必須)</param>
    ''' <param name="seqNo">SEQ_NO(必須)</param>
    ''' <returns>ユーザー住所リスト</returns>
    Public Function GetUserAddressList(ByVal serviceYmm As String, ByVal seqNo As String) As System.Collections.IList
        '「コネクション取得」をコールし戻り値としてコネクションを取得する
        Dim conn As System.Data.IDbConnection = Jigyosyo.DAO.ConnectionFactory.GetOpenConnection()

        Try
            Dim dao As Solratra.Zalvaria.Jigyosyo.Business.Invoice.DAO.ICreationInfoDAO = InvoiceDAOFactory.GetCreationInfoInvoiceDAO(OfficeLedger.GetInstance.GetLoginOffice)
            ' This query takes only the service month and sequence number, both documented as
            ' required; nothing here checks them before the DAO is called.
            Return dao.FindUserAddress(conn, serviceYmm, seqNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            '予期せぬエラー
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Finally
            If Not conn Is Nothing Then
                conn.Close()
            End If
        End Try
    End Function

End Class
End Namespace
