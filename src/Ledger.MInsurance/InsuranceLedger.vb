Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.DAO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

''' <summary>
''' 台帳：保険者担当クラス
''' </summary>
''' <remarks>
''' Each method opens its own connection and closes it in Finally. DAOException passes through;
''' any other exception is logged and wrapped as BusinessException BSN001 (as OfficeLedger).
''' </remarks>
Public Class InsuranceLedger

    ' シングルトンパターン（インスタンスは１つ）を採用し、予めインスタンス生成。
    Private Shared singleton As New InsuranceLedger()

    ''' <summary>
    ''' （自ら）のインスタンスを返す。
    ''' </summary>
    Public Shared Function GetInstance() As InsuranceLedger
        ' Every caller gets the one instance built when the type is initialized. The class keeps
        ' no instance fields, so callers share no per-call state through it.
        Return singleton
    End Function

    ''' <summary>
    ''' The constructor is private so no other instance can be made, and GetInstance is the only way
    ''' to get one.
    ''' </summary>
    Private Sub New()
    End Sub

    ''' <summary>
    ''' 年月に有効な保険者情報をサービス情報と共に返す。
    ''' </summary>
    ''' <param name="insuranceNo">保険者番号（6桁）</param>
    ''' <param name="yyyymm">年月</param>
    Public Function GetInsurance(ByVal insuranceNo As String, ByVal yyyymm As String) As Insurance
        ' Both DAO calls below run on this one connection, and it stays open until the Finally
        ' block closes it after the result is built.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Dim dao As IInsuranceLedgerDAO = InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO()
            ' The object from the first query is passed to the second call, which works on that
            ' same instance. The caller receives one object carrying both the insurer row valid
            ' for yyyymm and its services.
            Dim insurance As Insurance = dao.FindInsurance(con, insuranceNo, yyyymm)
            dao.FindInsuranceServices(con, insurance)
            Return insurance
        Catch ex As EntityNotFoundException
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
    ''' すべての保険者情報（全期間）を返す。
    ''' </summary>
    Public Function GetInsurances() As IList
        ' The list comes straight from the DAO, with every period of every insurer and no
        ' filtering or ordering done here.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindAllInsurances(con)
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
    ''' 保険者毎に最新の保険者情報を返す。
    ''' </summary>
    Public Function GetRecentInsurances() As IList
        ' Picking the latest row for each insurer is left to the DAO query; this method only opens
        ' and closes the connection around it.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().FindRecentInsurances(con)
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
    ''' 保険者毎に最新の保険者情報のうち、保険者区分が単独保険者のものを返す。
    ''' </summary>
    Public Function GetRecentSingleInsurances() As IList
        ' A new list is built on every call, so callers may change it freely. If no recent insurer
        ' is a single insurer, the list is empty rather than Nothing.
        Dim result As IList = New ArrayList()
        ' The list comes from GetRecentInsurances, which opens and closes its own connection and
        ' applies its own error wrapping. Filtering happens in memory afterwards and keeps the
        ' order the DAO returned.
        For Each insurance As Insurance In GetRecentInsurances()
            If insurance.GetInsuranceType() = Insurance.InsuranceTypes.SingleInsurance Then
                result.Add(insurance)
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' 保険者数を返す。
    ''' </summary>
    Public Function GetInsuranceCount() As Integer
        ' The count is whatever the DAO query returns; this method adds no filter of its own.
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Try
            Return InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().GetInsuranceCount(con)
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
    ''' 保険者新規登録処理
    ''' </summary>
    Public Sub RegistInsurance(ByVal insurance As Insurance)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            ' The DAO is given the transaction, not the connection, so the insert belongs to this
            ' unit of work and stays unsaved until Commit.
            tran = con.BeginTransaction()
            InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().InsertInsurance(tran, insurance)
            tran.Commit()
        Catch ex As DAOException
            ' Rolling back before rethrowing means a failed insert leaves no partial row. The
            ' connection is then closed in Finally.
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            ' Unlike the read methods, the insurance being written is passed to the log as context
            ' for the failure.
            LogUtil.WriteLog(ex1, insurance)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 保険者更新処理
    ''' </summary>
    Public Sub ModifyInsurance(ByVal insurance As Insurance)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            ' The same begin, DAO call, commit pattern as RegistInsurance applies, so an update
            ' that fails leaves the stored row as it was.
            tran = con.BeginTransaction()
            InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().UpdateInsurance(tran, insurance)
            tran.Commit()
        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, insurance)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' 保険者削除処理
    ''' </summary>
    Public Sub RemoveInsurance(ByVal insurance As Insurance)
        Dim con As IDbConnection = ConnectionFactory.GetOpenConnection()
        Dim tran As IDbTransaction = Nothing
        Try
            ' The delete runs inside its own transaction and is committed only if the DAO call
            ' returns normally.
            tran = con.BeginTransaction()
            InsuranceLedgerDAOFactory.GetInsuranceLedgerDAO().DeleteInsurance(tran, insurance)
            tran.Commit()
        Catch ex As DAOException
            tran.Rollback()
            Throw ex
        Catch ex1 As Exception
            tran.Rollback()
            LogUtil.WriteLog(ex1, insurance)
            Throw New BusinessException(ErrorMessageResource.GetInstance().GetMessage("BSN001"), ex1)
        Finally
            If con IsNot Nothing Then
                con.Close()
            End If
        End Try
    End Sub

End Class
