' Maintains the public-expense master and a cache of the records read by GetPublicExpense. The
' cache is a Hashtable from law number to a list of records, one per validity period;
' GetPublicExpense searches it first and, on a miss, loads the record and its services from the
' database and stores them. ModifyPublicExpense and RemovePublicExpense update the cache only
' after their transaction commits, while registration and the list queries go straight to the
' database. Cached objects are handed out only as clones, and each cache access happens under a
' lock on the Hashtable.
Imports System.Data
Imports System.Data.SqlClient
Imports Business.Master.TO
Imports DAO
Imports Business.Master.DAO
Imports Util.Logger
Imports Util.Resource
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.TO


Namespace Business.Master

    ''' <summary>
    ''' 公費マスタメンテナンスビジネスロジッククラス
    ''' </summary>
    Public Class PublicExpenseMaster

        ''' <summary>
        ''' Maps a law number to an IList of PublicExpense histories. A key is removed as soon as
        ''' its list empties, so every stored list holds at least one record. The Hashtable itself
        ''' is the lock object for all cache access.
        ''' </summary>
        Private cachedPublicExpenses As New Hashtable

        ''' <summary>
        ''' Created once at type initialization, so the cache is shared by every caller of
        ''' GetInstance.
        ''' </summary>
        Private Shared singleton As New PublicExpenseMaster

        ''' <summary>
        ''' ファクトリメソッド(シングルトンパターン)
        ''' </summary>
        ''' <returns>このクラスのインスタンス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As PublicExpenseMaster
            Return PublicExpenseMaster.singleton
        End Function

        ''' <summary>
        ''' コンストラクタ(シングルトンパターン)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 公費を登録するメソッド
        ''' </summary>
        ''' <param name="publicExpense">登録する公費</param>
        ''' <remarks>
        ''' 新規に公費を１件登録する。登録が完了したことをデータベース上にも反映する。
        ''' </remarks>
        Public Sub RegistPublicExpense(ByVal publicExpense As PublicExpense)

            ' Registration leaves the cache alone; a new record reaches it when a GetPublicExpense
            ' lookup for its month misses the cache and reads it from the database.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                '公費マスタを登録する
                MasterDAOFactory.GetPublicExpenseMasterDAO().InsertPublicExpense(trans, publicExpense)

                trans.Commit()

            Catch ex As DAOException
                trans.Rollback()

                Throw ex

            Catch ex As Exception
                trans.Rollback()
                'ログ出力
                LogUtil.WriteLog(ex, publicExpense)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 公費情報を更新するメソッド
        ''' </summary>
        ''' <param name="publicExpense">更新する公費情報</param>
        ''' <remarks>
        ''' 指定された主キー項目で、既存の公費情報を１件更新する。
        ''' データベース上にも反映する。
        ''' </remarks>
        Public Sub ModifyPublicExpense(ByVal publicExpense As PublicExpense)

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                '公費マスタを更新する
                MasterDAOFactory.GetPublicExpenseMasterDAO().UpdatePublicExpense(trans, publicExpense)

                trans.Commit()

                ' Runs only after Commit, so a failed update leaves the cache as it was; if the
                ' law number is not cached, the call finds an empty list and changes nothing.
                ModifyCachePublicExpense(publicExpense)

            Catch ex As DAOException
                trans.Rollback()

                Throw ex

            Catch ex As Exception
                trans.Rollback()
                'ログ出力
                LogUtil.WriteLog(ex, publicExpense)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 公費情報を削除するメソッド
        ''' </summary>
        ''' <param name="publicExpense">削除する公費情報(主キー項目は設定されていること)</param>
        ''' <remarks>
        ''' データベース上で指定された主キーをもつ公費情報を１件を物理削除する。
        ''' </remarks>
        Public Sub RemovePublicExpense(ByVal publicExpense As PublicExpense)

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                '公費マスタを削除する
                MasterDAOFactory.GetPublicExpenseMasterDAO().DeletePublicExpense(trans, publicExpense)

                trans.Commit()

                ' Also runs only after Commit; the cached entry is matched with Equals, and a law
                ' number that is not cached is left alone.
                RemoveCachedPublicExpense(publicExpense)

            Catch ex As DAOException

                trans.Rollback()

                Throw ex

            Catch ex As Exception
                trans.Rollback()
                'ログ出力
                LogUtil.WriteLog(ex, publicExpense)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        '/**
        ' * 全公費情報を取得するメソッド
        ' * @return 公費情報のリスト
        ' */
        ''' <summary>
        ''' 全公費情報を取得するメソッド
        ''' </summary>
        ''' <returns>公費情報のリスト</returns>
        ''' <remarks>
        ''' データベースに登録されている全ての公費情報を返す。
        ''' </remarks>
        Public Function GetAllPublicExpenses() As IList

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try

                ' The list queries bypass the cache and read the database on every call.
                Return MasterDAOFactory.GetPublicExpenseMasterDAO().FindAllPublicExpenses(conn)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                'ログ出力
                LogUtil.WriteLog(ex)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        '/**
        ' * 現在有効な全公費情報を取得するメソッド
        ' * @return 公費情報のリスト
        ' */
        ''' <summary>
        ''' 現在有効な全公費情報を取得するメソッド
        ''' </summary>
        ''' <returns>公費情報のリスト</returns>
        ''' <remarks></remarks>
        Public Function GetAllRecentPublicExpenses() As IList

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try

                ' Like GetAllPublicExpenses, this is read from the database without the cache.
                Return MasterDAOFactory.GetPublicExpenseMasterDAO().FindAllRecentPublicExpenses(conn)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                'ログ出力
                LogUtil.WriteLog(ex)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        '/**
        ' * 公費情報を取得するメソッド
        ' */
        ''' <summary>
        ''' 公費情報を取得するメソッド
        ''' </summary>
        ''' <param name="lawNo">主キー項目:法別番号</param>
        ''' <returns>現在有効な公費情報(該当なしの場合はnull)</returns>
        ''' <remarks></remarks>
        Public Function GetRecentPublicExpense(ByVal lawNo As String) As PublicExpense

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try

                ' Also uncached; the result comes straight from the DAO.
                Return MasterDAOFactory.GetPublicExpenseMasterDAO().FindRecentPublicExpense(conn, lawNo)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                'ログ出力
                LogUtil.WriteLog(ex)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        '/**
        ' * 公費情報を取得するメソッド
        ' */
        ''' <summary>
        ''' 公費情報を取得するメソッド
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>公費情報(該当なしの場合はnull)</returns>
        ''' <remarks></remarks>
        Public Function GetPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As PublicExpense

            ' A cache hit returns a clone, so callers can change the result without altering the
            ' cached record.
            Dim result As PublicExpense = GetCachedPublicExpense(lawNo, yyyymm)
            If Not result Is Nothing Then
                Return CType(result.Clone(), PublicExpense)
            End If

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try

                Dim dao As IPublicExpenseMasterDAO = MasterDAOFactory.GetPublicExpenseMasterDAO()
                Dim publicExpense As PublicExpense = dao.FindPublicExpense(conn, lawNo, yyyymm)
                ' A missing record is not cached, so each later lookup for that law number and
                ' month queries the database again.
                If publicExpense Is Nothing Then
                    Return Nothing
                End If

                ' Services are fetched for the found record's start month, not the requested
                ' month: asking for "200712" and finding a record that starts at "200604" loads
                ' the services keyed by "200604".
                Dim publicExpenseServices As IList = dao.FindPublicExpenseServices _
                        (conn, lawNo, publicExpense.GetStartMonth())
                For Each publicExpenseService As PublicExpenseService In publicExpenseServices
                    publicExpense.AddPublicExpenseService(publicExpenseService)
                Next

                ' The fully built record, services included, is what goes into the cache, and the
                ' caller again receives only a clone of it.
                AddCachedPublicExpense(publicExpense)

                Return CType(publicExpense.Clone(), PublicExpense)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                'ログ出力
                LogUtil.WriteLog(ex)
                'ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)
            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 有効期間内の公費情報を取得するメソッド
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>有効期間内の公費情報(該当なしの場合はnull)</returns>
        ''' <remarks>
        ''' 返されるオブジェクトは、キャッシュに含まれるものなので操作すると
        ''' データの不整合とキャッシュの不整合を同時に引き起こす。
        ''' </remarks>
        Private Function GetCachedPublicExpense(ByVal lawNo As String, ByVal yyyymm As String) As PublicExpense

            ' Searches the law number's history in list order and returns the first record whose
            ' start and end months enclose yyyymm, inclusive at both ends: with start "200604" and
            ' end "200903", "200903" is a hit and "200904" is not. String CompareTo gives this
            ' order for months written as digit strings of equal length.
            SyncLock cachedPublicExpenses
            ' キャッシュされていなければ null を返す
            If Not cachedPublicExpenses.ContainsKey(lawNo) Then
                ' Returning from inside SyncLock still releases the lock.
                Return Nothing
            End If

            ' 履歴を参照して該当する公費を探す
            Dim histories As IList = GetCachedPublicExpenses(lawNo)
            For Each publicExpense As PublicExpense In histories

                Dim startMonth As String = publicExpense.GetStartMonth()
                Dim endMonth As String = publicExpense.GetEndMonth()

                If startMonth.CompareTo(yyyymm) <= 0 AndAlso _
                    endMonth.CompareTo(yyyymm) >= 0 Then

                    Return publicExpense
                End If
            Next

            ' 見つからない場合
            Return Nothing
            End SyncLock

        End Function

        ''' <summary>
        ''' 公費をキャッシュに格納する。
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        ''' <remarks></remarks>
        Private Sub AddCachedPublicExpense(ByVal publicExpense As PublicExpense)

            ' 法別番号の主キー
            Dim lawNo As String = publicExpense.GetLawNo()

            ' キャッシュされていなければ
            ' 空の履歴を法別番号の主キーで登録する
            SyncLock cachedPublicExpenses
            Dim histories As IList = GetCachedPublicExpenses(lawNo)
            ' GetCachedPublicExpenses returns a new, unstored list for an unknown law number, so
            ' an empty result means the key is absent and a list holding this record is stored
            ' under it; otherwise the record is appended as another history entry.
            If histories.Count = 0 Then
                histories = New ArrayList
                histories.Add(publicExpense)
                cachedPublicExpenses.Add(lawNo, histories)
            Else
                histories.Add(publicExpense)
            End If
            End SyncLock

        End Sub

        ''' <summary>
        ''' キャッシュを更新する。
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        ''' <remarks></remarks>
        Private Sub ModifyCachePublicExpense(ByVal publicExpense As PublicExpense)

            ' 法別番号の主キー
            Dim lawNo As String = publicExpense.GetLawNo()

            ' 更新は既にキャッシュされていることを前提
            SyncLock cachedPublicExpenses
            Dim histories As IList = GetCachedPublicExpenses(lawNo)
            ' Only the first entry equal to the passed record is replaced, and the loop stops
            ' there.
            For i As Integer = 0 To histories.Count - 1

                ' 履歴を参照して、経過措置モードと開始年月の
                ' 主キーが一致する公費があれば更新する
                If CType(histories(i), PublicExpense).Equals(publicExpense) Then

                    ' A clone of the instance passed in is stored. Later changes the caller
                    ' makes to it do not appear in the cache.
                    histories(i) = CType(publicExpense.Clone(), PublicExpense)

                    Exit For
                End If

            Next
            End SyncLock

        End Sub

        ''' <summary>
        ''' キャッシュから削除する。
        ''' </summary>
        ''' <param name="publicExpense">公費</param>
        ''' <remarks></remarks>
        Private Sub RemoveCachedPublicExpense(ByVal publicExpense As PublicExpense)

            ' 法別番号の主キー
            Dim lawNo As String = publicExpense.GetLawNo()

            ' 削除は既にキャッシュされていることを前提
            SyncLock cachedPublicExpenses
            Dim histories As IList = GetCachedPublicExpenses(lawNo)
            For i As Integer = 0 To histories.Count - 1

                ' 履歴を参照して、経過措置モードと開始年月の
                ' 主キーが一致する公費があれば削除
                If CType(histories(i), PublicExpense).Equals(publicExpense) Then

                    ' Exiting right after RemoveAt keeps the index loop from going on over a list
                    ' that has just shrunk.
                    histories.RemoveAt(i)

                    ' 全世代削除された場合は
                    ' キャッシュ自体も削除する
                    If histories.Count = 0 Then
                        ' Keeps the rule that no key maps to an empty list, which
                        ' AddCachedPublicExpense relies on when it treats an empty result as an
                        ' absent key.
                        cachedPublicExpenses.Remove(lawNo)
                    End If

                    Exit For
                End If
            Next
            End SyncLock

        End Sub

        ''' <summary>
        ''' 履歴を返す。
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <returns>履歴のリスト</returns>
        ''' <remarks></remarks>
        Private Function GetCachedPublicExpenses(ByVal lawNo As String) As IList

            ' Takes no lock itself; each caller already holds the lock on cachedPublicExpenses.
            ' The Hashtable indexer yields Nothing for a missing key, and the fresh empty list
            ' returned then is not stored, so adding to it leaves the cache unchanged.
            If cachedPublicExpenses(lawNo) Is Nothing Then
                Return New ArrayList
            End If

            Return CType(cachedPublicExpenses(lawNo), IList)

        End Function

    End Class

End Namespace
