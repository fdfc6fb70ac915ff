' Reads benefit creation records for a service month through the benefit DAO. Each public method
' opens its own database connection, makes one DAO call and closes the connection in a Finally
' block. All four methods handle errors the same way: a DAOException passes up unchanged, while
' any other exception is logged and wrapped in a BusinessException carrying the BSN001 message. No
' state is kept between calls, so the methods can run in any order. GetUntransmissionCreationInfo
' asks the DAO for the same list GetCreationInfoList returns and picks a single entry out of it.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Benefit
    ''' <summary>
    ''' <pre>
    ''' 給付実績情報一覧取得クラス
    ''' </pre>
    ''' </summary>
    ''' <remarks></remarks>
    Public Class BenefitCreationInfoList


        ''' <summary>
        ''' <pre>
        ''' 請求対象年月の請求データを作成したユーザーの一覧を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <param name="sortType">ソート順</param>
        ''' <returns>ユーザーID & ユーザ名称の一覧</returns>
        ''' <remarks></remarks>
        Public Function GetCreationUserList(ByVal serviceYmm As String, ByVal sortType As Integer) As IList

            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            ' The connection is opened before the Try, so a failure in GetOpenConnection reaches
            ' the caller as is, with nothing to close. From here on, every exit runs the Finally
            ' block, including the Return below.
            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IBenefitCreationInfoDAO = BenefitDAOFactory.GetBenefitCreationInfoDAO

                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As IList = dao.FindCreationUser(cn, serviceYmm, sortType)

                Return result

            Catch e As DAOException
                ' DAOException must be caught before the general Exception clause. If the order
                ' were swapped, DAO failures would be logged and rewrapped as a BusinessException
                ' instead of reaching the caller unchanged.
                Throw e
            Catch ex As Exception
                'ログに出?
                LogUtil.WriteLog(ex)
                ' Any failure that is not a DAOException is written to the log first, then
                ' surfaced with the BSN001 resource message, with the original exception kept as
                ' the inner exception.
                Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
            Finally
                '接?クローズ
                If cn IsNot Nothing Then
                    ' Close runs on success and on failure alike; the Nothing check only matters
                    ' if the factory hands back no connection.
                    cn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' <pre>
        ''' 請求対象年月の給付管理情報を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="user">ユーザー</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>給付管理情報作成情報</returns>
        ''' <remarks></remarks>
        Public Function GetCreationInfoList(ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String) As IList

            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            ' Follows the same open, query and close flow as GetCreationUserList, but the DAO
            ' filters by the given user as well as by the service month.
            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IBenefitCreationInfoDAO = BenefitDAOFactory.GetBenefitCreationInfoDAO

                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As IList = dao.FindCreationInfo(cn, user, serviceYmm)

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

        ''' <summary>
        ''' <pre>
        ''' 未送信の給付管理情報を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="user">ユーザー</param>
        ''' <param name="styleNo">様式番号</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>給付管理情報作成情報</returns>
        ''' <remarks></remarks>
        Public Function GetUntransmissionCreationInfo(ByVal user As User, ByVal styleNo As String, ByVal serviceYmm As String) As BenefitCreationInfo

            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IBenefitCreationInfoDAO = BenefitDAOFactory.GetBenefitCreationInfoDAO

                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As IList = dao.FindCreationInfo(cn, user, serviceYmm)

                ' Scans the user's list for the month in its original order and returns the first
                ' entry whose claim year-month equals the literal "999999". An empty list, or one
                ' with no such entry, falls through to Nothing.
                For Each info As BenefitCreationInfo In result
                    If info.GetClaimYmm.Equals("999999") Then
                        Return info
                    End If
                Next

                Return Nothing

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

        ''' <summary>
        ''' <pre>
        ''' 複写元請求月の給付管理情報を取得します。
        ''' </pre>
        ''' </summary>
        ''' <param name="user">ユーザー</param>
        ''' <param name="identificationNo">認定番号</param>
        ''' <param name="serviceYmm">提供年月</param>
        ''' <returns>給付管理情報作成情報</returns>
        ''' <remarks></remarks>
        Public Function GetCreationInfoCopySource(ByVal user As User, ByVal identificationNo As String, ByVal serviceYmm As String) As BenefitCreationInfo

            'DbConnectionオ?クト取?    
            Dim cn As IDbConnection = ConnectionFactory.GetOpenConnection

            ' Here the DAO itself picks the single copy-source record from the user, the
            ' identification number and the service month, and whatever it returns is passed back
            ' unchanged.
            Try
                '給付実績情報一覧取がDAOオ?クト取?
                Dim dao As IBenefitCreationInfoDAO = BenefitDAOFactory.GetBenefitCreationInfoDAO

                ' ログインオフィス、指定された提供年月の給付実績情報を取得
                Dim result As BenefitCreationInfo = dao.FindCopySource(cn, user, identificationNo, serviceYmm)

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
