' Keeps the medical care master table (診療政策マスタ) and its version record in the database through one
' shared instance. Register, modify and remove each run a single DAO call in their own
' transaction. The query methods read over a plain connection with no transaction.
' LoadMedicalCareMaster reads a file, replaces the whole table, and stamps the version record with
' a date taken from the file name, all in one transaction. It records its progress in a shared
' load-result object. Every method opens its own connection and closes it in Finally, and maps
' failures to BusinessException message keys.
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.Loader
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.IO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master
    ''' <summary>
    ''' 診療政策マスタのデータ取得機能を提供するクラス。
    ''' </summary>
    Public Class MedicalCareMaster

        ''' <summary>
        ''' Created once when the type initialises; with the private constructor, GetInstance hands
        ''' every caller this same object, so loaded and loadResult are shared by all callers.
        ''' </summary>
        Private Shared singleton As New MedicalCareMaster
        ''' <summary>
        ''' Set to True only after a successful load commit; IsLoaded and GetLoadedDate do not read
        ''' it and ask the version record instead.
        ''' </summary>
        Private loaded As Boolean = False
        ''' <summary>
        ''' Single result object reused by every load: LoadMedicalCareMaster calls Initialize on it
        ''' and then moves it through the reading, writing, finish or error states, and
        ''' GetServiceLoadResult returns this same instance.
        ''' </summary>
        Private loadResult As New ServiceLoadResult

        Public Shared Function GetInstance() As MedicalCareMaster
            Return singleton
        End Function

        ''' <summary>
        ''' Private so that no second instance can exist besides singleton.
        ''' </summary>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 診療政策マスタへ登録する。
        ''' </summary>
        ''' <param name="medicalCare">登録する診療政策情報</param>
        ''' <remarks></remarks>
        Public Sub RegistMedicalCare(ByVal medicalCare As MedicalCare)

            ' Opened before Try, so a failure to open escapes as is, with no log, rollback or
            ' wrapping; once opened, Finally always closes it.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tran As IDbTransaction = Nothing

            Try
                tran = con.BeginTransaction()

                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                dao.InsertMedicalCare(tran, medicalCare)

                tran.Commit()

            Catch ex As DAOException
                ' DAO errors are rolled back and rethrown unchanged without logging here; any
                ' other error is rolled back, logged with the entity, and wrapped as BSN001.
                tran.Rollback()
                Throw ex
            Catch ex As Exception
                tran.Rollback()
                LogUtil.WriteLog(ex, medicalCare)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 診療政策マスタを更新する。
        ''' </summary>
        ''' <param name="medicalCare">更新情報</param>
        ''' <remarks></remarks>
        Public Sub ModifyMedicalCare(ByVal medicalCare As MedicalCare)

            ' Same transaction and error pattern as RegistMedicalCare, with UpdateMedicalCare as
            ' the single DAO call.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tran As IDbTransaction = Nothing

            Try
                tran = con.BeginTransaction()

                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                dao.UpdateMedicalCare(tran, medicalCare)

                tran.Commit()

            Catch ex As DAOException
                tran.Rollback()
                Throw ex
            Catch ex As Exception
                tran.Rollback()
                LogUtil.WriteLog(ex, medicalCare)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 診療政策マスタから削除する。
        ''' </summary>
        ''' <param name="medicalCare">削除情報</param>
        ''' <remarks></remarks>
        Public Sub RemoveMedicalCare(ByVal medicalCare As MedicalCare)

            ' Same transaction and error pattern as RegistMedicalCare, with DeleteMedicalCare as
            ' the single DAO call.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tran As IDbTransaction = Nothing

            Try
                tran = con.BeginTransaction()

                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                dao.DeleteMedicalCare(tran, medicalCare)

                tran.Commit()

            Catch ex As DAOException
                tran.Rollback()
                Throw ex
            Catch ex As Exception
                tran.Rollback()
                LogUtil.WriteLog(ex, medicalCare)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Sub

        ''' <summary>
        ''' 診療政策マスタをすべて取得する。
        ''' </summary>
        ''' <returns>診療政策リスト</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCareMaster(ByVal serviceKindCode As String) As IList

            ' Read-only, so the DAO gets the connection rather than a transaction, and nothing
            ' needs rolling back on failure.
            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                Dim medicalCares As IList = dao.FindAllMedicalCares(con, serviceKindCode)

                ' Builds a new ArrayList of the DAO's size and casts each element to MedicalCare.
                ' An element of another type raises InvalidCastException, which is logged and
                ' becomes BSN001. A zero count gives an empty list, because the loop runs from 0
                ' to -1.
                Dim ret As IList = New ArrayList(medicalCares.Count)
                For i As Integer = 0 To medicalCares.Count - 1
                    ret.Add(DirectCast(medicalCares.Item(i), MedicalCare))
                Next

                Return ret

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策マスタをすべて取得する。
        ''' </summary>
        ''' <returns>診療政策リスト</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCareMaster(ByVal serviceKindCode As String, ByVal yyyymm As String) As IList

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Same as the one-argument overload, except that the DAO narrows the rows by the
                ' yyyymm argument through FindByMedicalCares instead of returning all rows for the
                ' service kind.
                Dim medicalCares As IList = dao.FindByMedicalCares(con, serviceKindCode, yyyymm)

                Dim ret As IList = New ArrayList(medicalCares.Count)
                For i As Integer = 0 To medicalCares.Count - 1
                    ret.Add(DirectCast(medicalCares.Item(i), MedicalCare))
                Next

                Return ret

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="startDate">適用開始年月日</param>
        ''' <returns>診療政策情報</returns>
        ''' <remarks></remarks>
        Public Function GetMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal startDate As String) As MedicalCare

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Looks up the one row keyed by kind code, item code and start date; a missing row
                ' surfaces as EntityNotFoundException, which becomes BSN003.
                Dim medicalCare As MedicalCare = dao.FindByPrimaryKey(con, serviceKindCode, serviceItemCode, startDate)

                Return medicalCare

            Catch ex As DAOException
                Throw ex
            Catch ex As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN003"), ex)
            Catch ex As Exception
                ' The log text carries the item code and start date but not the service kind code.
                LogUtil.WriteLog(ex, "識別番号:" & serviceItemCode & ", 適用開始年月日:" & startDate)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策を取得する。
        ''' </summary>
        ''' <param name="serviceKindCode">サービス種類コード</param>
        ''' <param name="serviceItemCode">サービス項目コード</param>
        ''' <param name="serviceMonth">サービス提供年月</param>
        ''' <returns>診療政策情報</returns>
        ''' <remarks></remarks>
        Public Function GetInvoiceMedicalCare(ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal serviceMonth As String) As MedicalCare

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Unlike GetMedicalCare, the third key is the service month, passed to
                ' FindByMedicalCare rather than to the primary-key lookup; a missing row likewise
                ' becomes BSN003.
                Dim medicalCare As MedicalCare = dao.FindByMedicalCare(con, serviceKindCode, serviceItemCode, serviceMonth)

                Return medicalCare

            Catch ex As DAOException
                Throw ex
            Catch ex As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN003"), ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "識別番号:" & serviceItemCode & ", サービス提供年月:" & serviceMonth)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策マスタを最新化する。
        ''' </summary>
        ''' <param name="path">最新化ファイルパス</param>
        ''' <remarks></remarks>
        Public Function LoadMedicalCareMaster(ByVal path As String) As Integer

            ' Resets the shared result before each load, so a caller reading GetServiceLoadResult
            ' sees only this run's state and count.
            loadResult.Initialize()
            loadResult.SetLoadState(ServiceLoadState.STATE_READING)

            Dim medicalCares As IList = Nothing
            Try
                ' LoadMedicalCares turns every failure into BusinessException, so this one Catch
                ' marks the state as error for any read failure. No connection has been opened
                ' yet, so a bad file never touches the database.
                medicalCares = LoadMedicalCares(path)
            Catch ex As BusinessException
                loadResult.SetLoadState(ServiceLoadState.STATE_ERROR)
                Throw
            End Try

            ' Records how many rows were read from the file before any writing starts.
            loadResult.SetLoadedCount(medicalCares.Count)

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
            Dim tran As IDbTransaction = Nothing

            Try
                loadResult.SetLoadState(ServiceLoadState.STATE_WRITING)

                tran = con.BeginTransaction()

                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Deleting every row and inserting the file's rows in the same transaction means
                ' that any later failure rolls back to the previous contents rather than leaving
                ' an empty or half-filled table. The shared loadResult is passed to the insert as
                ' well.
                dao.DeleteAllMedicalCares(tran)
                Dim result As Integer = dao.InsertMedicalCares(tran, medicalCares, loadResult)

                Dim versionDAO As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                ' Reads the version row for the fixed key pair MST02/T1 with the ForUpdate variant
                ' inside the same transaction, so the date update commits or rolls back together
                ' with the table rows.
                Dim version As Version = versionDAO.FindByPrimaryKeyForUpdate(tran, "MST02", "T1")
                ' A file name shorter than eight characters makes GetFileDate throw. That error
                ' reaches the general Catch, which rolls back, logs and wraps it as BSN001.
                version.SetDataDate(GetFileDate(path))
                versionDAO.UpdateVersionManage(tran, version)
                ' loaded and the finish state are set only after Commit succeeds; every Catch sets
                ' the error state and rolls back instead.
                tran.Commit()
                loaded = True

                loadResult.SetLoadState(ServiceLoadState.STATE_FINISH)

                Return result

            Catch ex As EntityNotFoundException
                ' A missing version row ends the load with BSN007 after rollback, so the table
                ' deletion and inserts are undone too.
                loadResult.SetLoadState(ServiceLoadState.STATE_ERROR)
                tran.Rollback()
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), ex)

            Catch ex As DAOException
                loadResult.SetLoadState(ServiceLoadState.STATE_ERROR)
                tran.Rollback()
                Throw ex

            Catch ex As Exception
                loadResult.SetLoadState(ServiceLoadState.STATE_ERROR)
                tran.Rollback()
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' サービスのロード状態を返す。
        ''' </summary>
        ''' <returns>ロード状態</returns>
        ''' <remarks></remarks>
        Public Function GetServiceLoadResult() As ServiceLoadResult
            ' Returns the shared instance itself, so its state changes as later loads run.
            Return loadResult
        End Function

        ''' <summary>
        ''' 診療政策マスタが最新化されているか返す。
        ''' </summary>
        ''' <returns>True:ロード済み</returns>
        ''' <remarks></remarks>
        Public Function IsLoaded() As Boolean

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                ' Answers from the stored version record rather than the loaded field, so a table
                ' loaded in an earlier run still counts.
                Dim version As Version = dao.FindByPrimaryKey(con, "MST02", "T1")

                ' True exactly when the stored data date is non-empty; if GetDataDate returns
                ' Nothing, the call raises an exception that is logged and wrapped as BSN001.
                If Not version.GetDataDate().Equals("") Then
                    Return True

                Else
                    Return False

                End If

            Catch ex As DAOException
                Throw ex
            Catch ex As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "オブジェクトID:" & "MST02" & ", オブジェクト区分:" & "T1")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策マスタの最新化データの作成日付を返す。
        ''' </summary>
        ''' <returns>最新化データの作成日付</returns>
        ''' <remarks></remarks>
        Public Function GetLoadedDate() As String

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IVersionManageMasterDAO = ControlMasterDAOFactory.GetVersionManageMasterDAO()
                Dim version As Version = dao.FindByPrimaryKey(con, "MST02", "T1")

                ' Returns the date string that GetFileDate produced at the last committed load, as
                ' stored in the version record.
                Return version.GetDataDate()

            Catch ex As DAOException
                Throw ex
            Catch ex As EntityNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN007"), ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "オブジェクトID:" & "MST02" & ", オブジェクト区分:" & "T1")
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' デバッグ用
        ''' </summary>
        ''' <value></value>
        ''' <remarks></remarks>
        Public Function GetCountOfMedicalCare() As Integer

            Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

            Try
                Dim dao As IMedicalCareMasterDAO = MasterDAOFactory.GetMedicalCareMasterDAO()
                ' Returns the DAO's row count directly, with the same error mapping as the other
                ' read methods.
                Return dao.GetCount(con)

            Catch ex As DAOException
                Throw ex
            Catch ex As Exception
                LogUtil.WriteLog(ex, Nothing)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)

            Finally
                If con IsNot Nothing Then
                    con.Close()
                End If
            End Try
        End Function

        ''' <summary>
        ''' 診療政策情報を読み込む。
        ''' </summary>
        ''' <param name="path">診療政策情報ファイルパス</param>
        ''' <returns>診療政策情報リスト</returns>
        ''' <remarks></remarks>
        Private Function LoadMedicalCares(ByVal path As String) As IList
            Try
                ' Each failure kind gets its own message key: a missing file gives BSN004,
                ' InvalidFileException gives BSN005, InvalidCsvDataException gives BSN006, and
                ' anything else is logged with the path and wrapped as BSN001.
                Dim loader As IMedicalCareMasterFileLoader = FileLoaderFactory.GetMedicalCareMasterFileLoader()
                Dim medicalCares As IList = loader.Load(path)
                Return medicalCares

            Catch ex As FileNotFoundException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN004"), ex)
            Catch ex As InvalidFileException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN005"), ex)
            Catch ex As InvalidCsvDataException
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN006"), ex)
            Catch ex As Exception
                LogUtil.WriteLog(ex, "ファイルパス:" & path)
                Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
            End Try
        End Function

        ''' <summary>
        ''' ファイル名からデータ作成年月日yyyyMMddを返す。
        ''' </summary>
        ''' <param name="filePath">ファイル名</param>
        ''' <returns>データ作成年月日</returns>
        ''' <remarks></remarks>
        Private Function GetFileDate(ByVal filePath As String) As String
            Dim fileName As String = Path.GetFileName(filePath)
            ' Takes the six characters after the first two of the bare file name and prefixes
            ' "20". For example, a path ending in "MC240401.csv" gives "240401" and then
            ' "20240401". The name must have at least eight characters, or Substring throws
            ' ArgumentOutOfRangeException.
            Return "20" & fileName.Substring(2, 6)
        End Function
    End Class
End Namespace
