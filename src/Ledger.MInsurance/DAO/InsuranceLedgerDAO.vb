Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO

Namespace DAO

    ''' <summary>
    ''' InsuranceLedgerDAO は、台帳処理－保険者情報を操作するためのDAOクラスです。
    ''' T2HKN01: 保険者（保険者番号、適用開始/終了年月、保険者名、地域区分、保険者区分）
    ''' T2HKN03: 保険者サービス（保険者番号、サービス種類、適用開始/終了年月、基準該当サービス費比率）
    ''' The service rows carry the period of their insurer row.
    ''' </summary>
    Public Class InsuranceLedgerDAO
        Implements IInsuranceLedgerDAO

        ''' <summary>唯一のインスタンス</summary>
        Private Shared singleton As InsuranceLedgerDAO = New InsuranceLedgerDAO()

        ''' <summary>
        ''' このクラスの唯一のインスタンスを返します。
        ''' </summary>
        Public Shared Function GetInstance() As InsuranceLedgerDAO
            ' The instance is created once when the class is initialized, and the same object is
            ' returned to every caller, so it keeps no per-call state.
            Return singleton
        End Function

        ''' <summary>
        ''' The constructor is private so that GetInstance is the only way to obtain the DAO.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "登録・更新・削除"

        ''' <summary>
        ''' 保険者情報は全削除、全追加を行う（台帳変換用）
        ''' </summary>
        Public Sub InsertInsurances(ByRef tx As IDbTransaction, ByVal insurances As IList) Implements IInsuranceLedgerDAO.InsertInsurances
            ' Both tables are emptied first inside the caller's transaction, so rolling back after
            ' a failure part way is left to the caller.
            ExecuteNonQuery(tx, "DELETE FROM T2HKN01", Nothing)
            ExecuteNonQuery(tx, "DELETE FROM T2HKN03", Nothing)
            ' Each insurer is then written with its services through InsertInsurance. An empty
            ' list leaves both tables empty.
            For Each insurance As Insurance In insurances
                InsertInsurance(tx, insurance)
            Next
        End Sub

        ''' <summary>
        ''' 保険者情報、保険者サービス情報を登録する
        ''' </summary>
        Public Sub InsertInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.InsertInsurance
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO T2HKN01 ")
            sql.Append("(DB_PWI_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_HKSNAM_KNJ, DB_TIK_KBN, DB_HKS_KBN) ")
            sql.Append("VALUES (?, ?, ?, ?, ?, ?)")
            ' Values follow the order of the ? markers. The key and period are passed as they are,
            ' while the name and type codes go through DBUtil.ToObj.
            ExecuteNonQuery(tx, sql.ToString(), New Object() { _
                insurance.GetInsuranceNo(), insurance.GetStartMonth(), insurance.GetEndMonth(), _
                DBUtil.ToObj(insurance.GetInsuranceName()), DBUtil.ToObj(insurance.GetDistrictTypeCode()), _
                DBUtil.ToObj(insurance.GetInsuranceTypeCode())})
            ' Service rows are written after the insurer row and reuse its number and period.
            InsertInsuranceServices(tx, insurance)
        End Sub

        ''' <summary>
        ''' 保険者情報を更新し、保険者サービス情報をすべて削除してから登録する
        ''' </summary>
        Public Sub UpdateInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.UpdateInsurance
            Dim sql As New StringBuilder
            sql.Append("UPDATE T2HKN01 SET ")
            sql.Append("DB_TKYEND_YMM = ?, DB_HKSNAM_KNJ = ?, DB_TIK_KBN = ?, DB_HKS_KBN = ? ")
            sql.Append("WHERE DB_PWI_BAN = ? AND DB_TKYSTA_YMM = ?")
            ' Number and start month form the key and go last to match the WHERE clause; only the
            ' end month, name and codes change.
            ExecuteNonQuery(tx, sql.ToString(), New Object() { _
                insurance.GetEndMonth(), DBUtil.ToObj(insurance.GetInsuranceName()), _
                DBUtil.ToObj(insurance.GetDistrictTypeCode()), DBUtil.ToObj(insurance.GetInsuranceTypeCode()), _
                insurance.GetInsuranceNo(), insurance.GetStartMonth()})
            ' Services are replaced rather than updated. Kinds dropped from the insurer disappear,
            ' and every remaining row takes the new end month.
            DeleteInsuranceServices(tx, insurance)
            InsertInsuranceServices(tx, insurance)
        End Sub

        ''' <summary>
        ''' 保険者情報、保険者サービス情報を削除する
        ''' </summary>
        Public Sub DeleteInsurance(ByRef tx As IDbTransaction, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.DeleteInsurance
            ' This deletes only the period identified by number and start month; other periods of
            ' the same insurer stay.
            ExecuteNonQuery(tx, "DELETE FROM T2HKN01 WHERE DB_PWI_BAN = ? AND DB_TKYSTA_YMM = ?", _
                New Object() {insurance.GetInsuranceNo(), insurance.GetStartMonth()})
            DeleteInsuranceServices(tx, insurance)
        End Sub

        ''' <summary>
        ''' 保険者サービス情報（保険者の全サービス）を登録する
        ''' </summary>
        Private Sub InsertInsuranceServices(ByRef tx As IDbTransaction, ByVal insurance As Insurance)
            Dim sql As New StringBuilder
            sql.Append("INSERT INTO T2HKN03 ")
            sql.Append("(DB_PWI_BAN, DB_SVSSYU_COD, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_KJNSVSTNI_PER) ")
            sql.Append("VALUES (?, ?, ?, ?, ?)")
            ' One row is written per service kind, and an insurer with no services writes none.
            ' The period columns copy the insurer's start and end months.
            For Each service As InsuranceService In insurance.GetInsuranceServices()
                ExecuteNonQuery(tx, sql.ToString(), New Object() { _
                    insurance.GetInsuranceNo(), service.GetServiceKindCode(), insurance.GetStartMonth(), _
                    insurance.GetEndMonth(), service.GetBaseServiceExpenseRate()})
            Next
        End Sub

        ''' <summary>
        ''' 保険者サービス情報（保険者番号＋開始年月）を削除する
        ''' </summary>
        Private Sub DeleteInsuranceServices(ByRef tx As IDbTransaction, ByVal insurance As Insurance)
            ' Rows are deleted by number and start month, the same key the service rows were
            ' written with.
            ExecuteNonQuery(tx, "DELETE FROM T2HKN03 WHERE DB_PWI_BAN = ? AND DB_TKYSTA_YMM = ?", _
                New Object() {insurance.GetInsuranceNo(), insurance.GetStartMonth()})
        End Sub

        ''' <summary>
        ''' 更新系SQLをトランザクション上で実行する（値は?の順）
        ''' </summary>
        Private Sub ExecuteNonQuery(ByRef tx As IDbTransaction, ByVal sql As String, ByVal values As Object())
            Try
                ' The command is created from the transaction's connection and enlisted in the
                ' transaction before parameters are bound.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                If values IsNot Nothing Then
                    For Each value As Object In values
                        ' OLE DB binds parameters by position, so the names P0, P1 and so on are
                        ' only labels, and the order of values must follow the ? markers.
                        command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
                    Next
                End If
                command.ExecuteNonQuery()
                command.Dispose()
            Catch ex As OleDbException
                ' The SQL and values are logged before the OleDbException is wrapped in a
                ' DAOException. Other exception types pass through unwrapped.
                LogUtil.WriteLog(ex, sql, values)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

#End Region

#Region "検索"

        ''' <summary>
        ''' 保険者情報を全件取得する
        ''' </summary>
        Public Function FindAllInsurances(ByRef con As IDbConnection) As IList Implements IInsuranceLedgerDAO.FindAllInsurances
            ' Rows are sorted by number, then newest start month first within each insurer.
            Return FindInsurances(con, CreateSelectSql() & "ORDER BY DB_PWI_BAN, DB_TKYSTA_YMM DESC", Nothing)
        End Function

        ''' <summary>
        ''' 保険者番号毎に最新の保険者情報を取得する
        ''' </summary>
        Public Function FindRecentInsurances(ByRef con As IDbConnection) As IList Implements IInsuranceLedgerDAO.FindRecentInsurances
            Dim sql As New StringBuilder
            sql.Append("SELECT N01.DB_PWI_BAN, N01.DB_TKYSTA_YMM, N01.DB_TKYEND_YMM, ")
            sql.Append("N01.DB_HKSNAM_KNJ, N01.DB_TIK_KBN, N01.DB_HKS_KBN ")
            sql.Append("FROM T2HKN01 AS N01 INNER JOIN ")
            ' The inner query picks each insurer's latest start month. Joining back on number and
            ' that month yields one row per insurer.
            sql.Append("(SELECT DB_PWI_BAN, MAX(DB_TKYSTA_YMM) AS TKYSTAYMM FROM T2HKN01 GROUP BY DB_PWI_BAN) AS N02 ")
            sql.Append("ON (N01.DB_PWI_BAN = N02.DB_PWI_BAN AND N01.DB_TKYSTA_YMM = N02.TKYSTAYMM) ")
            sql.Append("ORDER BY N01.DB_PWI_BAN")
            Return FindInsurances(con, sql.ToString(), Nothing)
        End Function

        ''' <summary>
        ''' 年月に有効な保険者情報を取得する
        ''' </summary>
        Public Function FindInsurance(ByRef con As IDbConnection, ByVal insuranceNo As String, ByVal yyyymm As String) As Insurance Implements IInsuranceLedgerDAO.FindInsurance
            ' The period test compares strings, so yyyymm must use the same format as the stored
            ' month columns.
            Dim sql As String = CreateSelectSql() & _
                "WHERE DB_PWI_BAN = ? AND DB_TKYSTA_YMM <= ? AND DB_TKYEND_YMM >= ? ORDER BY DB_TKYSTA_YMM DESC"
            ' The three values fill the number, start-bound and end-bound markers in that order.
            Dim insurances As IList = FindInsurances(con, sql, New Object() {insuranceNo, yyyymm, yyyymm})
            ' When no row is valid for the month, EntityNotFoundException is raised after the
            ' number and month are logged.
            If insurances.Count = 0 Then
                ' 該当データなしの場合、例外をスロー
                Dim ex As New EntityNotFoundException(ErrorMessageResource.GetInstance().GetMessage("DAO007"))
                LogUtil.WriteLog(ex, "保険者番号:" + insuranceNo + " 年月:" + yyyymm)
                Throw ex
            End If
            ' If periods overlap, the row with the latest start month is used because of the
            ' descending sort.
            Return CType(insurances(0), Insurance)
        End Function

        ''' <summary>
        ''' 保険者サービス情報を取得し、基準該当サービス費比率を保険者のサービスに設定する
        ''' </summary>
        Public Sub FindInsuranceServices(ByRef con As IDbConnection, ByVal insurance As Insurance) Implements IInsuranceLedgerDAO.FindInsuranceServices
            ' Service rows are matched by the insurer's number and start month.
            Dim sql As String = "SELECT DB_SVSSYU_COD, DB_KJNSVSTNI_PER FROM T2HKN03 " & _
                "WHERE DB_PWI_BAN = ? AND DB_TKYSTA_YMM = ? ORDER BY DB_SVSSYU_COD"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insurance.GetInsuranceNo()))
                command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMM", insurance.GetStartMonth()))
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    Dim serviceKindCode As String = DBUtil.ToStr(dataReader("DB_SVSSYU_COD"))
                    ' The insurer already holds every kind it handles (InsuranceServiceList); a kind it
                    ' lacks is added as the converter builds it.
                    Dim service As InsuranceService = insurance.GetInsuranceService(serviceKindCode)
                    If service Is Nothing Then
                        service = New InsuranceService(serviceKindCode, Insurance.GetInsurancePayLimitMap())
                        insurance.ModifyInsuranceService(service)
                    End If
                    ' The rate is stored on existing and newly added services alike. Kinds with no
                    ' row keep whatever rate they already had.
                    service.SetBaseServiceExpenseRate(DBUtil.ToShort(dataReader("DB_KJNSVSTNI_PER")))
                End While
                dataReader.Close()
                command.Dispose()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, insurance)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' 保険者数を返す
        ''' </summary>
        Public Function GetInsuranceCount(ByRef con As IDbConnection) As Integer Implements IInsuranceLedgerDAO.GetInsuranceCount
            ' This counts distinct insurer numbers, so several periods of one insurer count once.
            Dim sql As String = "SELECT COUNT(*) AS CNT FROM (SELECT DISTINCT DB_PWI_BAN FROM T2HKN01) AS N01"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                Dim count As Integer = 0
                Dim dataReader As IDataReader = command.ExecuteReader(CommandBehavior.SingleResult)
                If dataReader.Read() Then
                    ' An empty result leaves count at 0.
                    count = CInt(dataReader("CNT"))
                End If
                dataReader.Close()
                command.Dispose()
                Return count
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 保険者情報を取得するSQL（SELECT～FROM）
        ''' </summary>
        Private Function CreateSelectSql() As String
            ' The trailing space lets a WHERE or ORDER BY clause be appended directly.
            Return "SELECT DB_PWI_BAN, DB_TKYSTA_YMM, DB_TKYEND_YMM, DB_HKSNAM_KNJ, DB_TIK_KBN, DB_HKS_KBN FROM T2HKN01 "
        End Function

        ''' <summary>
        ''' 保険者情報を検索する（値は?の順）
        ''' </summary>
        Private Function FindInsurances(ByRef con As IDbConnection, ByVal sql As String, ByVal values As Object()) As IList
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                If values IsNot Nothing Then
                    For Each value As Object In values
                        command.Parameters.Add(New OleDbParameter("P" & command.Parameters.Count, value))
                    Next
                End If
                ' An empty result gives an empty list, never Nothing.
                Dim resultList As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    ' Each row becomes an Insurance without services; FindInsuranceServices must
                    ' be called separately to fill them.
                    resultList.Add(AssembleInsurance(dataReader))
                End While
                dataReader.Close()
                command.Dispose()
                Return resultList
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, values)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 保険者情報にデータを詰める
        ''' </summary>
        Private Function AssembleInsurance(ByVal dataReader As IDataReader) As Insurance
            ' Every column read here must be in the caller's select list. CreateSelectSql and the
            ' FindRecentInsurances query both supply all six.
            Dim instance As New Insurance()
            instance.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
            instance.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            instance.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            instance.SetInsuranceName(DBUtil.ToStr(dataReader("DB_HKSNAM_KNJ")))
            instance.SetDistrictTypeCode(DBUtil.ToStr(dataReader("DB_TIK_KBN")))
            instance.SetInsuranceType(DBUtil.ToStr(dataReader("DB_HKS_KBN")))
            Return instance
        End Function

#End Region

    End Class

End Namespace
