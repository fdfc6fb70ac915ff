' Provides a single shared data-access object, implementing IEnterpriseServiceMasterDAO, for
' enterprise service master rows, sample rows and unit rows. Each method gets SQL text from a
' builder, creates a command, binds values through a Set… helper and maps reader rows with an
' Assemble… helper. Reads run on the caller's connection. Writes run on the caller's transaction,
' so commit and rollback stay with the caller. An OleDbException is logged with the SQL and a
' context value, then rethrown as DaoException carrying the EKD002 message; other exceptions pass
' through unwrapped.
Imports Business.Master.TO

Imports DAO

Imports Util.Logger

Imports Util.Resource

Namespace Business.Master.DAO
	Partial Public Class EnterpriseServiceDAO
		Implements IEnterpriseServiceMasterDAO

		'シングルトンパターン
		Private Shared singleton As New EnterpriseServiceDAO
		''' <summary>
		''' Returns the one instance created when the type is initialized, so every caller shares
		''' it.
		''' </summary>
		Public Shared Function GetInstance() As EnterpriseServiceDAO
			Return singleton
		End Function
		''' <summary>
		''' Private, so GetInstance is the only way to reach the object.
		''' </summary>
		Private Sub New()
		End Sub
		''' <summary>
		''' 対象の総合事業サービスを取得する。
		''' </summary>
        Public Function FindEnterpriseService(ByRef con As IDbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal yyyymm As String, ByVal insuranceNo As String) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseService
            ' The SQL text is built before the Try, so a failure while building it is neither
            ' logged here nor wrapped in DaoException; the same holds in every method below.
            Dim sql As String = CreateFindEnterpriseServiceSql()
            Try
                ' Reads run directly on the caller's connection with no transaction attached.
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' The insurance number is cut to six characters: an eight-character value drops
                ' its first two, so 12345678 binds as 345678, and a six-character value binds as
                ' given. Any other length binds no parameters. A Nothing value raises
                ' NullReferenceException here, which the OleDbException Catch does not handle.
                If insuranceNo.Length = 8 Then
                    ' Appending 01 turns a YYYYMM month into the first day of that month before it
                    ' is bound.
                    setFindEnterpriseServiceParameters(cmd, yyyymm + "01", serviceKindCode, serviceItemCode, insuranceNo.Substring(2, 6))
                ElseIf insuranceNo.Length = 6 Then
                    setFindEnterpriseServiceParameters(cmd, yyyymm + "01", serviceKindCode, serviceItemCode, insuranceNo)
                End If
                ' Nothing, not an empty object, is what callers receive when no row matches, so
                ' they must test for it.
                Dim ret As EnterpriseService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Only the first row is mapped; Exit Do stops after it, so further matches are
                ' ignored and which row comes first depends on the SQL.
                Do While dr.Read()
                    ret = AssembleEnterpriseService(dr)
                    Exit Do
                Loop

                dr.Close()
                cmd.Dispose()

                Return ret

            Catch ex As OleDb.OleDbException
                ' The log gets the SQL plus the month as context, and the DaoException keeps the
                ' OleDbException as its inner exception so the cause stays traceable.
                Util.Logger.LogUtil.WriteLog(ex, sql, "提供年月:" + yyyymm)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 対象の総合事業サービス一覧を取得する。
		''' </summary>
        Public Function FindEnterpriseServiceMaster(ByRef con As IDbConnection, ByVal yyyymm As String, ByVal serviceKind As ServiceKind, ByVal officeSearchCondition As ServiceMasterSearchCondition, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceMaster
            ' The command runs with whatever CreateFindCareServicesSql returns and binds no
            ' parameters, so the result set is decided by that text alone.
            Dim sql As String = CreateFindCareServicesSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim ret As IList = New ArrayList

                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Every row is mapped with AssembleEnterpriseService and added in reader order; no
                ' rows gives an empty list, not Nothing.
                Do While dr.Read()
                    Dim toElem As EnterpriseService = AssembleEnterpriseService(dr)
                    ret.Add(toElem)
                Loop

                dr.Close()
                cmd.Dispose()

                Return ret

            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "提供年月:" + yyyymm)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 総合事業サービスマスタを検索する。
		''' </summary>
        Public Function FindEnterpriseServiceMaster(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceMaster

            ' The builder receives the condition object, so the statement can vary with which
            ' fields are set; SetFindEnterpriseServiceParameters must bind exactly the
            ' placeholders that text contains, in the same order, because OleDb parameters are
            ' positional.
            Dim sql As String = CreateFindAllEnterpriseServiceSql(enterpriseCondition)
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                SetFindEnterpriseServiceParameters(cmd, enterpriseCondition)
                Dim resultList As IList = New ArrayList

                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    ' Rows are mapped with AssembleCompleteEnterpriseService, the full mapping
                    ' also used by the single-record lookups below, rather than
                    ' AssembleEnterpriseService.
                    Dim toElem As EnterpriseService = AssembleCompleteEnterpriseService(dr)
                    resultList.Add(toElem)

                Loop

                dr.Close()
                cmd.Dispose()

                Return resultList

            Catch ex As OleDb.OleDbException
                ' The condition's ToString output is logged to show which search failed.
                Util.Logger.LogUtil.WriteLog(ex, sql, "総合事業サービス取得失敗:" + enterpriseCondition.ToString)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 総合事業サービスマスタを登録する。
		''' </summary>
        Public Sub InsertEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseService As EnterpriseService) Implements IEnterpriseServiceMasterDAO.InsertEnterpriseService
            Dim sql As String = CreateInsertEnterpriseServiceSql()
            Try
                ' The command is created on the transaction's connection and given the transaction
                ' explicitly, because OleDb refuses to execute a command on a connection with a
                ' pending local transaction unless its Transaction is set.
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                SetInsertParameters(cmd, enterpriseService)

                ' The affected-row count is not checked here; a constraint violation raised by the
                ' database arrives as OleDbException and leaves as DaoException.
                cmd.ExecuteNonQuery()

            Catch ex As OleDb.OleDbException
                ' The whole service object is passed to the log as context.
                Util.Logger.LogUtil.WriteLog(ex, sql, enterpriseService)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub
		''' <summary>
		''' 総合事業サービスマスタを更新する。
		''' </summary>
        Public Sub UpdateEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseCondition As EnterpriseService) Implements IEnterpriseServiceMasterDAO.UpdateEnterpriseService

            Dim sql As String = CreateUpdateEnterpriseServiceSql()

            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx

                SetUpdateParameters(cmd, enterpriseCondition)

                ' ExecuteNonQuery returns the number of rows updated; zero means no row matched
                ' the key bound by SetUpdateParameters.
                Dim count As Integer = cmd.ExecuteNonQuery()
                If count = 0 Then
                    ' Raised inside the Try so the matching Catch below logs it; it carries the
                    ' EKD003 message instead of EKD002.
                    Throw New EntityNotFoundException(UIMessageResource.GetInstance().GetUIMessage("EKD003").GetMessage())
                End If

            Catch ex As EntityNotFoundException
                ' The not-found case is logged without the SQL and rethrown as
                ' EntityNotFoundException rather than wrapped in DaoException, so callers can tell
                ' a missing row apart from a database failure.
                Util.Logger.LogUtil.WriteLog(ex, enterpriseCondition)
                Throw ex
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, enterpriseCondition)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub
		''' <summary>
		''' 総合事業サービスマスタを削除する。
		''' </summary>
        Public Sub DeleteEnterpriseService(ByRef tx As IDbTransaction, ByVal enterpriseCondition As EnterpriseService) Implements IEnterpriseServiceMasterDAO.DeleteEnterpriseService
            Dim sql As String = CreateDeleteEnterpriseServiceSql()
            Try
                Dim cmd As IDbCommand = tx.Connection.CreateCommand()
                cmd.CommandText = sql
                cmd.Transaction = tx
                ' SetDeleteParameters binds the key taken from the condition object;
                ' SelectOneEnterpriseService uses the same binder, so both SQL texts must expect
                ' the same placeholders.
                SetDeleteParameters(cmd, enterpriseCondition)

                ' The row count is ignored: deleting a key that matches nothing completes without
                ' error, unlike UpdateEnterpriseService.
                cmd.ExecuteNonQuery()

            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, enterpriseCondition)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Sub
		''' <summary>
		''' 請求対象事業所サービス実績を検索する。
		''' </summary>
        Public Function SelectService(ByRef con As IDbConnection, ByVal enterpriseCondition As ServiceCondition) As IList Implements IEnterpriseServiceMasterDAO.SelectService
            ' The SQL text is chosen by the condition's GetYsk_banFlg value, so the statement
            ' shape varies with that flag, while SetSelectParameters binds the rest of the
            ' condition.
            Dim sql As String = CreateSelectServiceSql(enterpriseCondition.GetYsk_banFlg)
            Dim resultlist As IList = New ArrayList
            Dim meyisayisyo As New SeyikyuuMeyisayisyo()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                SetSelectParameters(cmd, enterpriseCondition)
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    ' Each row is converted by SeyikyuuMeyisayisyo(dr) and appended, so the list
                    ' holds one entry per row and is empty when nothing matches.
                    meyisayisyo = SeyikyuuMeyisayisyo(dr)
                    resultlist.Add(meyisayisyo)
                Loop

                dr.Close()
                cmd.Dispose()

                Return resultlist

            Catch ex As OleDb.OleDbException
                ' The log context is a fixed description, not the condition values.
                Util.Logger.LogUtil.WriteLog(ex, sql, "請求明細書の送付ファイル未作成データの検索取得失敗")
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function
		''' <summary>
		''' 1件の総合事業サービスを取得する。
		''' </summary>
        Public Function SelectOneEnterpriseService(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.SelectOneEnterpriseService
            Dim sql As String = CreateSelectOneEnterpriseServiceSql()
            ' Starts as a new, empty EnterpriseService; when no row matches, this empty object is
            ' returned rather than Nothing, so testing for Nothing does not detect a miss.
            Dim service As New EnterpriseService
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' Binding with SetDeleteParameters makes the lookup key the same one
                ' DeleteEnterpriseService uses.
                SetDeleteParameters(cmd, enterpriseCondition)
                Dim resultList As IList = New ArrayList
                Dim dr As IDataReader = cmd.ExecuteReader()
                ' The loop reads every row and overwrites service each time, so with several
                ' matches the last row returned wins.
                Do While dr.Read()
                    service = AssembleCompleteEnterpriseService(dr)
                Loop

                dr.Close()
                cmd.Dispose()

                Return service
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "総合事業サービス取得失敗" + enterpriseCondition.ToString)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function
		''' <summary>
		''' 1件の総合事業サービスを取得する（種類変更）。
		''' </summary>
        Public Function FindEnterpriseServiceForChangeType(ByRef con As IDbConnection, ByVal enterpriseCondition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceForChangeType
            Dim sql As String = CreateFindEnterpriseServiceForChangeTypeSql()
            Dim service As New EnterpriseService
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' SetFindEnterpriseServiceForChangeTypeParameters is shared with
                ' FindEnterpriseServiceByType and FindEnterpriseServiceByTypeAndItem, so those
                ' three SQL texts must agree on placeholder order.
                SetFindEnterpriseServiceForChangeTypeParameters(cmd, enterpriseCondition)
                Dim resultList As IList = New ArrayList
                Dim dr As IDataReader = cmd.ExecuteReader()
                ' Only the first row is read; with no row the empty object created above is
                ' returned.
                If dr.Read() Then
                    service = AssembleCompleteEnterpriseService(dr)
                End If

                dr.Close()
                cmd.Dispose()

                Return service
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "総合事業サービス取得失敗" + enterpriseCondition.ToString)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function
		''' <summary>
		''' 総合事業サービスマスタ情報一覧を取得する（サービス種類別）。
		''' </summary>
        Public Function FindEnterpriseServiceByType(ByRef con As IdbConnection, ByVal condition As EnterpriseService) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceByType

            ' Binds the same values as the change-type lookup, but the SQL from
            ' CreateFindEnterpriseServiceByTypeSql is read to the end, giving every service of the
            ' type.
            Dim sql As String = CreateFindEnterpriseServiceByTypeSql()
            Dim enterpriseService As New EnterpriseService
            Dim resultList As IList = New ArrayList
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                SetFindEnterpriseServiceForChangeTypeParameters(cmd, condition)

                Dim dr As IDataReader = cmd.ExecuteReader()

                Do While dr.Read()
                    enterpriseService = AssembleCompleteEnterpriseService(dr)
                    resultList.Add(enterpriseService)
                Loop

                dr.Close()
                cmd.Dispose()

                Return resultList
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "保険者番号:000000")
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 総合事業サービスマスタ情報一を取得する（サービス種類項目別）。
		''' </summary>
        Public Function FindEnterpriseServiceByTypeAndItem(ByRef con As IdbConnection, ByVal condition As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceByTypeAndItem
            ' Returns the first row of the type-and-item query, or a new empty EnterpriseService
            ' when none matches.
            Dim sql As String = CreateFindEnterpriseServiceByTypeAndItemSql()

            Dim enterpriseService As New EnterpriseService
            Dim list As IList = New ArrayList
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                SetFindEnterpriseServiceForChangeTypeParameters(cmd, condition)

                Dim dr As IDataReader = cmd.ExecuteReader()

                If dr.Read() Then
                    enterpriseService = AssembleCompleteEnterpriseService(dr)
                End If

                dr.Close()
                cmd.Dispose()

                Return enterpriseService
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, list)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' すべての総合事業サービスマスタ情報一を取得する。
		''' </summary>
        Public Function GetEnterpriseServices(ByRef con As System.Data.IDbConnection) As System.Collections.IList Implements IEnterpriseServiceMasterDAO.GetEnterpriseServices
            ' The parameterless GetEnterpriseServices overload supplies the SQL text; this
            ' overload, which takes a connection, runs it.
            Dim sql As String = GetEnterpriseServices()
            Try

                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim resultList As IList = New ArrayList

                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()

                    ' Rows are mapped with AssembleEnterpriseServices, a mapping separate from the
                    ' Assemble helpers of the lookups above, so a change to the selected columns
                    ' must be matched there.
                    Dim enterpriseService As EnterpriseService = AssembleEnterpriseServices(dr)
                    resultList.Add(enterpriseService)
                Loop

                dr.Close()

                Return resultList

            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 対象の基本サービスに対応するサンプルサービス情報を取得する。
		''' </summary>
        Public Function FindSampleService(ByRef con As System.Data.IDbConnection, ByVal service As CareService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindSampleService
            Dim sql As String = CreateFindSampleServiceByTypeAndItemSql()

            Dim enterpriseService As New EnterpriseService
            Dim list As IList = New ArrayList
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' SetFindSampleServiceParameters binds fields from the CareService argument, so
                ' the sample record is looked up by the base care service rather than by an
                ' EnterpriseService condition.
                SetFindSampleServiceParameters(cmd, service)

                Dim dr As IDataReader = cmd.ExecuteReader()

                If dr.Read() Then
                    ' AssembleCompleteSampleService is the sample-row mapping that
                    ' FindAllSampleService also uses; with no row an empty EnterpriseService is
                    ' returned.
                    enterpriseService = AssembleCompleteSampleService(dr)
                End If

                dr.Close()
                cmd.Dispose()

                Return enterpriseService
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, list)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' サービス数の取得
		''' </summary>
        Public Function GetCountOfService(ByRef con As System.Data.IDbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String) As Integer _
                         Implements IEnterpriseServiceMasterDAO.GetCountOfService
            Dim condition As CareService = Nothing
            Dim sql As String = CreateGetCountOfServiceSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' Binds the date and the service kind; what is counted is decided entirely by
                ' CreateGetCountOfServiceSql.
                SetGetCountOfServiceParameters(cmd, yyyymmdd, serviceKindCode)

                Dim count As Integer = 0
                ' SingleResult tells the provider only one result set is expected; the scalar sits
                ' in column 0 of the first row.
                Dim dr As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dr.Read Then
                    ' GetInt32 expects a 32-bit integer column; when no row comes back the count
                    ' stays 0.
                    count = dr.GetInt32(0)
                End If
                dr.Close()

                Return count
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, condition)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
        ''' <summary>
        ''' Lists the services of one office: the SQL is built from the option conditions and the
        ''' binder receives the insurer, office, kind, options and date, so the builder and the
        ''' binder must add the same optional clauses in the same order.
        ''' </summary>
        Public Function GetEnterpriseServiceList(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String, ByVal officeNo As String, _
                                               ByVal serviceKind As String, ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, ByVal yyyymmdd As String) As System.Collections.IList Implements IEnterpriseServiceMasterDAO.GetEnterpriseServiceList
            Dim sql As String = CreateFindOfficeEnterpriseServicesSql(optionSearchCondition)
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                SetOfficeEnterpriseServicesParameters(cmd, insuranceNo, officeNo, serviceKind, optionSearchCondition, yyyymmdd)

                Dim resultList As IList = New ArrayList

                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    ' AssembleOfficeEnterpriseServiceList maps the columns of this office query,
                    ' which differ from those of the other lookups.
                    Dim enterpriseService As EnterpriseService = AssembleOfficeEnterpriseServiceList(dr)
                    resultList.Add(enterpriseService)
                Loop
                dr.Close()
                cmd.Dispose()
                Return resultList

            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "施設所在保険者番号:" + insuranceNo)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 一般サービスコードの取得
		''' </summary>
        Public Function FindEnterpriseServiceUnitage(ByRef con As IdbConnection, ByVal serviceKindCode As String, ByVal serviceItemCode As String, ByVal insuranceNo As String, ByVal sSHokensyaCD As String) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindEnterpriseServiceUnitage
            Dim sql As String = CreateFindEnterpriseServiceUnitageSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' The first attempt binds the insurer-specific values passed by the caller.
                setFindEnterpriseServiceUnitage(cmd, serviceKindCode, serviceItemCode, insuranceNo, sSHokensyaCD)
                Dim ret As EnterpriseService = Nothing
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    ret = AssembleEnterpriseService(dr)
                    Exit Do
                Loop

                ' 保険者単位の一致するデータがない場合、共通レコードを取得
                If ret Is Nothing Then
                    ' The reader is closed before the same command runs again, because an open
                    ' reader blocks further commands on the connection; parameters are cleared so
                    ' the second binding does not append to the first.
                    dr.Close()
                    cmd.Parameters.Clear()
                    ' The fallback rebinds with fixed insurer values in place of the caller's; if
                    ' that query also finds no row, Nothing is returned.
                    setFindEnterpriseServiceUnitage(cmd, serviceKindCode, serviceItemCode, _
                                     "000000", "")
                    dr = cmd.ExecuteReader()
                    Do While dr.Read()
                        ret = AssembleEnterpriseService(dr)
                        Exit Do
                    Loop
                End If

                ' Closes whichever reader is current: the first one when the insurer-specific row
                ' was found, otherwise the fallback reader.
                dr.Close()
                cmd.Dispose()
                Return ret
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "サービス種類コード:" + serviceKindCode + "サービス項目コード:" + serviceItemCode)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

		''' <summary>総合事業版A1の件数を取得する接続</summary>
        Public Function GetA1Count(ByRef con As System.Data.IDbConnection) As Integer _
         Implements IEnterpriseServiceMasterDAO.GetA1Count

            ' The count SQL takes no parameters; a missing row yields 0.
            Dim sql As String = CreateGetA1CountSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim count As Integer = 0
                Dim dr As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dr.Read Then
                    count = dr.GetInt32(0)
                End If
                dr.Close()

                Return count
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

		''' <summary>総合事業版AF1の件数を取得する接続</summary>
        Public Function GetAFCount(ByRef con As System.Data.IDbConnection) As Integer _
         Implements IEnterpriseServiceMasterDAO.GetAFCount

            ' Same flow as GetA1Count; only the SQL builder differs.
            Dim sql As String = CreateGetAFCountSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim count As Integer = 0
                Dim dr As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dr.Read Then
                    count = dr.GetInt32(0)
                End If
                dr.Close()

                Return count
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

		''' <summary>
		''' 共通レコードの総数を取得する。
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <returns>共通レコードの総数</returns>
        Public Function GetCount(ByRef con As System.Data.IDbConnection, ByVal hokenNo As String) As Integer _
                         Implements IEnterpriseServiceMasterDAO.GetCount

            Dim sql As String = CreateGetCountSql()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con
                ' SetFindUnitageCount binds the insurer number given as hokenNo; the result is 0
                ' when no row comes back.
                SetFindUnitageCount(cmd, hokenNo)

                Dim count As Integer = 0
                Dim dr As IDataReader = cmd.ExecuteReader(CommandBehavior.SingleResult)
                If dr.Read Then
                    count = dr.GetInt32(0)
                End If
                dr.Close()

                Return count
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function

		''' <summary>
		''' 単位数マスタを取得する。
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <returns>単位数マスタの一覧。</returns>
        Public Function GetUnitsMaster(ByRef con As System.Data.IDbConnection) As System.Collections.IList _
                         Implements IEnterpriseServiceMasterDAO.GetUnitsMaster

            ' FindUnitsMasterSql supplies text with no parameters; each row becomes an
            ' EnterpriseService through AssembleUnitsMaster, so unit rows share that type with
            ' services.
            Dim sql As String = FindUnitsMasterSql()
            Try

                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim resultList As IList = New ArrayList

                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()

                    Dim masterTO As EnterpriseService = AssembleUnitsMaster(dr)
                    resultList.Add(masterTO)
                Loop

                dr.Close()
                cmd.Dispose()

                Return resultList

            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function
		''' -----------------------------------------------------
		''' <summary>
		'''     今ある総合事業サービスのマスタ全てを削除します.
		''' </summary>
		''' <param name="tx">  トランザクション</param>
		''' -----------------------------------------------------
		Public Sub DeleteAllEnterpriseServices(ByRef tx As System.Data.IDbTransaction, ByVal hokenNo As String, Optional ByVal selectedYMD As String = Nothing, Optional ByVal removeFlag As Boolean = False) Implements IEnterpriseServiceMasterDAO.DeleteAllEnterpriseServices
			' The first statement depends on selectedYMD and removeFlag and is the only one bound
			' with parameters; the statements in sqlList run afterwards with none.
			Dim sql As String = CreateDeleteHokenNoEnterpriseServiceSql1(selectedYMD, removeFlag)
			Dim sqlList As IList = CreateDeleteHokenNoEnterpriseServiceSql2()
			' sqlElem tracks the statement currently executing so the Catch logs the one that
			' failed.
			Dim sqlElem As String = sql

			Try
				Dim cmd As IDbCommand = tx.Connection.CreateCommand()
				cmd.CommandText = sqlElem
				cmd.Transaction = tx

				' The binder receives the same two optional values as the SQL builder, so the
				' placeholders it binds line up with the text built from them.
				SetDeleteHokenNoParameters(cmd, hokenNo, selectedYMD, removeFlag)
				cmd.ExecuteNonQuery()
				' Cleared because the follow-up statements reuse this command and carry no
				' placeholders.
				cmd.Parameters.Clear()
				' For Each assigns each statement to the existing sqlElem variable, keeping the
				' Catch log on the current statement. All statements run in the caller's
				' transaction, so a failure part way leaves the earlier deletes for the caller to
				' roll back.
				For Each sqlElem In sqlList
					cmd.CommandText = sqlElem
					cmd.ExecuteNonQuery()
				Next
				cmd.Dispose()

			Catch ex As OleDb.OleDbException
				Util.Logger.LogUtil.WriteLog(ex, sqlElem)
				Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
			End Try

		End Sub
		''' -----------------------------------------------------
		''' <summary>
		'''     総合事業サービスを一括で登録します。
		''' </summary>
		''' <param name="tx">	トランザクション</param>
		''' <returns>追加された数</returns>
		''' -----------------------------------------------------
		Public Function InsertEnterpriseServices(ByRef tx As System.Data.IDbTransaction, ByVal enterpriseServices As System.Collections.IList, ByVal loadResult As Business.Master.TO.ServiceLoadResult) As Integer Implements IEnterpriseServiceMasterDAO.InsertEnterpriseServices

			' Declared outside the Try so the Catch can log the element being inserted when the
			' failure occurred.
			Dim paramEnterpriseService As EnterpriseService = Nothing

			Dim sql As String = CreateInsertEnterpriseServiceSql()
			Try
				Dim cmd As IDbCommand = tx.Connection.CreateCommand()
				cmd.CommandText = sql
				cmd.Transaction = tx
				Dim i As Integer = 0

				' One command serves every element; an empty list skips the loop and returns 0.
				While i < enterpriseServices.Count
					' Without clearing, the parameters of the previous element would stay on the
					' command along with the new ones.
					cmd.Parameters.Clear()
					' CType throws InvalidCastException for an element that is not an
					' EnterpriseService, and that exception is not wrapped.
					paramEnterpriseService = CType(enterpriseServices.Item(i), EnterpriseService)
					' Uses SetInsertEnterpriServiceParameters, a different binder from the
					' single-row SetInsertParameters, though both feed the SQL from
					' CreateInsertEnterpriseServiceSql.
					SetInsertEnterpriServiceParameters(cmd, paramEnterpriseService)
					cmd.ExecuteNonQuery()

					i += 1
					' Progress is set after each successful insert, so on failure loadResult holds
					' the number already inserted; if the third element fails, the count stays at
					' 2.
					loadResult.SetImportedCount(i)
				End While

				' Equals enterpriseServices.Count whenever the loop finishes without an exception.
				Return i
			Catch ex As OleDb.OleDbException
				Util.Logger.LogUtil.WriteLog(ex, sql, paramEnterpriseService)
				Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
			End Try
		End Function
		''' <summary>
		''' すべての総合事業サービスサンプル情報を取得する。
		''' </summary>
        Public Function FindAllSampleService(ByRef con As IDbConnection) As IList Implements IEnterpriseServiceMasterDAO.FindAllSampleService
            ' Fixed text selecting every column of T1MST06; AssembleCompleteSampleService reads
            ' these rows, so it must match that table's columns.
            Dim sql As String = "SELECT * FROM T1MST06 "
            Try
                Dim enterpriseService As IList = New ArrayList
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                Dim dr As IDataReader = cmd.ExecuteReader()

                Do While dr.Read()
                    Dim toElem As EnterpriseService = AssembleCompleteSampleService(dr)
                    enterpriseService.Add(toElem)
                Loop

                dr.Close()
                cmd.Dispose()

                Return enterpriseService
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function

		''' <summary>
		''' 総合事業サービスサンプル情報を取得する（証区分コード別）。
		''' </summary>
        Public Function FindSampleServiceBySyoguksnKbn(ByRef con As IdbConnection, ByVal enterpriseServiceInfo As EnterpriseService) As EnterpriseService Implements IEnterpriseServiceMasterDAO.FindSampleServiceBySyoguksnKbn
            Dim sql As String = CreateFindSampleServiceBySyoguksnKbnSql()

            Dim enterpriseService As New EnterpriseService
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' The binder takes its values from the given EnterpriseService; only the first
                ' matching row is mapped, by AssembleSampleServices, and an empty object is
                ' returned when none matches.
                SetFindSampleServiceBySyoguksnKbnParameters(cmd, enterpriseServiceInfo)
                Dim dr As IDataReader = cmd.ExecuteReader()

                If dr.Read() Then
                    enterpriseService = AssembleSampleServices(dr)
                End If

                dr.Close()
                cmd.Dispose()

                Return enterpriseService
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, enterpriseService)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try
        End Function
		''' <summary>
		''' 求項目存在チェック（証区分コード別）。
		''' </summary>
        Public Function FindEnterpriseServicesForSyoguksn(ByRef con As IdbConnection, ByVal yyyymmdd As String, ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As IList Implements IEnterpriseServiceMasterDAO.FindEnterpriseServicesForSyoguksn
            Dim sql As String = CreateFindEnterpriseServicesByServiceKindSqlForSyoguksn()
            Try
                Dim cmd As IDbCommand = con.CreateCommand()
                cmd.CommandText = sql
                cmd.Connection = con

                ' getSixdigitInsureNo normalizes the insurer code before binding; because it is
                ' passed ByVal, the caller's variable keeps its original value.
                sSHokensyaCD = getSixdigitInsureNo(sSHokensyaCD)

                ' Binds the date, the service kind and the normalized insurer code; every matching
                ' row is mapped by AssembleCompleteEnterpriseService.
                SetFindEnterpriseServicesByServiceKindParameters(cmd, yyyymmdd, serviceKindCode, sSHokensyaCD)
                Dim resultlist As IList = New ArrayList
                Dim dr As IDataReader = cmd.ExecuteReader()
                Do While dr.Read()
                    Dim enterpriseService As EnterpriseService
                    enterpriseService = AssembleCompleteEnterpriseService(dr)
                    resultlist.Add(enterpriseService)
                Loop

                dr.Close()
                Return resultlist
            Catch ex As OleDb.OleDbException
                Util.Logger.LogUtil.WriteLog(ex, sql, "年月日:" & yyyymmdd)
                Throw New DaoException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), ex)
            End Try

        End Function

    End Class

End Namespace
