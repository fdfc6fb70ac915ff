' Reads and writes public-expense master records through a DAO from MasterDAOFactory, and caches
' the records fetched by law number and month. The class is a singleton, so every caller shares
' one Hashtable that maps each law number to a list of records, each record covering a
' start-to-end month range. Each write runs in its own transaction on a freshly opened connection.
' After commit, Modify and Remove patch the cache, while Regist leaves it untouched. Only
' GetPublicExpense reads and fills the cache; the other Get methods always query the database.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master

'
' ** 公費マスタリポジトリクラス **
'
''' <summary>
''' 公費マスタへのアクセスに関することを取り扱うクラス。
''' 公費マスタに登録されている情報を提供します。
''' </summary>
Public Class PublicExpenseMaster

    '   =========================================================================
    '   クラス固定メンバー定義
    '   =========================================================================

    '   --------------------------------
    '   シングルトンでのインスタンス生成
    '   --------------------------------
    ''' <summary>当クラスのシングルトン実体</summary>
    Private Shared singleton As New PublicExpenseMaster

    ''' <summary>
    ''' Returns the one shared instance, created when the class is first used, so the cache below is
    ''' common to all callers in the process.
    ''' </summary>
    Public Shared Function GetInstance() As PublicExpenseMaster
        Return singleton
    End Function

    '   ---------------------
    '   キャッシュ用メンバー
    '   ---------------------
    ''' <summary>公費一覧(法別番号をキー、値をリストとする)</summary>
    Private cachedPublicExpenses As Hashtable

    '   --------------------------------
    '   プライベートコンストラクタ定義
    '   --------------------------------
    ''' <summary>当クラスのインスタンスを返します。</summary>
    Private Sub New()
        ' Starts empty; entries appear only when GetPublicExpense loads a record from the
        ' database.
        cachedPublicExpenses = New Hashtable
    End Sub

    '   =========================================================================
    '   処理
    '   =========================================================================

    Public Sub RegistPublicExpense(ByVal publicExpense As [TO].PublicExpense)

        ' Each call opens its own connection and closes it in Finally, so no connection is held
        ' between calls.
        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing

        Try

            'トランザクション制御を行う場合、
            'コネクションインスタンス生成後、すぐトランザクションをとるような
            'コードとする。
            trans = conn.BeginTransaction()
            Dim masterDAO As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            masterDAO.InsertPublicExpense(trans, publicExpense)
            ' The cache is not touched here: a newly inserted record is seen by GetPublicExpense
            ' only after a cache miss loads it from the database.
            trans.Commit()

        Catch e As DAOException

            ' DAOException is rolled back and passed up unchanged without logging; every other
            ' exception is logged with the argument and wrapped in a BusinessException carrying
            ' message key BSN001.
            trans.Rollback()
            Throw e

        Catch e As Exception

            trans.Rollback()
            LogUtil.WriteLog(e, publicExpense)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)

        Finally
            'Transactionはcommit、またはRollback後にCloseされるため、
            'ここでClose処理を行う必要は無い
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Same transaction pattern as RegistPublicExpense, but on commit the matching cached record is
    ''' replaced as well.
    ''' </summary>
    Public Sub ModifyPublicExpense(ByVal publicExpense As [TO].PublicExpense)

        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing

        Try

            'トランザクション制御を行う場合、
            'コネクションインスタンス生成後、すぐトランザクションをとるような
            'コードとする。
            trans = conn.BeginTransaction()
            Dim masterDAO As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            masterDAO.UpdatePublicExpense(trans, publicExpense)
            trans.Commit()
            ' Runs only after Commit succeeds, so a failed update rolls back and leaves the cache
            ' as it was.
            ModifyCachePublicExpense(publicExpense)

        Catch e As DAOException

            trans.Rollback()
            Throw e

        Catch e As Exception

            trans.Rollback()
            LogUtil.WriteLog(e, publicExpense)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)

        Finally
            'Transactionはcommit、またはRollback後にCloseされるため、
            'ここでClose処理を行う必要は無い
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Deletes in a transaction and, after commit, drops the matching record from the cache list,
    ''' removing the law number key once its list is empty.
    ''' </summary>
    Public Sub RemovePublicExpense(ByVal publicExpense As [TO].PublicExpense)

        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim trans As IDbTransaction = Nothing

        Try

            'トランザクション制御を行う場合、
            'コネクションインスタンス生成後、すぐトランザクションをとるような
            'コードとする。
            trans = conn.BeginTransaction()
            Dim masterDAO As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            masterDAO.DeletePublicExpense(trans, publicExpense)
            trans.Commit()
            RemoveCachedPublicExpense(publicExpense)

        Catch e As DAOException

            trans.Rollback()
            Throw e

        Catch e As Exception

            trans.Rollback()
            LogUtil.WriteLog(e, publicExpense)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)

        Finally
            'Transactionはcommit、またはRollback後にCloseされるため、
            'ここでClose処理を行う必要は無い
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Goes straight to the DAO with a plain connection and no transaction; the result is neither
    ''' read from nor stored in the cache.
    ''' </summary>
    Public Function GetAllPublicExpenses() As IList

        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim masterDao As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            Return masterDao.FindAllPublicExpenses(conn)
        Catch e As DAOException
            Throw e

        Catch e As Exception
            LogUtil.WriteLog(e, Nothing)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Like GetAllPublicExpenses but calls FindAllRecentPublicExpenses; the cache is not used.
    ''' </summary>
    Public Function GetAllRecentPublicExpenses() As IList

        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim masterDao As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            Return masterDao.FindAllRecentPublicExpenses(conn)
        Catch e As DAOException
            Throw e

        Catch e As Exception
            LogUtil.WriteLog(e, Nothing)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Fetches the recent record for one law number directly from the DAO, bypassing the cache that
    ''' GetPublicExpense keeps.
    ''' </summary>
    Public Function GetRecentPublicExpense(ByVal lawNo As String) As [TO].PublicExpense

        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim masterDao As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()
            Return masterDao.FindRecentPublicExpense(conn, lawNo)
        Catch e As DAOException
            Throw e

        Catch e As Exception
            LogUtil.WriteLog(e, Nothing)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' Looks up the cache first by law number and a month inside the record's range; on a miss, it
    ''' loads the record and its service rows, caches them, and returns a clone.
    ''' </summary>
    Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As [TO].PublicExpense

        '   --------------------------------------
        '   キャッシュから指定された法別番号、年月の情報を取得する
        '   --------------------------------------
        Dim cached As [TO].PublicExpense = GetCachedPublicExpense(lawNo, yyyymm)

        '   --------------------------------------
        '   キャッシュに該当の情報が存在した場合
        '   --------------------------------------
        If (Not cached Is Nothing) Then
            'キャッシュされているオブジェクトは変更されないようクローンを返す
            Return DirectCast(cached.Clone, [TO].PublicExpense)
        End If

        '   --------------------------------------
        '   キャッシュに該当の情報が存在しない場合は、DB から取得する
        '   --------------------------------------
        Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try

            ' The cache check runs before a connection is opened, so a cache hit costs no database
            ' access.
            Dim masterDao As DAO.IPublicExpenseMasterDAO = DAO.MasterDAOFactory.GetPublicExpenseMasterDAO()

            'まず公費の基本情報の取得を行う
            Dim publicExpense As [TO].PublicExpense = masterDao.FindPublicExpense(conn, lawNo, yyyymm)

            'データが存在しない場合には nothing を返す
            If publicExpense Is Nothing Then
                ' A missing record is not cached, so every later call for the same law number and
                ' month queries the database again.
                Return Nothing
            End If

            '公費のサービス分類データをロードする
            Dim publicExpenseServices As IList = masterDao.FindPublicExpenseServices(conn, lawNo, publicExpense.GetStartMonth)
            ' Services are looked up by the record's start month rather than the requested month,
            ' so the cached object serves any month in its range. Example: a request for 202210
            ' that finds a record starting 202104 loads the services stored under 202104.
            For Each service As [TO].PublicExpenseService In publicExpenseServices
                publicExpense.AddPublicExpenseService(service)
            Next

            ' キャッシュに登録する
            AddCachedPublicExpense(publicExpense)

            'キャッシュされているオブジェクトは変更されないようクローンを返す
            Return DirectCast(publicExpense.Clone, [TO].PublicExpense)

        Catch e As DAOException
            ' The DAO's own exception passes through unchanged; other failures are logged and
            ' wrapped as in the write methods.
            Throw e
        Catch e As Exception
            LogUtil.WriteLog(e, Nothing)
            Throw New BusinessException(Resource.ErrorMessageResource.GetInstance().GetMessage("BSN001"), e)
        Finally
            If conn IsNot Nothing Then
                conn.Close()
            End If
        End Try

    End Function

    '   =========================================================================
    '   内部処理
    '   =========================================================================
    ''' <summary>
    ''' キャッシュに該当の情報が存在する場合、それを返す
    ''' </summary>
    ''' <param name="lawNo">法別番号</param>
    ''' <param name="yyyymm">年月</param>
    ''' <returns>キャッシュに存在する公費情報インスタンスを返します</returns>
    Private Function GetCachedPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As [TO].PublicExpense
        ' Locks the shared Hashtable. The helpers also lock it, and SyncLock is re-entrant on the
        ' same thread, so nested calls do not block.
        SyncLock cachedPublicExpenses

        '   --------------------------------------
        '   キャッシュされていない法別番号の場合は、null を返す
        '   --------------------------------------
        If (Not cachedPublicExpenses.ContainsKey(lawNo)) Then
            ' An unknown law number returns Nothing at once, which GetPublicExpense treats as a
            ' cache miss.
            Return Nothing
        End If

        '   --------------------------------------
        '   対象の年月のキャッシュが存在するか、探す
        '   --------------------------------------
        Dim expenses As IList = GetCachedPublicExpenses(lawNo)
        ' The first record whose range contains the month wins. The cached instance itself is
        ' returned, and the caller is the one that clones it.
        For Each cache As [TO].PublicExpense In expenses
            Dim start As String = cache.GetStartMonth()
            Dim last As String = cache.GetEndMonth()
            ' Both ends are inclusive and compared as strings. For six-digit month strings this
            ' matches date order. Example: start 202104, end 202403, month 202210 gives a match;
            ' month 202404 does not.
            If (start.CompareTo(yyyymm) <= 0 AndAlso last.CompareTo(yyyymm) >= 0) Then
                Return cache
            End If
        Next

        '   --------------------------------------
        '   キャッシュが存在しない場合は null を返す
        '   --------------------------------------
        Return Nothing

        End SyncLock
    End Function

    ''' <summary>
    ''' 公費情報のキャッシュをキャッシュコレクションに追加する
    ''' </summary>
    ''' <param name="publicExpense">公費情報</param>
    Private Sub AddCachedPublicExpense(ByVal publicExpense As [TO].PublicExpense)
        ' Adds the record under the law number, creating the list on first use.
        SyncLock cachedPublicExpenses

        Dim lawNo As String = publicExpense.GetLawNo()

        '   --------------------------------------
        '   法別番号に対応するキャッシュが存在しない場合は、add を行う
        '   --------------------------------------
        Dim cached As IList = GetCachedPublicExpenses(lawNo)
        ' An empty list means the law number is not stored yet. Stored lists are never left empty
        ' because removal deletes the key, so Count = 0 marks the key as absent.
        If (cached.Count = 0) Then
            cached = New ArrayList
            cached.Add(publicExpense)
            ' The new list is stored only in this branch. In the other branch the list came from
            ' the table, so adding to it updates the cache in place.
            cachedPublicExpenses.Add(lawNo, cached)
            Return
        End If

        '   --------------------------------------
        '   法別番号に対応するキャッシュが存在する場合は、リストに追加する
        '   --------------------------------------
        cached.Add(publicExpense)

        End SyncLock
    End Sub

    ''' <summary>
    ''' キャッシュ情報を更新する
    ''' </summary>
    ''' <param name="publicExpense">公費情報</param>
    Private Sub ModifyCachePublicExpense(ByVal publicExpense As [TO].PublicExpense)
        ' Replaces, in place, the first cached record that Equals the updated one.
        SyncLock cachedPublicExpenses

        Dim lawNo As String = publicExpense.GetLawNo()
        Dim cached As IList = GetCachedPublicExpenses(lawNo)

        '   --------------------------------------
        '   同一開始年月を持つキャッシュを見つけ、上書きする
        '  （開始年月で更新した場合に、終了年月とひもづく別の開始年月が
        '   重複している場合のみ、Hashtable 側に不整合が発生する可能性がある)
        '   --------------------------------------
        For i As Integer = 0 To cached.Count - 1
            ' GetCachedPublicExpenses returns the stored list itself, so writing to its Item
            ' changes the cache without touching the Hashtable.
            Dim cache As [TO].PublicExpense = DirectCast(cached.Item(i), [TO].PublicExpense)
            If cache.Equals(publicExpense) Then
                ' A clone of the caller's object replaces the cached one. If the law
                ' number is not cached, the list is a throwaway empty one and nothing changes.
                cached.Item(i) = DirectCast(publicExpense.Clone, [TO].PublicExpense)
                Exit For
            End If
        Next

        End SyncLock
    End Sub

    ''' <summary>
    ''' キャッシュを削除する
    ''' </summary>
    ''' <param name="publicExpense">公費情報</param>
    Private Sub RemoveCachedPublicExpense(ByVal publicExpense As [TO].PublicExpense)
        ' Removes the first cached record that Equals the deleted one. Nothing happens if the law
        ' number was never cached.
        SyncLock cachedPublicExpenses

        Dim lawNo As String = publicExpense.GetLawNo()
        Dim cached As IList = GetCachedPublicExpenses(lawNo)

        '   --------------------------------------
        '   同一開始年月を持つキャッシュを見つけ、削除する
        '  （開始年月で更新した場合に、終了年月とひもづく別の開始年月が
        '   重複している場合のみ、Hashtable 側に不整合が発生する可能性がある)
        '   --------------------------------------
        For i As Integer = 0 To cached.Count - 1
            Dim cache As [TO].PublicExpense = DirectCast(cached.Item(i), [TO].PublicExpense)
            If (cache.Equals(publicExpense)) Then
                ' The loop exits right after RemoveAt, so the For bound, fixed at entry, is never
                ' used past the shortened list.
                cached.RemoveAt(i)
                '   --------------------------------------
                '   削除したあと、キャッシュされている情報が空になった場合は、Collection
                '   から法別番号を削除する
                '   --------------------------------------
                If (cached.Count = 0) Then
                    ' Dropping the key keeps the rule that a stored list is never empty, which
                    ' AddCachedPublicExpense relies on.
                    cachedPublicExpenses.Remove(lawNo)
                End If
                Exit For
            End If
        Next

        End SyncLock
    End Sub

    ''' <summary>
    ''' 指定された法別番号のキャッシュ情報を取得する。
    ''' 存在しない場合は空のリストを返す
    ''' </summary>
    ''' <param name="lawNo">法別番号</param>
    ''' <returns>指定された法別番号に対応する情報のリスト</returns>
    Private Function GetCachedPublicExpenses(ByVal lawNo As String) As IList
        ' This has no lock of its own, so callers must already hold the lock on
        ' cachedPublicExpenses; every caller in this class does.
        Dim list As IList = DirectCast(cachedPublicExpenses.Item(lawNo), IList)
        If list Is Nothing Then
            ' The new empty list is not stored, so adding to it changes nothing; only
            ' AddCachedPublicExpense puts a new list into the table.
            Return New ArrayList
        Else
            ' This reads the Hashtable a second time and returns the same stored list instance as
            ' the first read.
            Return DirectCast(cachedPublicExpenses.Item(lawNo), IList)
        End If
    End Function

End Class
End Namespace
