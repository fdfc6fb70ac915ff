' Reads and writes the user ledger through OLE DB. Each user has one parent row in T2RYS01, keyed
' by DB_HHS_BAN and DB_PWI_BAN, and child rows in T2RYS02 through T2RYS08 that point to it only
' through DB_SEQ_BAN. Write methods run every statement on the caller's transaction: InsertUsers
' empties all eight tables before inserting, while UpdateUser and DeleteUser act on one parent row
' and then on every child table for that user's sequence number. Read methods take a bare
' connection and load one table per call, so a full user is put together from FindAllUsers or
' FindByPrimaryKey plus the Find... methods that take a sequence number. Each SQL text comes from
' a Create...Sql builder, a Set...Parameters helper fills its "?" placeholders in order, and
' Assemble... helpers turn result rows into objects by column name. Every OleDbException is logged
' with the SQL and the data at hand and rethrown as a DAOException carrying message DAO002.
Imports System.Text
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.DAO
''' <summary>
''' Declares no instance fields, so the shared instance keeps no state between calls. All working
''' state lives in the transaction or connection passed in and in the objects passed in or returned.
''' </summary>
Public Class UserLedgerDAO
    Implements IUserLedgerDAO

    ''' <summary>
    ''' Created once, when the class is first used; the private constructor below makes this the
    ''' only instance.
    ''' </summary>
    Private Shared singleton As UserLedgerDAO = New UserLedgerDAO

    ''' <summary>
    ''' Returns the same shared object on every call; code outside the class reaches the DAO only
    ''' through here.
    ''' </summary>
    Public Shared Function GetInstance() As UserLedgerDAO
        Return singleton
    End Function

    ''' <summary>
    ''' Private, so code outside the class cannot create a second instance.
    ''' </summary>
    Private Sub New()

    End Sub

    ''' <summary>
    ''' Replaces the whole ledger: DeleteAllUsers and the seven other DeleteAll... calls empty
    ''' T2RYS01 through T2RYS08, then InsertUser writes each user, all on the same transaction. All
    ''' the deletes must run before the first insert, or rows just written would be wiped. An empty
    ''' list leaves all eight tables empty. If an insert fails, the DAOException surfaces after the
    ''' deletes have run, so the caller must roll back tx to get the old rows back.
    ''' </summary>
    Public Sub InsertUsers(ByRef tx As IDbTransaction, ByVal users As IList) Implements IUserLedgerDAO.InsertUsers
        ' ######### TRUNCATE #################################################################################################
        Me.DeleteAllUsers(tx)
        Me.DeleteAllUserCareStates(tx)
        Me.DeleteAllUserPublicExpenses(tx)
        Me.DeleteAllUserInsurances(tx)
        Me.DeleteAllUserFoodResidenceCosts(tx)
        Me.DeleteAllUserServices(tx)
        Me.DeleteAllUserSocialWelfareReductions(tx)
        Me.DeleteAllUserJusyochiInfos(tx)

        ' ######### 登録する ###################################################################################################

        Dim user As User
        ' Each element is taken as a User; an element of any other type fails its conversion here,
        ' before any SQL runs for it.
        For Each user In users
            Me.InsertUser(tx, user)
        Next
    End Sub

    ''' <summary>
    ''' Writes one user: the parent row first, then each child list, each bound to user.GetSeqNo.
    ''' The sequence number is used exactly as it is on the object, so it must be set before this
    ''' call; GetMaxSeqNo reports the highest one stored. Children are found again only by that
    ''' number, so two users sharing it would share child rows. A failure in any step stops the
    ''' steps after it.
    ''' </summary>
    Public Sub InsertUser(ByRef tx As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.InsertUser

        Dim sql As String = Me.CreateInsertUserSql()

        Try
            ' The command comes from the transaction's connection and is then enlisted in tx.
            ' ADO.NET will not run a command on a connection that has a pending transaction unless
            ' the command's Transaction property is set.
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            Me.SetInsertUserParameters(command, user)
            command.ExecuteNonQuery()
        Catch e As OleDbException
            ' Logs the SQL together with the user object, so the failing keys and values can be
            ' traced. The OleDbException is kept as the inner exception of the DAOException.
            LogUtil.WriteLog(e, sql, user)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

        ' The child writers treat an empty list as nothing to write, because their loops run from
        ' 0 to Count - 1. A list that is Nothing fails as soon as Count is read.
        Dim userInsurances As IList = user.GetUserInsurances
        Me.InsertUserInsurances(tx, user.GetSeqNo, userInsurances)

        Dim userCareStates As IList = user.GetUserCareStates
        Me.InsertUserCareStates(tx, user.GetSeqNo, userCareStates)

        Dim userPublicExpenses As IList = user.GetUserPublicExpenses
        Me.InsertUserPublicExpenses(tx, user.GetSeqNo, userPublicExpenses)

        ' The service is a single object, not a list; InsertUserService writes nothing when it is
        ' Nothing.
        Dim userService As UserService = user.GetUserService
        Me.InsertUserService(tx, user.GetSeqNo, userService)

        Dim userFoodResidenceCosts As IList = user.GetUserFoodResidenceCosts
        Me.InsertUserFoodResidenceCosts(tx, user.GetSeqNo, userFoodResidenceCosts)

        Dim userSocialWelfareReductions As IList = user.GetUserSocialWelfareReductions
        Me.InsertUserSocialWelfareReductions(tx, user.GetSeqNo, userSocialWelfareReductions)

        Dim userJusyochiInfos As IList = user.GetUserJusyochiInfos
        Me.InsertUserJusyochiInfos(tx, user.GetSeqNo, userJusyochiInfos)

    End Sub

    ''' <summary>
    ''' Updates the parent row matched on DB_HHS_BAN and DB_PWI_BAN, rewriting every other column
    ''' including DB_SEQ_BAN. It then rebuilds each child table for user.GetSeqNo: it deletes the
    ''' existing rows and inserts the object's current list. Because nothing is merged, the child
    ''' lists on the user must be complete, and any entry missing from them is gone after the
    ''' update. If no parent row matches, ExecuteNonQuery affects zero rows without an error and the
    ''' child rewrite still runs.
    ''' </summary>
    Public Sub UpdateUser(ByRef tx As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.UpdateUser

        Dim sql As String = Me.CreateUpdateUserSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            Me.SetUpdateUserParameters(command, user)
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, user)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

        ' Each delete must come before the insert for the same table; in the other order the new
        ' rows would be removed along with the old ones.
        Me.DeleteUserInsurances(tx, user.GetSeqNo)
        Me.InsertUserInsurances(tx, user.GetSeqNo, user.GetUserInsurances)

        Me.DeleteUserCareStates(tx, user.GetSeqNo)
        Me.InsertUserCareStates(tx, user.GetSeqNo, user.GetUserCareStates)

        Me.DeleteUserPublicExpenses(tx, user.GetSeqNo)
        Me.InsertUserPublicExpenses(tx, user.GetSeqNo, user.GetUserPublicExpenses)

        Me.DeleteUserService(tx, user.GetSeqNo)
        Me.InsertUserService(tx, user.GetSeqNo, user.GetUserService)

        Me.DeleteUserFoodResidenceCosts(tx, user.GetSeqNo)
        Me.InsertUserFoodResidenceCosts(tx, user.GetSeqNo, user.GetUserFoodResidenceCosts)

        Me.DeleteUserSocialWelfareReductions(tx, user.GetSeqNo)
        Me.InsertUserSocialWelfareReductions(tx, user.GetSeqNo, user.GetUserSocialWelfareReductions)

        Me.DeleteUserJusyochiInfos(tx, user.GetSeqNo)
        Me.InsertUserJusyochiInfos(tx, user.GetSeqNo, user.GetUserJusyochiInfos)

    End Sub

    ''' <summary>
    ''' Deletes the parent row by its two key columns, then every child row under user.GetSeqNo.
    ''' Only the two keys and the sequence number are read from the user, so a User holding just
    ''' those three values is enough.
    ''' </summary>
    Public Sub DeleteUser(ByRef tx As IDbTransaction, ByVal user As User) Implements IUserLedgerDAO.DeleteUser

        Dim sql As String = Me.CreateDeleteUserSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            Me.SetDeleteUserParameters(command, user)
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, user)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

        Me.DeleteUserInsurances(tx, user.GetSeqNo)
        Me.DeleteUserCareStates(tx, user.GetSeqNo)
        Me.DeleteUserPublicExpenses(tx, user.GetSeqNo)
        Me.DeleteUserService(tx, user.GetSeqNo)
        Me.DeleteUserFoodResidenceCosts(tx, user.GetSeqNo)
        Me.DeleteUserSocialWelfareReductions(tx, user.GetSeqNo)
        Me.DeleteUserJusyochiInfos(tx, user.GetSeqNo)

    End Sub

    ''' <summary>
    ''' Returns the parent rows only, sorted by DB_HHS_BAN and then DB_PWI_BAN. Child lists are not
    ''' filled here; they are loaded through the Find... methods by sequence number. An empty table
    ''' gives an empty list, never Nothing.
    ''' </summary>
    Public Function FindAllUsers(ByRef con As IDbConnection) As IList Implements IUserLedgerDAO.FindAllUsers

        Dim sql As String = Me.CreateFindAllUsersSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            Dim reader As IDataReader
            Dim users As IList = New ArrayList
            reader = command.ExecuteReader

            While reader.Read

                ' *******************
                ' モジュール共通処理
                ' *******************
                Dim user As User = AssembleUser(reader)

                users.Add(user)

            End While
            ' Closing the reader frees the connection. With an OLE DB connection, an open reader
            ' blocks the next command the caller runs on con.
            reader.Close()

            Return users
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads the insurance rows for one sequence number, newest DB_TKYSTA_YMM first. An unknown
    ''' sequence number gives an empty list.
    ''' </summary>
    Public Function FindUserInsurances(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserInsurances

        Dim sql As String = Me.CreateFindUserInsurancesSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            ' OLE DB binds "?" placeholders by position, so the parameter name here is only a
            ' label and need not match anything in the SQL.
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim insurances As IList = New ArrayList
            reader = command.ExecuteReader

            While reader.Read

                ' *******************
                ' モジュール共通処理
                ' *******************
                Dim userInsurance As UserInsurance = AssembleUserInsurance(reader)

                insurances.Add(userInsurance)

            End While
            reader.Close()

            Return insurances
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads the care-state rows for one sequence number, latest DB_TKYSTA_YMD first; with no rows
    ''' it returns an empty list.
    ''' </summary>
    Public Function FindUserCareStates(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserCareStates

        Dim sql As String = Me.CreateFindUserCareStatesSql()

        Try
            Dim careStates As IList
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            careStates = New ArrayList
            Dim reader As IDataReader = command.ExecuteReader

            While reader.Read

                ' *******************
                ' モジュラー共通処理
                ' *******************
                Dim userCareState As UserCareState = AssembleUserCareState(reader)

                careStates.Add(userCareState)

            End While
            reader.Close()

            Return careStates
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads public expense rows sorted by DB_HBT_BAN and, within each value, newest DB_TKYSTA_YMM
    ''' first. Example: rows (12, 200504), (10, 200501) and (10, 200503) come back as (10, 200503),
    ''' (10, 200501), (12, 200504).
    ''' </summary>
    Public Function FindUserPublicExpenses(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserPublicExpenses

        Dim sql As String = Me.CreateFindUserPublicExpensesSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim publicExpenses As IList = New ArrayList
            reader = command.ExecuteReader


            While reader.Read
                Dim userPublicExpense As UserPublicExpense = AssembleUserPublicExpense(reader)

                publicExpenses.Add(userPublicExpense)

            End While
            reader.Close()

            Return publicExpenses
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads the food and residence cost rows for one sequence number. The SQL has no ORDER BY, so
    ''' rows come back in whatever order the database returns them.
    ''' </summary>
    Public Function FindUserFoodResidenceCosts(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserFoodResidenceCosts

        Dim sql As String = Me.CreateFindUserFoodResidenceCostsSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim FoodResidenceCosts As IList = New ArrayList
            reader = command.ExecuteReader

            While reader.Read

                ' *******************
                ' モジュラー共通処理
                ' *******************
                Dim foodResidenceCost As UserFoodResidenceCost = Me.AssembleUserFoodResidenceCost(reader)

                FoodResidenceCosts.Add(foodResidenceCost)

            End While
            reader.Close()

            Return FoodResidenceCosts
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Reads the first matching row and returns a blank UserService when there is none, so it never
    ''' returns Nothing. InsertUserService skips only a service that is Nothing, so if this blank
    ''' object is passed back through UpdateUser, a row is written for it.
    ''' </summary>
    Public Function FindUserService(ByRef con As IDbConnection, ByVal seqNo As Integer) As UserService _
        Implements IUserLedgerDAO.FindUserService

        Dim sql As String = Me.CreateFindUserServiceSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim svc As UserService = Nothing
            ' SingleResult only limits the reader to one result set. A second matching row would
            ' still be in that set; it is never read because Read is called only once.
            reader = command.ExecuteReader(CommandBehavior.SingleResult)

            If reader.Read Then
                svc = Me.AssembleUserService(reader)
                reader.Close()
                Return svc
            End If

            ' Reached only when no row matched.
            reader.Close()
            Return New UserService

        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads the social welfare reduction rows for one sequence number in database order, building
    ''' each through AssembleUserSocialWelfareReduction.
    ''' </summary>
    Public Function FindUserSocialWelfareReductons(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserSocialWelfareReductons

        Dim sql As String = Me.CreateFindUserSocialWelfareReductionsSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim socialWelfareReductions As IList = New ArrayList
            reader = command.ExecuteReader

            While reader.Read

                ' *******************
                ' モジュラー共通処理
                ' *******************
                Dim socialWelfareReduction As UserSocialWelfareReduction = _
                    Me.AssembleUserSocialWelfareReduction(reader)

                socialWelfareReductions.Add(socialWelfareReduction)

            End While
            reader.Close()

            Return socialWelfareReductions
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Loads the T2RYS08 rows for one sequence number, each with a name column joined from T2HKN01
    ''' by CreateFindUserJusyochiInfosSql. AssembleUserJusyochiInfo reads that joined column, so the
    ''' query and the helper must change together.
    ''' </summary>
    Public Function FindUserJusyochiInfos(ByRef con As IDbConnection, ByVal seqNo As Integer) As IList _
        Implements IUserLedgerDAO.FindUserJusyochiInfos

        Dim sql As String = Me.CreateFindUserJusyochiInfosSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))

            Dim reader As IDataReader
            Dim jusyochiInfos As IList = New ArrayList
            reader = command.ExecuteReader

            While reader.Read
                Dim jusyochiInfo As UserJusyochi = Me.AssembleUserJusyochiInfo(reader)

                jusyochiInfos.Add(jusyochiInfo)
            End While

            reader.Close()

            Return jusyochiInfos
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Looks up one user by DB_HHS_BAN and DB_PWI_BAN. The two keys are loaded into a User first,
    ''' so SetFindByPrimaryKeyParameters can bind them and a failure log names the keys searched
    ''' for. On a hit that object is replaced by the fully assembled row. A miss throws
    ''' EntityNotFoundException with message DAO009 instead of returning Nothing.
    ''' </summary>
    Public Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal insuredNo As String, _
                                         ByVal insuranceNo As String) As User Implements IUserLedgerDAO.FindByPrimaryKey
        Dim user As New User
        user.SetInsuredNo(insuredNo)
        user.SetInsuranceNo(insuranceNo)

        Dim sql As String = Me.CreateFindByPrimaryKeySql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            Me.SetFindByPrimaryKeyParameters(command, user)

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

            If reader.Read Then
                user = Me.AssembleUser(reader)
                reader.Close()
                Return user
            End If


            reader.Close()
            ' Thrown inside the Try, so the first Catch below logs it and rethrows it. It is not
            ' wrapped in a DAOException, because the second Catch handles only OleDbException.
            Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO009"))

        Catch e As EntityNotFoundException
            LogUtil.WriteLog(e, user)
            Throw e
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, user)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try
    End Function

    ''' <summary>
    ''' Counts every row of T2RYS01. COUNT(*) always returns one row, so the default of 0 applies
    ''' only if Read finds nothing.
    ''' </summary>
    Public Function GetAllUserCount(ByRef con As IDbConnection) As Integer Implements IUserLedgerDAO.GetAllUserCount

        Dim sql As String = Me.CreateGetAllUserCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Counts parent rows whose DB_PWI_BAN equals insuranceNo; SetInsertUserParameters fills that
    ''' column from user.GetInsuranceNo.
    ''' </summary>
    Public Function GetUserCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer _
        Implements IUserLedgerDAO.GetUserCount

        Dim sql As String = Me.CreateGetUserCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Counts T2RYS05 service rows whose DB_KYTCASJGS_BAN equals office.GetOfficeNo.
    ''' SetInsertUserServiceParameters fills that column from the service's support office number,
    ''' so the result is the number of service rows that name this office.
    ''' </summary>
    Public Function GetUserCount(ByRef con As IDbConnection, ByVal office As Office) As Integer _
        Implements IUserLedgerDAO.GetUserCount

        Dim sql As String = Me.CreateGetUserCountByOfficeSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_KYTCASJGS_BAN", office.GetOfficeNo))

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Counts T2RYS04 rows whose DB_HBT_BAN equals lawNo. It counts rows, not users: a user with
    ''' two periods under the same lawNo adds 2.
    ''' </summary>
    Public Function GetUsePublicExpensesCount(ByRef con As IDbConnection, ByVal lawNo As String) As Integer _
        Implements IUserLedgerDAO.GetUsePublicExpensesCount

        Dim sql As String = Me.CreateGetUsePublicExpenseCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Builds every user together with only the care states in force on yyyymmdd, in a single
    ''' query. The LEFT OUTER JOIN keeps a user with no such care state as one row with empty
    ''' care-state columns. The ORDER BY puts each user's rows next to each other, so the loop can
    ''' fold them into one User. Users come back in key order.
    ''' </summary>
    Public Function GetPrintUsers(ByRef con As IDbConnection, ByVal yyyymmdd As String) As IList _
        Implements IUserLedgerDAO.GetPrintUsers

        Dim sql As String = Me.CreateGetAllUsersPrintSql()
        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql

            ' Both placeholders in the join condition take the same date: the first is compared
            ' with DB_TKYSTA_YMD (start on or before it), the second with DB_TKYEND_YMD (end on or
            ' after it).
            command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDbParameter("RYS3.DB_TKYEND_YMD", yyyymmdd))

            Dim reader As IDataReader
            Dim user As User
            Dim users As IList = New ArrayList

            reader = command.ExecuteReader
            ' user holds the user currently being folded; Nothing means no row has been read yet.
            user = Nothing
            While reader.Read

                ' The first row always starts a user, and its care state is kept only if the code
                ' column reads as non-empty.
                If user Is Nothing Then
                    user = AssembleUser(reader)
                    If Not DBUtil.ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") Then
                        user.AddUserCareState(AssembleUserCareState(reader))
                    End If
                Else
                    ' A row belongs to the current user only when both key columns match; a change
                    ' in either starts a new user. Example: rows (A,1,X), (A,1,Y), (A,2,empty)
                    ' give user A/1 with care states X and Y, then user A/2 with none.
                    If user.GetInsuredNo.Equals(DBUtil.ToStr(reader.Item("DB_HHS_BAN"))) AndAlso _
                        user.GetInsuranceNo.Equals(DBUtil.ToStr(reader.Item("DB_PWI_BAN"))) Then
                        If Not DBUtil.ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") Then
                            user.AddUserCareState(AssembleUserCareState(reader))
                        End If
                    Else
                        ' A finished user is added only when the first row of the next user
                        ' arrives, so the last user is still pending when the loop ends.
                        users.Add(user)

                        user = Nothing
                        user = AssembleUser(reader)
                        If Not DBUtil.ToStr(reader.Item("DB_YKGJTIKBN_COD")).Equals("") Then
                            user.AddUserCareState(AssembleUserCareState(reader))
                        End If
                    End If
                End If

            End While
            reader.Close()

            ' Adds the pending last user. user is still Nothing only when the query returned no
            ' rows, and then the list stays empty.
            If Not user Is Nothing Then
                users.Add(user)
            End If

            Return users
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Returns the highest DB_SEQ_BAN in T2RYS01, or 0 when the table is empty. Example: stored
    ''' sequence numbers 3, 5 and 9 give 9.
    ''' </summary>
    Public Function GetMaxSeqNo(ByRef con As IDbConnection) As Integer Implements IUserLedgerDAO.GetMaxSeqNo

        Dim sql As String = Me.CreateGetMaxSeqNoSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

            Dim maxSeqNo As Integer = 0
            If reader.Read Then
                ' MAX over an empty table returns one row holding NULL, not zero rows, so it is
                ' this check, not the Read test, that handles the empty table.
                If reader.Item("MAX_SEQNO").Equals(System.DBNull.Value) Then
                    maxSeqNo = 0
                Else
                    maxSeqNo = CInt(reader.Item("MAX_SEQNO"))
                End If

            End If

            reader.Close()
            Return maxSeqNo
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Counts T2RYS08 rows whose DB_SSPWI_BAN equals insuranceNo;
    ''' SetInsertUserJusyochiInfoParameters fills that column from GetSSHokensyaCD.
    ''' </summary>
    Public Function GetUserAdressCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer _
        Implements IUserLedgerDAO.GetUserAdressCount

        Dim sql As String = Me.CreateGetUserAdressCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SSPWI_BAN", insuranceNo))

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Counts T2RYS07 rows whose DB_SKYHKN_COD equals insuranceNo; that column is written from the
    ''' reduction's GetClaimInsuranceNo.
    ''' </summary>
    Public Function GetUserSocialWelfareReductionsCount(ByRef con As IDbConnection, ByVal insuranceNo As String) _
        As Integer Implements IUserLedgerDAO.GetUserSocialWelfareReductionsCount

        Dim sql As String = Me.CreateGetUserSocialWelfareReductionsCountSql()

        Try
            Dim command As IDbCommand = con.CreateCommand
            command.CommandText = sql
            command.Connection = con
            command.Parameters.Add(New OleDbParameter("DB_SKYHKN_COD", insuranceNo))

            Dim reader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
            Dim userCount As Integer = 0

            If reader.Read Then
                userCount = CInt(reader.Item("CNT"))
            End If

            reader.Close()
            Return userCount
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ' ***********************
    ' モジュール（テーブル）単位処理
    ' ***********************
    Private Sub DeleteAllUsers(ByRef tx As IDbTransaction)

        ' Deletes every parent row, with no WHERE clause. It runs inside tx, so a rollback
        ' restores the rows. Only InsertUsers calls it, together with the seven child-table
        ' deletes below.
        Dim sql As String = "DELETE FROM T2RYS01"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub


    ''' <summary>
    ''' This delete and the ones after it differ only in the table they empty; each runs on tx with
    ''' the same logging and exception wrapping.
    ''' </summary>
    Private Sub DeleteAllUserCareStates(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS03"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    Private Sub DeleteAllUserPublicExpenses(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS04"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    ''' <summary>
    ''' Empties the table that InsertUserInsurances fills.
    ''' </summary>
    Private Sub DeleteAllUserInsurances(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS02"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    Private Sub DeleteAllUserFoodResidenceCosts(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS06"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    ''' <summary>
    ''' Empties the table that InsertUserService fills.
    ''' </summary>
    Private Sub DeleteAllUserServices(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS05"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    Private Sub DeleteAllUserSocialWelfareReductions(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS07"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    Private Sub DeleteAllUserJusyochiInfos(ByRef tx As IDbTransaction)

        Dim sql As String = "DELETE FROM T2RYS08"

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, Nothing)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub


    ''' <summary>
    ''' Writes each insurance as a row under seqNo and returns how many rows were written. It reuses
    ''' one command and rebinds its parameters for each item. An empty list runs no statement and
    ''' returns 0. If a row fails, the rows written before it remain in tx until the caller rolls
    ''' back.
    ''' </summary>
    Private Function InsertUserInsurances(ByRef tx As IDbTransaction, ByVal seqNo As Integer, ByVal insurances As IList) As Integer

        Dim insurance As UserInsurance = Nothing
        Dim sql As String = Me.CreateInsertUserInsuranceSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To insurances.Count - 1
                ' CType throws InvalidCastException for an element that is not a UserInsurance.
                ' That is not an OleDbException, so it passes up without the logging below.
                insurance = CType(insurances(i), UserInsurance)

                Me.SetInsertUserInsuranceParameters(command, seqNo, insurance)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            ' insurance is the element that was being written when the statement failed.
            LogUtil.WriteLog(e, sql, insurance)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern as InsertUserInsurances, for care states: one command, parameters rebound for
    ''' each item, count of rows returned.
    ''' </summary>
    Private Function InsertUserCareStates(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                          ByVal careStates As IList) As Integer

        Dim careState As UserCareState = Nothing
        Dim sql As String = Me.CreateInsertUserCareStatesSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To careStates.Count - 1
                careState = CType(careStates(i), UserCareState)

                Me.SetInsertUserCareStateParameters(command, seqNo, careState)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, careState)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern, for public expenses. Each row's law number and priority come from the
    ''' PublicExpense nested in the item.
    ''' </summary>
    Private Function InsertUserPublicExpenses(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                              ByVal publicExpenses As IList) As Integer

        Dim publicExpense As UserPublicExpense = Nothing
        Dim sql As String = Me.CreateInsertUserPublicExpenseSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To publicExpenses.Count - 1
                publicExpense = CType(publicExpenses(i), UserPublicExpense)

                Me.SetInsertUserPublicExpenseParameters(command, seqNo, publicExpense)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, publicExpense)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Same pattern, for food and residence costs: one 21-column row per item.
    ''' </summary>
    Private Function InsertUserFoodResidenceCosts(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                                  ByVal foodResidenceCosts As IList) As Integer

        Dim foodResidenceCost As UserFoodResidenceCost = Nothing
        Dim sql As String = Me.CreateInsertUserFoodResidenceCostSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To foodResidenceCosts.Count - 1
                foodResidenceCost = CType(foodResidenceCosts(i), UserFoodResidenceCost)

                Me.SetInsertUserFoodResidenceCostParameters(command, seqNo, foodResidenceCost)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, foodResidenceCost)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Writes at most one row, and nothing when service is Nothing. It creates a fresh command on
    ''' every call, so its parameter helper needs no Clear, unlike the list writers, which reuse one
    ''' command.
    ''' </summary>
    Private Sub InsertUserService(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                  ByVal service As UserService)

        If service Is Nothing Then
            Exit Sub
        End If

        Dim sql As String = Me.CreateInsertUserServiceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            Me.SetInsertUserServiceParameters(command, seqNo, service)
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, service)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    ''' <summary>
    ''' Same single-command pattern as the other list writers, for social welfare reductions.
    ''' </summary>
    Private Function InsertUserSocialWelfareReductions(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                                       ByVal socialWelfareReductions As IList) As Integer

        Dim socialWelfareReduction As UserSocialWelfareReduction = Nothing
        Dim sql As String = Me.CreateInsertUserSocialWelfareReductionSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To socialWelfareReductions.Count - 1
                socialWelfareReduction = CType(socialWelfareReductions(i), UserSocialWelfareReduction)

                Me.SetInsertUserSocialWelfareReductionParameters(command, seqNo, socialWelfareReduction)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, socialWelfareReduction)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Same single-command pattern, for the T2RYS08 rows.
    ''' </summary>
    Private Function InsertUserJusyochiInfos(ByRef tx As IDbTransaction, ByVal seqNo As Integer, _
                                             ByVal jusyochiInfos As IList) As Integer

        Dim jusyochiInfo As UserJusyochi = Nothing
        Dim sql As String = Me.CreateInsertUserJusyochiInfoSql()
        Dim command As IDbCommand
        Dim succeed As Integer
        Dim i As Integer

        Try
            command = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx

            succeed = 0
            For i = 0 To jusyochiInfos.Count - 1
                jusyochiInfo = CType(jusyochiInfos(i), UserJusyochi)

                Me.SetInsertUserJusyochiInfoParameters(command, seqNo, jusyochiInfo)
                command.ExecuteNonQuery()

                succeed += 1
            Next
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, jusyochiInfo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes every insurance row for seqNo and returns how many were removed. Zero is not treated
    ''' as an error, so UpdateUser can call it for a user who has no insurances.
    ''' </summary>
    Private Function DeleteUserInsurances(ByRef tx As IDbTransaction, ByVal seqNo As Integer) As Integer

        Dim sql As String = Me.CreateDeleteUserInsuranceSql

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand()
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes all care-state rows for seqNo and returns the count; zero rows is not an error.
    ''' </summary>
    Private Function DeleteUserCareStates(ByRef tx As IDbTransaction, ByVal seqNo As Integer) As Integer

        Dim sql As String = Me.CreateDeleteUserCareStatesSql

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes all public expense rows for seqNo and returns the count.
    ''' </summary>
    Private Function DeleteUserPublicExpenses(ByRef tx As IDbTransaction, ByVal seqNo As Integer) As Integer

        Dim sql As String = Me.CreateDeleteUserPublicExpenseSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes the service row or rows for seqNo; unlike the other child deletes, it returns no
    ''' count.
    ''' </summary>
    Private Sub DeleteUserService(ByRef tx As IDbTransaction, ByVal seqNo As Integer)

        Dim sql As String = Me.CreateDeleteUserServiceSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            command.ExecuteNonQuery()
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes all food and residence cost rows for seqNo and returns the count.
    ''' </summary>
    Private Function DeleteUserFoodResidenceCosts(ByRef tx As IDbTransaction, ByVal seqNo As Integer) As Integer

        Dim sql As String = Me.CreateDeleteUserFoodResidenceCostSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes all social welfare reduction rows for seqNo and returns the count.
    ''' </summary>
    Private Function DeleteUserSocialWelfareReductions(ByRef tx As IDbTransaction, ByVal seqNo As Integer) _
        As Integer

        Dim sql As String = Me.CreateDeleteUserSocialWelfareReductionSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Deletes all T2RYS08 rows for seqNo and returns the count.
    ''' </summary>
    Private Function DeleteUserJusyochiInfos(ByRef tx As IDbTransaction, ByVal seqNo As Integer) _
        As Integer

        Dim sql As String = Me.CreateDeleteUserJusyochiInfoSql()

        Try
            Dim command As IDbCommand = tx.Connection.CreateCommand
            command.CommandText = sql
            command.Transaction = tx
            command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
            Dim succeed As Integer = command.ExecuteNonQuery()
            Return succeed
        Catch e As OleDbException
            LogUtil.WriteLog(e, sql, seqNo)
            Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), e)
        End Try

    End Function

    ''' <summary>
    ''' Lists 13 columns with 13 placeholders. SetInsertUserParameters must add its values in
    ''' exactly this column order, because OLE DB binds by position.
    ''' </summary>
    Private Function CreateInsertUserSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
    ''' Lists 7 columns. The values come from SetInsertUserInsuranceParameters, which fills two of
    ''' them with fixed values.
    ''' </summary>
    Private Function CreateInsertUserInsuranceSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
    ''' Writes both the DB_TKYSTA_YMD/DB_TKYEND_YMD pair and the DB_KYUTKYSTA_YMD/DB_KYUTKYEND_YMD
    ''' pair; the parameter helper fills both pairs from the same two dates.
    ''' </summary>
    Private Function CreateInsertUserCareStatesSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
    ''' Lists 9 columns. DB_HBT_BAN and DB_TKYYUS_SEQ are filled from the nested PublicExpense
    ''' rather than from the row object itself.
    ''' </summary>
    Private Function CreateInsertUserPublicExpenseSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
    ''' Lists 15 columns: the key, three service fields, the old-measure code, the nine form flags
    ''' DB_Y02TSY_FLG to DB_Y10TSY_FLG, and DB_RYSKYK_YMD last. The VALUES list holds 15
    ''' placeholders to match.
    ''' </summary>
    Private Function CreateInsertUserServiceSql() As String

        Dim sql As StringBuilder = New StringBuilder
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

        Return sql.ToString()

    End Function

    ''' <summary>
    ''' Lists 21 columns in runs: the key and period, six amounts, the six flags for those amounts
    ''' in the same order, then the three DB_RES?FTNLMT_GAK amounts and their three flags.
    ''' SetInsertUserFoodResidenceCostParameters adds its values in exactly this order.
    ''' </summary>
    Private Function CreateInsertUserFoodResidenceCostSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
        sql.Append("    DB_RES1FTNLMT_GAK, ")
        sql.Append("    DB_RES2FTNLMT_GAK, ")
        sql.Append("    DB_RES3FTNLMT_GAK, ")
        sql.Append("    DB_RES1AUT_FLG, ")
        sql.Append("    DB_RES2AUT_FLG, ")
        sql.Append("    DB_RES3AUT_FLG) ")
        sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Lists 6 columns, filled by SetInsertUserSocialWelfareReductionParameters in the same order.
    ''' </summary>
    Private Function CreateInsertUserSocialWelfareReductionSql() As String

        Dim sql As StringBuilder = New StringBuilder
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
    ''' Lists 4 columns: the key, the two period months, and DB_SSPWI_BAN.
    ''' </summary>
    Private Function CreateInsertUserJusyochiInfoSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("INSERT INTO T2RYS08 (")
        sql.Append("    DB_SEQ_BAN, ")
        sql.Append("    DB_TKYSTA_YMM, ")
        sql.Append("    DB_TKYEND_YMM, ")
        sql.Append("    DB_SSPWI_BAN) ")
        sql.Append("VALUES (?, ?, ?, ?)")

        Return sql.ToString
    End Function

    ''' <summary>
    ''' Sets every non-key column, DB_SEQ_BAN included, and matches on DB_HHS_BAN and DB_PWI_BAN.
    ''' The key values therefore come last in SetUpdateUserParameters, after the 11 SET values.
    ''' </summary>
    Private Function CreateUpdateUserSql() As String

        Dim sql As StringBuilder = New StringBuilder
        ' The fragments are joined with no separator, so the leading spaces on the next fragment
        ' are what keep "SET" apart from the first column name; the same holds for every builder
        ' here.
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
    ''' Matches the same two key columns as the update. Child rows are removed separately, by
    ''' sequence number.
    ''' </summary>
    Private Function CreateDeleteUserSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_HHS_BAN = ? ")
        sql.Append("    AND DB_PWI_BAN = ?")

        Return sql.ToString

    End Function

    ''' <summary>
    ''' Every child delete filters on DB_SEQ_BAN alone, which is the only link to the parent that
    ''' this code uses.
    ''' </summary>
    Private Function CreateDeleteUserInsuranceSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS02 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserCareStatesSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS03 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserPublicExpenseSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS04 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserServiceSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS05 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserFoodResidenceCostSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS06 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserSocialWelfareReductionSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS07 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateDeleteUserJusyochiInfoSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("DELETE FROM T2RYS08 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    ''' <summary>
    ''' SELECT * lets AssembleUser read its columns by name; the sort returns users in the order of
    ''' the two key columns.
    ''' </summary>
    Private Function CreateFindAllUsersSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS01 ")
        sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN")

        Return sql.ToString

    End Function

    Private Function CreateFindUserInsurancesSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS02 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ? ")
        sql.Append("ORDER BY DB_TKYSTA_YMM DESC")

        Return sql.ToString

    End Function

    Private Function CreateFindUserCareStatesSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS03 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ? ")
        sql.Append("ORDER BY DB_TKYSTA_YMD DESC")

        Return sql.ToString

    End Function

    Private Function CreateFindUserPublicExpensesSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS04 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ? ")
        sql.Append("ORDER BY DB_HBT_BAN, DB_TKYSTA_YMM DESC")

        Return sql.ToString

    End Function

    ''' <summary>
    ''' Has no ORDER BY; FindUserService reads only the first row returned.
    ''' </summary>
    Private Function CreateFindUserServiceSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS05 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateFindUserFoodResidenceCostsSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS06 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateFindUserSocialWelfareReductionsSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS07 ")
        sql.Append("WHERE ")
        sql.Append("    DB_SEQ_BAN = ?")

        Return sql.ToString

    End Function

    ''' <summary>
    ''' Joins each T2RYS08 row to a derived table, HKN1. For each DB_PWI_BAN in T2HKN01, HKN1 keeps
    ''' only the row with the largest DB_TKYSTA_YMM, so DB_HKSNAM_KNJ comes from that latest row.
    ''' Example: T2HKN01 rows for one number at 200404 and 200504 give the name stored at 200504.
    ''' The LEFT JOIN keeps T2RYS08 rows with no match, and their name column is then NULL.
    ''' </summary>
    Private Function CreateFindUserJusyochiInfosSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT  ")
        sql.Append("    RYS8.DB_TKYSTA_YMM, ")
        sql.Append("    RYS8.DB_TKYEND_YMM, ")
        sql.Append("    RYS8.DB_SSPWI_BAN, ")
        sql.Append("    HKN1.DB_HKSNAM_KNJ ")
        sql.Append("FROM  ")
        sql.Append("    T2RYS08 AS RYS8 ")
        sql.Append("LEFT JOIN  ")
        sql.Append("(SELECT T1.DB_PWI_BAN, ")
        sql.Append("T1.DB_HKSNAM_KNJ")
        sql.Append(" FROM T2HKN01 AS T1")
        sql.Append(" INNER Join ")
        sql.Append("(SELECT DB_PWI_BAN, MAX(DB_TKYSTA_YMM) AS TKYSTAYMM")
        sql.Append(" FROM T2HKN01 ")
        sql.Append("GROUP BY DB_PWI_BAN) AS T2 ON T1.DB_PWI_BAN = T2.DB_PWI_BAN AND T1.DB_TKYSTA_YMM=T2.TKYSTAYMM) AS HKN1 ")
        sql.Append("ON (RYS8.DB_SSPWI_BAN = HKN1.DB_PWI_BAN)  ")
        sql.Append("WHERE  ")
        ' The unqualified names in WHERE and ORDER BY resolve to RYS8, because HKN1 exposes only
        ' DB_PWI_BAN and DB_HKSNAM_KNJ. Exposing another column with one of those names from HKN1
        ' would make them ambiguous.
        sql.Append("    DB_SEQ_BAN = ? ")
        sql.Append("ORDER BY  ")
        sql.Append(vbTab & "DB_TKYSTA_YMM DESC,  ")
        sql.Append(vbTab & "DB_TKYEND_YMM DESC,  ")
        sql.Append(vbTab & "DB_SSPWI_BAN  ")

        Return sql.ToString

    End Function


    ''' <summary>
    ''' Matches the same two key columns as the update and delete statements;
    ''' SetFindByPrimaryKeyParameters binds them in this order.
    ''' </summary>
    Private Function CreateFindByPrimaryKeySql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT * FROM T2RYS01 ")
        sql.Append("WHERE ")
        sql.Append("    DB_HHS_BAN = ? ")
        sql.Append("    AND DB_PWI_BAN = ?")

        Return sql.ToString

    End Function

    Private Function CreateGetUserCountSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS01 ")
        sql.Append("WHERE DB_PWI_BAN = ?")
        Return sql.ToString

    End Function

    Private Function CreateGetUserCountByOfficeSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS05 ")
        sql.Append("WHERE DB_KYTCASJGS_BAN = ?")
        Return sql.ToString

    End Function

    Private Function CreateGetUsePublicExpenseCountSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS04 ")
        sql.Append("WHERE DB_HBT_BAN = ?")
        Return sql.ToString

    End Function


    Private Function CreateGetAllUserCountSql() As String
        Return "SELECT COUNT(*) AS CNT FROM T2RYS01"
    End Function

    ''' <summary>
    ''' Qualifies DB_SEQ_BAN as RYS1.DB_SEQ_BAN because the insert statements of both tables have
    ''' that column; the result column keeps the name DB_SEQ_BAN, which AssembleUser reads. The date
    ''' tests sit in the ON clause rather than in WHERE, so users with no care state in force still
    ''' appear. Moved into WHERE, they would drop those users.
    ''' </summary>
    Private Function CreateGetAllUsersPrintSql() As String

        Dim sql As StringBuilder = New StringBuilder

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
        sql.Append("             AND (RYS3.DB_TKYSTA_YMD <= ? AND RYS3.DB_TKYEND_YMD >= ?)) ")
        sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN")

        Return sql.ToString

    End Function

    ''' <summary>
    ''' MAX returns NULL over an empty table; GetMaxSeqNo turns that into 0.
    ''' </summary>
    Private Function CreateGetMaxSeqNoSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT MAX(DB_SEQ_BAN) AS MAX_SEQNO FROM T2RYS01")

        Return sql.ToString

    End Function

    Private Function CreateGetUserAdressCountSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS08 ")
        sql.Append("WHERE DB_SSPWI_BAN = ?")
        Return sql.ToString

    End Function

    Private Function CreateGetUserSocialWelfareReductionsCountSql() As String

        Dim sql As StringBuilder = New StringBuilder
        sql.Append("SELECT COUNT(*) AS CNT FROM T2RYS07 ")
        sql.Append("WHERE DB_SKYHKN_COD = ?")
        Return sql.ToString

    End Function


    ' ***********************
    ' 共通処理
    ' ***********************
    Private Sub SetInsertUserParameters(ByRef command As IDbCommand, ByVal user As User)

        ' パラメータの順番が重要
        command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", user.GetInsuredNo))
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", user.GetSeqNo))
        ' Optional text values go through DBUtil.ToObj, while the three values above, the keys and
        ' the sequence number, are passed as they are.
        command.Parameters.Add(New OleDbParameter("DB_FGN_KNA", DBUtil.ToObj(user.GetHurigana)))
        command.Parameters.Add(New OleDbParameter("DB_NAM_KNJ", DBUtil.ToObj(user.GetName)))
        command.Parameters.Add(New OleDbParameter("DB_BTH_YMD", DBUtil.ToObj(user.GetBirthDay)))
        ' Gender is stored as "1" when IsMan is true and "2" otherwise. AssembleUser reads "1"
        ' back as Man and any other value as Women, so the gender is restored on the next load.
        If user.IsMan Then
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", "2"))
        End If

        ' The six address and phone values come from the user's UserAddress; if GetAddress returns
        ' Nothing, the next line throws.
        Dim address As UserAddress = user.GetAddress
        command.Parameters.Add(New OleDbParameter("DB_TEL1XX_BAN", DBUtil.ToObj(address.GetPhoneNumber)))
        command.Parameters.Add(New OleDbParameter("DB_TEL2XX_BAN", DBUtil.ToObj(address.GetPhoneNumber2)))
        command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode)))
        command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1)))
        command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2)))
        ' Stored as "1" or "0"; AssembleUser turns it back into a Boolean by comparing with "1".
        If user.IsSpecialAreaAdder Then
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
        End If

    End Sub

    ''' <summary>
    ''' Starts with Clear because InsertUserInsurances reuses one command for every row. Without it,
    ''' the second row would carry 14 parameters for 7 placeholders.
    ''' </summary>
    Private Sub SetInsertUserInsuranceParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                                 ByVal insurance As UserInsurance)
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        ' DB_HBT_BAN and DB_TKYYUS_SEQ get the same fixed values for every insurance row;
        ' AssembleUserInsurance reads neither of them back.
        command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", "00"))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(insurance.GetEndMonth)))
        command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", "0"))
        command.Parameters.Add(New OleDbParameter("DB_KYF_PER", insurance.GetBenefitRate))
        command.Parameters.Add(New OleDbParameter("DB_STDFTN_GAK", insurance.GetBaseDailyAmount))

    End Sub

    ''' <summary>
    ''' The same start and end dates go into both date pairs. AssembleUserCareState reads back only
    ''' DB_TKYSTA_YMD, DB_TKYEND_YMD and the code.
    ''' </summary>
    Private Sub SetInsertUserCareStateParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                                 ByVal careState As UserCareState)
        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", careState.GetStartDate))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", careState.GetEndDate))
        command.Parameters.Add(New OleDbParameter("DB_KYUTKYSTA_YMD", careState.GetStartDate))
        command.Parameters.Add(New OleDbParameter("DB_KYUTKYEND_YMD", careState.GetEndDate))
        command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", careState.GetCareStateCode))

    End Sub

    ''' <summary>
    ''' Clears the reused command first. The law number and priority come from the PublicExpense
    ''' inside the row object, and the priority is bound as a Short into DB_TKYYUS_SEQ.
    ''' </summary>
    Private Sub SetInsertUserPublicExpenseParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                                     ByVal publicExpense As UserPublicExpense)

        command.Parameters.Clear()
        Dim lawNo As String = publicExpense.GetPublicExpense.GetLawNo()
        Dim prio As Short = publicExpense.GetPublicExpense.GetPriority()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_HBT_BAN", lawNo))
        command.Parameters.Add(New OleDbParameter("DB_FTS_BAN", publicExpense.GetDefrayerNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", publicExpense.GetStartMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", DBUtil.ToObj(publicExpense.GetEndMonth)))
        command.Parameters.Add(New OleDbParameter("DB_TKYYUS_SEQ", prio))
        command.Parameters.Add(New OleDbParameter("DB_KYF_PER", publicExpense.GetBenefitRate))
        command.Parameters.Add(New OleDbParameter("DB_JKS_BAN", DBUtil.ToObj(publicExpense.GetBeneficiaryNo)))
        command.Parameters.Add(New OleDbParameter("DB_HNNFTN_GAK", publicExpense.GetOwnBurdenAmount))

    End Sub

    ''' <summary>
    ''' Has no Clear call, because InsertUserService builds a new command for each service. Adds 15
    ''' values in the column order of CreateInsertUserServiceSql.
    ''' </summary>
    Private Sub SetInsertUserServiceParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                               ByVal service As UserService)

        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_KYTSVPMAK_KBN", DBUtil.ToObj(service.GetCreationType())))
        command.Parameters.Add(New OleDbParameter("DB_KYTCASJGS_BAN", DBUtil.ToObj(service.GetSupportOfficeNo())))
        command.Parameters.Add(New OleDbParameter("DB_KYTSVPMAK_YMD", DBUtil.ToObj(service.GetCreationDate())))
        ' Stored as "2" when IsOldMeasure is true and "1" otherwise; AssembleUserService treats
        ' only "2" as true.
        If service.IsOldMeasure Then
            command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", "2"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_OLDSOTNYS_COD", "1"))
        End If
        ' Each form flag is stored as "1" or "0". The read side tests for "1", so any other stored
        ' value loads as False.
        If service.IsTargetForm(UserService.TargetForm.No2Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y02TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y02TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No3Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y03TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y03TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No4Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y04TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y04TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No5Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y05TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y05TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No6Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y06TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y06TSY_FLG", "0"))
        End If
        ' BenefitForm is stored in DB_Y07TSY_FLG, and No8Form to No10Form go to Y08 to Y10.
        ' AssembleUserService reads them back with the same mapping.
        If service.IsTargetForm(UserService.TargetForm.BenefitForm) Then
            command.Parameters.Add(New OleDbParameter("DB_Y07TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y07TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No8Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y08TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y08TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No9Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y09TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y09TSY_FLG", "0"))
        End If
        If service.IsTargetForm(UserService.TargetForm.No10Form) Then
            command.Parameters.Add(New OleDbParameter("DB_Y10TSY_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_Y10TSY_FLG", "0"))
        End If
        command.Parameters.Add(New OleDbParameter("DB_RYSKYK_YMD", DBUtil.ToObj(service.GetContractDate)))

    End Sub

    ''' <summary>
    ''' Clears the reused command first. Each limit cost supplies its amount and its IsTarget flag,
    ''' placed in two separate runs to match the column order of
    ''' CreateInsertUserFoodResidenceCostSql.
    ''' </summary>
    Private Sub SetInsertUserFoodResidenceCostParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                                         ByVal foodResidenceCost As UserFoodResidenceCost)

        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", foodResidenceCost.GetStartMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", foodResidenceCost.GetEndMonth()))

        ' Each of these getters must return an object; a limit that is Nothing fails when its
        ' GetCost is called.
        command.Parameters.Add(New OleDbParameter("DB_SKHHTNLMT_GAK", foodResidenceCost.GetFoodLimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_REUFTNLMT_GAK", _
                               foodResidenceCost.GetUnitPrivateRoomLimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_RESFTNLMT_GAK", _
                               foodResidenceCost.GetUnitSemiprivateRoomLimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_RETFTNLMT_GAK", _
                               foodResidenceCost.GetPrivateTokuyouLimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_REPFTNLMT_GAK", _
                               foodResidenceCost.GetPrivateRoukenLimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_REMFTNLMT_GAK", _
                               foodResidenceCost.GetLargeRoomLimitCost.GetCost))
        If foodResidenceCost.GetFoodLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_SKHAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_SKHAUT_FLG", "0"))
        End If
        If foodResidenceCost.GetUnitPrivateRoomLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_REUAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_REUAUT_FLG", "0"))
        End If
        If foodResidenceCost.GetUnitSemiprivateRoomLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_RESAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_RESAUT_FLG", "0"))
        End If
        If foodResidenceCost.GetPrivateTokuyouLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_RETAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_RETAUT_FLG", "0"))
        End If
        If foodResidenceCost.GetPrivateRoukenLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_REPAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_REPAUT_FLG", "0"))
        End If
        If foodResidenceCost.GetLargeRoomLimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_REMAUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_REMAUT_FLG", "0"))
        End If
        ' 2005/04/07 申請 DDL(DB_RES?FTNLMT_GAKがないため追加) ST
        command.Parameters.Add(New OleDbParameter("DB_RES1FTNLMT_GAK", _
                               foodResidenceCost.GetShin1LimitCost.GetCost))
        ' The Shin2 and Shin3 amounts follow Shin1, and their flags follow in the same order
        ' below, the same amount-then-flag layout as the six pairs above.
        command.Parameters.Add(New OleDbParameter("DB_RES2FTNLMT_GAK", _
                               foodResidenceCost.GetShin2LimitCost.GetCost))
        command.Parameters.Add(New OleDbParameter("DB_RES3FTNLMT_GAK", _
                               foodResidenceCost.GetShin3LimitCost.GetCost))
        If foodResidenceCost.GetShin1LimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_RES1AUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_RES1AUT_FLG", "0"))
        End If
        If foodResidenceCost.GetShin2LimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_RES2AUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_RES2AUT_FLG", "0"))
        End If
        If foodResidenceCost.GetShin3LimitCost.IsTarget Then
            command.Parameters.Add(New OleDbParameter("DB_RES3AUT_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_RES3AUT_FLG", "0"))
        End If
        ' 2005/04/07 申請 ED
    End Sub

    ''' <summary>
    ''' Clears the reused command. The rate, claim insurance number and reference column are passed
    ''' as they are, without DBUtil.ToObj.
    ''' </summary>
    Private Sub SetInsertUserSocialWelfareReductionParameters(ByRef command As IDbCommand, _
                                                              ByVal seqNo As Integer, _
                                                              ByVal socialWelfareReduction _
                                                                    As UserSocialWelfareReduction)

        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", socialWelfareReduction.GetStartMonth))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", socialWelfareReduction.GetEndMonth))
        command.Parameters.Add(New OleDbParameter("DB_RED_PER", socialWelfareReduction.GetReductionRate))
        command.Parameters.Add(New OleDbParameter("DB_SKYHKN_COD", socialWelfareReduction.GetClaimInsuranceNo))
        command.Parameters.Add(New OleDbParameter("DB_CNF_BAN", socialWelfareReduction.GetReferenceColumn))

    End Sub

    ''' <summary>
    ''' GetNinteiStart2Date and GetNinteiEnd2Date fill the month columns that
    ''' AssembleUserJusyochiInfo later passes to the UserJusyochi constructor.
    ''' </summary>
    Private Sub SetInsertUserJusyochiInfoParameters(ByRef command As IDbCommand, ByVal seqNo As Integer, _
                                                    ByVal jusyochiInfo As UserJusyochi)

        command.Parameters.Clear()
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", seqNo))
        command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", jusyochiInfo.GetNinteiStart2Date))
        command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMM", jusyochiInfo.GetNinteiEnd2Date))
        command.Parameters.Add(New OleDbParameter("DB_SSPWI_BAN", jusyochiInfo.GetSSHokensyaCD))

    End Sub

    ''' <summary>
    ''' Adds values for the 11 SET columns first, then the two WHERE keys, mirroring
    ''' CreateUpdateUserSql. Moving the key lines to the top would bind the keys to DB_SEQ_BAN and
    ''' DB_FGN_KNA instead.
    ''' </summary>
    Private Sub SetUpdateUserParameters(ByRef command As IDbCommand, ByVal user As User)

        ' パラメータの順番が重要
        command.Parameters.Add(New OleDbParameter("DB_SEQ_BAN", user.GetSeqNo))
        command.Parameters.Add(New OleDbParameter("DB_FGN_KNA", DBUtil.ToObj(user.GetHurigana)))
        command.Parameters.Add(New OleDbParameter("DB_NAM_KNJ", DBUtil.ToObj(user.GetName)))
        command.Parameters.Add(New OleDbParameter("DB_BTH_YMD", DBUtil.ToObj(user.GetBirthDay)))
        If user.IsMan Then
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_SEX_COD", "2"))
        End If
        Dim address As UserAddress = user.GetAddress
        command.Parameters.Add(New OleDbParameter("DB_TEL1XX_BAN", DBUtil.ToObj(address.GetPhoneNumber)))
        command.Parameters.Add(New OleDbParameter("DB_TEL2XX_BAN", DBUtil.ToObj(address.GetPhoneNumber2)))
        command.Parameters.Add(New OleDbParameter("DB_PCN_COD", DBUtil.ToObj(address.GetZipCode)))
        command.Parameters.Add(New OleDbParameter("DB_ADD1XX_KNJ", DBUtil.ToObj(address.GetAddress1)))
        command.Parameters.Add(New OleDbParameter("DB_ADD2XX_KNJ", DBUtil.ToObj(address.GetAddress2)))
        If user.IsSpecialAreaAdder Then
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "1"))
        Else
            command.Parameters.Add(New OleDbParameter("DB_TBTIKKSNX_FLG", "0"))
        End If
        ' The keys come last because they fill the two WHERE placeholders that end the statement.
        command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", user.GetInsuredNo))
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo))

    End Sub

    ''' <summary>
    ''' Binds only the two key columns, in the order of the WHERE clause in CreateDeleteUserSql.
    ''' </summary>
    Private Sub SetDeleteUserParameters(ByRef command As IDbCommand, ByVal user As User)

        command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", user.GetInsuredNo))
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo))

    End Sub

    ''' <summary>
    ''' Binds the two key columns already placed on the User by FindByPrimaryKey, in the order of
    ''' the WHERE clause.
    ''' </summary>
    Private Sub SetFindByPrimaryKeyParameters(ByRef command As IDbCommand, ByVal user As User)

        command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", user.GetInsuredNo))
        command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", user.GetInsuranceNo))

    End Sub

    ''' <summary>
    ''' Builds a User from the current reader row by column name. It works with any query that
    ''' returns these columns under these names: the SELECT * queries, and the explicit column list
    ''' in CreateGetAllUsersPrintSql. Child lists are not filled here.
    ''' </summary>
    Private Function AssembleUser(ByVal dataReader As IDataReader) As User

        Dim address As UserAddress
        Dim user As User = New User
        user.SetInsuredNo(DBUtil.ToStr(dataReader("DB_HHS_BAN")))
        user.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
        ' CInt is applied directly, so DB_SEQ_BAN must not be NULL, while the text columns go
        ' through DBUtil.ToStr.
        user.SetSeqNo(CInt(dataReader("DB_SEQ_BAN")))
        user.SetHurigana(DBUtil.ToStr(dataReader("DB_FGN_KNA")))
        user.SetName(DBUtil.ToStr(dataReader("DB_NAM_KNJ")))
        user.SetBirthDay(DBUtil.ToStr(dataReader("DB_BTH_YMD")))
        ' Anything other than "1", including an empty value, loads as Women.
        If DBUtil.ToStr(dataReader("DB_SEX_COD")).Equals("1") Then
            user.SetGender(User.Gender.Man)
        Else
            user.SetGender(User.Gender.Women)
        End If
        user.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_FLG")).Equals("1"))
        address = user.GetAddress
        address.SetPhoneNumber(DBUtil.ToStr(dataReader("DB_TEL1XX_BAN")))
        address.SetPhoneNumber2(DBUtil.ToStr(dataReader("DB_TEL2XX_BAN")))
        address.SetZipCode(DBUtil.ToStr(dataReader("DB_PCN_COD")))
        address.SetAddress1(DBUtil.ToStr(dataReader("DB_ADD1XX_KNJ")))
        address.SetAddress2(DBUtil.ToStr(dataReader("DB_ADD2XX_KNJ")))

        Return user

    End Function


    ''' <summary>
    ''' Reads the period, benefit rate and base amount. The fixed DB_HBT_BAN and DB_TKYYUS_SEQ
    ''' values written on insert are not read.
    ''' </summary>
    Private Function AssembleUserInsurance(ByVal dataReader As IDataReader) _
            As UserInsurance

        Dim insurance As UserInsurance = New UserInsurance
        insurance.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        insurance.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        ' CShort and CInt convert directly, with no DBUtil helper, so these two columns must hold
        ' numbers.
        insurance.SetBenefitRate(CShort(dataReader("DB_KYF_PER")))
        insurance.SetBaseDailyAmount(CInt(dataReader("DB_STDFTN_GAK")))
        Return insurance

    End Function

    ''' <summary>
    ''' Reads only the main date pair and the code. GetPrintUsers calls it only when the code column
    ''' reads as non-empty.
    ''' </summary>
    Private Function AssembleUserCareState(ByVal dataReader As IDataReader) As UserCareState

        Dim careState As UserCareState = New UserCareState(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")), _
                                                           DBUtil.ToStr(dataReader("DB_TKYEND_YMD")), _
                                                           DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))

        Return careState

    End Function

    ''' <summary>
    ''' Passes the law number, start month and DB_FTS_BAN to the constructor and sets the rest
    ''' through setters; DB_TKYYUS_SEQ is not read here.
    ''' </summary>
    Private Function AssembleUserPublicExpense(ByVal dataReader As IDataReader) As UserPublicExpense

        Dim publicExpense As UserPublicExpense = New UserPublicExpense( _
           DBUtil.ToStr(dataReader("DB_HBT_BAN")), _
           DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")), _
           DBUtil.ToStr(dataReader("DB_FTS_BAN")))

        publicExpense.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        publicExpense.SetBenefitRate(CShort(dataReader("DB_KYF_PER")))
        publicExpense.SetBeneficiaryNo(DBUtil.ToStr(dataReader("DB_JKS_BAN")))
        publicExpense.SetOwnBurdenAmount(CInt(dataReader("DB_HNNFTN_GAK")))

        Return publicExpense

    End Function

    ''' <summary>
    ''' Rebuilds the service, turning each stored code or flag into a Boolean by comparing it with
    ''' the value the insert side writes for True.
    ''' </summary>
    Private Function AssembleUserService(ByVal dataReader As IDataReader) As UserService

        Dim service As UserService = New UserService
        service.SetCreationType(DBUtil.ToStr(dataReader("DB_KYTSVPMAK_KBN")))
        service.SetSupportOfficeNo(DBUtil.ToStr(dataReader("DB_KYTCASJGS_BAN")))
        service.SetCreationDate(DBUtil.ToStr(dataReader("DB_KYTSVPMAK_YMD")))
        ' "2" means True, matching the "2" written when IsOldMeasure is true.
        service.SetOldMeasure(DBUtil.ToStr(dataReader("DB_OLDSOTNYS_COD")).Equals("2"))
        service.SetTargetForm(UserService.TargetForm.No2Form, _
            DBUtil.ToStr(dataReader("DB_Y02TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No3Form, _
            DBUtil.ToStr(dataReader("DB_Y03TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No4Form, _
            DBUtil.ToStr(dataReader("DB_Y04TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No5Form, _
            DBUtil.ToStr(dataReader("DB_Y05TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No6Form, _
            DBUtil.ToStr(dataReader("DB_Y06TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No8Form, _
            DBUtil.ToStr(dataReader("DB_Y08TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No9Form, _
            DBUtil.ToStr(dataReader("DB_Y09TSY_FLG")).Equals("1"))
        service.SetTargetForm(UserService.TargetForm.No10Form, _
            DBUtil.ToStr(dataReader("DB_Y10TSY_FLG")).Equals("1"))
        ' BenefitForm is read from DB_Y07TSY_FLG, and No8Form to No10Form from Y08 to Y10, mirroring
        ' SetInsertUserServiceParameters. Moving any of these mappings on one side alone swaps
        ' flags between forms on every save and load.
        service.SetTargetForm(UserService.TargetForm.BenefitForm, _
            DBUtil.ToStr(dataReader("DB_Y07TSY_FLG")).Equals("1"))
        service.SetContractDate(DBUtil.ToStr(dataReader("DB_RYSKYK_YMD")))

        Return service

    End Function

    ''' <summary>
    ''' The first six limits are read with CShort directly, so those amounts must be non-NULL and
    ''' fit in a Short. The three Shin limits below use DBUtil.ToShort instead.
    ''' </summary>
    Private Function AssembleUserFoodResidenceCost(ByVal dataReader As IDataReader) _
        As UserFoodResidenceCost

        Dim foodResidenceCost As UserFoodResidenceCost = New UserFoodResidenceCost
        foodResidenceCost.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
        foodResidenceCost.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
        ' Each UserLimitCost is built from its flag, compared with "1", and then its amount, in
        ' that argument order.
        foodResidenceCost.SetFoodLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_SKHAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_SKHHTNLMT_GAK"))))
        foodResidenceCost.SetUnitPrivateRoomLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_REUAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_REUFTNLMT_GAK"))))
        foodResidenceCost.SetUnitSemiprivateRoomLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_RESAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_RESFTNLMT_GAK"))))
        foodResidenceCost.SetPrivateTokuyouLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_RETAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_RETFTNLMT_GAK"))))
        foodResidenceCost.SetPrivateRoukenLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_REPAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_REPFTNLMT_GAK"))))
        foodResidenceCost.SetLargeRoomLimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_REMAUT_FLG")).Equals("1"), _
            CShort(dataReader("DB_REMFTNLMT_GAK"))))
        ' The Shin1 to Shin3 limits are read back as well, since UpdateUser deletes and reinserts
        ' the rows from these objects. A NULL Shin amount reads as 0.
        foodResidenceCost.SetShin1LimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_RES1AUT_FLG")).Equals("1"), _
            DBUtil.ToShort(dataReader("DB_RES1FTNLMT_GAK"))))
        foodResidenceCost.SetShin2LimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_RES2AUT_FLG")).Equals("1"), _
            DBUtil.ToShort(dataReader("DB_RES2FTNLMT_GAK"))))
        foodResidenceCost.SetShin3LimitCost(New UserLimitCost( _
            DBUtil.ToStr(dataReader("DB_RES3AUT_FLG")).Equals("1"), _
            DBUtil.ToShort(dataReader("DB_RES3FTNLMT_GAK"))))
        Return foodResidenceCost

    End Function

    ''' <summary>
    ''' Passes the period to the constructor. The rate goes through DBUtil.ToInt and the two text
    ''' columns through DBUtil.ToStr.
    ''' </summary>
    Private Function AssembleUserSocialWelfareReduction(ByVal dataReader As IDataReader) _
        As UserSocialWelfareReduction

        Dim socialWelfareReduction As UserSocialWelfareReduction = New UserSocialWelfareReduction( _
           DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")), _
           DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))

        socialWelfareReduction.SetReductionRate(DBUtil.ToInt(dataReader("DB_RED_PER")))
        socialWelfareReduction.SetClaimInsuranceNo(DBUtil.ToStr(dataReader("DB_SKYHKN_COD")))
        socialWelfareReduction.SetReferenceColumn(DBUtil.ToStr(dataReader("DB_CNF_BAN")))

        Return socialWelfareReduction

    End Function

    ''' <summary>
    ''' Reads DB_HKSNAM_KNJ, which exists only in the joined result of
    ''' CreateFindUserJusyochiInfosSql. A plain SELECT * FROM T2RYS08 row lacks that column, and
    ''' reading it by name would fail.
    ''' </summary>
    Private Function AssembleUserJusyochiInfo(ByVal dataReader As IDataReader) As UserJusyochi

        Dim jusyochiInfo As UserJusyochi = New UserJusyochi( _
           DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")), _
           DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))

        ' The name read on the next line comes from the join, and is NULL in the database when no
        ' T2HKN01 row matched. It is never written back, because
        ' SetInsertUserJusyochiInfoParameters has no column for it.
        jusyochiInfo.SetSSHokensyaCD(DBUtil.ToStr(dataReader("DB_SSPWI_BAN")))
        jusyochiInfo.SetHokensyaName(DBUtil.ToStr(dataReader("DB_HKSNAM_KNJ")))

        Return jusyochiInfo

    End Function
End Class
End Namespace
