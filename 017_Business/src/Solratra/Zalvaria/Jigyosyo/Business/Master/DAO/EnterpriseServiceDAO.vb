' Reads and writes the T1MST05 service master table, and reads the T1MST06 sample table, over
' OleDb. It converts rows into EnterpriseService objects and converts those objects back into
' positional '?' parameters. Each public method builds its statement text with a private
' Create...Sql builder, adds OleDbParameter objects in placeholder order with a matching
' Set...Parameters routine, runs the command, and maps rows with an Assemble... routine. Lookups
' take an open IDbConnection, while writes take an IDbTransaction and leave commit or rollback to
' the caller. Rows under insurance number '000000' form the common master that several lookups
' fall back to.
Imports System.Text
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Solratra.Zalvaria.Jigyosyo.Business.Master.DAO
    ''' <summary>
    ''' 総合事業サービス情報 DAO実装
    ''' </summary>
    ''' <remarks></remarks>
    Public Class EnterpriseServiceDAO
        Implements IEnterpriseServiceMasterDAO

        '単一インスタンス
        Private Shared singleton As EnterpriseServiceDAO = New EnterpriseServiceDAO()

        ''' <summary>
        ''' DAOのインスタンスを返します。
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function GetInstance() As EnterpriseServiceDAO
            ' The one instance is created with the class and returned on every call; the class has
            ' no instance fields, so every method works only from its arguments and the database.
            Return singleton
        End Function

        ''' <summary>
        ''' プライベートコンストラクタ：単一インスタンス保証のため
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' 総合事業サービスマスタ情報を検索します。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="insuranceNo"></param>
        ''' <returns></returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseService(ByRef con As IDbConnection,
        ByVal serviceKindCode As String,
        ByVal serviceItemCode As String,
        ByVal yyyymm As String,
        ByVal insuranceNo As String) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseService

            '検索用SQLを生成
            Dim query As String = CreateFindEnterpriseServiceSql()

            ' Only OleDbException is caught below; any other exception raised by the command or by
            ' the row mapping leaves the method as is, without the log entry or the DAOException
            ' wrapping.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' The SQL compares DB_PWI_BAN with a six-character number, so an eight-character
                ' number is cut to its last six ('12345678' gives Substring(2, 6) = '345678') and
                ' a six-character one is bound unchanged. Appending '01' to the six-digit yyyymm
                ' gives the first day of that month, which fills both date placeholders.
                If insuranceNo.Length = 8 Then
                    'パラメータの設定
                    SetFindEnterpriseServiceParameters(command, yyyymm & "01", serviceKindCode, serviceItemCode, insuranceNo.Substring(2, 6))
                ElseIf insuranceNo.Length = 6 Then
                    'パラメータの設定
                    SetFindEnterpriseServiceParameters(command, yyyymm & "01", serviceKindCode, serviceItemCode, insuranceNo)
                End If


                Dim dataReader As IDataReader = Nothing

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果がない時
                Dim result As EnterpriseService = Nothing
                ' Only the first row the provider returns is mapped, because Exit While leaves the
                ' loop after it; with no row the result stays Nothing, which the caller has to
                ' test for.
                While dataReader.Read()
                    result = AssembleEnterpriseService(dataReader)
                    Exit While
                End While

                dataReader.Close()
                command.Dispose()

                Return result

            Catch ex As OleDb.OleDbException
                '入力パラメーターをログ出力用に整形
                Dim paramString As String = "提供年月:" & yyyymm

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                ' The caller receives DAOException with the DAO002 message and the original
                ' OleDbException as inner exception; yyyymm appears only in the log text.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 事業所が指定した総合事業サービスの中からサービスマスタ情報を検索します。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="yyyymm"></param>
        ''' <param name="serviceKind"></param>
        ''' <param name="officeSearchCondition"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <returns></returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceMaster(ByRef con As IDbConnection,
            ByVal yyyymm As String,
            ByVal serviceKind As ServiceKind,
            ByVal officeSearchCondition As ServiceMasterSearchCondition,
            ByVal optionSearchCondition As ServiceMasterOptionSearchCondition
        ) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceMaster

            'サービスマスタ情報検索用SQLを生成
            Dim query As String = CreateFindCareServicesSql()

            ' CreateFindCareServicesSql filters on DB_MSTTNU_KBN and DB_MSTSBT_KBN and orders by
            ' kind code, item code and start date descending, so the rows of one kind and item
            ' arrive newest period first.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim dataReader As IDataReader = Nothing
                Dim carelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    ' Every row is mapped through AssembleEnterpriseService and kept in query
                    ' order; an empty result gives an empty ArrayList, not Nothing.
                    Dim sItem As EnterpriseService = AssembleEnterpriseService(dataReader)
                    carelist.Add(sItem)
                End While

                dataReader.Close()
                command.Dispose()

                Return carelist

            Catch ex As OleDb.OleDbException
                '入力パラメーターをログ出力用に整形
                Dim paramString As String = "提供年月:" & yyyymm

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' 総合事業サービスマスタを検索する
        ''' </summary>
        ''' <param name="enterpriseCondition"></param>
        ''' <returns></returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceMaster(ByRef con As IDbConnection,
            ByVal enterpriseCondition As EnterpriseService) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceMaster

            ' The statement text depends on the condition. An empty general-service category makes
            ' the query match rows whose DB_SOSVSCLS_KBN is NULL. Otherwise the builder appends
            ' one '?' for the category. DB_MSTSBT_KBN is fixed at '5' in both cases.
            Dim query As String = CreateFindAllEnterpriseServiceSql(enterpriseCondition)

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' Adds the category value as the single parameter, the one the builder's '?'
                ' receives when the category is not empty.
                SetFindEnterpriseServiceParameters(command, enterpriseCondition)

                Dim dataReader As IDataReader = Nothing
                Dim carelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    ' AssembleCompleteEnterpriseService reads the same columns into the same
                    ' setters as AssembleEnterpriseService, so the objects returned here carry
                    ' every stored field.
                    Dim sItem As EnterpriseService = AssembleCompleteEnterpriseService(dataReader)
                    carelist.Add(sItem)
                End While

                dataReader.Close()
                command.Dispose()

                Return carelist

            Catch ex As OleDb.OleDbException
                ' The condition's ToString text goes into the log so the failing search can be
                ' identified.
                Dim paramString As String = "総合事業サービス取得失敗:" &
                                enterpriseCondition.ToString()

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try

        End Function

        ''' <summary>
        ''' 総合事業サービスマスタに登録します。
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="enterpriseService"></param>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Sub InsertEnterpriseService(ByRef tx As IDbTransaction,
            ByVal enterpriseService As EnterpriseService) Implements IEnterpriseServiceMasterDAO.InsertEnterpriseService

            'サービスマスタ情報登録用SQLを生成
            Dim query As String = CreateInsertEnterpriseServiceSql()

            Try
                ' The command is created on the transaction's own connection; nothing is committed
                ' here, so the caller's transaction decides whether the new row stays.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = query
                ' Enlisting the command in the transaction is required, because OleDb refuses to
                ' execute a command without a transaction on a connection that has a pending local
                ' transaction.
                command.Transaction = tx

                'パラメータの設定
                SetInsertParameters(command, enterpriseService)

                '登録の実行
                command.ExecuteNonQuery()

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, enterpriseService)
                ' The whole EnterpriseService is handed to the logger so the row that failed, for
                ' example on a duplicate of the four key columns, can be identified.
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Sub

        ''' <summary>
        ''' 総合事業サービスマスターを更新します。
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="enterpriseCondition"></param>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.EntityNotFoundException">
        '''     更新対象の行が見つからない場合
        ''' </exception>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Sub UpdateEnterpriseService(ByRef tx As IDbTransaction,
            ByVal enterpriseCondition As EnterpriseService) Implements IEnterpriseServiceMasterDAO.UpdateEnterpriseService

            'サービスマスタ情報更新用SQLを生成
            Dim query As String = CreateUpdateEnterpriseServiceSql()

            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = query
                ' The same enlistment as the insert; the update becomes visible only when the
                ' caller commits.
                command.Transaction = tx

                '更新パラメータの設定
                SetUpdateParameters(command, enterpriseCondition)

                '更新の実行
                Dim cnt As Integer = command.ExecuteNonQuery()

                '更新件数がない時
                If cnt = 0 Then
                    ' A row count of 0 means no row has this insurance number, kind, item and
                    ' start date, the four values SetUpdateParameters adds last. The handler just
                    ' below catches this exception, logs it and throws it again, so the caller
                    ' sees EntityNotFoundException, not DAOException.
                    Throw New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO003"))
                End If
            Catch ex As EntityNotFoundException
                'ログを出力し、例外を再スロー
                LogUtil.WriteLog(ex, enterpriseCondition)
                Throw ex
            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, enterpriseCondition)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 総合事業サービスマスターを削除します。
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="enterpriseCondition"></param>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Sub DeleteEnterpriseService(ByRef tx As IDbTransaction,
            ByVal enterpriseCondition As EnterpriseService) Implements IEnterpriseServiceMasterDAO.DeleteEnterpriseService

            'サービスマスタ情報削除用SQLを生成
            Dim query As String = CreateDeleteEnterpriseServiceSql()

            ' Unlike the update, the delete ignores the affected row count, so deleting a key that
            ' has no row finishes without any error.
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = query
                command.Transaction = tx

                'パラメータの設定
                SetDeleteParameters(command, enterpriseCondition)

                '削除の実行
                command.ExecuteNonQuery()

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, enterpriseCondition)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Sub

        ''' <summary>
        ''' 総合事業サービスを取得し返します。
        ''' </summary>
        ''' <param name="enterpriseCondition"></param>
        ''' <returns></returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function SelectOneEnterpriseService(ByRef con As IDbConnection,
            ByVal enterpriseCondition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.SelectOneEnterpriseService

            Dim query As String = CreateSelectOneEnterpriseServiceSql()

            ' Starts from a new, empty EnterpriseService, so when no row matches the caller
            ' receives that blank object rather than Nothing.
            Dim tempEnterPriseService As New EnterpriseService()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' The SELECT filters on the same four key columns in the same order as the DELETE,
                ' which is why SetDeleteParameters can fill its placeholders.
                SetDeleteParameters(command, enterpriseCondition)

                Dim dataReader As IDataReader = Nothing
                Dim carelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    ' Each row overwrites the previous one. With the full key in the WHERE clause
                    ' at most one row is expected; if several came back, the last one read would
                    ' be returned.
                    tempEnterPriseService = AssembleCompleteEnterpriseService(dataReader)
                End While

                dataReader.Close()
                command.Dispose()

                Return tempEnterPriseService

            Catch ex As OleDb.OleDbException
                Dim paramString As String = "総合事業サービス取得失敗" &
                                enterpriseCondition.ToString()

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 指定した総合事業（共通マスタ）サービスを取得し返します。
        ''' </summary>
        ''' <param name="enterpriseCondition"></param>
        ''' <returns></returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceForChangeType(ByRef con As IDbConnection,
            ByVal enterpriseCondition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceForChangeType

            ' Searches only common-master rows (DB_PWI_BAN '000000') of the condition's kind and
            ' item whose validity period covers the condition's start date.
            Dim query As String = CreateFindEnterpriseServiceForChangeTypeSql()

            Dim tempEnterPriseService As New EnterpriseService()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' Binds kind, item, then the start date twice, for DB_TKYSTA_YMD <= ? and
                ' DB_TKYEND_YMD >= ?. For a start date S, a row valid from A to B matches when A
                ' <= S and S <= B, both ends inclusive.
                SetFindEnterpriseServiceForChangeTypeParameters(command, enterpriseCondition)

                Dim dataReader As IDataReader = Nothing
                Dim carelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果がある時
                If dataReader.Read() Then
                    ' Only the first row is mapped; with no row the empty object created above is
                    ' returned.
                    tempEnterPriseService = AssembleCompleteEnterpriseService(dataReader)
                End If

                dataReader.Close()
                command.Dispose()

                Return tempEnterPriseService

            Catch ex As OleDb.OleDbException
                Dim paramString As String = "総合事業サービス取得失敗" &
                                enterpriseCondition.ToString()

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' サービス種類による総合事業マスターを検索します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="condition"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceByType(ByRef con As IDbConnection,
            ByVal condition As EnterpriseService) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceByType

            ' Lists common-master rows for one kind code. The SQL has no date condition and no
            ' ORDER BY, so an item with several validity periods appears once per period, in the
            ' provider's order.
            Dim query As String = CreateFindEnterpriseServiceByTypeSql()

            Dim resultList As IList
            Dim tempEnterPriseService As New EnterpriseService()
            resultList = New ArrayList()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                SetFindEnterpriseServiceForChangeTypeParameters(command, condition)

                Dim dataReader As IDataReader = Nothing
                Dim retValue As EnterpriseService = Nothing

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    tempEnterPriseService = AssembleCompleteEnterpriseService(dataReader)
                    ' The mapper creates a new object for each row, so reusing the
                    ' tempEnterPriseService variable does not change entries already added to the
                    ' list.
                    resultList.Add(tempEnterPriseService)
                End While

                dataReader.Close()
                command.Dispose()

                Return resultList

            Catch ex As OleDb.OleDbException
                ' The log text names the common-master number that the SQL hard-codes, not a
                ' caller value.
                Dim paramString As String = "保険者番号:000000"

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービス種類,項目種類による総合事業マスターを検索し返します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="condition"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceByTypeAndItem(ByRef con As IDbConnection,
            ByVal condition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceByTypeAndItem

            ' Common-master lookup by kind and item with no date condition; when several periods
            ' exist, whichever row the provider returns first is used.
            Dim query As String = CreateFindEnterpriseServiceByTypeAndItemSql()

            Dim resultList As IList
            Dim tempEnterPriseService As New EnterpriseService()
            resultList = New ArrayList()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                SetFindEnterpriseServiceForChangeTypeParameters(command, condition)

                Dim dataReader As IDataReader = Nothing
                Dim retValue As EnterpriseService = Nothing

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果がある時
                If dataReader.Read() Then
                    ' With no matching row the blank EnterpriseService created before the Try is
                    ' returned, never Nothing.
                    tempEnterPriseService = AssembleCompleteEnterpriseService(dataReader)
                End If

                dataReader.Close()
                command.Dispose()

                Return tempEnterPriseService

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, resultList)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' サービスマスタから全てのサービス項目を取得します
        ''' </summary>
        Public Function GetEnterpriseServices(ByRef con As IDbConnection) As IList Implements IEnterpriseServiceMasterDAO.GetEnterpriseServices

            ' This call has no arguments, so it resolves to the private GetEnterpriseServices
            ' overload that returns SQL text, not to this public method.
            Dim query As String = GetEnterpriseServices()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim dataReader As IDataReader
                Dim services As IList = New ArrayList()

                '検索の実行
                dataReader = command.ExecuteReader()

                ' Each row yields only kind code, item code and name through
                ' AssembleEnterpriseServices. The query orders by kind, item and start date
                ' descending, so an item with several periods appears once per period, newest
                ' first.
                While dataReader.Read()
                    Dim service As EnterpriseService = _
                            AssembleEnterpriseServices(dataReader)
                    services.Add(service)
                End While

                dataReader.Close()

                Return services
            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタからサービスマスタへコピーするサービスを取得します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="service"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindSampleService(ByRef con As System.Data.IDbConnection, ByVal service As CareService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindSampleService

            ' Reads the T1MST06 sample table, not T1MST05, for the CareService's kind and item
            ' over a period that covers its start date.
            Dim query As String = CreateFindSampleServiceByTypeAndItemSql()

            Dim resultList As IList
            Dim tempEnterPriseService As New EnterpriseService()
            resultList = New ArrayList()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' The start date of the CareService is bound twice, once for each date comparison
                ' in the four-placeholder statement.
                SetFindSampleServiceParameters(command, service)


                Dim dataReader As IDataReader = Nothing
                Dim retValue As EnterpriseService = Nothing

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果がある時
                If dataReader.Read() Then
                    ' AssembleCompleteSampleService sets only codes, dates, units and
                    ' classification flags; insurance number, name and the rate fields are left
                    ' unset on the returned object.
                    tempEnterPriseService = AssembleCompleteSampleService(dataReader)
                End If

                dataReader.Close()
                command.Dispose()

                Return tempEnterPriseService

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, resultList)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 該当する種類の総合事業マスターをカウントする
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer Implements IEnterpriseServiceMasterDAO.GetCountOfService

            Dim temp As CareService = Nothing
            ' Counts rows of one kind whose validity period contains yyyymmdd. The SQL has no
            ' DB_PWI_BAN condition, so it counts every insurance number, the common master
            ' included.
            Dim query As String = CreateGetCountOfServiceSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' The positional order is the date twice and then the kind code, matching
                ' CreateGetCountOfServiceSql.
                SetGetCountOfServiceParameters(command, yyyymmdd, serviceKindCode)

                Dim retValue As Integer = 0

                '検索の実行
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                ' COUNT(*) yields one row; GetInt32 needs the provider to hand the count back as a
                ' 32-bit integer, and retValue stays 0 only when no row is returned.
                If dataReader.Read Then
                    retValue = dataReader.GetInt32(0)
                End If

                dataReader.Close()

                Return retValue

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, temp)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 施設が実施する総合事業サービスを取得し返します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="insuranceNo"></param>
        ''' <param name="officeNo"></param>
        ''' <param name="serviceKind"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseServiceList(ByRef con As IDbConnection,
            ByVal insuranceNo As String, ByVal officeNo As String, ByVal serviceKind As String, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList Implements IEnterpriseServiceMasterDAO.GetEnterpriseServiceList
            'サービスマスタ情報検索用SQLを生成
            Dim query As String = CreateFindOfficeEnterpriseServicesSql(optionSearchCondition)
            ' CreateFindOfficeEnterpriseServicesSql and SetOfficeEnterpriseServicesParameters both
            ' branch on the same care state code. The SQL gains a fourth '?' exactly when a fourth
            ' parameter is added, so changing one without the other shifts the positional
            ' parameters.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con


                'パラメータの設定
                SetOfficeEnterpriseServicesParameters(command, insuranceNo, officeNo, serviceKind, optionSearchCondition)

                Dim dataReader As IDataReader = Nothing
                Dim enterpriseservicelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    ' The rows come from a join of T1MST05 and T2JGY02, so a dedicated mapper
                    ' reads the kind column and some classification columns under their
                    ' T05-qualified names.
                    Dim temp As EnterpriseService = AssembleOfficeEnterpriseServiceList(dataReader)
                    enterpriseservicelist.Add(temp)
                End While

                dataReader.Close()
                command.Dispose()

                Return enterpriseservicelist

            Catch ex As OleDb.OleDbException
                '入力パラメーターをログ出力用に整形(トレース用)
                Dim paramString As String =
                    "施設所在保険者番号:" & insuranceNo

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタ検索
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="insuranceNo"></param>
        ''' <param name="sSHokensyaCD"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServiceUnitage(ByRef con As IDbConnection,
        ByVal serviceKindCode As String,
        ByVal serviceItemCode As String,
        ByVal insuranceNo As String,
            ByVal sSHokensyaCD As String) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceUnitage

            '検索用SQLを生成
            Dim query As String = CreateFindEnterpriseServiceUnitageSql()

            ' Looks up one row by insurance number, kind and item, with no date filter. It
            ' searches first under the caller's insurer and, if that finds nothing, under the
            ' common master '000000'.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                'パラメータの設定
                SetFindEnterpriseServiceUnitage(command, serviceKindCode, serviceItemCode, insuranceNo, sSHokensyaCD)

                Dim dataReader As IDataReader = Nothing

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果がない時
                Dim result As EnterpriseService = Nothing
                ' As in FindEnterpriseService, only the first row returned is mapped.
                While dataReader.Read()
                    result = AssembleEnterpriseService(dataReader)
                    Exit While
                End While

                '共通マスターで再検索
                If result Is Nothing Then
                    ' The first reader is closed before the same command runs again, and
                    ' Parameters.Clear removes the earlier values. OleDb binds by position, so any
                    ' leftover parameters would sit in front of the new ones.
                    dataReader.Close()
                    command.Parameters.Clear()
                    ' An empty second code makes SetFindEnterpriseServiceUnitage bind the
                    ' insurance-number argument, here '000000', so the second search reads the
                    ' common master.
                    SetFindEnterpriseServiceUnitage(command, serviceKindCode, serviceItemCode, "000000", "")

                    '検索の実行
                    dataReader = command.ExecuteReader()

                    While dataReader.Read()
                        result = AssembleEnterpriseService(dataReader)
                        Exit While
                    End While
                End If

                dataReader.Close()
                command.Dispose()

                ' Nothing when neither the insurer's rows nor the common master contain the kind
                ' and item.
                Return result

            Catch ex As OleDb.OleDbException
                '入力パラメーターをログ出力用に整形
                Dim paramString As String = "サービス種類コード:" & serviceKindCode & "サービス項目コード:" & serviceItemCode

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' A1の行数を取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetA1Count(ByRef con As IDbConnection) As Integer Implements IEnterpriseServiceMasterDAO.GetA1Count

            ' Counts common-master rows whose kind code is A1 or A5; the statement has no
            ' placeholders, so no parameters are added.
            Dim query As String = CreateGetA1CountSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim retValue As Integer = 0

                Dim dataReader As IDataReader
                dataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                ' COUNT(*) always returns a row, so this normally reads it; 0 is returned only if
                ' the provider yields none.
                If dataReader.Read Then
                    retValue = dataReader.GetInt32(0)
                End If

                dataReader.Close()

                Return retValue

            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' AFの行数を取得する
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAFCount(ByRef con As IDbConnection) As Integer Implements IEnterpriseServiceMasterDAO.GetAFCount

            ' Same shape as GetA1Count, but over the common-master rows with kind codes A2, A6 and
            ' AF.
            Dim query As String = CreateGetAFCountSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim retValue As Integer = 0

                Dim dataReader As IDataReader
                dataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                If dataReader.Read Then
                    retValue = dataReader.GetInt32(0)
                End If

                dataReader.Close()

                Return retValue

            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)

            End Try
        End Function

        ''' <summary>
        ''' 該当するレコードを取得し返します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="hokenNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetCount(ByRef con As System.Data.IDbConnection, ByVal hokenNo As String) As Integer Implements IEnterpriseServiceMasterDAO.GetCount

            ' Counts all rows stored under one insurance number, with no date or kind condition;
            ' passing '000000' counts the common master.
            Dim query As String = CreateGetCountSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                SetFindUnitageCount(command, hokenNo)

                Dim retValue As Integer = 0

                Dim dataReader As IDataReader
                dataReader = command.ExecuteReader(CommandBehavior.SingleResult)

                If dataReader.Read Then
                    retValue = dataReader.GetInt32(0)
                End If

                dataReader.Close()

                Return retValue

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' サービスマスタに登録されている単位が適用である旨を返します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUnitsMaster(ByRef con As IDbConnection) As IList Implements IEnterpriseServiceMasterDAO.GetUnitsMaster
            ' Returns one entry per insurance number other than the common master, carrying its
            ' latest DB_TRKM_YMD and its row count, in insurance-number order.
            Dim query As String = FindUnitsMasterSql()

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim dataReader As IDataReader
                Dim unitsMasters As IList = New ArrayList()
                '検索の実行
                dataReader = command.ExecuteReader()

                While dataReader.Read()
                    ' AssembleUnitsMaster reads the aliases TRKM_YMD and CNT defined in
                    ' FindUnitsMasterSql, so renaming an alias there breaks this mapping.
                    Dim temp As EnterpriseService = AssembleUnitsMaster(dataReader)
                    unitsMasters.Add(temp)
                End While

                dataReader.Close()

                Return unitsMasters

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' 指定した保険者番号を除く、すべての保険者の選択したサービスを削除する
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="hokenNo"></param>
        ''' <remarks></remarks>
        Public Sub DeleteAllEnterpriseServices(ByRef tx As IDbTransaction,
        ByVal hokenNo As String) _
            Implements IEnterpriseServiceMasterDAO.DeleteAllEnterpriseServices
            'サービスマスタ情報削除用SQLを生成
            Dim query1 As String = CreateDeleteHokenNoEnterpriseServiceSql1()
            ' Removes the rows of one insurance number by rebuilding the table. The rows to keep
            ' are copied into T1MST05TEMP, then T1MST05 is dropped, the rows are copied back, the
            ' four-column primary key is added and the temporary table is dropped. The steps must
            ' run in this order, because the original is dropped only after the copy has
            ' succeeded.
            Dim query2 As IList = CreateDeleteHokenNoEnterpriseServiceSql2()


            ' query starts as the copy statement and is reused as the For Each variable, so when a
            ' step fails the catch logs the exact statement that was running.
            Dim query As String = query1
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = query
                command.Transaction = tx

                'パラメータの設定
                SetDeleteHokenNoParameters(command, hokenNo)

                '削除の実行
                command.ExecuteNonQuery()

                ' Only the copy statement has a placeholder; clearing keeps the hokenNo parameter
                ' from being sent with the four statements that follow.
                command.Parameters.Clear()

                ' All four statements run on the same command and therefore in the caller's
                ' transaction.
                For Each query In query2
                    command.CommandText = query
                    command.ExecuteNonQuery()
                Next
                command.Dispose()

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAOエラーをスロー
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Sub

        ''' <summary>
        ''' サービスマスタ情報を一括登録します。
        ''' </summary>
        ''' <param name="tx"></param>
        ''' <param name="enterpriseServices"></param>
        ''' <returns>処理件数</returns>
        ''' <exception cref="Solratra.Zalvaria.Jigyosyo.DAO.DAOException">
        '''     DB関連の例外が発生した場合
        ''' </exception>
        ''' <remarks></remarks>
        Public Function InsertEnterpriseServices(ByRef tx As IDbTransaction,
            ByVal enterpriseServices As IList, ByVal loadResult As ServiceLoadResult) As Integer Implements IEnterpriseServiceMasterDAO.InsertEnterpriseServices

            'サービスマスタ情報登録用SQLを生成
            Dim query As String = CreateInsertEnterpriseServiceSql()
            ' Declared outside the Try so the catch can log the row that was being inserted when
            ' the failure happened.
            Dim targetService As EnterpriseService = Nothing
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = query
                command.Transaction = tx
                Dim i As Integer = 0
                ' One command and one statement serve every row. Parameters are cleared and
                ' re-added for each row because OleDb binds the 31 '?' by position.
                For i = 0 To enterpriseServices.Count - 1
                    command.Parameters.Clear()
                    targetService = CType(enterpriseServices.Item(i), EnterpriseService)

                    'パラメータの設定
                    SetInsertEnterpriServiceParameters(command, targetService)

                    '登録の実行
                    command.ExecuteNonQuery()
                    ' Progress is reported after each successful row; for three rows
                    ' SetImportedCount receives 1, 2 and 3, so after a failure it shows how many
                    ' rows were inserted.
                    loadResult.SetImportedCount(i + 1)
                Next
                ' After a completed For loop, VB leaves i one past the last index, so this returns
                ' the number of rows inserted: 3 for three rows. For an empty list the loop body
                ' never runs, i keeps its start value 0, and 0 is returned.
                Return i

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, targetService)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタに登録されているサービスを返します
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindAllSampleService(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IEnterpriseServiceMasterDAO.FindAllSampleService
            ' Reads every T1MST06 row, with no condition and no ordering, and maps each one
            ' through AssembleCompleteSampleService.
            Dim query As String = "SELECT * FROM T1MST06 "

            Try
                Dim sampleServices As IList = New ArrayList()

                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                Dim dataReader As IDataReader

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    Dim service As EnterpriseService = AssembleCompleteSampleService(dataReader)
                    sampleServices.Add(service)
                End While

                dataReader.Close()
                command.Dispose()

                Return sampleServices

            Catch ex As OleDb.OleDbException
                LogUtil.WriteLog(ex, query)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 総合事業サービス種類で検索し、総合事業マスタリストを返却します。
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindEnterpriseServicesForSyoguksn(ByRef con As IDbConnection,
                                                          ByVal yyyymmdd As String,
                                                          ByVal serviceKindCode As String,
                                                          ByVal sSHokensyaCD As String) As IList _
            Implements IEnterpriseServiceMasterDAO.FindEnterpriseServicesForSyoguksn


            '検索用SQLを生成
            Dim query As String = CreateFindEnterpriseServicesByServiceKindSqlForSyoguksn()

            ' Returns rows of one kind and insurance number that are valid on yyyymmdd and have a
            ' DB_SYOGUKSN_KBN value.
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con


                ' Reduces an eight-character insurer code to six characters before binding, the
                ' width the other lookups bind for DB_PWI_BAN. Null, empty and six-character
                ' values pass through unchanged.
                sSHokensyaCD = getSixdigitInsureNo(sSHokensyaCD)

                'パラメータの設定
                SetFindEnterpriseServicesByServiceKindParameters(command, yyyymmdd, serviceKindCode, sSHokensyaCD)

                Dim dataReader As IDataReader = Nothing
                Dim enterpriseservicelist As IList = New ArrayList

                '検索の実行
                dataReader = command.ExecuteReader()

                '検索結果が複数行の時
                While dataReader.Read()
                    ' The full mapper is used, so each entry carries every stored field, including
                    ' DB_SYOGUKSN_KBN and DB_SYOGUKSN_TNI.
                    Dim enterprise As EnterpriseService = AssembleCompleteEnterpriseService(dataReader)
                    enterpriseservicelist.Add(enterprise)
                End While

                dataReader.Close()

                Return enterpriseservicelist

            Catch ex As OleDb.OleDbException
                '入力パラメーターをログ出力用に整形
                Dim paramString As String = "年月日:" & yyyymmdd

                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, paramString)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

        ''' <summary>
        ''' 総合事業の件数を返す
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetEnterpriseCount(ByRef con As IDbConnection) As Integer Implements IEnterpriseServiceMasterDAO.GetEnterpriseCount
            ' Counts every T1MST05 row, whatever its insurer, kind or date.
            Dim query As String =
                "SELECT COUNT(*) FROM T1MST05"

            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = query
                command.Connection = con

                ' sosyuKbn holds the row count despite its name, and stays 0 only if the provider
                ' returns no row.
                Dim sosyuKbn As Integer = 0
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read Then
                    sosyuKbn = dataReader.GetInt32(0)
                End If
                dataReader.Close()

                Return sosyuKbn

            Catch ex As OleDb.OleDbException
                'ログを出力し、DAO例外をスロー
                LogUtil.WriteLog(ex, query, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try

        End Function

#Region "SQL作成関連メソッド"

        ''' <summary>
        ''' Five placeholders, in the order insurance number, kind, item, then the same day twice;
        ''' the five-argument SetFindEnterpriseServiceParameters adds its values in this order.
        ''' </summary>
        Private Function CreateFindEnterpriseServiceSql() As String
            Dim sql As New StringBuilder()
            'SQL文生成
            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            ' Both ends of the period are inclusive, so a row whose period starts or ends exactly
            ' on the requested day still matches.
            sql.Append("    AND ( DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ) ")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' サービスマスタ情報検索用SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindCareServicesSql() As String
            ' Both classification columns are placeholders. DESC applies only to the start date,
            ' so kind and item sort ascending and the newest period of each item comes first.
            Dim query As New StringBuilder()
            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_MSTTNU_KBN = ? ")
            query.Append("    AND DB_MSTSBT_KBN = ? ")
            query.Append("ORDER BY ")
            query.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return query.ToString()
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタを検索するSQLを生成
        ''' </summary>
        ''' <param name="enterpriseCondition"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllEnterpriseServiceSql(
            ByVal enterpriseCondition As EnterpriseService) As String

            Dim query As New StringBuilder()
            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            ' '5' is the value InsertEnterpriseService and UpdateEnterpriseService write into
            ' DB_MSTSBT_KBN.
            query.Append("    DB_MSTSBT_KBN = '5' ")

            'SQL文生成
            If enterpriseCondition.GetSogoServiceCategoryType().Equals(String.Empty) Then
                ' An empty category becomes IS NULL with no placeholder, matching the insert and
                ' update setters, which store an empty category as DBNull.
                query.Append("    AND DB_SOSVSCLS_KBN IS NULL ")
            Else
                query.Append("    AND DB_SOSVSCLS_KBN = ? ")
            End If

            query.Append("ORDER BY ")
            query.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return query.ToString()
        End Function

        ''' <summary>
        ''' 総合事業サービスマスタ検索用パラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriseCondition"></param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServiceParameters(ByRef command As IDbCommand,
            ByVal enterpriseCondition As EnterpriseService)

            ' The parameter name is only a label; OleDb fills the '?' by position.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", enterpriseCondition.GetSogoServiceCategoryType()))

        End Sub

        ''' <summary>
        ''' サービスマスタ（加算・減算）登録用SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertEnterpriseServiceSql() As String

            Dim sql As New System.Text.StringBuilder()

            ' 31 columns and 31 placeholders (10 + 10 + 11). SetInsertParameters and
            ' SetInsertEnterpriServiceParameters each add 31 parameters in this column order, so a
            ' new column needs a parameter at the same position in both.
            sql.Append("INSERT INTO T1MST05 (")

            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSKMK_COD, ")
            sql.Append("    DB_TKYSTA_YMD, ")
            sql.Append("    DB_TKYEND_YMD, ")
            sql.Append("    DB_SVSRYK_KNJ, ")
            sql.Append("    DB_GSI_TNI, ")
            sql.Append("    DB_STETNI_COD, ")
            sql.Append("    DB_SGN_SUU, ")
            sql.Append("    DB_SNT_SUU, ")
            sql.Append("    DB_SKULMT_KBN, ")
            sql.Append("    DB_KYF_PER, ")
            sql.Append("    DB_RIYFTN_GAK, ")
            sql.Append("    DB_JGYJKY_KBN, ")
            sql.Append("    DB_YSN1JKY_KBN, ")
            sql.Append("    DB_YSN2JKY_KBN, ")
            sql.Append("    DB_KKHITK_KBN, ")
            sql.Append("    DB_CRE_YMD, ")
            sql.Append("    DB_TNISKB_COD, ")
            sql.Append("    DB_TBTIKKSNX_KBN, ")
            sql.Append("    DB_SUMKSIJKN_KBN, ")
            sql.Append("    DB_MSTSBT_KBN, ")
            sql.Append("    DB_SJGSARAKSN_KBN, ")
            sql.Append("    DB_SJGSSCLKSN_KBN, ")
            sql.Append("    DB_MAMGSVSKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_KBN, ")
            sql.Append("    DB_SYOGUKSN_TNI, ")
            sql.Append("    DB_SOSVSCLS_KBN, ")
            sql.Append("    DB_SOSVSCHG_KBN, ")
            sql.Append("    DB_SOHTN_KBN, ")
            sql.Append("    DB_TRKM_YMD )")
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?,")
            sql.Append("?, ?, ?, ?, ?, ?, ?, ?, ?, ?,")
            sql.Append("?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' サービスマスタ（加算・減算）更新用SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateUpdateEnterpriseServiceSql() As String

            Dim sql As New StringBuilder()

            ' 25 SET placeholders followed by the 4 key placeholders of the WHERE clause, 29 in
            ' all. An update never changes the key columns, DB_CRE_YMD or DB_TRKM_YMD.
            sql.Append("UPDATE T1MST05 SET ")

            sql.Append("    DB_TKYEND_YMD = ?, ")
            sql.Append("    DB_SVSRYK_KNJ = ?, ")
            sql.Append("    DB_GSI_TNI = ?, ")
            sql.Append("    DB_STETNI_COD = ?, ")
            sql.Append("    DB_SGN_SUU = ?, ")
            sql.Append("    DB_SNT_SUU = ?, ")
            sql.Append("    DB_SKULMT_KBN = ?, ")
            sql.Append("    DB_KYF_PER = ?, ")
            sql.Append("    DB_RIYFTN_GAK = ?, ")
            sql.Append("    DB_JGYJKY_KBN = ?, ")
            sql.Append("    DB_YSN1JKY_KBN = ?, ")
            sql.Append("    DB_YSN2JKY_KBN = ?, ")
            sql.Append("    DB_KKHITK_KBN = ?, ")
            sql.Append("    DB_TNISKB_COD = ?, ")
            sql.Append("    DB_TBTIKKSNX_KBN = ?, ")
            sql.Append("    DB_SUMKSIJKN_KBN = ?, ")
            sql.Append("    DB_MSTSBT_KBN = ?, ")
            sql.Append("    DB_SJGSARAKSN_KBN = ?, ")
            sql.Append("    DB_SJGSSCLKSN_KBN = ?, ")
            sql.Append("    DB_MAMGSVSKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_KBN = ?, ")
            sql.Append("    DB_SYOGUKSN_TNI = ?, ")
            sql.Append("    DB_SOSVSCLS_KBN = ?, ")
            sql.Append("    DB_SOSVSCHG_KBN = ?, ")
            sql.Append("    DB_SOHTN_KBN = ? ")
            ' The WHERE clause names the same four columns DeleteAllEnterpriseServices restores as
            ' the primary key, so it addresses at most one row.
            sql.Append("WHERE DB_PWI_BAN = ? AND DB_SVSSYU_COD = ? AND DB_SVSKMK_COD = ? AND DB_TKYSTA_YMD = ? ")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' サービスマスタ（加算・減算）削除用SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteEnterpriseServiceSql() As String

            Dim sql As New StringBuilder()

            'SQL文生成
            sql.Append("DELETE FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            ' The same four-key filter as the update, so one call deletes at most one period of
            ' one item.
            sql.Append("    AND DB_TKYSTA_YMD = ? ")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' Uses the same four-key filter as the DELETE, which lets SelectOneEnterpriseService reuse
        ''' SetDeleteParameters.
        ''' </summary>
        Private Function CreateSelectOneEnterpriseServiceSql() As String

            Dim sql As New StringBuilder()

            'SQL文生成
            sql.Append("SELECT * FROM T1MST05 ")
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")
            sql.Append("    AND DB_TKYSTA_YMD = ? ")

            Return sql.ToString()

        End Function

        ''' <summary>
        ''' 種類変更用サービス種類によるデータ検索SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServiceForChangeTypeSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            ' The common master is selected with the literal '000000' rather than a placeholder,
            ' so the first bound parameter is the kind code.
            query.Append("    DB_PWI_BAN = '000000' ")
            query.Append("    AND DB_SVSSYU_COD = ? ")
            query.Append("    AND DB_SVSKMK_COD = ? ")
            query.Append("    AND DB_TKYSTA_YMD <= ? ")
            query.Append("    AND DB_TKYEND_YMD >= ? ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 種類変更用サービス種類によるデータ検索用SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServiceByTypeSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_PWI_BAN = '000000' ")
            ' Only the kind code is a placeholder; there is no date or item condition.
            query.Append(" AND DB_SVSSYU_COD = ? ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 種類変更サービス項目より検索するためのSQL生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServiceByTypeAndItemSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_PWI_BAN = '000000' ")
            query.Append(" AND DB_SVSSYU_COD = ? ")
            ' Two placeholders, kind then item, with no date condition.
            query.Append(" AND DB_SVSKMK_COD = ? ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' サービスマスタから、サービス項目を取得します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function GetEnterpriseServices() As String

            ' Private, parameterless and returning SQL text, unlike the public method of the same
            ' name. Only the three selected columns are available to AssembleEnterpriseServices.
            Dim query As New StringBuilder()

            query.Append("SELECT ")
            query.Append("DB_SVSSYU_COD, ")
            query.Append("DB_SVSKMK_COD, ")
            query.Append("DB_SVSRYK_KNJ ")
            query.Append("FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_PWI_BAN = '000000' ")
            query.Append("ORDER BY ")
            query.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 加算減算サンプルサービスよりサービスを取得するSQLを生成します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindSampleServiceByTypeAndItemSql() As String

            Dim query As New StringBuilder()

            ' Four placeholders in the order kind, item, day, day, the order in which
            ' SetFindSampleServiceParameters adds them.
            query.Append("SELECT * FROM T1MST06 ")
            query.Append("WHERE ")
            query.Append("     DB_SVSSYU_COD = ? ")
            query.Append(" AND DB_SVSKMK_COD = ? ")
            query.Append(" AND DB_TKYSTA_YMD <= ? ")
            query.Append(" AND DB_TKYEND_YMD >= ? ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 該当する種類の行数を返すSQLを生成します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetCountOfServiceSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT COUNT(*) FROM T1MST05 ")
            query.Append("WHERE ")
            ' The date comes first, twice, and the kind code last, which is the order
            ' SetGetCountOfServiceParameters follows.
            query.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? ")
            query.Append("    AND DB_SVSSYU_COD = ?")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 事業所が実施している総合事業サービスを取得するSQL生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindOfficeEnterpriseServicesSql(ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As String
            Dim query As New StringBuilder()

            query.Append("SELECT  ")
            query.Append(" * ")
            query.Append(" FROM ")
            ' A comma join. The condition T05.DB_SVSSYU_COD = Y02.DB_SVSSYU_COD added below links
            ' the office's kinds to the master rows, and Y02.DB_JGS_BAN selects the office.
            query.Append(" T1MST05 T05, T2JGY02 Y02 ")
            query.Append("WHERE ")
            query.Append("    T05.DB_PWI_BAN = ? ")
            query.Append("    AND T05.DB_SVSSYU_COD = ? ")
            query.Append("    AND Y02.DB_JGS_BAN = ? ")
            'サービスコードをチェック
            query.Append("    AND T05.DB_SVSSYU_COD = Y02.DB_SVSSYU_COD ")
            'サービス形態（状態）の条件追加
            query.Append("    AND ( ")

            ' Trace for care state '06': the tail becomes AND ( T05.DB_JGYJKY_KBN = ? OR ( (any
            ' flag = '2') OR (all three state flags NULL or '0') ) ), with the last ')' added
            ' further down. Codes '12' and '13' use DB_YSN1JKY_KBN and DB_YSN2JKY_KBN. With no
            ' condition, or any other code, the tail is AND ( (any flag = '2') OR (all state flags
            ' NULL or '0') ).
            If Not optionSearchCondition Is Nothing Then
                Select Case optionSearchCondition.GetCareStateCode()
                    Case "06"
                        query.Append("    T05.DB_JGYJKY_KBN = ?  OR ( ")
                    Case "12"
                        query.Append("    T05.DB_YSN1JKY_KBN = ?  OR ( ")
                    Case "13"
                        query.Append("    T05.DB_YSN2JKY_KBN = ?  OR ( ")
                End Select
            End If
            query.Append(" (T05.DB_SJGSARAKSN_KBN = '2'   ")
            query.Append(" OR T05.DB_SJGSSCLKSN_KBN = '2'    ")
            query.Append(" OR T05.DB_MAMGSVSKSN_KBN = '2'    ")
            query.Append(" OR T05.DB_TBTIKKSNX_KBN = '2'   ) ")
            'サービス系形態（状態）のすべてがNULL・０の条件文追加
            query.Append(" OR(  (T05.DB_JGYJKY_KBN IS NULL OR T05.DB_JGYJKY_KBN = '0') ")
            query.Append(" AND (T05.DB_YSN1JKY_KBN IS NULL OR T05.DB_YSN1JKY_KBN = '0') ")
            query.Append(" AND (T05.DB_YSN2JKY_KBN IS NULL OR T05.DB_YSN2JKY_KBN = '0') )")
            ' This ')' closes the inner 'OR (' when a state code was added, and otherwise closes
            ' the 'AND (' opened above.
            query.Append(" ) ")

            If Not optionSearchCondition Is Nothing Then
                '状態指定時の括弧を閉じる
                Select Case optionSearchCondition.GetCareStateCode()
                    ' Closes the 'AND (' left open by the state-flag branch; this case list has to
                    ' match the one above exactly or the parentheses stop balancing.
                    Case "06", "12", "13"
                        query.Append(" ) ")
                End Select
            End If

            query.Append("ORDER BY ")
            query.Append("    T05.DB_SVSSYU_COD, T05.DB_SVSKMK_COD, T05.DB_TKYSTA_YMD DESC ")

            Return query.ToString()
        End Function

        ''' <summary>
        ''' 単位違い検索時に使用するためのSQL文生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindEnterpriseServiceUnitageSql() As String

            Dim sql As New StringBuilder()


            '単位違い用SQL
            sql.Append("SELECT * FROM T1MST05 ")
            ' Three placeholders, insurance number, kind and item, with no date condition, so
            ' every period of the item qualifies.
            sql.Append("WHERE ")
            sql.Append("    DB_PWI_BAN = ? ")
            sql.Append("    AND DB_SVSSYU_COD = ? ")
            sql.Append("    AND DB_SVSKMK_COD = ? ")


            Return sql.ToString()

        End Function

        Private Function CreateGetA1CountSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT COUNT(*) FROM T1MST05 ")
            query.Append("WHERE ")
            ' The tab before '=' is ordinary whitespace in the SQL text.
            query.Append("    DB_SVSSYU_COD IN ('A1','A5') AND DB_PWI_BAN" & vbTab & "= '000000' ")

            Return query.ToString()

        End Function

        Private Function CreateGetAFCountSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT COUNT(*) FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_SVSSYU_COD IN ('A2','A6','AF') AND DB_PWI_BAN = '000000' ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' 保険者番号をもとに行数を返すSQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateGetCountSql() As String

            Dim query As New StringBuilder()

            query.Append("SELECT COUNT(*) FROM T1MST05 ")
            query.Append("WHERE ")
            ' One placeholder for the insurance number; the tab is whitespace only.
            query.Append("    DB_PWI_BAN" & vbTab & "= ? ")

            Return query.ToString()

        End Function

        ''' <summary>
        ''' サービスマスタに登録されているレコードよりの最大登録日、行数を取得するSQLを生成します
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function FindUnitsMasterSql() As String

            Dim query As New StringBuilder()

            ' Groups by insurance number and exposes MAX(DB_TRKM_YMD) as TRKM_YMD and COUNT(1) as
            ' CNT, the names AssembleUnitsMaster reads. MAX ignores NULL values, so rows with no
            ' DB_TRKM_YMD do not affect it.
            query.Append("SELECT DB_PWI_BAN,")
            query.Append("       MAX(DB_TRKM_YMD) AS TRKM_YMD,")
            query.Append("       COUNT(1) AS CNT ")
            query.Append("FROM T1MST05 ")
            query.Append("WHERE ")
            query.Append("    DB_PWI_BAN <> '000000' ")
            query.Append("GROUP BY DB_PWI_BAN ")
            query.Append("ORDER BY DB_PWI_BAN ")

            Return query.ToString()
        End Function

        Private Function CreateDeleteHokenNoEnterpriseServiceSql1() As String

            Dim query As String

            ' SELECT ... INTO creates T1MST05TEMP from the rows to keep. Rows whose DB_PWI_BAN
            ' equals the parameter are left out. So are rows with a NULL DB_PWI_BAN, because NULL
            ' <> ? is never true.
            query = " SELECT * INTO T1MST05TEMP FROM T1MST05 WHERE DB_PWI_BAN <> ?"


            Return query
        End Function

        Private Function CreateDeleteHokenNoEnterpriseServiceSql2() As IList
            Dim query As String
            Dim queries As ArrayList = New ArrayList()

            ' The original table is dropped only after the copy statement has run, so its rows
            ' already sit in T1MST05TEMP.
            query = "DROP TABLE T1MST05"
            queries.Add(query)
            query = "SELECT * INTO T1MST05 FROM T1MST05TEMP "
            queries.Add(query)
            ' The table recreated by SELECT INTO gets its primary key on the four columns the
            ' update, delete and select-one statements use as their key.
            query = "ALTER TABLE T1MST05 ADD PRIMARY KEY (DB_PWI_BAN, DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD)"
            queries.Add(query)
            ' The temporary table is dropped last, once the data is back in T1MST05.
            query = "DROP TABLE T1MST05TEMP"
            queries.Add(query)

            Return queries
        End Function

        ''' <summary>
        ''' 総合事業サービス種類によるデータ検索SQLを生成
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks>Form起動時に施設所在保険者閉鎖している種類を表示しないため</remarks>
        Private Function CreateFindEnterpriseServicesByServiceKindSqlForSyoguksn() As String

            Dim query As New StringBuilder()

            query.Append("SELECT * FROM T1MST05 ")
            query.Append("WHERE ")
            ' Placeholders: the day twice, then kind and insurance number, the order
            ' SetFindEnterpriseServicesByServiceKindParameters adds them.
            query.Append("    DB_TKYSTA_YMD <= ? AND DB_TKYEND_YMD >= ? AND DB_SVSSYU_COD = ? AND DB_PWI_BAN = ? ")
            query.Append("AND DB_SYOGUKSN_KBN IS NOT NULL ")
            query.Append("ORDER BY ")
            ' DB_SYOGUKSN_KBN is the last sort key, so it orders only rows that tie on kind, item
            ' and start date.
            query.Append("    DB_SVSSYU_COD, DB_SVSKMK_COD, DB_TKYSTA_YMD DESC, DB_SYOGUKSN_KBN")

            Return query.ToString()
        End Function


#End Region

#Region "パラメータ設定関連関数"

        ''' <summary>
        ''' 総合事業サービスマスタ情報検索用パラメータを設定します。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="serviceItemCode"></param>
        ''' <param name="insuranceNo"></param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServiceParameters(ByRef command As IDbCommand,
            ByVal yyyymmdd As String, ByVal serviceKindCode As String,
            ByVal serviceItemCode As String, ByVal insuranceNo As String)

            ' Added in the SQL's placeholder order: insurance number, kind, item, then the same
            ' day for the start and end comparisons.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))

        End Sub

        ''' <summary>
        ''' サービスマスタ（加算・減算）登録用パラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertParameters(ByRef command As IDbCommand, _
        ByVal enterpriService As EnterpriseService)

            ' The single-row insert draws on three objects: the service itself, its control
            ' configuration for the supply-limit type, and its search configuration for the area
            ' and office flags.
            Dim ctlConfig As ServiceControlConfiguration = _
                                        enterpriService.GetControlConfiguration()

            Dim serviceConfig As ServiceSearchConfiguration = _
                                        enterpriService.GetSearchConfiguration()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", _
                                        enterpriService.GetInsuranceNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                         enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                                         enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                         enterpriService.GetStartDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", _
                                         enterpriService.GetEndDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", _
                                            DBUtil.ToObj(enterpriService.GetServiceName())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", _
                                            DBUtil.ToObj(enterpriService.GetUnitage())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", _
                                            DBUtil.ToObj(enterpriService.GetCalcUnit())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", _
                                            DBUtil.ToObj(enterpriService.GetLimitCount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", _
                                            DBUtil.ToObj(enterpriService.GetCalcPriod())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", _
                                            DBUtil.ToObj(ctlConfig.GetSupplyLimitType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", _
                                            DBUtil.ToObj(enterpriService.GetBenefitRate())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", _
                                            DBUtil.ToObj(enterpriService.GetUserWeightedAmount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetJigyoTaisyo())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetNeedOfSupport2())))
            ' The single-row insert always writes '1' here whatever the object holds, while the
            ' bulk insert takes the value from GetKkhitkKbn.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKHITK_KBN", "1"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_CRE_YMD", _
                                            DBUtil.ToObj(enterpriService.GetCreateYMD())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", _
                                            DBUtil.ToObj(enterpriService.GetUnitageType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", _
                                            DBUtil.ToObj(enterpriService.GetRemarksCondition())))
            ' A fixed '5', the value CreateFindAllEnterpriseServiceSql selects on.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTSBT_KBN", "5"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetOfficedivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetScaledivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetAreaivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetSyoguksn())))
            ' DB_SYOGUKSN_TNI is written only when DB_SYOGUKSN_KBN has a value; an empty code
            ' stores NULL, otherwise the unit count is converted with DBUtil.ToInt.
            If serviceConfig.GetSyoguksn().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", _
                                            DBUtil.ToInt(enterpriService.GetUnitageSyoguksn())))
            End If

            ' An empty string in any of the three general-service codes becomes DBNull, so it is
            ' stored as NULL, which the IS NULL branch of CreateFindAllEnterpriseServiceSql
            ' matches.
            If enterpriService.GetSogoServiceCategoryType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", _
                        enterpriService.GetSogoServiceCategoryType()))
            End If
            If enterpriService.GetsogoServiceChangeType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", _
                        enterpriService.GetsogoServiceChangeType()))
            End If
            If enterpriService.GetSogoRateGakuType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", _
                        enterpriService.GetSogoRateGakuType()))
            End If
            ' The single-row insert always leaves DB_TRKM_YMD NULL, so only bulk-loaded rows
            ' contribute to the MAX(DB_TRKM_YMD) that GetUnitsMaster reports.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TRKM_YMD", DBNull.Value))
        End Sub

        ''' <summary>
        ''' サービスマスタ（加算・減算）一括登録用パラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertEnterpriServiceParameters(
                                           ByRef command As IDbCommand,
                                              ByVal enterpriService As EnterpriseService)

            ' The bulk counterpart of SetInsertParameters, adding the same 31 parameters in the
            ' same order. Here DB_KKHITK_KBN, DB_MSTSBT_KBN and DB_TRKM_YMD come from the object
            ' instead of fixed values.
            Dim ctlConfig As ServiceControlConfiguration = _
                                        enterpriService.GetControlConfiguration()

            Dim serviceConfig As ServiceSearchConfiguration = _
                                        enterpriService.GetSearchConfiguration()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", _
                                        enterpriService.GetInsuranceNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                         enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                                         enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                         enterpriService.GetStartDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", _
                                         enterpriService.GetEndDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", _
                                            DBUtil.ToObj(enterpriService.GetServiceName())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", _
                                            DBUtil.ToObj(enterpriService.GetUnitage())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", _
                                            DBUtil.ToObj(enterpriService.GetCalcUnit())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", _
                                            DBUtil.ToObj(enterpriService.GetLimitCount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", _
                                            DBUtil.ToObj(enterpriService.GetCalcPriod())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", _
                                            DBUtil.ToObj(ctlConfig.GetSupplyLimitType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", _
                                            DBUtil.ToObj(enterpriService.GetBenefitRate())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", _
                                            DBUtil.ToObj(enterpriService.GetUserWeightedAmount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetJigyoTaisyo())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", _
                                            DBUtil.ToObj(enterpriService.GetNeedOfSupport2())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKHITK_KBN", _
                                            DBUtil.ToObj(enterpriService.GetKkhitkKbn())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_CRE_YMD", _
                                            DBUtil.ToObj(enterpriService.GetCreateYMD())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", _
                                            DBUtil.ToObj(enterpriService.GetUnitageType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", _
                                            DBUtil.ToObj(enterpriService.GetRemarksCondition())))
            ' The bulk insert writes whatever classification the object carries, so loaded rows
            ' need not have '5'.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTSBT_KBN", _
                                            DBUtil.ToObj(enterpriService.GetServiceKbn())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetOfficedivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetScaledivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetAreaivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_KBN", _
                                            DBUtil.ToObj(serviceConfig.GetSyoguksn())))
            ' Unlike the single-row insert and the update, the unit count is always written
            ' through DBUtil.ToInt, whether or not DB_SYOGUKSN_KBN is empty.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI",
                                      DBUtil.ToInt(enterpriService.GetUnitageSyoguksn())))

            ' Non-empty general-service codes pass through DBUtil.ToObj here, where the single-row
            ' setters pass the string directly.
            If enterpriService.GetSogoServiceCategoryType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", _
                        DBUtil.ToObj(enterpriService.GetSogoServiceCategoryType())))
            End If

            If enterpriService.GetsogoServiceChangeType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", _
                        DBUtil.ToObj(enterpriService.GetsogoServiceChangeType())))
            End If
            If enterpriService.GetSogoRateGakuType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", _
                        DBUtil.ToObj(enterpriService.GetSogoRateGakuType())))
            End If

            command.Parameters.Add(New OleDb.OleDbParameter("DB_TRKM_YMD", DBUtil.ToObj(enterpriService.GetTrkmYmd())))
        End Sub


        ''' <summary>
        ''' サービスマスタから削除するレコードを検索し参照するためのパラメータをセットします。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetDeleteParameters(ByRef command As IDbCommand, _
        ByVal enterpriService As EnterpriseService)

            ' The four key values in key order; both DeleteEnterpriseService and
            ' SelectOneEnterpriseService use this, because their statements share the WHERE
            ' clause.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", _
                                        enterpriService.GetInsuranceNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                         enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                                         enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                         enterpriService.GetStartDate()))


        End Sub

        ''' <summary>
        ''' パラメータの設定を行います。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetUpdateParameters(ByRef command As IDbCommand, _
            ByVal enterpriService As EnterpriseService)

            ' The first 25 parameters follow the SET list of CreateUpdateEnterpriseServiceSql; the
            ' four key values come last to fill its WHERE clause.
            Dim ctlConfig As ServiceControlConfiguration = _
                            enterpriService.GetControlConfiguration()
            Dim serviceConfig As ServiceSearchConfiguration = _
                            enterpriService.GetSearchConfiguration()

            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", _
                                            enterpriService.GetEndDate()))
            ' The service name is passed as GetServiceName returns it, without the DBUtil.ToObj
            ' call the inserts use.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSRYK_KNJ", _
                            enterpriService.GetServiceName()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_GSI_TNI", _
                            DBUtil.ToObj(enterpriService.GetUnitage())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_STETNI_COD", _
                            DBUtil.ToObj(enterpriService.GetCalcUnit())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SGN_SUU", _
                            DBUtil.ToObj(enterpriService.GetLimitCount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SNT_SUU", _
                            DBUtil.ToObj(enterpriService.GetCalcPriod())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SKULMT_KBN", _
                            DBUtil.ToObj(ctlConfig.GetSupplyLimitType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", _
                            DBUtil.ToObj(enterpriService.GetBenefitRate())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_RIYFTN_GAK", _
                            DBUtil.ToObj(enterpriService.GetUserWeightedAmount())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", _
                            DBUtil.ToObj(enterpriService.GetJigyoTaisyo())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", _
                            DBUtil.ToObj(enterpriService.GetNeedOfSupport1())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", _
                            DBUtil.ToObj(enterpriService.GetNeedOfSupport2())))
            ' Like the single-row insert, the update forces '1' into DB_KKHITK_KBN and, a few
            ' parameters later, '5' into DB_MSTSBT_KBN.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_KKHITK_KBN", "1"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TNISKB_COD", _
                            DBUtil.ToObj(enterpriService.GetUnitageType())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TBTIKKSNX_KBN", _
                            DBUtil.ToObj(serviceConfig.GetSpecialAreaAdder())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SUMKSIJKN_KBN", _
                            DBUtil.ToObj(enterpriService.GetRemarksCondition())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MSTSBT_KBN", "5"))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSARAKSN_KBN", _
                            DBUtil.ToObj(serviceConfig.GetOfficedivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SJGSSCLKSN_KBN", _
                            DBUtil.ToObj(serviceConfig.GetScaledivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_MAMGSVSKSN_KBN", _
                            DBUtil.ToObj(serviceConfig.GetAreaivision())))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_KBN", _
                            DBUtil.ToObj(serviceConfig.GetSyoguksn())))
            ' Same rule as the insert: no DB_SYOGUKSN_KBN value means DB_SYOGUKSN_TNI is set to
            ' NULL.
            If serviceConfig.GetSyoguksn().Equals(String.Empty) Then

                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SYOGUKSN_TNI", _
                            DBUtil.ToInt(enterpriService.GetUnitageSyoguksn())))
            End If

            If enterpriService.GetSogoServiceCategoryType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCLS_KBN", _
                        enterpriService.GetSogoServiceCategoryType()))
            End If
            If enterpriService.GetsogoServiceChangeType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOSVSCHG_KBN", _
                        enterpriService.GetsogoServiceChangeType()))
            End If
            If enterpriService.GetSogoRateGakuType().Equals(String.Empty) Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", DBNull.Value))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_SOHTN_KBN", _
                        enterpriService.GetSogoRateGakuType()))
            End If
            ' The key values follow the SET values, in the WHERE order insurance number, kind,
            ' item, start date.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", _
                                            enterpriService.GetInsuranceNo()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                            enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                            enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                            enterpriService.GetStartDate()))


        End Sub

        ''' <summary>
        ''' 種類変更画面の際のひも付け取得用パラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServiceForChangeTypeParameters(ByRef command As IDbCommand, _
        ByVal enterpriService As EnterpriseService)

            ' The start date is added twice for the 'start <= ?' and 'end >= ?' comparisons. Both
            ' parameters carry the DB_TKYSTA_YMD label, which has no effect on positional binding.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                         enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                                                     enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                                     enterpriService.GetStartDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                                     enterpriService.GetStartDate()))

        End Sub

        ''' <summary>
        ''' 総合事業サービス取得時の情報設定を行います。
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleEnterpriseServices(ByVal dataReader As IDataReader) _
                                As EnterpriseService

            ' Maps only the three columns GetEnterpriseServices selects; reading any other column
            ' here would fail against that query's result.
            Dim service As New EnterpriseService()

            service.SetServiceKindCode(
                DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))

            service.SetServiceItemCode(
                DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))

            service.SetServiceName(
                DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))

            Return service
        End Function

        ''' <summary>
        ''' サンプルサービス取得用パラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="enterpriService"></param>
        ''' <remarks></remarks>
        Private Sub SetFindSampleServiceParameters(ByRef command As IDbCommand, _
        ByVal enterpriService As CareService)

            ' The same four-value pattern as the change-type parameters, with the values read from
            ' a CareService.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                         enterpriService.GetServiceKindCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", _
                                                     enterpriService.GetServiceItemCode()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                                     enterpriService.GetStartDate()))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                                     enterpriService.GetStartDate()))
        End Sub

        ''' <summary>
        ''' 該当する種類の行数を返すためのパラメータを設定します
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <remarks></remarks>
        Private Sub SetGetCountOfServiceParameters(ByRef command As IDbCommand,
                            ByVal yyyymmdd As String, ByVal serviceKindCode As String)

            ' The day is bound for both date placeholders, then the kind code.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))

        End Sub

        ''' <summary>
        ''' オプション検索指定がある場合には、検索条件にサービス形態を絞り込む
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="insuranceNo"></param>
        ''' <param name="officeNo"></param>
        ''' <param name="serviceKind"></param>
        ''' <param name="optionSearchCondition"></param>
        ''' <remarks></remarks>
        Private Sub SetOfficeEnterpriseServicesParameters(ByRef command As IDbCommand,
            ByVal insuranceNo As String, ByVal officeNo As String,
            ByVal serviceKind As String, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition)

            ' The first three values fill the three fixed placeholders. A fourth value, always
            ' '1', is added only for care state codes '06', '12' and '13', the same cases in which
            ' the SQL builder inserts a state-flag '?'.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKind))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", officeNo))
            If Not optionSearchCondition Is Nothing Then
                Select Case optionSearchCondition.GetCareStateCode()
                    Case "06"
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_JGYJKY_KBN", "1"))
                    Case "12"
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN1JKY_KBN", "1"))
                    Case "13"
                        command.Parameters.Add(New OleDb.OleDbParameter("DB_YSN2JKY_KBN", "1"))
                End Select
            End If
        End Sub

        Private Sub SetFindEnterpriseServiceUnitage(ByRef command As IDbCommand, _
                    ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String, ByVal sSHokensyaCD As String)

            ' A second code that is empty or '000000' means the insurance-number argument is
            ' bound; any other value takes its place. ('123456', '') binds '123456', and
            ' ('123456', '654321') binds '654321'.
            If sSHokensyaCD = String.Empty OrElse sSHokensyaCD = "000000" Then
                command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
            Else
                command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", sSHokensyaCD))
            End If

            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", sSHokensyaCD))

        End Sub

        Private Sub SetDeleteHokenNoParameters(ByRef command As IDbCommand, _
        ByVal hokenNo As String)


            ' Fills the single '?' of the SELECT INTO; the statements that follow carry no
            ' parameters.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))

        End Sub

        ''' <summary>
        ''' 保険者番号をもとにレコードの行数を返す場合に必要なパラメータを設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="hokenNo"></param>
        ''' <remarks></remarks>
        Private Sub SetFindUnitageCount(ByRef command As IDbCommand, _
        ByVal hokenNo As String)

            ' The one placeholder of CreateGetCountSql, the insurance number to count.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", hokenNo))

        End Sub

#End Region

#Region "オブジェクトのマッピング関連関数"

        ''' <summary>
        ''' 総合事業サービスを取得するパラメータ設定
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="yyyymmdd"></param>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="sSHokensyaCD"></param>
        ''' <remarks></remarks>
        Private Sub SetFindEnterpriseServicesByServiceKindParameters(ByRef command As System.Data.IDbCommand, _
                                                                    ByVal yyyymmdd As String, _
                                                                    ByVal serviceKindCode As String, _
                                                                    ByVal sSHokensyaCD As String)
            ' The day twice, then kind and insurance number, matching the placeholder order of
            ' CreateFindEnterpriseServicesByServiceKindSqlForSyoguksn.
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYSTA_YMD", _
                                            yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_TKYEND_YMD", _
                                             yyyymmdd))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", _
                                           serviceKindCode))
            command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", _
                                            sSHokensyaCD))

        End Sub

        ''' <summary>
        ''' 保険者番号を先頭2桁削除する
        ''' </summary>
        ''' <param name="insureNo"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Shared Function getSixdigitInsureNo(ByVal insureNo As String) As String
            ' Null or empty input is returned unchanged, so callers can pass a missing code
            ' through.
            If String.IsNullOrEmpty(insureNo) Then
                Return insureNo
            End If
            If insureNo.Length = 6 Then
                Return insureNo
            End If
            ' Any length other than six is cut to the six characters after the first two:
            ' '12345678' becomes '345678'. Input of length eight or more is required here, since
            ' Substring(2, 6) throws ArgumentOutOfRangeException on anything shorter.
            Return insureNo.Substring(2, 6)
        End Function

        ''' <summary>
        ''' 総合事業サービスオブジェクトを生成します
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleEnterpriseService(ByVal dataReader As IDataReader) As EnterpriseService

            ' Columns are read by name, so the mapping works with SELECT * in any column order but
            ' needs every listed column in the result. The supply-limit value and the area and
            ' office flags go into the configuration objects obtained from the new service.
            Dim enterpriseSearch As New EnterpriseService()
            Dim ctlConfig As ServiceControlConfiguration = enterpriseSearch.GetControlConfiguration()
            Dim serviceConfig As ServiceSearchConfiguration = enterpriseSearch.GetSearchConfiguration()
            enterpriseSearch.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            enterpriseSearch.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            enterpriseSearch.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            enterpriseSearch.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            enterpriseSearch.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            enterpriseSearch.SetServiceName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
            enterpriseSearch.SetUnitage(DBUtil.ToInt(dataReader("DB_GSI_TNI")))
            enterpriseSearch.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
            enterpriseSearch.SetLimitCount(DBUtil.ToInt(dataReader("DB_SGN_SUU")))
            enterpriseSearch.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
            ctlConfig.SetSupplyLimitType(DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))
            ' The benefit rate is converted with DBUtil.ToShort, while the unit and amount columns
            ' use DBUtil.ToInt.
            enterpriseSearch.SetBenefitRate(DBUtil.ToShort(dataReader("DB_KYF_PER")))
            enterpriseSearch.SetUserWeightedAmount(DBUtil.ToInt(dataReader("DB_RIYFTN_GAK")))
            enterpriseSearch.SetJigyoTaisyo(DBUtil.ToStr(dataReader("DB_JGYJKY_KBN")))
            enterpriseSearch.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_YSN1JKY_KBN")))
            enterpriseSearch.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_YSN2JKY_KBN")))
            enterpriseSearch.SetCreateYMD(DBUtil.ToStr(dataReader("DB_CRE_YMD")))
            enterpriseSearch.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            serviceConfig.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))
            enterpriseSearch.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))
            serviceConfig.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
            serviceConfig.SetScaledivision(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
            serviceConfig.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))
            serviceConfig.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))
            enterpriseSearch.SetUnitageSyoguksn(DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))
            enterpriseSearch.SetSogoServiceCategoryType(DBUtil.ToStr(dataReader("DB_SOSVSCLS_KBN")))
            enterpriseSearch.SetSogoServiceChangeType(DBUtil.ToStr(dataReader("DB_SOSVSCHG_KBN")))
            enterpriseSearch.SetSogoRateGakuType(DBUtil.ToStr(dataReader("DB_SOHTN_KBN")))

            Return enterpriseSearch
        End Function

        ''' <summary>
        ''' 事業所が指定した総合事業サービスの中からサービスマスタ情報を検索します。
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleCompleteEnterpriseService(ByVal dataReader As IDataReader) As EnterpriseService

            ' Reads exactly the same columns into the same setters as AssembleEnterpriseService;
            ' keep the two in step so every lookup returns the same fields.
            Dim enterpriseSearch As New EnterpriseService()
            Dim ctlConfig As ServiceControlConfiguration = enterpriseSearch.GetControlConfiguration()
            Dim serviceConfig As ServiceSearchConfiguration = enterpriseSearch.GetSearchConfiguration()
            enterpriseSearch.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            enterpriseSearch.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            enterpriseSearch.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            enterpriseSearch.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            enterpriseSearch.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            enterpriseSearch.SetServiceName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
            enterpriseSearch.SetUnitage(DBUtil.ToInt(dataReader("DB_GSI_TNI")))
            enterpriseSearch.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
            enterpriseSearch.SetLimitCount(DBUtil.ToInt(dataReader("DB_SGN_SUU")))
            enterpriseSearch.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
            ctlConfig.SetSupplyLimitType(DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))
            enterpriseSearch.SetBenefitRate(DBUtil.ToShort(dataReader("DB_KYF_PER")))
            enterpriseSearch.SetUserWeightedAmount(DBUtil.ToInt(dataReader("DB_RIYFTN_GAK")))
            enterpriseSearch.SetJigyoTaisyo(DBUtil.ToStr(dataReader("DB_JGYJKY_KBN")))
            enterpriseSearch.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_YSN1JKY_KBN")))
            enterpriseSearch.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_YSN2JKY_KBN")))
            enterpriseSearch.SetCreateYMD(DBUtil.ToStr(dataReader("DB_CRE_YMD")))
            enterpriseSearch.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            serviceConfig.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))
            enterpriseSearch.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))
            serviceConfig.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
            serviceConfig.SetScaledivision(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
            serviceConfig.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))
            serviceConfig.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))
            enterpriseSearch.SetUnitageSyoguksn(DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))
            enterpriseSearch.SetSogoServiceCategoryType(DBUtil.ToStr(dataReader("DB_SOSVSCLS_KBN")))
            enterpriseSearch.SetSogoServiceChangeType(DBUtil.ToStr(dataReader("DB_SOSVSCHG_KBN")))
            enterpriseSearch.SetSogoRateGakuType(DBUtil.ToStr(dataReader("DB_SOHTN_KBN")))

            Return enterpriseSearch
        End Function

        ''' <summary>
        ''' サンプルサービス生成: 必要な情報を設定する
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleCompleteSampleService(ByVal dataReader As IDataReader) As EnterpriseService

            ' Sets only codes, validity dates, units and the classification flags that T1MST06
            ' supplies; the control configuration fetched here is not filled.
            Dim enterpriseSearch As New EnterpriseService()
            Dim ctlConfig As ServiceControlConfiguration = enterpriseSearch.GetControlConfiguration()
            Dim serviceConfig As ServiceSearchConfiguration = enterpriseSearch.GetSearchConfiguration()
            enterpriseSearch.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            enterpriseSearch.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            enterpriseSearch.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
            enterpriseSearch.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
            enterpriseSearch.SetUnitage(DBUtil.ToInt(dataReader("DB_GSI_TNI")))
            enterpriseSearch.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))
            serviceConfig.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))
            serviceConfig.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))
            serviceConfig.SetScaledivision(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))
            serviceConfig.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))
            serviceConfig.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))
            enterpriseSearch.SetUnitageSyoguksn(DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))
            Return enterpriseSearch
        End Function

        ''' <summary>
        ''' サービスオブジェクト生成
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleOfficeEnterpriseService(ByVal dataReader As IDataReader) As ServiceKind

            Dim kind As ServiceKind
            Dim serviceKindCode As String
            Dim kindType As ServiceType = CType(0, ServiceType)
            Dim startDate As String

            ' A DB_SVSSYUKBN_COD of '1', '2', '3' or '6' becomes the ServiceType with that number;
            ' any other value, including empty, leaves ServiceType 0.
            Dim serviceKindName As String = DBUtil.ToStr(dataReader("DB_SVSSYUKBN_COD"))
            If serviceKindName = "1" Then
                kindType = CType(1, ServiceType)
            ElseIf serviceKindName = "2" Then
                kindType = CType(2, ServiceType)
            ElseIf serviceKindName = "3" Then
                kindType = CType(3, ServiceType)
            ElseIf serviceKindName = "6" Then
                kindType = CType(6, ServiceType)
            End If
            ' The kind code is read under its T05-qualified name because the joined result can
            ' hold a kind column from both tables.
            serviceKindCode = DBUtil.ToStr(dataReader("T05.DB_SVSSYU_COD"))
            startDate = DBUtil.ToStr(dataReader("DB_TKYSTA_YMD"))

            ' The ServiceKind is built from the type, kind code and start date, and the service
            ' name is added afterwards.
            kind = New ServiceKind(kindType, serviceKindCode, startDate)

            kind.SetServiceKindName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))

            Return kind
        End Function

        ''' <summary>
        ''' 事業所が指定した総合事業サービスの中から総合事業マスタ情報を検索します。
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleOfficeEnterpriseServiceList(ByVal dataReader As IDataReader) As EnterpriseService

            Dim officeService As New EnterpriseService()

            Dim ctlConfig As ServiceControlConfiguration = _
                                    officeService.GetControlConfiguration()

            Dim serviceConfig As ServiceSearchConfiguration = _
                                    officeService.GetSearchConfiguration()

            officeService.SetInsuranceNo(
                DBUtil.ToStr(dataReader("DB_PWI_BAN")))

            ' 'T05.DB_SVSSYU_COD' picks the master's kind column over the T2JGY02 column of the
            ' same name, which the join condition shows both tables have.
            officeService.SetServiceKindCode(
                DBUtil.ToStr(dataReader("T05.DB_SVSSYU_COD")))

            officeService.SetServiceItemCode(
                DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))

            officeService.SetStartDate(
                DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))

            officeService.SetEndDate(
                DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))

            officeService.SetServiceName(
                DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))

            officeService.SetUnitage(
                DBUtil.ToInt(dataReader("DB_GSI_TNI")))

            officeService.SetCalcUnit(
                DBUtil.ToStr(dataReader("DB_STETNI_COD")))

            officeService.SetLimitCount(
                DBUtil.ToInt(dataReader("DB_SGN_SUU")))

            officeService.SetCalcPriod(
                DBUtil.ToStr(dataReader("DB_SNT_SUU")))

            ctlConfig.SetSupplyLimitType(
                DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))

            officeService.SetBenefitRate(
                    DBUtil.ToShort(dataReader("DB_KYF_PER")))

            officeService.SetUserWeightedAmount(
                DBUtil.ToInt(dataReader("DB_RIYFTN_GAK")))

            officeService.SetJigyoTaisyo(
                DBUtil.ToStr(dataReader("DB_JGYJKY_KBN")))

            officeService.SetNeedOfSupport1(
                DBUtil.ToStr(dataReader("DB_YSN1JKY_KBN")))

            officeService.SetNeedOfSupport2(
                DBUtil.ToStr(dataReader("DB_YSN2JKY_KBN")))

            officeService.SetCreateYMD(
                DBUtil.ToStr(dataReader("DB_CRE_YMD")))

            officeService.SetUnitageType(
                DBUtil.ToStr(dataReader("DB_TNISKB_COD")))

            serviceConfig.SetSpecialAreaAdder(
                DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))

            officeService.SetRemarksCondition(
                DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))

            ' These classification columns are also read with the T05 prefix, while the other
            ' columns use bare names.
            serviceConfig.SetOfficedivision(
                 DBUtil.ToStr(dataReader("T05.DB_SJGSARAKSN_KBN")))

            serviceConfig.SetScaledivision(
                 DBUtil.ToStr(dataReader("T05.DB_SJGSSCLKSN_KBN")))

            serviceConfig.SetAreadivision(
                DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))

            serviceConfig.SetSyoguksn(
                DBUtil.ToStr(dataReader("T05.DB_SYOGUKSN_KBN")))

            officeService.SetUnitageSyoguksn(
                DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))

            officeService.SetSogoServiceCategoryType(
                DBUtil.ToStr(dataReader("DB_SOSVSCLS_KBN")))

            officeService.SetSogoServiceChangeType(
                DBUtil.ToStr(dataReader("DB_SOSVSCHG_KBN")))

            officeService.SetSogoRateGakuType(
                DBUtil.ToStr(dataReader("DB_SOHTN_KBN")))

            Return officeService
        End Function

        ''' <summary>
        ''' サービスオブジェクトの生成: 選択部分の情報のみを設定する
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleUnitsMaster(ByVal dataReader As IDataReader) As EnterpriseService

            ' Fills only the insurance number, the latest load date and the row count. CNT is
            ' converted with CInt without DBUtil, and COUNT never yields NULL.
            Dim service As New EnterpriseService()

            service.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            service.SetTrkmYmd(DBUtil.ToStr(dataReader("TRKM_YMD")))
            service.SetTrkmNumBef(CInt(dataReader("CNT")))

            Return service

        End Function

#End Region

    End Class
End Namespace
