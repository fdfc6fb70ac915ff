' Fetches, for a service month and style code, the list of users with invoice data through the
' InvoiceSeven DAO; each call opens and closes its own connection. The two public methods are
' identical except that the second calls FindCreationUser2 instead of FindCreationUser, so any
' difference in their results comes from the DAO. Errors follow one pattern: a DAOException
' reaches the caller unchanged, while any other exception is logged and rethrown as a
' BusinessException with the BSN001 message.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    ''' <summary>
    ''' <pre>
    ''' 給付実績情報一覧取得クラス
    ''' </pre>
    ''' </summary>
    ''' <remarks></remarks>
    Public Class InvoiceSevenCreationInfoList


        ''' <summary>
        ''' <pre>
        ''' 請求対象年月の請求データを作成したユーザーの一覧を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="serviceMonth">対象年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>ユーザーID & ユーザ名称の一覧</returns>
        ''' <remarks></remarks>
        Public Function GetCreationUserList(ByVal serviceMonth As String, ByVal code As String) As IList

            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            ' The connection is opened outside the Try, so only failures after it is open go
            ' through the Catch and Finally blocks.
            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IInvoiceSevenCreationInfoDAO = InvoiceSevenDAOFactory.GetInvoiceSevenCreationInfoDAO

                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As IList = dao.FindCreationUser(cn, serviceMonth, code)

                Return result

            Catch e As DAOException
                Throw e
            Catch ex As Exception
                'ログに出?
                LogUtil.WriteLog(ex)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                '接?クローズ
                If cn IsNot Nothing Then
                    ' Runs after the Return as well, so once the connection is open it is closed
                    ' on every path.
                    cn.Close()
                End If
            End Try

        End Function
        ''' <summary>
        ''' <pre>
        ''' 請求対象年月の請求データを作成したユーザーの一覧を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="serviceMonth">対象年月</param>
        ''' <param name="code">様式番号</param>
        ''' <returns>ユーザーID & ユーザ名称の一覧</returns>
        ''' <remarks></remarks>
        Public Function GetCreationUserList2(ByVal serviceMonth As String, ByVal code As String) As IList
            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection
            ' Same flow as GetCreationUserList; only the DAO method called differs.
            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IInvoiceSevenCreationInfoDAO = InvoiceSevenDAOFactory.GetInvoiceSevenCreationInfoDAO
                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As IList = dao.FindCreationUser2(cn, serviceMonth, code)
                Return result
            Catch e As DAOException
                Throw e
            Catch ex As Exception
                'ログに出?
                LogUtil.WriteLog(ex)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                '接?クローズ
                If cn IsNot Nothing Then
                    cn.Close()
                End If
            End Try
        End Function
    End Class
End Namespace
