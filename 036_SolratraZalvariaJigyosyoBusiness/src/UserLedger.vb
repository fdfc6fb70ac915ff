' Business operations for user ledger records: registering, updating, physically deleting, loading
' and counting users through a DAO obtained from UserLedgerDAOFactory. Each public call opens its
' own connection from ConnectionFactory and closes it in Finally. Writes run in a transaction that
' is committed on success and rolled back on any error. DAOException is rethrown without logging,
' while any other exception is logged and wrapped in a BusinessException carrying message BSN001.
' Full user records are assembled by GetCompleteUser from a master row plus child lists keyed by
' the user's sequence number, and RegistUser holds a shared lock so that sequence numbers computed
' as max plus one are not handed out twice.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

Public Class UserLedger
    ''' <summary>
    ''' Created eagerly when the type is initialised, and the constructor is private, so GetInstance
    ''' always returns this one shared instance.
    ''' </summary>
    Private Shared singleton As UserLedger = New UserLedger()
    ''' <summary>
    ''' Guards RegistUser's read-max-then-insert sequence. Being a Shared object, it only serialises
    ''' callers inside the same process; other processes writing the same table are not covered.
    ''' </summary>
    Private Shared ReadOnly registLock As New Object()
    Public Shared Function GetInstance() As UserLedger
        Return singleton
    End Function
    Private Sub New()

    End Sub
    ''' <summary>
    ''' ユーザー情報を登録します。(新規)<br/>
    ''' ユーザー情報をDBに登録します。<br/>
    ''' 既に同じデータが存在している場合はExceptionを返します。<br/>
    ''' <br/>
    ''' </summary>
    Public Sub RegistUser(ByVal user As User)
        ' The whole registration runs under the lock, including the insert and commit. Otherwise
        ' two concurrent calls could both read the same maximum and give two users the same
        ' sequence number.
        SyncLock registLock
        ' 番号を取得
        Dim seqNo As Integer = GetNextSeqNo()
        ' The passed User is changed in place. It keeps the new sequence number even if the insert
        ' below fails and is rolled back.
        user.SetSeqNo(seqNo)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing
        Try
            trans = con.BeginTransaction
            ' The DAO is fetched from the factory on every call rather than cached, so each
            ' operation uses whatever implementation the factory currently returns.
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            userLedgerDao.InsertUser(trans, user)
            trans.Commit()
        Catch DaoEx As DAOException
            trans.Rollback()
            Throw DaoEx
        Catch ex As Exception
            trans.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            ' Runs after the commit or rollback has happened, so the connection is released on
            ' every path, including when an exception is rethrown.
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
        End SyncLock
    End Sub


    ''' <summary>
    ''' ユーザー情報を変更します。<br/>
    ''' ユーザー情報をDBに変更します<br/>
    ''' </summary>
    Public Sub ModifyUser(ByVal user As User)
        ' Follows the same transaction and error pattern as RegistUser, but takes no lock and
        ' assigns no sequence number. Which row is updated is decided entirely by the DAO from the
        ' User's contents.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing
        Try
            trans = con.BeginTransaction
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            userLedgerDao.UpdateUser(trans, user)
            trans.Commit()
        Catch ex As DAOException
            trans.Rollback()
            Throw ex
        Catch ex As Exception
            trans.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' ユーザー情報を削除します。<br/>
    ''' ユーザー情報をDBから削除します。(物理削除)<br/>
    ''' </summary>
    Public Sub RemoveUser(ByVal user As User)
        ' Deletes the row physically inside its own transaction. The DAO decides which fields of
        ' the passed User identify the row.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing
        Try
            trans = con.BeginTransaction()
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            userLedgerDao.DeleteUser(trans, user)
            trans.Commit()
        Catch ex As DAOException
            trans.Rollback()
            Throw ex
        Catch ex As Exception
            trans.Rollback()
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub


    ''' <summary>
    ''' 「被保険者番号」と「保険者番号」でユーザー情報を取得します。<br/>
    ''' 該当するデータが存在しない場合は、番号のみを設定したユーザー情報が返ります。<br/>
    ''' </summary>
    Public Function GetUser(ByVal insuredNo As String, ByVal insuranceNo As String) As User
        ' Read-only, so no transaction is started. The single connection is shared by the master
        ' query and all child queries made in GetCompleteUser.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            '   マスタ情報
            Return GetCompleteUser(con, userLedgerDao, insuredNo, insuranceNo)
        Catch ex As EntityNotFoundException
            Dim newUser As New User
            newUser.SetInsuredNo(insuredNo)
            newUser.SetInsuranceNo(insuranceNo)
            Return newUser
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' 全てのユーザー情報を取得します。<br/>
    ''' </summary>
    Public Function GetUsers() As IList
        ' Returns the DAO's list directly, without loading child data. Each element is only what
        ' FindAllUsers builds.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.FindAllUsers(con)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' 指定された除票年月のユーザー情報を取得します。<br/>
    ''' </summary>
    Public Function GetPrintCompleteUsers(ByVal yyyymm As String) As IList
        ' Fetched first, on a separate connection that GetPrintUsers opens and closes itself. If
        ' it throws, no second connection is opened here.
        Dim userList As IList = GetPrintUsers(yyyymm)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim resultList As IList = New ArrayList()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' Each summary row is expanded into a full User on the one shared connection. With N
            ' users this makes N times eight DAO queries; an empty summary list returns an empty
            ' ArrayList.
            For Each printUser As User In userList
                resultList.Add(GetCompleteUser(con, userLedgerDao, printUser.GetInsuredNo(), printUser.GetInsuranceNo()))
            Next
            Return resultList
        Catch ex As EntityNotFoundException
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' 指定された除票年月のユーザー情報を取得します。<br/>
    ''' </summary>
    Public Function GetPrintUsers(ByVal yyyymm As String) As IList
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Dim dominicalDate As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(yyyymm), False)
            Return userLedgerDao.GetPrintUsers(con, dominicalDate)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 公費使用者の件数を取得する
    ''' </summary>
    ''' <param name="lawNo">法律番号</param>
    ''' <returns>件数</returns>
    Public Function GetUsePublicExpensesCount(ByVal lawNo As String) As Integer
        ' Unlike the other methods here, only DAOException is caught. Any other exception
        ' propagates unlogged and unwrapped, though the Finally still closes the connection.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.GetUsePublicExpensesCount(con, lawNo)
        Catch ex As DAOException
            Throw ex
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function


    ''' <summary>
    ''' <para>全てのユーザー件数を取得します。</para>
    ''' </summary>
    Public Function GetUserCount() As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' Counts all users with no filter. The connection is closed before the caller receives
            ' the count.
            Return userLedgerDao.GetAllUserCount(con)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定された保険者の元に存在するユーザー数を取得します。<br/>
    ''' </summary>
    Public Function GetUserCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' Prepends "00" to the insurer number before querying. For example, "123456" is sent
            ' to the DAO as "00123456", so callers pass the number without that prefix.
            Return userLedgerDao.GetUserCount(con, "00" & insuranceNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' 指定された事務所の下にある保険者が持つユーザー数を取得します。<br/>
    ''' 指定された事務所の情報は引数として利用します。
    ''' </summary>
    ''' <param name="office">事務所情報</param>
    ''' <returns>ユーザー件数</returns>
    Public Function GetUserCount(ByVal office As Office) As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' The whole Office object is handed to the DAO overload, which decides which of its
            ' fields select the insurers to count.
            Return userLedgerDao.GetUserCount(con, office)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' ユーザー所在地情報の総数を返します。
    ''' </summary>
    ''' <param name="insuranceNo">保険者番号</param>
    ''' <returns>ユーザー所在地情報の総数</returns>
    Public Function GetUserAdressCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' Passes insuranceNo exactly as given, without the "00" prefix that
            ' GetUserCount(String) and GetUserSocialWelfareReductionsCount add. The same input
            ' therefore reaches the DAO in a different form here.
            Return userLedgerDao.GetUserAdressCount(con, insuranceNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' 指定された保険者の元に存在する、社会福祉減免を持つユーザー数を取得します。
    ''' </summary>
    ''' <param name="insuranceNo">保険者番号</param>
    ''' <returns>ユーザー数</returns>
    Public Function GetUserSocialWelfareReductionsCount(ByVal insuranceNo As String) As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            ' Adds the same "00" prefix as GetUserCount(String), so both methods take the insurer
            ' number in the same unprefixed form.
            Return userLedgerDao.GetUserSocialWelfareReductionsCount(con, "00" & insuranceNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Called only from inside RegistUser's lock. The result is whatever GetMaxSeqNo returns plus
    ''' one; if it returns 0 for an empty table, the first user gets 1, and after a maximum of 41
    ''' the next user gets 42.
    ''' </summary>
    Private Function GetNextSeqNo() As Integer
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.GetMaxSeqNo(con) + 1
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Function

    ''' <summary>
    ''' Uses the caller's open connection and never closes it. It has no exception handling, so
    ''' errors, including a failed master lookup, reach the caller's Catch blocks. ByRef is not used
    ''' to replace the connection.
    ''' </summary>
    Private Function GetCompleteUser(ByRef con As IDbConnection, ByVal dao As IUserLedgerDAO, ByVal insuredNo As String, ByVal insuranceNo As String) As User
        '   マスタ情報
        Dim completeUser As User = dao.FindByPrimaryKey(con, insuredNo, insuranceNo)
        '   介護状態区分
        Dim careStates As IList = dao.FindUserCareStates(con, completeUser.GetSeqNo())
        '   資格証明書情報
        Dim insurances As IList = dao.FindUserInsurances(con, completeUser.GetSeqNo())
        '   公費情報
        Dim publicExpenses As IList = dao.FindUserPublicExpenses(con, completeUser.GetSeqNo())
        '   サービス管理情報
        Dim service As UserService = dao.FindUserService(con, completeUser.GetSeqNo())
        '   食事・居住費情報
        Dim foodResidenceCosts As IList = dao.FindUserFoodResidenceCosts(con, completeUser.GetSeqNo())
        '   社会福祉減免情報
        Dim socialWelfareReductons As IList = dao.FindUserSocialWelfareReductons(con, completeUser.GetSeqNo())
        '   所在地情報
        Dim jusyochiInfos As IList = dao.FindUserJusyochiInfos(con, completeUser.GetSeqNo())

        ' 介護状態区分の値をセット
        Dim careState As UserCareState
        ' All seven child queries have already completed at this point. If any of them throws, no
        ' partially filled User is returned.
        For Each careState In careStates
            completeUser.AddUserCareState(careState)
        Next

        ' 資格証明書情報の値をセット
        Dim insurance As UserInsurance
        For Each insurance In insurances
            completeUser.AddUserInsurance(insurance)
        Next

        ' 公費情報の値をセット
        Dim userPubExpense As UserPublicExpense
        For Each userPubExpense In publicExpenses
            completeUser.AddUserPublicExpense(userPubExpense)
        Next

        ' サービス管理情報の値をセット
        completeUser.SetUserService(service)

        ' 食事・居住費情報の値をセット
        Dim foodResidenceCost As UserFoodResidenceCost
        For Each foodResidenceCost In foodResidenceCosts
            completeUser.AddUserFoodResidenceCost(foodResidenceCost)
        Next

        ' 社会福祉減免情報の値をセット
        Dim welfareReduction As UserSocialWelfareReduction
        For Each welfareReduction In socialWelfareReductons
            completeUser.AddUserSocialWelfareReduction(welfareReduction)
        Next

        ' 所在地情報の値をセット
        Dim jusyochi As UserJusyochi
        For Each jusyochi In jusyochiInfos
            completeUser.AddUserJusyochiInfo(jusyochi)
        Next

        ' The returned User has its master fields from FindByPrimaryKey plus every child
        ' collection appended in the order the DAO returned them.
        Return completeUser
    End Function

    ''' <summary>
    ''' Loads one child list on the caller's connection without opening or closing it. DAOException
    ''' propagates as is, while other exceptions are logged and wrapped as BSN001.
    ''' </summary>
    Private Function GetUserCareStates(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.FindUserCareStates(con, seqNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern as GetUserCareStates, applied to the qualification certificate list for the
    ''' given sequence number.
    ''' </summary>
    Private Function GetUserInsurances(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.FindUserInsurances(con, seqNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        End Try
    End Function

    ''' <summary>
    ''' Same pattern, applied to the public expense list. The caller's connection stays open after
    ''' the call.
    ''' </summary>
    Private Function GetUserPublicExpenses(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.FindUserPublicExpenses(con, seqNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the single UserService object for the sequence number, wrapping any non-DAO failure
    ''' in a BusinessException with BSN001.
    ''' </summary>
    Private Function GetUserService(ByRef con As IDbConnection, ByVal seqNo As Integer) As UserService
        Try
            Dim userLedgerDao As IUserLedgerDAO = UserLedgerDAOFactory.GetUserLedgerDAO()
            Return userLedgerDao.FindUserService(con, seqNo)
        Catch ex As DAOException
            Throw ex
        Catch ex As Exception
            LogUtil.WriteLog(ex, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance.GetMessage("BSN001"), ex)
        End Try
    End Function

End Class
