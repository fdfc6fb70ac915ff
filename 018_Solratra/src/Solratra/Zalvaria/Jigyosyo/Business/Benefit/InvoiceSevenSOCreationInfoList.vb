' Reads invoice creation data for a service month and saves consultation updates, delegating all
' SQL to a DAO obtained from InvoiceSevenSODAOFactory. Every method opens its own connection, uses
' it for the whole call and closes it in a Finally block, so callers hold no connection state
' between calls. DAOException propagates unchanged, while any other exception is logged and
' wrapped in a BusinessException carrying message BSN001. Only UpdateCreationConsult runs inside a
' transaction, committing on success and rolling back on failure.
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    Public Class InvoiceSevenSOCreationInfoList
        ''' <summary>
        ''' Loads the creation users for the month, then runs one insurer-number query per user on
        ''' the same open connection, so the connection stays open until the loop ends.
        ''' </summary>
        Public Function GetCreationUserList(ByVal serviceMonth As String) As IList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO
                Dim result As IList = dao.FindCreationUser(connection, serviceMonth)

                'TO:ユーザー一覧全件で回して１件のみの場合、保険者を取得する
                For Each user As InvoiceSevenSOCreationUser In result
                    Dim hokensya As IList = dao.FindHokensyaNo(connection, serviceMonth, user)
                    ' The insurer number is set only when exactly one row comes back; with zero or
                    ' two rows the user keeps whatever number it had.
                    If hokensya.Count = 1 Then
                        '取得する件数が「1」で保険者Noセット
                        For Each hokensyaTO As InvoiceSevenSOCreationUser In hokensya
                            ' Since Count is 1, this loop body runs exactly once.
                            user.SetHokensyaNo(hokensyaTO.GetHokensyaNo)
                        Next
                    End If
                Next
                Return result
            Catch e As DAOException
                ' DAO errors pass through without being logged or wrapped here.
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                ' The original exception is kept as the inner exception after logging.
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), e)
            Finally
                ' Runs after Return as well as after a throw, so the connection is closed on every
                ' path.
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Single query keyed by service month, with the DAO's list returned as is.
        ''' </summary>
        Public Function GetConditionSO(serviceMonth As String) As IList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As IInvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO
                Dim result As IList = dao.FindConditionSO(connection, serviceMonth)
                Return result
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), e)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' The whole result object is handed to the DAO as the search criteria.
        ''' </summary>
        Public Function GetCreationConsultList(ByVal result As InvoiceSevenSOResult) As IList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO
                Dim resultList As IList = dao.FindCreationConsult(connection, result)
                Return resultList
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), e)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' Same pattern as the consult query, keyed by the same result object.
        ''' </summary>
        Public Function GetBenefitRates(ByVal result As InvoiceSevenSOResult) As IList
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Try
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO
                Dim resultList As IList = dao.FindBenefitRates(connection, result)
                Return resultList
            Catch e As DAOException
                Throw e
            Catch e As Exception
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), e)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Function
        ''' <summary>
        ''' The DAO receives the transaction rather than the connection, so its update belongs to
        ''' this transaction.
        ''' </summary>
        Public Sub UpdateCreationConsult(ByVal info As InvoiceSevenSOConsult)
            Dim connection As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing
            Try
                trans = connection.BeginTransaction()
                Dim dao As InvoiceSevenSOCreationInfoDAO = InvoiceSevenSODAOFactory.GetInvoiceSevenSOCreationInfoDAO
                dao.UpdateCreationConsult(trans, info)

                ' Commit happens only after the update returns without an exception.
                trans.Commit()

            Catch de As DAOException
                ' Rolling back before rethrowing discards any partial update; the Finally block
                ' then closes the connection.
                trans.Rollback()
                Throw de
            Catch e As Exception
                trans.Rollback()
                LogUtil.WriteLog(e, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), e)
            Finally
                If Not connection Is Nothing Then
                    connection.Close()
                End If
            End Try
        End Sub
    End Class
End Namespace
