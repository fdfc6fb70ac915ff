' Reads and writes a user ledger held in eight OLE DB tables: a main user table keyed by insured
' number and insurer number, and seven child tables keyed by the user's sequence number, plus an
' insurer table read only for names. Write methods take the caller's transaction and run every
' statement on it, and they replace child rows by deleting them per sequence number and
' reinserting the lists carried on the User object, so a rollback by the transaction's owner
' undoes a whole save. Read methods take an open connection, get SQL from private Create...Sql
' builders, bind positional values through Set...Parameters helpers and turn reader rows into
' transfer objects with Assemble... helpers. Every OleDbException is logged with its SQL and a
' context value, then rethrown wrapped in a DAOException carrying the resource message EKD002.
Imports System.Collections.Generic
Imports System.Data
Imports System.Data.OleDb
Imports System.Text

Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MUser.TO

Imports DAO
Imports DAO.DBUtil

Imports Business.Ledger.TO

Imports Util.Logger.LogUtil
Imports Util.Resource


Namespace Business.Ledger.MUser.DAO

    ''' <summary>
    ''' user台帳を保持するデータアクセスオブジェクト
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserLedgerDAO
        Implements IUserLedgerDAO

        ''' <summary>
        ''' インスタンス
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared singleton As UserLedgerDAO = New UserLedgerDAO()

        ''' <summary>
        ''' static method
        ''' </summary>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As UserLedgerDAO
            ' Returns the single shared instance, created when the type is first used; the private
            ' constructor keeps other code from making more. The class holds no instance fields,
            ' so each call depends only on the connection or transaction and the values passed in.
            Return singleton
        End Function

        ''' <summary>
        ''' privateコンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 全ユーザー情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="users"></param>
        ''' <remarks></remarks>
        Public Sub InsertUsers(ByRef tx As System.Data.IDbTransaction, ByVal users As System.Collections.IList) Implements IUserLedgerDAO.InsertUsers

            '全てのデータを削除
            DeleteAllUsers(tx)
            ' The main table has just been emptied, and each child table is emptied as well, so no
            ' child row outlives the reload and the users written below start from empty tables.
            ' All of these deletes run inside tx, so the table contents are only replaced if the
            ' owner of tx commits.
            DeleteAllUserCareStates(tx)
            DeleteAllUserPublicExpenses(tx)
            DeleteAllUserInsurances(tx)
            DeleteAllUserFoodResidenceCosts(tx)
            DeleteAllUserServices(tx)
            DeleteAllUserSocialWelfareReductions(tx)
            DeleteAllUserJusyochiInfos(tx)

            '挿入
            Dim user As User
            ' Each user is written by InsertUser, which adds the main row and then its child
            ' lists. An empty users list leaves all eight tables empty. A failure on one user
            ' throws out of the loop, and the rows already written stay pending in tx until it is
            ' committed or rolled back.
            For Each user In users
                InsertUser(tx, user)
            Next

        End Sub

        ''' <summary>
        ''' ユーザー情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Public Sub InsertUser(ByRef tx As System.Data.IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.InsertUser
            ' The insert statement has thirteen positional '?' markers. SetInsertUserParameters
            ' must add the values in exactly the column order of CreateInsertUserSql, because OLE
            ' DB binds markers by position and ignores the parameter names.
            Dim sql As String = CreateInsertUserSql()
            Try
                ' The command is built from the transaction's own connection and enlisted in tx.
                ' ADO.NET will not run a command on a connection with a pending local transaction
                ' unless the command is given that transaction.
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                SetInsertUserParameters(command, user)
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, user)
                ' The provider error is logged with the SQL and the user, then wrapped with the
                ' EKD002 message. Because this throw leaves the method, no child rows are
                ' attempted once the main row fails.
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

            '保険始資格喪失情報
            Dim insurances = user.GetUserInsurances
            ' Child rows carry only the number returned by user.GetSeqNo(), so it must already
            ' hold the value just written to the main row. Each list helper inserts every item in
            ' its list and returns how many it wrote; the count is ignored here.
            InsertUserInsurances(tx, user.GetSeqNo(), insurances)

            '要介護状態情報
            Dim careStates = user.GetUserCareStates
            ' Care states go to T2RYS03, with their start and end dates written twice per row by
            ' SetInsertUserCareStateParameters.
            InsertUserCareStates(tx, user.GetSeqNo(), careStates)

            '公費情報
            Dim publicExpenses = user.GetUserPublicExpenses
            InsertUserPublicExpenses(tx, user.GetSeqNo(), publicExpenses)

            'サービス情報(要1)
            Dim service = user.GetUserService
            ' InsertUserService writes nothing when the service is Nothing. The list helpers
            ' around it read Count on their list, so those lists must not be Nothing.
            InsertUserService(tx, user.GetSeqNo(), service)

            '食費、居住費情報(要10)
            Dim foodResidenceCosts = user.GetUserFoodResidenceCosts
            ' Each cost entry becomes one T2RYS06 row of twenty-five values.
            InsertUserFoodResidenceCosts(tx, user.GetSeqNo(), foodResidenceCosts)

            '社会福祉減免情報
            Dim socialWelfareReductions = user.GetUserSocialWelfareReductions
            InsertUserSocialWelfareReductions(tx, user.GetSeqNo(), socialWelfareReductions)

            '住所地特例情報
            Dim jusyochiInfos = user.GetUserJusyochiInfos
            ' The user's special-address entries go to T2RYS08. They are read back by
            ' FindUserJusyochiInfos together with an insurer name.
            InsertUserJusyochiInfos(tx, user.GetSeqNo(), jusyochiInfos)

        End Sub

        ''' <summary>
        ''' ユーザー情報を更新する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Public Sub UpdateUser(ByRef tx As System.Data.IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.UpdateUser
            ' The UPDATE rewrites every column except the two key columns, the sequence number
            ' included, and finds the row by insured number and insurer number.
            ' SetUpdateUserParameters therefore adds the eleven SET values first and the two key
            ' values last.
            Dim sql As String = CreateUpdateUserSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                SetUpdateUserParameters(command, user)
                ' The affected-row count is discarded. If no row has this key pair, nothing
                ' changes in the main table, but the child tables below are still rewritten for
                ' the user's sequence number.
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, user)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

            '保険初資格喪失情報を更新
            DeleteUserInsurances(tx, user.GetSeqNo())
            InsertUserInsurances(tx, user.GetSeqNo(), user.GetUserInsurances)

            '要介護状態情報を更新
            DeleteUserCareStates(tx, user.GetSeqNo())
            ' Care states are replaced in the same way. Rows read back by FindUserCareStates come
            ' out newest start date first, whatever order the list had when it was saved.
            InsertUserCareStates(tx, user.GetSeqNo(), user.GetUserCareStates)

            '公費情報を更新
            DeleteUserPublicExpenses(tx, user.GetSeqNo())
            InsertUserPublicExpenses(tx, user.GetSeqNo(), user.GetUserPublicExpenses)

            'サービス情報を更新
            DeleteUserService(tx, user.GetSeqNo())
            ' The service table is cleared for this sequence number, and InsertUserService then
            ' writes at most one row. When the User carries no service object, the user is left
            ' with no service row.
            InsertUserService(tx, user.GetSeqNo(), user.GetUserService)

            '食費、居住費情報を更新
            DeleteUserFoodResidenceCosts(tx, user.GetSeqNo())
            ' Food and residence cost rows are replaced by sequence number in the same
            ' delete-then-insert pattern.
            InsertUserFoodResidenceCosts(tx, user.GetSeqNo(), user.GetUserFoodResidenceCosts)

            '社会福祉減免情報を更新
            DeleteUserSocialWelfareReductions(tx, user.GetSeqNo())
            InsertUserSocialWelfareReductions(tx, user.GetSeqNo(), user.GetUserSocialWelfareReductions)

            '住所地特例情報を更新
            DeleteUserJusyochiInfos(tx, user.GetSeqNo())
            ' Special-address rows are replaced last. An error in any step throws a DAOException,
            ' and the statements already run remain pending in tx.
            InsertUserJusyochiInfos(tx, user.GetSeqNo(), user.GetUserJusyochiInfos)

        End Sub

        ''' <summary>
        ''' ユーザー情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Public Sub DeleteUser(ByRef tx As System.Data.IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.DeleteUser
            ' The main row is deleted by key pair. The child rows below are deleted by the SeqNo
            ' carried on the passed User, not by a value read back from the deleted row, so the
            ' object must hold the sequence number that is actually stored.
            Dim sql As String = CreateDeleteUserSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                SetDeleteUserParameters(command, user)
                ' The affected-row count is ignored. Deleting a key pair that has no row is not an
                ' error, and the child deletes still run for the given sequence number.
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, user)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try

            '保険初資格喪失情報を削除
            Me.DeleteUserInsurances(tx, user.GetSeqNo())

            '要介護状態情報を削除
            Me.DeleteUserCareStates(tx, user.GetSeqNo())

            '公費情報を削除
            Me.DeleteUserPublicExpenses(tx, user.GetSeqNo())

            'サービス情報を削除
            Me.DeleteUserService(tx, user.GetSeqNo())

            '食費、居住費情報を削除
            Me.DeleteUserFoodResidenceCosts(tx, user.GetSeqNo())

            '社会福祉減免情報を削除
            Me.DeleteUserSocialWelfareReductions(tx, user.GetSeqNo())

            '住所地特例情報を削除
            Me.DeleteUserJusyochiInfos(tx, user.GetSeqNo())
        End Sub

        ''' <summary>
        ''' 全てのユーザー情報を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindAllUsers(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IUserLedgerDAO.FindAllUsers
            ' Returns one User per main-table row, ordered by insured number and then insurer
            ' number. Child collections are not loaded here, and an empty table gives an empty
            ' list.
            Dim sql As String = CreateFindAllUsersSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql

                Dim users As System.Collections.IList = New ArrayList()
                ' The reader is closed once every row has been read, before the list is returned.
                ' The connection cannot run another command while a reader is open on it.
                Dim reader As System.Data.IDataReader = command.ExecuteReader()
                While (reader.Read())
                    Dim user As User = AssembleUser(reader)
                    users.Add(user)
                End While
                reader.Close()
                Return users
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ListView表示必要項目のデータ取得
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindAllListViewUsers(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IUserLedgerDAO.FindAllListViewUsers
            ' The query selects only five columns, so AssembleListViewUser fills just the sequence
            ' number, both keys and the two name fields. Every other User property keeps whatever
            ' the User constructor sets.
            Dim sql As String = CreateFindListViewUsersSQL()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql

                Dim users As System.Collections.IList = New ArrayList()
                Dim reader As System.Data.IDataReader = command.ExecuteReader()
                While (reader.Read())
                    Dim user As User = AssembleListViewUser(reader)
                    users.Add(user)
                End While
                reader.Close()
                Return users
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー保険初資格喪失情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserInsurances(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserInsurances
            ' One '?' in the WHERE clause takes seqNo. Rows come back newest start month first
            ' because of the ORDER BY on DB_TKYSTA_YMM DESC.
            Dim sql As String = CreateFindUserInsurancesSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim insurances As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    ' AssembleUserInsurance reads only the start and end months, the benefit rate
                    ' and the base amount. The fixed law number and priority columns written on
                    ' insert are not read back.
                    Dim insurance As UserInsurance = AssembleUserInsurance(reader)
                    insurances.Add(insurance)
                End While
                reader.Close()
                Return insurances
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー要介護状態情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserCareStates(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserCareStates
            ' Care states for one sequence number, sorted by start date with the newest first. No
            ' matching rows gives an empty list rather than Nothing.
            Dim sql As String = CreateFindUserCareStatesSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim careStates As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    Dim careState As UserCareState = AssembleUserCareState(reader)
                    careStates.Add(careState)
                End While
                reader.Close()
                Return careStates
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー公費情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserPublicExpenses(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserPublicExpenses
            ' Sorted by law number and then start month descending, so the entries for one law
            ' number sit next to each other, newest first.
            Dim sql As String = CreateFindUserPublicExpensesSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim publicExpenses As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    Dim publicExpense As UserPublicExpense = AssembleUserPublicExpense(reader)
                    publicExpenses.Add(publicExpense)
                End While
                reader.Close()
                Return publicExpenses
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー食費、居住費情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserFoodResidenceCosts(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserFoodResidenceCosts
            ' The SQL has no ORDER BY, so the list follows whatever order the provider returns the
            ' rows in.
            Dim sql As String = CreateFindUserFoodResidenceCostsSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim foodResidenceCosts As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    Dim foodResidenceCost As UserFoodResidenceCost = AssembleUserFoodResidenceCost(reader)
                    foodResidenceCosts.Add(foodResidenceCost)
                End While
                reader.Close()
                Return foodResidenceCosts
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザーサービス情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserService(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As UserService Implements IUserLedgerDAO.FindUserService
            ' SingleResult requests one result set. Only the first row is read, so any further
            ' service rows for the same sequence number are ignored.
            Dim sql As String = CreateFindUserServiceSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If (reader.Read) Then
                    Dim service = AssembleUserService(reader)
                    reader.Close()
                    Return service
                End If

                ' When no row exists, a new empty UserService is returned instead of Nothing, so
                ' callers can read its properties without checking for null.
                reader.Close()
                ' 結果零件の場合も空のインスタンスを生成
                Return New UserService
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー社会福祉減免情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserSocialWelfareReductons(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserSocialWelfareReductons
            ' Rows are returned in provider order because the SQL has no ORDER BY. The reduction
            ' rate is converted with DBUtil.ToInt in AssembleUserSocialWelfareReduction.
            Dim sql As String = CreateFindUserSocialWelfareReductionsSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim socialWelfareReductions As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    Dim socialWelfareReduction As UserSocialWelfareReduction = AssembleUserSocialWelfareReduction(reader)
                    socialWelfareReductions.Add(socialWelfareReduction)
                End While
                reader.Close()
                Return socialWelfareReductions
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報のみを取得する
        ''' </summary>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindUserJusyochiInfos(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As IList Implements IUserLedgerDAO.FindUserJusyochiInfos
            ' The SQL joins each special-address row to an insurer name, which
            ' AssembleUserJusyochiInfo reads from DB_HKSNAM_KNJ. Rows are ordered by start month
            ' and end month descending, then by insurer code.
            Dim sql As String = CreateFindUserJusyochiInfosSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))

                Dim infos As System.Collections.IList = New ArrayList
                Dim reader As System.Data.IDataReader = command.ExecuteReader
                While (reader.Read)
                    Dim info As UserJusyochi = AssembleUserJusyochiInfo(reader)
                    infos.Add(info)
                End While
                reader.Close()
                Return infos
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 主キーでユーザー情報を取得する
        ''' </summary>
        ''' <param name="insuredNo"></param>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindByPrimaryKey(ByRef con As System.Data.IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As User Implements IUserLedgerDAO.FindByPrimaryKey
            ' The User is created with both keys before the query, so
            ' SetFindByPrimaryKeyParameters can read them and the not-found log entry shows the
            ' keys that were searched.
            Dim user As User = New User
            user.SetInsuredNo(insuredNo)
            user.SetInsuranceNo(insuranceNo)
            Dim sql As String = CreateFindByPrimaryKeySql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                SetFindByPrimaryKeyParameters(command, user)

                ' When a row is found, the pre-built User is replaced by one assembled from that
                ' row. Child collections are not loaded by this method.
                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If (reader.Read()) Then
                    user = AssembleUser(reader)
                    reader.Close()
                    Return user
                End If

                reader.Close()
                ' No row for the key pair throws EntityNotFoundException with message EKD009
                ' inside the Try. The next Catch logs it without SQL and rethrows it, so it
                ' reaches the caller as a not-found error, not as a DAOException.
                Throw New Global.DAO.EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD009").GetMessage())
            Catch e As EntityNotFoundException
                ' ログ書き込み
                WriteLog(e, user)
                Throw e
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, user)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 全てのユーザー情報のカウントを返す
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAllUserCount(ByRef con As System.Data.IDbConnection) As Integer Implements IUserLedgerDAO.GetAllUserCount
            ' COUNT(*) returns one row even on an empty table, so the count is 0 in that case. The
            ' default of 0 applies only if no row comes back, and the CNT value is converted to
            ' Integer implicitly.
            Dim sql As String = CreateGetAllUserCountSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userCount As Integer = 0
                If (reader.Read()) Then
                    userCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 指定した保険者番号のユーザー情報のカウントを返す
        ''' </summary>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCount(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserCount
            ' Counts main-table rows whose insurer number equals insuranceNo exactly. The filtered
            ' print query, by contrast, compares only the last six characters of that number.
            Dim sql As String = CreateGetUserCountSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userCount As Integer = 0
                If (reader.Read()) Then
                    userCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 指定した担当支援事業所のユーザー情報のカウントを返す
        ''' </summary>
        ''' <param name="office">事業所</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCount(ByRef con As System.Data.IDbConnection, ByVal office As Office) As Integer Implements IUserLedgerDAO.GetUserCount
            ' Counts rows of the service table T2RYS05, not of the main table, whose support
            ' office number equals office.GetOfficeNo(). The office argument must not be Nothing.
            Dim sql As String = CreateGetUserCountByOfficeSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYTCASJGS_BAN", office.GetOfficeNo()))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userCount As Integer = 0
                If (reader.Read()) Then
                    userCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 指定した公費管理のユーザー公費情報のカウントを返す
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUsePublicExpensesCount(ByRef con As System.Data.IDbConnection, ByVal lawNo As String) As Integer Implements IUserLedgerDAO.GetUsePublicExpensesCount
            ' Counts public-expense rows with the given law number across all users. A result
            ' above zero means at least one user's entry still uses that law number.
            Dim sql As String = CreateGetUsePublicExpenseCountSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HBT_BAN", lawNo))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userPublicExpenseCount As Integer = 0
                If (reader.Read()) Then
                    userPublicExpenseCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userPublicExpenseCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 全ユーザー情報を取得する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPrintUsers(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String) As IList Implements IUserLedgerDAO.GetPrintUsers
            ' The SQL left-joins each user to the care-state rows whose start date is on or before
            ' yyyymmdd and whose end date is on or after it. Both '?' markers receive the same
            ' string, and because the date test sits in the ON clause, a user with no such row
            ' still appears once.
            Dim sql As String = CreateGetAllUsersPrintSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYSTA_YMD", yyyymmdd))
                command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYEND_YMD", yyyymmdd))

                Dim users As System.Collections.IList = New ArrayList()
                Dim reader As System.Data.IDataReader = command.ExecuteReader()
                ' Rows are folded into Users by comparing each row's key pair with the User being
                ' built. Only consecutive rows that carry the same insured and insurer numbers are
                ' merged into one User.
                Dim user As User = Nothing
                While (reader.Read())
                    If (user Is Nothing) Then
                        'ユーザー情報を生成
                        user = AssembleUser(reader)


                        ' A row whose care-state code reads as empty adds no care state, so a user
                        ' with no care state valid on the date comes back with an empty care-state
                        ' list.
                        If (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False) Then
                            '要介護状態区分情報設定
                            user.AddUserCareState(AssembleUserCareState(reader))
                        End If
                    ElseIf (user.GetInsuredNo.Equals(ToStr(reader.Item("DB_HHS_BAN"))) AndAlso user.GetInsuranceNo.Equals(ToStr(reader.Item("DB_PWI_BAN")))) Then
                        If (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False) Then
                            '要介護状態区分情報設定
                            user.AddUserCareState(AssembleUserCareState(reader))
                        End If
                    Else
                        ' The key pair changed, so the finished User is stored and a new one is
                        ' started from this row, taking its care state if the code is present.
                        users.Add(user)
                        user = Nothing
                        user = AssembleUser(reader)

                        If (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False) Then
                            '要介護状態区分情報設定
                            user.AddUserCareState(AssembleUserCareState(reader))
                        End If

                    End If
                End While
                reader.Close()
                ' The last User is still pending when the loop ends and is added here. With no
                ' rows at all, user stays Nothing and the list is empty.
                If (Not (user Is Nothing)) Then
                    users.Add(user)
                End If
                Return users
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー情報を条件検索を行い取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetPrintUsers(ByRef con As System.Data.IDbConnection, ByVal userChoiceFlag As Boolean, ByVal yyyymmdd As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As IList Implements IUserLedgerDAO.GetPrintUsers
            ' The SQL text and the parameter list are built from the same five inputs by two
            ' helpers that must agree on how many '?' markers there are and in what order.
            ' Changing one without the other shifts every later binding.
            Dim sql As String = CreateGetAllUsersPrintSql(userChoiceFlag, yyyymmdd, userCareState, hokensyaNo, benefitRate)
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                SetPrintUsersParameters(command, userChoiceFlag, yyyymmdd, userCareState, hokensyaNo, benefitRate)

                Dim users As System.Collections.IList = New ArrayList()
                Dim reader As System.Data.IDataReader = command.ExecuteReader()
                Dim user As User = Nothing
                While (reader.Read())
                    If (user Is Nothing) Then
                        'ユーザー情報を生成
                        user = Me.AssembleUser(reader)

                        ' The care-state columns exist in the result only when userChoiceFlag is
                        ' set or at least one care-state flag is chosen, which is the same test
                        ' CreateGetAllUsersPrintSql uses to select them. Reading DB_YKGJTIKBN_COD
                        ' without that test would reach for a column the query did not return.
                        If ((userChoiceFlag OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                       userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) AndAlso _
                            (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False)) Then
                            '要介護状態区分情報設定
                            user.AddUserCareState(Me.AssembleUserCareState(reader))
                        End If
                    Else
                        ' Same key pair as the current User, and the care-state columns are
                        ' present: the row only contributes another care state. userCareState must
                        ' not be Nothing, because it is tested whenever userChoiceFlag is False.
                        If (user.GetInsuredNo.Equals(ToStr(reader.Item("DB_HHS_BAN"))) AndAlso _
                            user.GetInsuranceNo.Equals(ToStr(reader.Item("DB_PWI_BAN"))) AndAlso _
                           (userChoiceFlag OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5))) Then
                            ' Even when the care-state columns are present, an empty code adds
                            ' nothing.
                            If (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False) Then
                                '要介護状態区分情報設定
                                user.AddUserCareState(Me.AssembleUserCareState(reader))
                            End If
                        Else
                            ' A new key pair, or no care-state columns to merge on: the current
                            ' User is stored and a new one starts from this row.
                            users.Add(user)
                            user = Nothing
                            user = Me.AssembleUser(reader)

                            ' The new User takes this row's care state under the same two
                            ' conditions used for the first row.
                            If ((userChoiceFlag OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                           userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5))) Then
                                If (ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") = False) Then
                                    '要介護状態区分情報設定
                                    user.AddUserCareState(Me.AssembleUserCareState(reader))
                                End If
                            End If
                        End If
                    End If
                End While
                reader.Close()
                ' The last User is added after the loop. With no matching rows, the method returns
                ' an empty list.
                If (Not (user Is Nothing)) Then
                    users.Add(user)
                End If
                Return users
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' SEQ_BANの最大値を返す
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetMaxSeqNo(ByRef con As System.Data.IDbConnection) As Integer Implements IUserLedgerDAO.GetMaxSeqNo
            ' Returns the largest sequence number in the main table. Each call runs one query on
            ' the connection it is given.
            Dim sql As String = CreateGetMaxSeqNoSql()
            Try

                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim maxSeqNo As Integer = 0
                If (reader.Read()) Then
                    ' MAX over an empty table returns one row holding NULL. That value is mapped
                    ' to 0 so it does not reach the Integer conversion.
                    If (reader.Item("MAX_SEQNO").Equals(DBNull.Value)) Then
                        maxSeqNo = 0
                    Else
                        maxSeqNo = reader.Item("MAX_SEQNO")
                    End If
                End If
                reader.Close()
                Return maxSeqNo
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定した保険者番号の住所地特例情報登録数を返す
        ''' </summary>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserAdressCount(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserAdressCount
            ' Counts special-address rows in T2RYS08 whose insurer code DB_SSPWI_BAN equals
            ' insuranceNo.
            Dim sql As String = CreateGetUserAdressCountSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SSPWI_BAN", insuranceNo))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userCount As Integer = 0
                If (reader.Read()) Then
                    userCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

        ''' <summary>
        ''' 指定した社会福祉法人を含むユーザー社会福祉減免情報のカウントを返す
        ''' </summary>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserSocialWelfareReductionsCount(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As Integer Implements IUserLedgerDAO.GetUserSocialWelfareReductionsCount
            ' Counts reduction rows in T2RYS07 whose claim insurer code DB_SKYHKN_COD equals the
            ' number passed in as insuranceNo.
            Dim sql As String = CreateGetUserSocialWelfareReductionsCountSql()
            Try
                Dim command As System.Data.IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKYHKN_COD", insuranceNo))

                Dim reader As System.Data.IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                Dim userCount As Integer = 0
                If (reader.Read()) Then
                    userCount = reader.Item("CNT")
                End If
                reader.Close()
                Return userCount
            Catch e As OleDbException
                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)
            End Try
        End Function

#Region "Private Methods"

        ''' <summary>
        ''' 全てのユーザー情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUsers(ByRef tx As System.Data.IDbTransaction)
            ' A DELETE with no WHERE clause removes every main-table row. Its only caller is
            ' InsertUsers, which reloads all users afterwards within the same transaction.
            Dim sql As String = "DELETE FROM T2RYS01"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー要介護状態情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserCareStates(ByRef tx As System.Data.IDbTransaction)
            ' Clears every care-state row in T2RYS03. The table is refilled only by the care-state
            ' lists of the users that InsertUsers writes.
            Dim sql As String = "DELETE FROM T2RYS03"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー公費情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserPublicExpenses(ByRef tx As System.Data.IDbTransaction)
            ' Clears every public-expense row in T2RYS04, the table whose rows
            ' GetUsePublicExpensesCount counts by law number.
            Dim sql As String = "DELETE FROM T2RYS04"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー保険初資格喪失情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserInsurances(ByRef tx As System.Data.IDbTransaction)
            ' Clears every insurance row in T2RYS02, the table that CreateInsertUserInsuranceSql
            ' writes.
            Dim sql As String = "DELETE FROM T2RYS02"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー食費、居住費情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserFoodResidenceCosts(ByRef tx As System.Data.IDbTransaction)
            ' Clears every food and residence cost row in T2RYS06.
            Dim sql As String = "DELETE FROM T2RYS06"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザーサービス情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserServices(ByRef tx As System.Data.IDbTransaction)
            ' Clears every service row in T2RYS05, which is also the table that GetUserCount
            ' counts when given an office.
            Dim sql As String = "DELETE FROM T2RYS05"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー社会福祉減免情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserSocialWelfareReductions(ByRef tx As System.Data.IDbTransaction)
            ' Clears every social welfare reduction row in T2RYS07.
            Dim sql As String = "DELETE FROM T2RYS07"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 全てのユーザー住所地特例情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <remarks></remarks>
        Private Sub DeleteAllUserJusyochiInfos(ByRef tx As System.Data.IDbTransaction)
            ' Clears every special-address row in T2RYS08. The insurer-name table T2HKN01 is left
            ' untouched.
            Dim sql As String = "DELETE FROM T2RYS08"
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, Nothing)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' ユーザー保険初資＿失情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="insurances"></param>
        ''' <remarks></remarks>
        Private Function InsertUserInsurances(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal insurances As System.Collections.IList) As Integer
            ' insurance is declared before the Try so the Catch can log the item that failed. It
            ' is still Nothing if the failure happens before the first item is read.
            Dim insurance As UserInsurance = Nothing
            Dim sql As String = CreateInsertUserInsuranceSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim insuranceNum As Integer = 0
                ' One command is reused for every item, and SetInsertUserInsuranceParameters
                ' clears the previous item's values first. An empty list runs no statement and
                ' returns 0.
                For i As Integer = 0 To insurances.Count - 1
                    insurance = insurances(i)
                    SetInsertUserInsuranceParameters(command, seqNo, insurance)
                    command.ExecuteNonQuery()
                    insuranceNum += 1
                Next
                ' The count equals the number of items, since every insert either runs or throws.
                ' The callers in this class ignore it.
                Return insuranceNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, insurance)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー要介護状態情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="careStates"></param>
        ''' <remarks></remarks>
        Private Function InsertUserCareStates(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal careStates As System.Collections.IList) As Integer
            ' careState is declared outside the Try so the failing care state, or Nothing before
            ' the first one, is what gets logged.
            Dim careState As UserCareState = Nothing
            Dim sql As String = CreateInsertUserCareStatesSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim careStateNum As Integer = 0
                ' Each pass clears the parameters, binds six values and inserts one row. For a
                ' list of three care states, three INSERTs run and 3 is returned.
                For i As Integer = 0 To careStates.Count - 1
                    careState = careStates(i)
                    SetInsertUserCareStateParameters(command, seqNo, careState)
                    command.ExecuteNonQuery()
                    careStateNum += 1
                Next
                Return careStateNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, careState)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー公費情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="publicExpenses"></param>
        ''' <remarks></remarks>
        Private Function InsertUserPublicExpenses(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal publicExpenses As System.Collections.IList) As Integer
            ' publicExpense is held outside the Try so the log shows the entry whose insert
            ' failed.
            Dim publicExpense As UserPublicExpense = Nothing
            Dim sql As String = CreateInsertUserPublicExpenseSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim publicExpenseNum As Integer = 0
                ' The law number and priority for each row come from the entry's nested master
                ' object, read in SetInsertUserPublicExpenseParameters.
                For i As Integer = 0 To publicExpenses.Count - 1
                    publicExpense = publicExpenses(i)
                    SetInsertUserPublicExpenseParameters(command, seqNo, publicExpense)
                    command.ExecuteNonQuery()
                    publicExpenseNum += 1
                Next
                Return publicExpenseNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, publicExpense)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー食費、居住費情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="foodResidenceCosts"></param>
        ''' <remarks></remarks>
        Private Function InsertUserFoodResidenceCosts(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal foodResidenceCosts As System.Collections.IList) As Integer
            ' foodResidenceCost is kept outside the Try so the Catch can log the entry being
            ' written when the provider failed.
            Dim foodResidenceCost As UserFoodResidenceCost = Nothing
            Dim sql As String = CreateInsertUserFoodResidenceCostSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim foodResidenceCostNum As Integer = 0
                ' Each entry binds twenty-five values on the shared command after its parameters
                ' are cleared.
                For i As Integer = 0 To foodResidenceCosts.Count - 1
                    foodResidenceCost = foodResidenceCosts(i)
                    SetInsertUserFoodResidenceCostParameters(command, seqNo, foodResidenceCost)
                    command.ExecuteNonQuery()
                    foodResidenceCostNum += 1
                Next
                Return foodResidenceCostNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, foodResidenceCost)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザーサービス情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="service"></param>
        ''' <remarks></remarks>
        Private Sub InsertUserService(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal service As UserService)
            ' A Nothing service writes no row and raises no error. Otherwise exactly one row of
            ' fifteen values is inserted on a fresh command, which is why the parameter helper
            ' does not clear first.
            If (Not service Is Nothing) Then
                Dim sql As String = CreateInsertUserServiceSql()
                Try
                    Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                    command.CommandText = sql
                    command.Transaction = tx

                    SetInsertUserServiceParameters(command, seqNo, service)
                    command.ExecuteNonQuery()

                Catch e As OleDbException

                    'ログ書き込み
                    WriteLog(e, sql, service)
                    Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

                End Try
            End If
        End Sub

        ''' <summary>
        ''' ユーザー社会福祉減免情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="socialWelfareReductions"></param>
        ''' <remarks></remarks>
        Private Function InsertUserSocialWelfareReductions(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal socialWelfareReductions As System.Collections.IList) As Integer
            ' socialWelfareReduction is kept outside the Try so the failing entry can be logged.
            Dim socialWelfareReduction As UserSocialWelfareReduction = Nothing
            Dim sql As String = CreateInsertUserSocialWelfareReductionSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim socialWelfareReductionNum As Integer = 0
                ' Six values per entry are bound on the shared command, and the returned count
                ' equals the list length.
                For i As Integer = 0 To socialWelfareReductions.Count - 1
                    socialWelfareReduction = socialWelfareReductions(i)
                    SetInsertUserSocialWelfareReductionParameters(command, seqNo, socialWelfareReduction)
                    command.ExecuteNonQuery()
                    socialWelfareReductionNum += 1
                Next
                Return socialWelfareReductionNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, socialWelfareReduction)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報を挿入する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="jusyochiInfos"></param>
        ''' <remarks></remarks>
        Private Function InsertUserJusyochiInfos(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer, ByVal jusyochiInfos As System.Collections.IList) As Integer
            ' jusyochiInfo is held outside the Try so the Catch logs the entry that failed, or
            ' Nothing if none was read yet.
            Dim jusyochiInfo As UserJusyochi = Nothing
            Dim sql As String = CreateInsertUserJusyochiInfoSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                Dim infoNum As Integer = 0
                ' Each entry writes its start month, end month and insurer code. The insurer name
                ' it may carry from a read is not stored.
                For i As Integer = 0 To jusyochiInfos.Count - 1
                    jusyochiInfo = jusyochiInfos(i)
                    SetInsertUserJusyochiInfoParameters(command, seqNo, jusyochiInfo)
                    command.ExecuteNonQuery()
                    infoNum += 1
                Next
                Return infoNum
            Catch e As OleDbException

                'ログ書き込み
                WriteLog(e, sql, jusyochiInfo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザー保険初資格喪失情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserInsurances(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Returns the number of rows deleted, which is 0 when the sequence number has none.
            Dim sql As String = CreateDeleteUserInsuranceSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザー要介護状態情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserCareStates(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Removes all care-state rows for the sequence number and returns how many there were.
            Dim sql As String = CreateDeleteUserCareStatesSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザー公費情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserPublicExpenses(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Returns the number of public-expense rows removed for this sequence number.
            Dim sql As String = CreateDeleteUserPublicExpenseSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザーサービス情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <remarks></remarks>
        Private Sub DeleteUserService(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer)
            ' A Sub, unlike the other per-user deletes, so the number of service rows removed is
            ' not reported.
            Dim sql As String = CreateDeleteUserServiceSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Sub

        ''' <summary>
        ''' 指定したseqNoのユーザー食費、居住費情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserFoodResidenceCosts(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Removes the food and residence cost rows for the sequence number and returns the
            ' count.
            Dim sql As String = CreateDeleteUserFoodResidenceCostSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザー社会福祉減免情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserSocialWelfareReductions(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Returns how many reduction rows were deleted for the sequence number.
            Dim sql As String = CreateDeleteUserSocialWelfareReductionSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' 指定したseqNoのユーザー住所地特例情報を削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="seqNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function DeleteUserJusyochiInfos(ByRef tx As System.Data.IDbTransaction, ByVal seqNo As Integer) As Integer
            ' Deletes the special-address rows for the sequence number. The insurer names joined
            ' in on read live in T2HKN01 and are not affected.
            Dim sql As String = CreateDeleteUserJusyochiInfoSql()
            Try
                Dim command As System.Data.IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx

                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
                Return command.ExecuteNonQuery()
            Catch e As OleDbException

                ' ログ書き込み
                WriteLog(e, sql, seqNo)
                Throw New Global.DAO.DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), e)

            End Try
        End Function

        ''' <summary>
        ''' ユーザー挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserSql() As String
            ' Thirteen columns and thirteen markers. The keys come first, then the sequence
            ' number, then the personal fields in the order SetInsertUserParameters adds them.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS01 (")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_FGN_KNA, ")
            sql.Append("    DB_NAM_KNJ, ")
            sql.Append("    DB_BTH_YMD, ")
            sql.Append("    DB_SEX_COD, ")
            sql.Append("    DB_TEL1XX_BAN, ")
            sql.Append("    DB_TEL2XX_BAN, ")
            sql.Append("    DB_PCN_COD, ")
            sql.Append("    DB_ADD1XX_KNJ, ")
            sql.Append("    DB_ADD2XX_KNJ, ")
            sql.Append("    DB_TBTIKKSNX_FLG) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー保険初資＿失情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserInsuranceSql() As String
            ' Seven columns. SetInsertUserInsuranceParameters fills the law number and priority
            ' with fixed values and takes the rest from the insurance entry.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS02 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_HBT_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_TKYYUS_SEQ, ")
            sql.Append("    DB_KYF_PER, ")
            sql.Append("    DB_STDFTN_GAK) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー要介護状態情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserCareStatesSql() As String
            ' Six columns. The start and end dates are written to both the DB_TKY... and the
            ' DB_KYUTKY... pair of columns.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS03 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_KYUTKYSTA_YMD, ")
            sql.Append("    DB_KYUTKYEND_YMD, ")
            sql.Append("    DB_YKGJTIKBN_COD) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー公費情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserPublicExpenseSql() As String
            ' Nine columns, in the order SetInsertUserPublicExpenseParameters adds them: sequence
            ' number, law number, defrayer number, months, priority, rate, beneficiary number, own
            ' burden amount.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS04 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_HBT_BAN, ")
            sql.Append("    DB_FTS_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_TKYYUS_SEQ, ")
            sql.Append("    DB_KYF_PER, ")
            sql.Append("    DB_JKS_BAN, ")
            sql.Append("    DB_HNNFTN_GAK) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザーサービス情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserServiceSql() As String
            ' Fifteen columns: sequence number, three plan fields, the old-measure code, nine
            ' per-form flags from Y02 to Y10, then the contract date. The VALUES list holds
            ' fifteen markers to match.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS05 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_KYTSVPMAK_KBN, ")
            sql.Append("    DB_KYTCASJGS_BAN, ")
            sql.Append("    DB_KYTSVPMAK_YMD, ")
            sql.Append("    DB_OLDSOTNYS_COD, ")
            sql.Append("    DB_Y02TSY_FLG, ")
            sql.Append("    DB_Y03TSY_FLG, ")
            sql.Append("    DB_Y04TSY_FLG, ")
            sql.Append("    DB_Y05TSY_FLG, ")
            sql.Append("    DB_Y06TSY_FLG, ")
            sql.Append("    DB_Y07TSY_FLG, ")
            sql.Append("    DB_Y08TSY_FLG, ")
            sql.Append("    DB_Y09TSY_FLG, ")
            sql.Append("    DB_Y10TSY_FLG, ")
            sql.Append("    DB_RYSKYK_YMD) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー食費、居住費情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserFoodResidenceCostSql() As String
            ' Twenty-five columns. Six amounts come first, then their six flags, two more amounts
            ' with their flags, and finally three flag-and-amount pairs. The parameter helper must
            ' follow this exact sequence.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS06 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_SKHHTNLMT_GAK, ")
            sql.Append("    DB_REUFTNLMT_GAK, ")
            sql.Append("    DB_RESFTNLMT_GAK, ")
            sql.Append("    DB_RETFTNLMT_GAK, ")
            sql.Append("    DB_REPFTNLMT_GAK, ")
            sql.Append("    DB_REMFTNLMT_GAK, ")
            sql.Append("    DB_SKHAUT_FLG, ")
            sql.Append("    DB_REUAUT_FLG, ")
            sql.Append("    DB_RESAUT_FLG, ")
            sql.Append("    DB_RETAUT_FLG, ")
            sql.Append("    DB_REPAUT_FLG, ")
            sql.Append("    DB_REMAUT_FLG, ")
            sql.Append("    DB_SKHSSTHTNLMT_GAK, ")
            sql.Append("    DB_SKHTNKHTNLMT_GAK, ")
            sql.Append("    DB_SKHSSTAUT_FLG, ")
            sql.Append("    DB_SKHTNKAUT_FLG, ")
            sql.Append("    DB_REMAUT1_FLG, ")
            sql.Append("    DB_REMFTNLMT1_GAK, ")
            sql.Append("    DB_REMAUT2_FLG, ")
            sql.Append("    DB_REMFTNLMT2_GAK, ")
            sql.Append("    DB_REMAUT3_FLG, ")
            sql.Append("    DB_REMFTNLMT3_GAK) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー社会福祉減免情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserSocialWelfareReductionSql() As String
            ' Six columns, ending with the claim insurer code that
            ' GetUserSocialWelfareReductionsCount filters on and a reference number.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS07 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_RED_PER, ")
            sql.Append("    DB_SKYHKN_COD, ")
            sql.Append("    DB_CNF_BAN) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報挿入SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertUserJusyochiInfoSql() As String
            ' Four columns; the insurer code DB_SSPWI_BAN is the value GetUserAdressCount counts
            ' by.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T2RYS08 (")
            sql.Append("    DB_SEQ_BAN, ")
            sql.Append("    DB_TKYSTA_YMM, ")
            sql.Append("    DB_TKYEND_YMM, ")
            sql.Append("    DB_SSPWI_BAN) ")
            sql.Append("VALUES (?, ?, ?, ?)")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー更新SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateUpdateUserSql() As String
            ' The SET list ends without a trailing comma before WHERE, and the two key markers
            ' come last. SetUpdateUserParameters relies on this order.
            Dim sql As New StringBuilder()
            sql.Append("UPDATE T2RYS01 SET")
            sql.Append("    DB_SEQ_BAN = ?, ")
            sql.Append("    DB_FGN_KNA = ?, ")
            sql.Append("    DB_NAM_KNJ = ?, ")
            sql.Append("    DB_BTH_YMD = ?, ")
            sql.Append("    DB_SEX_COD = ?, ")
            sql.Append("    DB_TEL1XX_BAN = ?, ")
            sql.Append("    DB_TEL2XX_BAN = ?, ")
            sql.Append("    DB_PCN_COD = ?, ")
            sql.Append("    DB_ADD1XX_KNJ = ?, ")
            sql.Append("    DB_ADD2XX_KNJ = ?, ")
            sql.Append("    DB_TBTIKKSNX_FLG = ? ")
            sql.Append("WHERE ")
            sql.Append("    DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserSql() As String
            ' Deletes only the main row. DeleteUser removes the child rows separately by sequence
            ' number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー保険初資格喪失情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserInsuranceSql() As String
            ' Child deletes match on DB_SEQ_BAN alone, so all rows for that sequence number go,
            ' whatever their months.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー要介護状態情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserCareStatesSql() As String
            ' Removes every care-state row for one sequence number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS03 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー公費情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserPublicExpenseSql() As String
            ' Removes every public-expense row for one sequence number, across all law numbers.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS04 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザーサービス削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserServiceSql() As String
            ' Removes the service rows for one sequence number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー食費、居住費情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserFoodResidenceCostSql() As String
            ' Removes the food and residence cost rows for one sequence number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS06 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー社会福祉減免情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserSocialWelfareReductionSql() As String
            ' Removes the reduction rows for one sequence number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS07 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報削除SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteUserJusyochiInfoSql() As String
            ' Removes the special-address rows for one sequence number.
            Dim sql As New StringBuilder()
            sql.Append("DELETE FROM T2RYS08 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ListView表示必要項目のデータ取得SQLの生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindListViewUsersSQL() As String
            ' Same ordering as the full listing, so the list view and FindAllUsers show users in
            ' the same sequence.
            Dim sql As New StringBuilder()
            sql.Append("SELECT DB_HHS_BAN,DB_SEQ_BAN,DB_NAM_KNJ,DB_FGN_KNA,DB_PWI_BAN FROM T2RYS01 ")
            sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN")
            Return sql.ToString
        End Function


        ''' <summary>
        ''' ユーザー全件取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllUsersSql() As String
            ' Selects every column so AssembleUser finds all the fields it reads by name.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS01 ")
            sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー保険初資格喪失情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserInsurancesSql() As String
            ' Newest start month first.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ? ")
            sql.Append("ORDER BY DB_TKYSTA_YMM DESC")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー要介護状態情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserCareStatesSql() As String
            ' Care states newest start date first.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS03 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ? ")
            sql.Append("ORDER BY DB_TKYSTA_YMD DESC")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー公費情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserPublicExpensesSql() As String
            ' Grouped by law number, then newest start month first within each law number.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS04 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ? ")
            sql.Append("ORDER BY DB_HBT_BAN, DB_TKYSTA_YMM DESC")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザーサービス情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserServiceSql() As String
            ' No ORDER BY; FindUserService reads only the first row returned.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー食費、居住費情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserFoodResidenceCostsSql() As String
            ' No ORDER BY, so rows come in provider order.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS06 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー社会福祉減免情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserSocialWelfareReductionsSql() As String
            ' No ORDER BY, so rows come in provider order.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS07 ")
            sql.Append("WHERE ")
            sql.Append("    DB_SEQ_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindUserJusyochiInfosSql() As String
            Dim sql As New StringBuilder()
            ' Only the three stored fields and the joined insurer name are selected, which are the
            ' four columns AssembleUserJusyochiInfo reads.
            sql.Append("SELECT  ")
            sql.Append("    RYS8.DB_TKYSTA_YMM, ")
            sql.Append("    RYS8.DB_TKYEND_YMM, ")
            sql.Append("    RYS8.DB_SSPWI_BAN, ")
            sql.Append("    HKN1.DB_HKSNAM_KNJ ")
            sql.Append("FROM  ")
            sql.Append("    T2RYS08 AS RYS8 ")
            sql.Append("LEFT JOIN  ")
            ' The derived table HKN1 keeps one name per insurer number: the T2HKN01 row whose
            ' start month equals that insurer's largest start month.
            sql.Append("(SELECT T1.DB_PWI_BAN, ")
            sql.Append("T1.DB_HKSNAM_KNJ")
            sql.Append(" FROM T2HKN01 AS T1")
            sql.Append(" INNER Join ")
            ' The grouped subquery finds the largest DB_TKYSTA_YMM for each DB_PWI_BAN. The inner
            ' join back to T1 then picks the matching full row to take its name.
            sql.Append("(SELECT DB_PWI_BAN, MAX(DB_TKYSTA_YMM) AS TKYSTAYMM")
            sql.Append(" FROM T2HKN01 ")
            sql.Append("GROUP BY DB_PWI_BAN) AS T2 ON T1.DB_PWI_BAN = T2.DB_PWI_BAN AND T1.DB_TKYSTA_YMM=T2.TKYSTAYMM) AS HKN1 ")
            ' A left join, so a special-address row whose insurer code has no T2HKN01 entry is
            ' still returned, with a null name.
            sql.Append("ON (RYS8.DB_SSPWI_BAN = HKN1.DB_PWI_BAN)  ")
            sql.Append("WHERE  ")
            ' DB_SEQ_BAN is left unqualified. Among the joined sources only RYS8 has it, since
            ' HKN1 exposes just DB_PWI_BAN and DB_HKSNAM_KNJ.
            sql.Append("    DB_SEQ_BAN = ? ")
            sql.Append("ORDER BY  ")
            sql.Append(vbTab & "DB_TKYSTA_YMM DESC,  ")
            sql.Append(vbTab & "DB_TKYEND_YMM DESC,  ")
            sql.Append(vbTab & "DB_SSPWI_BAN  ")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' 主キーで取得するSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindByPrimaryKeySql() As String
            ' Two markers, insured number then insurer number, filled by
            ' SetFindByPrimaryKeyParameters in that order.
            Dim sql As New StringBuilder()
            sql.Append("SELECT * FROM T2RYS01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' 指定した保険者番号のユーザー情報のカウントを返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetUserCountSql() As String
            ' Exact match on the full insurer number.
            Dim sql As New StringBuilder()
            sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS01 ")
            sql.Append("WHERE DB_PWI_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' 指定した担当支援事業所のユーザー情報のカウントを返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetUserCountByOfficeSql() As String
            ' Counts service rows, one per user that has a service row with that support office
            ' number.
            Dim sql As New StringBuilder()
            sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS05 ")
            sql.Append("WHERE DB_KYTCASJGS_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' 指定した公費管理のユーザー公費情報のカウントを返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetUsePublicExpenseCountSql() As String
            ' Counts public-expense rows by law number across all users.
            Dim sql As New StringBuilder()
            sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS04 ")
            sql.Append("WHERE DB_HBT_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' 全てのユーザー情報カウントを返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetAllUserCountSql() As String
            ' Counts every row of the main table with no filter.
            Return "SELECT COUNT(*) AS CNT FROM T2RYS01"
        End Function

        ''' <summary>
        ''' 全てのユーザー情報を返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetAllUsersPrintSql() As String
            ' Selects the main-table columns plus the care-state start date, end date and code,
            ' which the grouping loop in the first GetPrintUsers reads.
            Dim sql As New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    RYS1.DB_SEQ_BAN, ")
            sql.Append("    DB_FGN_KNA, ")
            sql.Append("    DB_NAM_KNJ, ")
            sql.Append("    DB_BTH_YMD, ")
            sql.Append("    DB_SEX_COD, ")
            sql.Append("    DB_TEL1XX_BAN, ")
            sql.Append("    DB_TEL2XX_BAN, ")
            sql.Append("    DB_PCN_COD, ")
            sql.Append("    DB_ADD1XX_KNJ, ")
            sql.Append("    DB_ADD2XX_KNJ, ")
            sql.Append("    DB_TBTIKKSNX_FLG, ")
            sql.Append("DB_TKYSTA_YMD, ")
            sql.Append("DB_TKYEND_YMD, ")
            sql.Append("DB_YKGJTIKBN_COD ")
            sql.Append("FROM ")
            sql.Append("    T2RYS01 AS RYS1 LEFT OUTER JOIN T2RYS03 AS RYS3 ")
            sql.Append("        ON ((RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN) ")
            ' The date test sits in the ON clause, so it limits which care states join but never
            ' removes a user. Both markers take the same yyyymmdd string.
            sql.Append("             AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?)) ")

            Return sql.ToString
        End Function

        ''' <summary>
        ''' 指定条件に合致するユーザー情報を返すSQLを生成する
        ''' </summary>
        ''' <param name="userChoiceFlag"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="userCareState"></param>
        ''' <param name="hokensyaNo"></param>
        ''' <param name="benefitRate"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetAllUsersPrintSql(ByVal userChoiceFlag As Boolean, ByVal yyyymm As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As String
            ' Builds the filtered print query. Each optional predicate ends with "AND", and the
            ' fixed "RYS1.DB_HHS_BAN IS NOT NULL" always closes the chain. For example, with only
            ' hokensyaNo set, the WHERE clause becomes "RIGHT(RYS1.DB_PWI_BAN,6) = ? AND
            ' RYS1.DB_HHS_BAN IS NOT NULL".
            Dim sql As New StringBuilder()
            ' DISTINCT removes repeated rows that the comma-joined tables can produce for one
            ' user.
            sql.Append("SELECT DISTINCT ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    RYS1.DB_SEQ_BAN, ")
            sql.Append("    DB_FGN_KNA, ")
            sql.Append("    DB_NAM_KNJ, ")
            sql.Append("    DB_BTH_YMD, ")
            sql.Append("    DB_SEX_COD, ")
            sql.Append("    DB_TEL1XX_BAN, ")
            sql.Append("    DB_TEL2XX_BAN, ")
            sql.Append("    DB_PCN_COD, ")
            sql.Append("    DB_ADD1XX_KNJ, ")
            sql.Append("    DB_ADD2XX_KNJ, ")
            sql.Append("    DB_TBTIKKSNX_FLG ")
            ' Care-state columns are added only under the same test the reader loop in
            ' GetPrintUsers checks before it reads DB_YKGJTIKBN_COD.
            If ((userChoiceFlag OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5))) Then
                sql.Append("    ,DB_TKYSTA_YMD, ")
                sql.Append("    DB_TKYEND_YMD, ")
                sql.Append("    DB_YKGJTIKBN_COD ")
            End If
            sql.Append("FROM ")
            sql.Append("    T2RYS01 AS RYS1 ")
            ' A benefitRate of -1 means no benefit-rate filter; any other value joins the
            ' insurance table RYS2.
            If (Not (benefitRate = -1)) Then
                sql.Append("    ,T2RYS02 AS RYS2 ")
            End If
            ' RYS3, RYS4 and RYS5 are listed as comma joins; the WHERE fragments below supply the
            ' join conditions.
            If ((userChoiceFlag OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5))) Then
                sql.Append("    ,T2RYS03 AS RYS3, ")
                sql.Append("    T2RYS04 AS RYS4, ")
                sql.Append("    T2RYS05 AS RYS5  ")
            End If
            ' The clause is always present, because the closing IS NOT NULL test is always
            ' appended.
            sql.Append("    WHERE  ")
            ' The first half of a user-choice query keeps users whose insured number starts with
            ' 'H', who have a care state and a public-expense entry with law number '12' or '54'
            ' valid on the date, and who have at least one of the nine form flags set to '1'.
            If (userChoiceFlag) Then
                sql.Append("     RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ")
                sql.Append("     AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?) ")
                sql.Append("     AND RYS1.DB_SEQ_BAN = RYS4.DB_SEQ_BAN ")
                sql.Append("     AND LEFT(RYS1.DB_HHS_BAN,1) = 'H' ")
                sql.Append("     AND RYS4.DB_HBT_BAN IN ('12','54') ")
                sql.Append("     AND (RYS4.DB_TKYSTA_YMM <= ? AND RYS4.DB_TKYEND_YMM >= ?) ")
                sql.Append("    AND RYS1.DB_SEQ_BAN = RYS5.DB_SEQ_BAN ")
                sql.Append("    AND (RYS5.DB_Y02TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y03TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y04TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y05TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y06TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y07TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y08TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y09TSY_FLG = '1' ")
                sql.Append("    OR   RYS5.DB_Y10TSY_FLG = '1') ")
                sql.Append("     AND    ")
            End If
            ' Any chosen care-state flag adds the date-valid care-state join and an IN list of the
            ' chosen codes.
            If (userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                sql.Append("    RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ")
                sql.Append("    AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?) ")
                ' The list starts with '12' or with an empty literal, so every later code can be
                ' appended with a leading comma. For example, choosing only SYUDOU and YOU_SYU2
                ' gives "'','13','22'".
                Dim careStates As String = String.Empty
                If (userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI)) Then
                    careStates = "'12'"
                Else
                    careStates = "''"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU)) Then
                    careStates &= ",'13'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI)) Then
                    careStates &= ",'06'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1)) Then
                    careStates &= ",'21'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2)) Then
                    careStates &= ",'22'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3)) Then
                    careStates &= ",'23'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4)) Then
                    careStates &= ",'24'"
                End If
                If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                    careStates &= ",'25'"
                End If
                '要介護状態に該当するユーザーのみ
                Dim sb As New StringBuilder()
                ' {careStates} is a placeholder replaced with the built list, so the codes go into
                ' the SQL text itself rather than through '?' markers.
                sb.Append("         AND RYS3.DB_YKGJTIKBN_COD IN ({careStates})  ")
                sql.Append(sb.ToString.Replace("{careStates}", careStates))

                sql.Append("     AND    ")
            End If
            ' Keeps users with an insurance row valid for the month whose benefit rate equals
            ' benefitRate; three markers are added.
            If (Not (benefitRate = -1)) Then
                sql.Append("    RYS1.DB_SEQ_BAN = RYS2.DB_SEQ_BAN ")
                sql.Append("    AND (RYS2.DB_TKYSTA_YMM <= ? AND RYS2.DB_TKYEND_YMM >= ?) ")
                sql.Append("    AND RYS2.DB_KYF_PER = ?  ")
                sql.Append("    AND    ")
            End If
            ' An empty hokensyaNo means no insurer filter. Otherwise only the last six characters
            ' of the stored insurer number are compared.
            If (Not (hokensyaNo.Equals(String.Empty))) Then
                sql.Append("    RIGHT(RYS1.DB_PWI_BAN,6) = ? ")
                sql.Append("    AND    ")
            End If
            ' Closes the chain of "AND"-terminated fragments and is always true for stored users,
            ' so the WHERE clause stays valid whichever filters are on.
            sql.Append("    RYS1.DB_HHS_BAN IS NOT NULL ")
            ' With userChoiceFlag set, a second SELECT is appended with UNION ALL. Its 'H'-prefix
            ' test is the negation of the first half's, so the two halves return different users.
            If (userChoiceFlag) Then
                sql.Append("UNION ALL ")
                sql.Append("SELECT DISTINCT ")
                sql.Append("    DB_HHS_BAN, ")
                sql.Append("    DB_PWI_BAN, ")
                sql.Append("    RYS1.DB_SEQ_BAN, ")
                sql.Append("    DB_FGN_KNA, ")
                sql.Append("    DB_NAM_KNJ, ")
                sql.Append("    DB_BTH_YMD, ")
                sql.Append("    DB_SEX_COD, ")
                sql.Append("    DB_TEL1XX_BAN, ")
                sql.Append("    DB_TEL2XX_BAN, ")
                sql.Append("    DB_PCN_COD, ")
                sql.Append("    DB_ADD1XX_KNJ, ")
                sql.Append("    DB_ADD2XX_KNJ, ")
                sql.Append("    DB_TBTIKKSNX_FLG ")
                ' The second half must return the same column list as the first for UNION ALL, so
                ' it repeats the same test for the care-state columns.
                If ((userChoiceFlag OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                               userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5))) Then
                    sql.Append("    ,DB_TKYSTA_YMD, ")
                    sql.Append("    DB_TKYEND_YMD, ")
                    sql.Append("    DB_YKGJTIKBN_COD ")
                End If
                sql.Append("FROM ")
                sql.Append("    T2RYS01 AS RYS1 ")
                ' The second half lists RYS2, RYS3 and RYS5 whenever any filter is active, because
                ' its user-choice branch joins the insurance table instead of the public-expense
                ' table.
                If ((Not (benefitRate = -1)) OrElse _
                    userChoiceFlag OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                                   userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                    sql.Append("    ,T2RYS02 AS RYS2, ")
                    sql.Append("    T2RYS03 AS RYS3, ")
                    sql.Append("    T2RYS05 AS RYS5  ")
                End If
                sql.Append("    WHERE  ")
                ' The second half keeps users whose insured number does not start with 'H', who
                ' have a care state and an insurance row valid for the period, and who have at
                ' least one form flag set.
                If (userChoiceFlag) Then
                    sql.Append("    RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ")
                    sql.Append("    AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?) ")

                    sql.Append("    AND RYS1.DB_SEQ_BAN = RYS2.DB_SEQ_BAN ")
                    sql.Append("    AND NOT LEFT(RYS1.DB_HHS_BAN,1) = 'H' ")
                    sql.Append("    AND (RYS2.DB_TKYSTA_YMM <= ? AND RYS2.DB_TKYEND_YMM >= ?) ")
                    sql.Append("    AND RYS1.DB_SEQ_BAN = RYS5.DB_SEQ_BAN ")
                    sql.Append("    AND (RYS5.DB_Y02TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y03TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y04TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y05TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y06TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y07TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y08TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y09TSY_FLG = '1' ")
                    sql.Append("    OR   RYS5.DB_Y10TSY_FLG = '1') ")
                    sql.Append("    AND    ")
                End If
                ' Same care-state fragment and code list as in the first half, so both halves
                ' filter identically.
                If (userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                                userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                    sql.Append("    RYS1.DB_SEQ_BAN = RYS3.DB_SEQ_BAN ")
                    sql.Append("    AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?) ")
                    Dim careStates As String = String.Empty
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI)) Then
                        careStates = "'12'"
                    Else
                        careStates = "''"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU)) Then
                        careStates &= ",'13'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI)) Then
                        careStates &= ",'06'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1)) Then
                        careStates &= ",'21'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2)) Then
                        careStates &= ",'22'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3)) Then
                        careStates &= ",'23'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4)) Then
                        careStates &= ",'24'"
                    End If
                    If (userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                        careStates &= ",'25'"
                    End If
                    '要介護状態に該当するユーザーのみ
                    Dim sb As New StringBuilder()
                    sb.Append("         AND RYS3.DB_YKGJTIKBN_COD IN ({careStates})  ")
                    sql.Append(sb.ToString.Replace("{careStates}", careStates))

                    sql.Append("     AND    ")
                End If
                ' Benefit-rate filter repeated for the second half; it binds three more markers.
                If (Not (benefitRate = -1)) Then
                    sql.Append("    RYS1.DB_SEQ_BAN = RYS2.DB_SEQ_BAN ")
                    sql.Append("    AND (RYS2.DB_TKYSTA_YMM <= ? AND RYS2.DB_TKYEND_YMM >= ?) ")
                    sql.Append("    AND RYS2.DB_KYF_PER = ?  ")
                    sql.Append("    AND    ")
                End If
                ' Insurer filter repeated for the second half.
                If (Not (hokensyaNo.Equals(String.Empty))) Then
                    sql.Append("    RIGHT(RYS1.DB_PWI_BAN,6) = ? ")
                    sql.Append("    AND    ")
                End If
                ' Closes the second half's WHERE chain in the same way as the first.
                sql.Append("    RYS1.DB_HHS_BAN IS NOT NULL ")
            End If

            Return sql.ToString
        End Function


        ''' <summary>
        ''' SEQ_BANの最大値を返すSQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetMaxSeqNoSql() As String
            ' MAX returns NULL on an empty table; GetMaxSeqNo turns that into 0.
            Dim sql As New StringBuilder()
            sql.Append("SELECT MAX(DB_SEQ_BAN) AS MAX_SEQNO FROM T2RYS01")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー住所地特例情報カウント取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetUserAdressCountSql() As String
            ' Counts special-address rows by their insurer code.
            Dim sql As New StringBuilder()
            sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS08 ")
            sql.Append("WHERE DB_SSPWI_BAN = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー社会福祉減免情報カウント取得SQLを生成する
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetUserSocialWelfareReductionsCountSql() As String
            ' Counts reduction rows by claim insurer code.
            Dim sql As New StringBuilder()
            sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS07 ")
            sql.Append("WHERE DB_SKYHKN_COD = ?")
            Return sql.ToString
        End Function

        ''' <summary>
        ''' ユーザー挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserParameters(ByRef command As System.Data.IDbCommand, ByVal user As User)
            ' Values are added in CreateInsertUserSql's column order. The keys and sequence number
            ' are passed as they are, and the optional text fields go through DBUtil.ToObj.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", user.GetSeqNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_FGN_KNA", DBUtil.ToObj(user.GetHurigana())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_NAM_KNJ", DBUtil.ToObj(user.GetName())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_BTH_YMD", DBUtil.ToObj(user.GetBirthDay())))

            ' Written as "1" for a man and "2" otherwise. AssembleUser reads back "1" as MAN and
            ' any other value as WOMAN.
            If (user.IsMan) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEX_COD", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEX_COD", "2"))
            End If

            ' The address object must not be Nothing, since five values are read from it.
            Dim address As UserAddress = user.GetAddress
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TEL1XX_BAN", DBUtil.ToObj(address.GetPhoneNumber)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TEL2XX_BAN", DBUtil.ToObj(address.GetPhoneNumber2)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2)))

            ' Stored as "1" or "0"; AssembleUser treats only "1" as true.
            If (user.IsSpecialAreaAdder) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
            End If
        End Sub

        ''' <summary>
        ''' ユーザー保険初資格喪失情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="insurance"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserInsuranceParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal insurance As UserInsurance)
            ' Clear is needed because the same command is reused for every insurance item. Without
            ' it, a second item would append seven more values, and the first seven, from the
            ' previous item, would still be bound by position.
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            ' The law number is always "00" and the priority always "0" for insurance rows; only
            ' months, rate and base amount come from the entry.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HBT_BAN", "00"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(insurance.GetEndMonth)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYYUS_SEQ", "0"))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYF_PER", insurance.GetBenefitRate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_STDFTN_GAK", insurance.GetBaseDailyAmount))
        End Sub

        ''' <summary>
        ''' ユーザー要介護状態情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="careState"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserCareStateParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal careState As UserCareState)
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            ' The start and end dates each fill two columns. AssembleUserCareState reads back only
            ' the DB_TKY... pair and the code.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMD", careState.GetStartDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMD", careState.GetEndDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYUTKYSTA_YMD", careState.GetStartDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYUTKYEND_YMD", careState.GetEndDate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_YKGJTIKBN_COD", careState.GetCareStateCode))
        End Sub

        ''' <summary>
        ''' ユーザー公費情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="publicExpense"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserPublicExpenseParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal publicExpense As UserPublicExpense)
            command.Parameters.Clear()
            ' The law number and priority come from the entry's nested public-expense master, not
            ' from the user's own entry fields.
            Dim lawNo As String = publicExpense.GetPublicExpense.GetLawNo
            Dim priority As Short = publicExpense.GetPublicExpense.GetPriority
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HBT_BAN", lawNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_FTS_BAN", publicExpense.GetDefrayerNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYYUS_SEQ", priority))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYF_PER", publicExpense.GetBenefitRate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_JKS_BAN", DBUtil.ToObj(publicExpense.GetBeneficiaryNo)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HNNFTN_GAK", publicExpense.GetOwnBurdenAmount))
        End Sub

        ''' <summary>
        ''' ユーザーサービス情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="service"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserServiceParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal service As UserService)
            ' No Clear here, because InsertUserService makes a fresh command for its single row.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYTSVPMAK_KBN", DBUtil.ToObj(service.GetCreationType)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYTCASJGS_BAN", DBUtil.ToObj(service.GetSupportOfficeNo)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_KYTSVPMAK_YMD", DBUtil.ToObj(service.GetCreationDate)))

            ' Written as "2" for the old measure and "1" otherwise; AssembleUserService treats
            ' only "2" as true.
            If (service.IsOldMeasure) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_OLDSOTNYS_COD", "2"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_OLDSOTNYS_COD", "1"))
            End If

            ' Each of the nine forms F2 to F10 becomes a "1" or "0" flag column, in the order Y02
            ' to Y10 that the INSERT lists.
            If (service.IsTargetForm(UserService.TargetForm.F2)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y02TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y02TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F3)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y03TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y03TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F4)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y04TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y04TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F5)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y05TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y05TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F6)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y06TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y06TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F7)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y07TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y07TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F8)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y08TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y08TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F9)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y09TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y09TSY_FLG", "0"))
            End If

            If (service.IsTargetForm(UserService.TargetForm.F10)) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y10TSY_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_Y10TSY_FLG", "0"))
            End If

            ' The contract date is the fifteenth and last value, matching the final column.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RYSKYK_YMD", DBUtil.ToObj(service.GetContractDate)))
        End Sub

        ''' <summary>
        ''' ユーザー食費、居住費情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="foodResidenceCost"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserFoodResidenceCostParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal foodResidenceCost As UserFoodResidenceCost)
            ' The values must follow CreateInsertUserFoodResidenceCostSql's twenty-five columns
            ' exactly, and the parameters are cleared first because the command is reused across
            ' entries.
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMM", foodResidenceCost.GetStartMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMM", foodResidenceCost.GetEndMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHHTNLMT_GAK", foodResidenceCost.GetFoodLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REUFTNLMT_GAK", foodResidenceCost.GetUnitPrivateRoomLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RESFTNLMT_GAK", foodResidenceCost.GetUnitSemiprivateRoomLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RETFTNLMT_GAK", foodResidenceCost.GetPrivateTokuyouLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REPFTNLMT_GAK", foodResidenceCost.GetPrivateRoukenLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMFTNLMT_GAK", foodResidenceCost.GetLargeRoomLimitCost.GetCost))
            ' Each limit-cost entry contributes an amount and a "1"/"0" flag from IsTarget.
            ' AssembleUserFoodResidenceCost rebuilds each entry by pairing the same two columns.
            If (foodResidenceCost.GetFoodLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetUnitPrivateRoomLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REUAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REUAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetUnitSemiprivateRoomLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RESAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RESAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetPrivateTokuyouLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RETAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RETAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetPrivateRoukenLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REPAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REPAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetLargeRoomLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT_FLG", "0"))
            End If
            ' The facility and short-term food limits add two amounts here, and their two flags
            ' follow.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHSSTHTNLMT_GAK", foodResidenceCost.GetFoodShisetsuLimitCost.GetCost))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHTNKHTNLMT_GAK", foodResidenceCost.GetFoodTankiLimitCost.GetCost))
            If (foodResidenceCost.GetFoodShisetsuLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHSSTAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHSSTAUT_FLG", "0"))
            End If
            If (foodResidenceCost.GetFoodTankiLimitCost.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHTNKAUT_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKHTNKAUT_FLG", "0"))
            End If
            ' For the three numbered large-room limits, the flag comes before the amount, matching
            ' the column list where DB_REMAUT1_FLG precedes DB_REMFTNLMT1_GAK.
            If (foodResidenceCost.GetLargeRoomLimitCost1.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT1_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT1_FLG", "0"))
            End If
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMFTNLMT1_GAK", foodResidenceCost.GetLargeRoomLimitCost1.GetCost))
            If (foodResidenceCost.GetLargeRoomLimitCost2.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT2_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT2_FLG", "0"))
            End If
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMFTNLMT2_GAK", foodResidenceCost.GetLargeRoomLimitCost2.GetCost))
            If (foodResidenceCost.GetLargeRoomLimitCost3.IsTarget) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT3_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMAUT3_FLG", "0"))
            End If
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_REMFTNLMT3_GAK", foodResidenceCost.GetLargeRoomLimitCost3.GetCost))
        End Sub

        ''' <summary>
        ''' ユーザー社会福祉減免情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="socialWelfareReduction"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserSocialWelfareReductionParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal socialWelfareReduction As UserSocialWelfareReduction)
            ' Cleared first because the command is shared across entries; six values follow in
            ' column order.
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMM", socialWelfareReduction.GetStartMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMM", socialWelfareReduction.GetEndMonth))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_RED_PER", socialWelfareReduction.GetReductionRate))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SKYHKN_COD", socialWelfareReduction.GetClaimInsuranceNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_CNF_BAN", socialWelfareReduction.GetReferenceColumn))
        End Sub

        ''' <summary>
        ''' ユーザー住所地特例情報挿入SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="seqNo"></param>
        ''' <param name="jusyochiInfo"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertUserJusyochiInfoParameters(ByRef command As System.Data.IDbCommand, ByVal seqNo As Integer, ByVal jusyochiInfo As UserJusyochi)
            ' Cleared first because the command is shared; the insurer name on the entry is not
            ' written.
            command.Parameters.Clear()
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", seqNo))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYSTA_YMM", jusyochiInfo.GetNinteiStart2Date))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TKYEND_YMM", jusyochiInfo.GetNinteiEnd2Date))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SSPWI_BAN", jusyochiInfo.GetSSHokensyaCD))
        End Sub

        ''' <summary>
        ''' ユーザー更新SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Private Sub SetUpdateUserParameters(ByRef command As System.Data.IDbCommand, ByVal user As User)
            ' The eleven SET values come first in column order, and the two WHERE key values are
            ' added at the end.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEQ_BAN", user.GetSeqNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_FGN_KNA", DBUtil.ToObj(user.GetHurigana())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_NAM_KNJ", DBUtil.ToObj(user.GetName())))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_BTH_YMD", DBUtil.ToObj(user.GetBirthDay())))

            If (user.IsMan) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEX_COD", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_SEX_COD", "2"))
            End If

            Dim address As UserAddress = user.GetAddress
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TEL1XX_BAN", DBUtil.ToObj(address.GetPhoneNumber)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TEL2XX_BAN", DBUtil.ToObj(address.GetPhoneNumber2)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1)))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2)))

            If (user.IsSpecialAreaAdder) Then
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
            Else
                command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
            End If

            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' ユーザー削除SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Private Sub SetDeleteUserParameters(ByRef command As System.Data.IDbCommand, ByVal user As User)
            ' Insured number then insurer number, matching the two WHERE markers.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' ユーザー主キー検索SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="user"></param>
        ''' <remarks></remarks>
        Private Sub SetFindByPrimaryKeyParameters(ByRef command As System.Data.IDbCommand, ByVal user As User)
            ' Key values in the same order as CreateFindByPrimaryKeySql's markers.
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_HHS_BAN", user.GetInsuredNo()))
            command.Parameters.Add(New System.Data.OleDb.OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' ユーザー印刷データ取得SQLのパラメータを設定する
        ''' </summary>
        ''' <param name="command"></param>
        ''' <remarks></remarks>
        Private Sub SetPrintUsersParameters(ByRef command As System.Data.IDbCommand, ByVal userChoiceFlag As Boolean, ByVal yyyymmdd As String, ByVal userCareState As UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short)
            ' yyyymmdd must have at least six characters, or Substring throws; an eight-character
            ' value keeps its first six for the month comparisons.
            Dim yyyymm As String = yyyymmdd.Substring(0, 6)
            ' The loop runs twice only with userChoiceFlag, once for each half of the UNION ALL;
            ' otherwise the Exit For below stops it after one pass. For example, with the
            ' user-choice flag, one care flag, a benefit rate and an insurer number, each pass
            ' adds 4 + 2 + 3 + 1 values, 20 in all.
            For i As Integer = 0 To 1
                If (userChoiceFlag) Then
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS3.DB_TKYSTA_YMD", yyyymmdd))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS3.DB_TKYEND_YMD", yyyymmdd))
                    ' The first half compares public-expense months (RYS4), and the second
                    ' compares insurance months (RYS2), matching each half's SQL.
                    If (i = 0) Then
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS4.DB_TKYSTA_YMM", yyyymm))
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS4.DB_TKYEND_YMM", yyyymm))
                    Else
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS2.DB_TKYSTA_YMM", yyyymm))
                        command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS2.DB_TKYEND_YMM", yyyymm))
                    End If
                End If
                ' Two date values for the care-state join, added under the same test that adds its
                ' fragment to the SQL.
                If (userCareState.IsCareStat(UserCareState.TargetCareState.NOT_NINTEI) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.SYUDOU) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.BAP_NINTEI) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU1) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU2) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU3) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU4) OrElse _
                     userCareState.IsCareStat(UserCareState.TargetCareState.YOU_SYU5)) Then
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS3.DB_TKYSTA_YMD", yyyymmdd))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS3.DB_TKYEND_YMD", yyyymmdd))
                End If
                ' Months for the insurance join, then the benefit rate for DB_KYF_PER = ?.
                If (Not (benefitRate = -1)) Then
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS2.DB_TKYSTA_YMM", yyyymm))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS2.DB_TKYEND_YMM", yyyymm))
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS2.DB_KYF_PER", benefitRate))
                End If
                ' The six-character insurer comparison takes hokensyaNo as given; an empty string
                ' adds neither the marker nor the value.
                If (Not (hokensyaNo.Equals(String.Empty))) Then
                    command.Parameters.Add(New System.Data.OleDb.OleDbParameter("RYS1.DB_PWI_BAN", hokensyaNo))
                End If

                ' Without the user-choice flag, the SQL has no second half, so a second pass would
                ' add values with no markers to bind to.
                If (Not (userChoiceFlag)) Then
                    Exit For
                End If
            Next
        End Sub

        ''' <summary>
        ''' データリーダのデータをユーザーTOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUser(ByVal dataReader As System.Data.IDataReader) As User
            ' Reads main-table columns by name, so it works with any query that returns them. The
            ' sequence number is converted implicitly from the raw column value.
            Dim user As User = New User
            user.SetInsuredNo(ToStr(dataReader.Item("DB_HHS_BAN")))
            user.SetInsuranceNo(ToStr(dataReader.Item("DB_PWI_BAN")))
            user.SetSeqNo(dataReader.Item("DB_SEQ_BAN"))
            user.SetHurigana(ToStr(dataReader.Item("DB_FGN_KNA")))
            user.SetName(ToStr(dataReader.Item("DB_NAM_KNJ")))
            user.SetBirthDay(ToStr(dataReader.Item("DB_BTH_YMD")))
            ' Only "1" maps to MAN; any other stored value, an empty one included, maps to WOMAN.
            If (ToStr(dataReader.Item("DB_SEX_COD")).Equals("1")) Then
                user.SetGender(User.Gender.MAN)
            Else
                user.SetGender(User.Gender.WOMAN)
            End If
            user.SetSpecialAreaAdder(ToStr(dataReader.Item("DB_TBTIKKSNX_FLG")).Equals("1"))

            ' The address fields are set on the object returned by user.GetAddress(), and the User
            ' is then returned.
            Dim address As UserAddress = user.GetAddress()
            address.SetPhoneNumber(ToStr(dataReader.Item("DB_TEL1XX_BAN")))
            address.SetPhoneNumber2(ToStr(dataReader.Item("DB_TEL2XX_BAN")))
            address.SetZipCode(ToStr(dataReader.Item("DB_PCN_COD")))
            address.SetAddress1(ToStr(dataReader.Item("DB_ADD1XX_KNJ")))
            address.SetAddress2(ToStr(dataReader.Item("DB_ADD2XX_KNJ")))
            Return user
        End Function

        ''' <summary>
        ''' データリーダのデータをListView表示用ユーザーTOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleListViewUser(ByVal dataReader As System.Data.IDataReader) As User
            ' Fills only the five columns that CreateFindListViewUsersSQL selects; reading any
            ' other column here would fail on that result.
            Dim user As User = New User
            user.SetSeqNo(dataReader.Item("DB_SEQ_BAN"))
            user.SetInsuredNo(ToStr(dataReader.Item("DB_HHS_BAN")))
            user.SetInsuranceNo(ToStr(dataReader.Item("DB_PWI_BAN")))
            user.SetHurigana(ToStr(dataReader.Item("DB_FGN_KNA")))
            user.SetName(ToStr(dataReader.Item("DB_NAM_KNJ")))
            Return user
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー保険初資格喪失情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserInsurance(ByVal dataReader As System.Data.IDataReader) As UserInsurance
            ' The law number and priority columns are not read; only months, rate and base amount
            ' go into the entry.
            Dim insurance As UserInsurance = New UserInsurance
            insurance.SetStartMonth(ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            insurance.SetEndMonth(ToStr(dataReader.Item("DB_TKYEND_YMM")))
            insurance.SetBenefitRate(dataReader.Item("DB_KYF_PER"))
            insurance.SetBaseDailyAmount(dataReader.Item("DB_STDFTN_GAK"))
            Return insurance
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー要介護状態情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserCareState(ByVal dataReader As System.Data.IDataReader) As UserCareState
            ' Uses only the DB_TKY... dates and the code. The duplicate DB_KYUTKY... dates written
            ' on insert are not read.
            Return New UserCareState( _
                ToStr(dataReader.Item("DB_TKYSTA_YMD")), _
                ToStr(dataReader.Item("DB_TKYEND_YMD")), _
                ToStr(dataReader.Item("DB_YKGJTIKBN_COD")))
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー公費情報表示用TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserPublicExpense(ByVal dataReader As System.Data.IDataReader) As UserPublicExpense
            ' Built from the law number, start month and defrayer number, then the remaining
            ' fields are set. The priority column is not read here.
            Dim publicExpense As UserPublicExpense = New UserPublicExpense( _
                ToStr(dataReader.Item("DB_HBT_BAN")), _
                ToStr(dataReader.Item("DB_TKYSTA_YMM")), _
                ToStr(dataReader.Item("DB_FTS_BAN")))
            publicExpense.SetEndMonth(ToStr(dataReader.Item("DB_TKYEND_YMM")))
            publicExpense.SetBenefitRate(dataReader.Item("DB_KYF_PER"))
            publicExpense.SetBeneficiaryNo(ToStr(dataReader.Item("DB_JKS_BAN")))
            publicExpense.SetOwnBurdenAmount(dataReader.Item("DB_HNNFTN_GAK"))
            Return publicExpense
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザーサービス情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserService(ByVal dataReader As System.Data.IDataReader) As UserService
            ' Rebuilds the service from one T2RYS05 row. Each SetTargetForm call sets one form, so
            ' F7 being set after F10 has no effect on the result.
            Dim service As UserService = New UserService
            service.SetCreationType(ToStr(dataReader.Item("DB_KYTSVPMAK_KBN")))
            service.SetSupportOfficeNo(ToStr(dataReader.Item("DB_KYTCASJGS_BAN")))
            service.SetCreationDate(ToStr(dataReader.Item("DB_KYTSVPMAK_YMD")))
            service.SetOldMeasure(ToStr(dataReader.Item("DB_OLDSOTNYS_COD")).Equals("2"))
            service.SetTargetForm(UserService.TargetForm.F2, ToStr(dataReader.Item("DB_Y02TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F3, ToStr(dataReader.Item("DB_Y03TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F4, ToStr(dataReader.Item("DB_Y04TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F5, ToStr(dataReader.Item("DB_Y05TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F6, ToStr(dataReader.Item("DB_Y06TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F8, ToStr(dataReader.Item("DB_Y08TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F9, ToStr(dataReader.Item("DB_Y09TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F10, ToStr(dataReader.Item("DB_Y10TSY_FLG")).Equals("1"))
            service.SetTargetForm(UserService.TargetForm.F7, ToStr(dataReader.Item("DB_Y07TSY_FLG")).Equals("1"))
            service.SetContractDate(ToStr(dataReader.Item("DB_RYSKYK_YMD")))
            Return service
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー食費、居住費情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserFoodResidenceCost(ByVal dataReader As System.Data.IDataReader) As UserFoodResidenceCost
            ' Each of the eleven limit costs pairs its "1"/"0" flag with its amount column,
            ' mirroring SetInsertUserFoodResidenceCostParameters.
            Dim foodResidenceCost As UserFoodResidenceCost = New UserFoodResidenceCost
            foodResidenceCost.SetStartMonth(ToStr(dataReader.Item("DB_TKYSTA_YMM")))
            foodResidenceCost.SetEndMonth(ToStr(dataReader.Item("DB_TKYEND_YMM")))
            foodResidenceCost.SetFoodLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_SKHAUT_FLG")).Equals("1"), dataReader.Item("DB_SKHHTNLMT_GAK")))
            foodResidenceCost.SetFoodShisetsuLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_SKHSSTAUT_FLG")).Equals("1"), dataReader.Item("DB_SKHSSTHTNLMT_GAK")))
            foodResidenceCost.SetFoodTankiLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_SKHTNKAUT_FLG")).Equals("1"), dataReader.Item("DB_SKHTNKHTNLMT_GAK")))
            foodResidenceCost.SetUnitPrivateRoomLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_REUAUT_FLG")).Equals("1"), dataReader.Item("DB_REUFTNLMT_GAK")))
            foodResidenceCost.SetUnitSemiprivateRoomLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_RESAUT_FLG")).Equals("1"), dataReader.Item("DB_RESFTNLMT_GAK")))
            foodResidenceCost.SetPrivateTokuyouLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_RETAUT_FLG")).Equals("1"), dataReader.Item("DB_RETFTNLMT_GAK")))
            foodResidenceCost.SetPrivateRoukenLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_REPAUT_FLG")).Equals("1"), dataReader.Item("DB_REPFTNLMT_GAK")))
            foodResidenceCost.SetLargeRoomLimitCost(New UserLimitCost(ToStr(dataReader.Item("DB_REMAUT_FLG")).Equals("1"), dataReader.Item("DB_REMFTNLMT_GAK")))
            foodResidenceCost.SetLargeRoomLimitCost1(New UserLimitCost(ToStr(dataReader.Item("DB_REMAUT1_FLG")).Equals("1"), dataReader.Item("DB_REMFTNLMT1_GAK")))
            foodResidenceCost.SetLargeRoomLimitCost2(New UserLimitCost(ToStr(dataReader.Item("DB_REMAUT2_FLG")).Equals("1"), dataReader.Item("DB_REMFTNLMT2_GAK")))
            foodResidenceCost.SetLargeRoomLimitCost3(New UserLimitCost(ToStr(dataReader.Item("DB_REMAUT3_FLG")).Equals("1"), dataReader.Item("DB_REMFTNLMT3_GAK")))
            Return foodResidenceCost
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー社会福祉減免情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserSocialWelfareReduction(ByVal dataReader As System.Data.IDataReader) As UserSocialWelfareReduction
            ' The months go to the constructor; the rate is converted with DBUtil.ToInt, and both
            ' codes with DBUtil.ToStr.
            Dim socialWelfareReduction As UserSocialWelfareReduction = New UserSocialWelfareReduction( _
                ToStr(dataReader.Item("DB_TKYSTA_YMM")), _
                ToStr(dataReader.Item("DB_TKYEND_YMM")))
            socialWelfareReduction.SetReductionRate(DBUtil.ToInt(dataReader.Item("DB_RED_PER")))
            socialWelfareReduction.SetClaimInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_SKYHKN_COD")))
            socialWelfareReduction.SetReferenceColumn(DBUtil.ToStr(dataReader.Item("DB_CNF_BAN")))
            Return socialWelfareReduction
        End Function

        ''' <summary>
        ''' データリーダのデータをユーザー住所地特例情報TOに詰める
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUserJusyochiInfo(ByVal dataReader As System.Data.IDataReader) As UserJusyochi
            ' The name comes from the joined T2HKN01 row and is null when no insurer matched in
            ' the left join.
            Dim jusyochiInfo As UserJusyochi = New UserJusyochi( _
                ToStr(dataReader.Item("DB_TKYSTA_YMM")), _
                ToStr(dataReader.Item("DB_TKYEND_YMM")))
            jusyochiInfo.SetSSHokensyaCD(DBUtil.ToStr(dataReader.Item("DB_SSPWI_BAN")))
            jusyochiInfo.SetHokensyaName(DBUtil.ToStr(dataReader.Item("DB_HKSNAM_KNJ")))
            Return jusyochiInfo
        End Function

#End Region

    End Class
End Namespace
