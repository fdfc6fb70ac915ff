' Maintains the master of items billed outside insurance: single-row register, update and delete,
' list and key lookups, and a bulk reload from a file. Each public method opens its own
' connection, works through the DAO from MasterDAOFactory and closes the connection in Finally;
' writes run in a transaction that is committed or rolled back. DAOException passes through
' unchanged, while other failures are logged and wrapped in a BusinessException with a UI message.
' The single instance keeps the latest bulk load's progress in loadResult, and the version row
' keyed by "MST02" and "T1" holds that load's data date, read back by IsLoaded and GetLoadedDate.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports Business.Master.TO
Imports DAO
Imports Business.Master.DAO
Imports Business.Master.Loader
Imports Util.Logger
Imports Util.Resource
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.TO

Namespace Business.Master

    ''' <summary>
    ''' Every caller shares one instance through the shared singleton field, so the load progress in
    ''' loadResult is common to all of them.
    ''' </summary>
    Public Class MedicalCareMaster

#Region "フィールド"

        ''' <summary>ロード処理済フラグ</summary>
        ''' <remarks></remarks>
        Private loaded As Boolean = False
        ''' <summary>ロード結果</summary>
        ''' <remarks></remarks>
        Private loadResult As New ServiceLoadResult

#End Region

        ''' <summary>
        ''' Created once when the type is initialized; with the private constructor below,
        ''' GetInstance is the only way to reach an instance.
        ''' </summary>
        Private Shared singleton As New MedicalCareMaster
        ''' <summary>
        ''' ファクトリメソッド(シングルトンパターン)
        ''' </summary>
        ''' <returns>このクラスのインスタンス</returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As MedicalCareMaster
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ(シングルトンパターン)
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

#Region "ビジネスロジック"

#Region "保険外請求項目マスタメンテナンス"

        ''' <summary>
        ''' 保険外請求項目を１件登録する。
        ''' </summary>
        ''' <param name="medicalCare">登録する保険外請求項目情報(主キー項目を含む)</param>
        ''' <remarks></remarks>
        Public Sub RegistMedicalCare(ByVal medicalCare As MedicalCare)

            ' The connection is opened before Try, so if opening fails nothing is rolled back or
            ' closed here and the exception from ConnectionFactory reaches the caller as it is.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                ' The insert runs on the transaction rather than the bare connection, so the
                ' commit below or a rollback in the catch blocks decides whether the row stays.
                MasterDAOFactory.GetMedicalCareMasterDAO().InsertMedicalCare(trans, medicalCare)

                trans.Commit()

            Catch ex As DAOException
                ' トランザクションロールバック
                trans.Rollback()
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' トランザクションロールバック
                trans.Rollback()
                ' ログ出力
                LogUtil.WriteLog(ex, medicalCare)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                ' Finally runs after a commit, after a rollback and while a wrapped exception is
                ' propagating, so the connection opened above is closed on every path out of the
                ' Try.
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 保険外請求項目を１件更新する。
        ''' </summary>
        ''' <param name="medicalCare">更新する保険外請求項目情報(主キー項目を含む)</param>
        ''' <remarks></remarks>
        Public Sub ModifyMedicalCare(ByVal medicalCare As MedicalCare)

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                ' Same transaction and error handling as RegistMedicalCare: a DAOException is
                ' rethrown unchanged, and anything else is logged together with the entity and
                ' replaced by the EKB001 business message.
                MasterDAOFactory.GetMedicalCareMasterDAO().UpdateMedicalCare(trans, medicalCare)

                trans.Commit()

            Catch ex As DAOException
                ' トランザクションロールバック
                trans.Rollback()
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' トランザクションロールバック
                trans.Rollback()
                ' ログ出力
                LogUtil.WriteLog(ex, medicalCare)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 保険外請求項目を１件削除する。
        ''' </summary>
        ''' <param name="medicalCare">削除する保険外請求項目情報(主キー項目を含む)</param>
        ''' <remarks></remarks>
        Public Sub RemoveMedicalCare(ByVal medicalCare As MedicalCare)

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                trans = conn.BeginTransaction()

                ' Deletion follows the same pattern, so a failed delete is rolled back and the row
                ' stays.
                MasterDAOFactory.GetMedicalCareMasterDAO().DeleteMedicalCare(trans, medicalCare)

                trans.Commit()

            Catch ex As DAOException
                ' トランザクションロールバック
                trans.Rollback()
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' トランザクションロールバック
                trans.Rollback()
                ' ログ出力
                LogUtil.WriteLog(ex, medicalCare)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Sub

        ''' <summary>
        ''' 保険外請求項目マスタ情報を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <returns>取得した保険外請求項目情報</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCareMaster(ByVal serviceKindCode As String) As IList

            ' Reads need no transaction, so the DAO is handed the open connection directly.
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim medicalCares As IList = MasterDAOFactory.GetMedicalCareMasterDAO().FindAllMedicalCares(conn, serviceKindCode)
                ' Copies the DAO's list into a new ArrayList sized to its count, casting each
                ' element to MedicalCare; an element of another type raises InvalidCastException,
                ' which the general catch turns into EKB001, and an empty DAO result gives an
                ' empty list.
                Dim result As IList = New ArrayList(medicalCares.Count)
                For i As Integer = 0 To medicalCares.Count - 1
                    result.Add(CType(medicalCares(i), MedicalCare))
                Next
                Return result

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 年月をキーに、一意に決定する保険外請求項目マスタ情報を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="yyyymm">有効年月(年月日の年月部分のみ)</param>
        ''' <returns>有効年月に該当する保険外請求項目情報</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCareMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' Same copy and error handling as the overload above, except the DAO filters by
                ' the validity month yyyymm as well as the service kind code.
                Dim medicalCares As IList = MasterDAOFactory.GetMedicalCareMasterDAO().FindByMedicalCares(conn, serviceKindCode, yyyymm)
                Dim result As IList = New ArrayList(medicalCares.Count)
                For i As Integer = 0 To medicalCares.Count - 1
                    result.Add(CType(medicalCares(i), MedicalCare))
                Next
                Return result

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタを１件取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">識別番号</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>取得した保険外請求項目情報</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As MedicalCare

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' Looks up by the full key of service kind, item code and start date; a missing
                ' row arrives as EntityNotFoundException and becomes the EKB003 message without
                ' being logged, while other non-DAO failures are logged with the item code and
                ' start date and become EKB001.
                Return MasterDAOFactory.GetMedicalCareMasterDAO().FindByPrimaryKey(conn, serviceKindCode, serviceItemCode, startDate)

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As EntityNotFoundException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB003").GetMessage(), ex)

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex, "識別番号:" & serviceItemCode & ", 適用開始年月日:" & startDate)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタを１件取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">識別番号</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <returns>取得した保険外請求項目情報</returns>
        ''' <remarks>
        ''' 開始・終了年月は月初の日として扱われる点に注意すること。
        ''' </remarks>
        Public Function GetInvoiceMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As MedicalCare

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' Unlike GetMedicalCare, the DAO is given the service month instead of an exact
                ' start date, so the row is chosen by month; not-found and other errors map to
                ' EKB003 and EKB001 in the same way.
                Return MasterDAOFactory.GetMedicalCareMasterDAO().FindByMedicalCare(conn, serviceKindCode, serviceItemCode, serviceMonth)

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As EntityNotFoundException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB003").GetMessage(), ex)

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex, "識別番号:" & serviceItemCode & ", サービス提供年月:" & serviceMonth)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタファイルを読み込む。
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <returns>読み込んだ件数</returns>
        ''' <remarks></remarks>
        Public Function LoadMedicalCareMaster(ByVal path As String) As Integer

            ' ロード結果を初期化する
            loadResult.Initialize()
            ' The result is reset and its state set before the file is read, so
            ' GetServiceLoadResult shows progress at once. A file error is thrown before the Try
            ' block below, so the state is then set to STATE_TRANSACTION_ABORTED.
            loadResult.SetLoadState(ServiceLoadState.STATE_LOADING_FILE)

            ' ファイルを読み込む
            Dim medicalCares As IList = Nothing
            ' The whole file is read before any connection is opened, so a missing or bad file
            ' fails without touching the table; LoadMedicalCares has already turned file errors
            ' into BusinessException, and the bare Throw passes that on unchanged.
            Try
                medicalCares = LoadMedicalCares(path)
            Catch
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTION_ABORTED)
                Throw
            End Try

            ' レスポンス用に読みこみ件数を設定する
            loadResult.SetLoadedCount(medicalCares.Count)

            ' コネクションを開始する
            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim trans As IDbTransaction = Nothing

            Try
                ' From here every exit path sets either STATE_TRANSACTION_COMPLETED or
                ' STATE_TRANSACTION_ABORTED, so a caller polling GetServiceLoadResult sees
                ' LOADING_FILE, then TRANSACTING, then one final state.
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTING)

                ' トランザクションを開始する
                trans = conn.BeginTransaction()

                ' 全てのデータを削除する
                Dim medicalCareMasterDAO As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Deleting every row and inserting the file's rows in the same transaction makes
                ' the reload all or nothing: if any later step fails, the rollback restores the
                ' previous contents. The insert DAO also receives the shared loadResult together
                ' with the rows.
                medicalCareMasterDAO.DeleteAllMedicalCares(trans)

                ' 削除完了後、ロードした件数を登録する
                Dim result As Integer = medicalCareMasterDAO.InsertMedicalCares(trans, medicalCares, loadResult)

                ' データ年月を更新する
                Dim versionManageMasterDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                ' The version row is read with the ForUpdate variant inside the same transaction,
                ' given a new data date and written back, so the date changes only when the new
                ' rows are committed with it.
                Dim versionManage As Version = versionManageMasterDAO.FindByPrimaryKeyForUpdate(trans, "MST02", "T1")
                ' Any exception from GetFileDate occurs inside the transaction, so it rolls back
                ' the delete and insert above and ends as EKB001.
                versionManage.SetDataDate(GetFileDate(path))
                versionManageMasterDAO.UpdateVersionManage(trans, versionManage)

                ' コミットする
                trans.Commit()

                ' マスタが読み込まれたフラグを設定する
                loaded = True

                ' Reached only after Commit returns; if Commit throws, the general catch marks the
                ' load aborted instead and loaded keeps its earlier value.
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTION_COMPLETED)

                ' Returns the count reported by InsertMedicalCares; the loaded count in loadResult
                ' was set earlier from the number of rows read from the file.
                Return result

            Catch ex As EntityNotFoundException
                ' ビジネス例外をスロー
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTION_ABORTED)
                ' トランザクションロールバック
                trans.Rollback()
                ' The state is set to aborted before the rollback, and EKB007 is the same message
                ' IsLoaded and GetLoadedDate give when the version lookup finds no entity.
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), ex)

            Catch ex As DAOException
                ' トランザクションロールバック
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTION_ABORTED)
                trans.Rollback()
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' トランザクションロールバック
                loadResult.SetLoadState(ServiceLoadState.STATE_TRANSACTION_ABORTED)
                trans.Rollback()
                ' ログ出力
                LogUtil.WriteLog(ex)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタファイルの読み込み状態を取得する。
        ''' </summary>
        ''' <returns>アップロード状況</returns>
        ''' <remarks></remarks>
        Public Function GetServiceLoadResult() As ServiceLoadResult
            ' Returns the field itself rather than a copy, so a holder sees the state change while
            ' a load proceeds, and the next LoadMedicalCareMaster call reinitializes this same
            ' object.
            Return loadResult
        End Function

        ''' <summary>
        ''' 保険外請求項目マスタが読み込まれているかを返す。
        ''' </summary>
        ''' <returns>読み込まれていることを表すフラグ</returns>
        ''' <remarks></remarks>
        Public Function IsLoaded() As Boolean

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' The answer comes from the version row in the database, not from the loaded
                ' field, and any non-empty data date counts as loaded; a missing row becomes
                ' EKB007, and a data date of Nothing makes Equals throw, which ends as EKB001.
                Dim version As Version = ControlMasterDAOFactory.GetVersionManageMasterDAO().FindByPrimaryKey(conn, "MST02", "T1")
                Return Not version.GetDataDate().Equals("")

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As EntityNotFoundException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), ex)

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex, "オブジェクトID:" & "MST02" & ", オブジェクト区分:" & "T1")
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタがロードされた日付を返す。
        ''' </summary>
        ''' <returns>ロードされた日付</returns>
        ''' <remarks></remarks>
        Public Function GetLoadedDate() As String

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim version As Version = ControlMasterDAOFactory.GetVersionManageMasterDAO().FindByPrimaryKey(conn, "MST02", "T1")
                ' Returns the data date as stored in the version row, which LoadMedicalCareMaster
                ' fills from GetFileDate.
                Return version.GetDataDate()

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As EntityNotFoundException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB007").GetMessage(), ex)

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex, "オブジェクトID:" & "MST02" & ", オブジェクト区分:" & "T1")
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        ''' <summary>
        ''' 保険外請求項目マスタの件数を返す。
        ''' </summary>
        ''' <returns>件数</returns>
        ''' <remarks></remarks>
        Public Function GetCountOfMedicalCare() As Integer

            Dim conn As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                ' No transaction or cache is involved, so the count is read from the database on
                ' every call.
                Return MasterDAOFactory.GetMedicalCareMasterDAO().GetCount(conn)

            Catch ex As DAOException
                ' システム例外
                Throw ex

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            Finally
                If Not conn Is Nothing Then
                    conn.Close()
                End If
            End Try

        End Function

        '/**
        ' * 保険外請求項目データを読み込む。
        ' * @param path ファイルパス
        ' * @return 保険外請求項目データのリスト
        ' * @throws BusinessException ファイル読込に関する例外
        ' */
        ''' <summary>
        ''' 保険外請求項目マスタのデータを読み込む。
        ''' </summary>
        ''' <param name="path">ファイルパス</param>
        ''' <returns>保険外請求項目マスタデータ</returns>
        ''' <remarks></remarks>
        Private Function LoadMedicalCares(ByVal path As String) As IList

            Try

                ' Each file error gets its own message: a missing file EKB004, an invalid file
                ' EKB005, bad CSV data EKB006; anything else is logged with the path and becomes
                ' EKB001. No connection is involved here, so nothing needs rolling back.
                Return FileLoaderFactory.GetMedicalCareMasterFileLoader().Load(path)

            Catch ex As FileNotFoundException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB004").GetMessage(), ex)

            Catch ex As InvalidFileException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB005").GetMessage(), ex)

            Catch ex As InvalidCsvDataException
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB006").GetMessage(), ex)

            Catch ex As Exception
                ' ログ出力
                LogUtil.WriteLog(ex, "ファイルパス:" & path)
                ' ビジネス例外をスロー
                Throw New BusinessException( _
                    UIMessageResource.GetInstance().GetUIMessage("EKB001").GetMessage(), ex)

            End Try

        End Function

        '/**
        ' * ファイル名に含まれる年月を返す
        ' * @param filePath ファイルパス
        ' * @return 年月(西暦YYYYMM)
        ' */
        ''' <summary>
        ''' 保険外請求項目マスタファイルに含まれる年月を返す。
        ''' </summary>
        ''' <param name="filePath">ファイルパス</param>
        ''' <returns>年月(yyyymm)</returns>
        ''' <remarks></remarks>
        Private Function GetFileDate(ByVal filePath As String) As String

            Dim name As String = Path.GetFileName(filePath)
            ' Strips the directories, takes the six characters after the first two of the file
            ' name and prefixes "20"; a name whose characters at positions 2 to 7 are "210401"
            ' gives "20210401". A name shorter than eight characters makes Substring throw
            ' ArgumentOutOfRangeException.
            Return "20" & name.Substring(2, 6)

        End Function

#End Region

#End Region

    End Class

End Namespace
