' Acts as the single shared business-layer entry point for reading and changing office records.
' Each database call opens its own connection from ConnectionFactory, works through the DAO from
' OfficeLedgerDAOFactory, and closes the connection in Finally. GetOffice builds an office with
' its services and care managers and keeps it in a per-instance cache keyed by office number.
' ModifyOffice and RemoveOffice keep that cache, and for updates the login office, in step with
' writes. The month-based service queries and SetLoginOffice read through GetOffice, so they see
' cached data. DAOException passes up unchanged; other failures are logged and rethrown as
' BusinessException with message key BSN001.
Imports Solratra.Zalvaria.Jigyosyo
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

''' <summary>
''' 台帳：事業所担当クラス
''' </summary>
''' <remarks></remarks>
Public Class OfficeLedger

    ' シングルトンパターン（インスタンスは１つ）を採用し、予めインスタンス生成。
    Private Shared singleton As New OfficeLedger()
    ' ログインオフィス
    Private loginOffice As Office

    ''' <summary>
    ''' （自ら）のインスタンスを返す。
    ''' </summary>
    ''' <returns>（自ら）のインスタンス</returns>
    ''' <remarks></remarks>
    Public Shared Function GetInstance() As OfficeLedger
        ' The instance is created once when the type is initialised and the constructor is
        ' private, so every caller shares the same cache and login office.
        Return singleton
    End Function

    ' 事業所情報をキャッシュ
    Dim cachedOffices As New SortedList()

    ''' <summary>
    ''' コンストラクタは、インスタンスが生成されないようにする。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' すべての事業所情報を取得する。
    ''' </summary>
    ''' <returns>すべての事業所情報</returns>
    ''' <remarks></remarks>
    Public Function GetOffices() As IList

        ' The connection is opened before Try, so a failure here propagates as is and the Finally
        ' block only runs once a connection exists.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            Return dao.FindAllOffices(con)

        Catch ex As DAOException
            ' DAO errors are passed up without logging or wrapping, unlike the general case below.
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' キーに該当する事業所情報を返す。
    ''' </summary>
    ''' <param name="officeNo">レベルキー[事業所番号]</param>
    ''' <returns>事業所番号に該当する事業所情報</returns>
    ''' <remarks></remarks>
    Public Function GetOffice(ByVal officeNo As String) As Office

        ' With a Nothing officeNo, SortedList.Contains throws ArgumentNullException before the
        ' Try, so that error is not wrapped. A hit returns a clone, so callers cannot change the
        ' cached object.
        If cachedOffices.Contains(officeNo) Then
            ' キャッシュにあればキャッシュから返す。
            ' キャッシュにはクローンを格納せず、クライアント側に返すインスタンスにクローンを作ることで参照型への対応とする。
            Return CType(CType(cachedOffices(officeNo), Office).Clone(), Office)
        End If

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            ' The office row, its services and its care managers are three separate reads on the
            ' same connection, with no transaction. The assembled office is cached under officeNo,
            ' and the caller receives a clone of it.
            Dim office As Office = dao.FindByPrimaryKey(con, officeNo)
            Dim serviceList As IList = dao.FindOfficeServices(con, officeNo)
            Dim managerList As IList = dao.FindCareManagers(con, officeNo)
            ' 事業所サービス情報をセットする。
            Dim os As OfficeService
            For Each os In serviceList
                ' Every service is added with the Add mode of Office.buttonModule, in the order
                ' the DAO returned them.
                office.AddOfficeService(os, Office.buttonModule.Add)
            Next
            ' 介護支援専門員情報をセットする。
            Dim cm As CareManager
            For Each cm In managerList
                office.AddCareManager(cm)
            Next

            ' キャッシュにOffice情報を設定する。
            cachedOffices.Add(officeNo, office)
            ' キャッシュにはクローンを格納せず、クライアント側に返すインスタンスにクローンを作ることで参照型への対応とする。
            Return CType(office.Clone(), Office)

        Catch ex As EntityNotFoundException
            ' An unknown office number becomes a BusinessException without being logged.
            ' SetLoginOffice relies on this exception type.
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex)
        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' 自らの事業所に該当する事業所情報を返す。
    ''' </summary>
    ''' <returns>自らの事業所情報</returns>
    ''' <remarks></remarks>
    Public Function GetOwnOffices() As IList

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            Dim officeList As IList = dao.FindOwnOffices(con)
            ' The result is a new list sized to the DAO result and holding the same office
            ' objects. These offices are not put in the cache.
            Dim result As IList = New ArrayList(officeList.Count)
            Dim office As Office
            For Each office In officeList
                result.Add(office)
            Next
            Return result

        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' ログイン中の事業所情報を取得する。
    ''' </summary>
    ''' <returns>ログイン中の事業所情報</returns>
    ''' <remarks></remarks>
    Public Function GetLoginOffice() As Office
        ' This is Nothing until SetLoginOffice succeeds for an own office, or after it is given an
        ' empty number or a number that is not an own office.
        Return loginOffice
    End Function

    ''' <summary>
    ''' 事業所番号の事業所が自ら事業所ならば、ログイン中の事業所とする。
    ''' </summary>
    ''' <param name="officeNo">事業所No</param>
    ''' <remarks></remarks>
    Public Sub SetLoginOffice(ByVal officeNo As String)

        ' An empty or Nothing number clears the login office without touching the database or the
        ' cache.
        If officeNo Is Nothing OrElse officeNo.Equals(String.Empty) Then
            Me.loginOffice = Nothing
            Exit Sub
        End If

        ' If GetOffice raises BusinessException (for example, no such office), loginOffice keeps
        ' its previous value and the last login number is reset with an empty string. DAOException
        ' and other exceptions are not caught here.
        Try

            ' Going through GetOffice means the office is loaded into the cache if needed, and the
            ' login office is a clone of the cached entry.
            Dim loginOffice As Office = Me.GetOffice(officeNo)

            ' Only an office that reports IsOwnOffice becomes the login office. Any other valid
            ' office clears it.
            If loginOffice.IsOwnOffice() Then
                Me.loginOffice = loginOffice
            Else
                Me.loginOffice = Nothing
            End If

        Catch ex As BusinessException
            ' ログイン中の法人が別法人である場合
            Info.ApplicationInfo.GetInstance().SetLastLoginNo("")
        End Try

    End Sub

    ''' <summary>
    ''' 事業所新規登録処理
    ''' </summary>
    ''' <param name="office">新規登録する事業所</param>
    ''' <remarks></remarks>
    Public Sub RegistOffice(ByVal office As Office)

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing

        Try

            ' All of the DAO writes below run inside this one transaction. It is rolled back in
            ' either catch before the exception leaves.
            tran = con.BeginTransaction()

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            ' A new office is not put into the cache. The first GetOffice for its number reads it
            ' from the database.
            dao.InsertOffice(tran, office)
            tran.Commit()

        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, office)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 事業所更新処理
    ''' </summary>
    ''' <param name="office">更新する事業所</param>
    ''' <remarks></remarks>
    Public Sub ModifyOffice(ByVal office As Office)

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing

        Try

            tran = con.BeginTransaction()

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            dao.UpdateOffice(tran, office)
            tran.Commit()
            ' This runs only after a successful commit. The login office is then replaced by the
            ' caller's own instance, not a clone, when the office numbers match.
            If Not loginOffice Is Nothing AndAlso _
                loginOffice.GetOfficeNo().Equals(office.GetOfficeNo()) Then
                loginOffice = office
            End If
            ' Only an office already cached is replaced, with a clone of the caller's instance. An
            ' uncached office is read from the database on the next GetOffice.
            If Me.HasCahedOffice(office) Then
                ' キャッシュにOffice情報を更新する。
                cachedOffices(office.GetOfficeNo()) = CType(office.Clone(), Office)
            End If

        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, office)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 事業所削除処理
    ''' </summary>
    ''' <param name="office">削除する事業所</param>
    ''' <remarks></remarks>
    Public Sub RemoveOffice(ByVal office As Office)

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing

        Try

            tran = con.BeginTransaction()

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            dao.DeleteOffice(tran, office)
            ' The cache entry is dropped before the commit. If the commit then fails, the next
            ' GetOffice simply reloads the row from the database. The login office is not changed
            ' here.
            If Me.HasCahedOffice(office) Then
                ' キャッシュにOffice情報を削除する。
                cachedOffices.Remove(office.GetOfficeNo())
            End If
            tran.Commit()

        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, office)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Sub

    ''' <summary>
    ''' 事業所数を返す。 
    ''' </summary>
    ''' <returns>事業所数</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeCount() As Integer

        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()

        Try

            Dim dao As IOfficeLedgerDAO = OfficeLedgerDAOFactory.GetOfficeLedgerDAO()
            ' The count comes straight from the DAO and is not derived from the cache.
            Return dao.GetOfficeCount(con)

        Catch ex As DAOException
            Throw ex
        Catch ex1 As Exception
            LogUtil.WriteLog(ex1, Nothing)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try

    End Function

    ''' <summary>
    ''' 年月において事業所に存在する事業所サービス情報を返す。
    ''' </summary>
    ''' <param name="officeNo">レベルキー[事業所No]</param>
    ''' <param name="serviceKindCode">レベルキー[サービス種類コード]</param>
    ''' <param name="yyyymm">レベルキー[YYYYMM]</param>
    ''' <returns>事業所サービス情報（レコードが存在しない場合はnull）</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeService(ByVal officeNo As String, ByVal serviceKindCode As String, _
        ByVal yyyymm As String) As OfficeService

        ' The first service whose kind code matches is returned. Nothing means the office has no
        ' service of that kind active in the month.
        Dim serviceList As IList = GetOfficeServices(officeNo, yyyymm)
        Dim os As OfficeService
        For Each os In serviceList
            If os.GetServiceKind().GetServiceKindCode().Equals(serviceKindCode) Then
                Return os
            End If
        Next
        Return Nothing

    End Function

    ''' <summary>
    ''' 年月において事業所に存在するすべての事業所サービス情報を返す。
    ''' </summary>
    ''' <param name="officeNo">レベルキー[事業所No]</param>
    ''' <param name="yyyymm">レベルキー[年月YYYYMM]</param>
    ''' <returns>すべての事業所サービス情報</returns>
    ''' <remarks></remarks>
    Public Function GetOfficeServices(ByVal officeNo As String, ByVal yyyymm As String) As IList

        Dim result As IList = New ArrayList()
        ' An unknown office number raises BusinessException from GetOffice. The services examined
        ' come from the clone that GetOffice returns.
        Dim office As Office = GetOffice(officeNo)
        Dim list As IList = office.GetOfficeServices()
        Dim os As OfficeService
        Dim ed As String
        Dim sd As String
        For Each os In list
            sd = os.GetStartMonth()
            ed = os.GetEndMonth()
            ' Both bounds are inclusive and compared as strings, which orders six-digit YYYYMM
            ' values correctly. A service whose start month or end month equals yyyymm is
            ' therefore included.
            If sd.CompareTo(yyyymm) <= 0 AndAlso ed.CompareTo(yyyymm) >= 0 Then
                result.Add(os)
            End If
        Next

        Return result

    End Function

    ''' <summary>
    ''' 事業所がキャッシュされているかどうか調べる。
    ''' </summary>
    ''' <param name="office">対象事業所</param>
    ''' <returns>キャッシュされている場合、true</returns>
    ''' <remarks></remarks>
    Private Function HasCahedOffice(ByVal office As Office) As Boolean
        ' The lookup uses only the office number, so any instance carrying the same number counts
        ' as cached.
        Return cachedOffices.Contains(office.GetOfficeNo())
    End Function

End Class
