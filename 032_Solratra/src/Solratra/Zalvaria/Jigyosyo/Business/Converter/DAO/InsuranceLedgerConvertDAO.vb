' Reads the insurance ledger tables TB2300 and TB2310 through a connection the caller supplies,
' and turns them into Insurance objects with their InsuranceService entries attached.
' FindAllInsurances first buffers every TB2300 row and closes its reader. It then runs one
' parameterised TB2310 query per insurance and passes each service found to
' ModifyInsuranceService. An OleDbException from either query is logged with its SQL and rethrown
' as a DAOException with the DAO002 message. Apart from its single shared instance, the class
' keeps no state between calls.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.BaseInformation
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports System.Data.OleDb

Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO


    Public Class InsuranceLedgerConvertDAO
        Implements IInsuranceLedgerConvertDAO


		''' <summary>
		''' 全ての保険台帳情報を取得します.
		''' </summary>
		''' <param name="con">使用するコネクション</param>
		''' <returns>保険台帳の配列</returns>
		''' <remarks></remarks>
        Public Function FindAllInsurances(ByVal con As System.Data.IDbConnection) As IList Implements IInsuranceLedgerConvertDAO.FindAllInsurances

            Dim sql As String = CreateFindAllInsurancesSql()
            Try
                Dim findCommand As IDbCommand = con.CreateCommand()
                findCommand.CommandText = sql
                findCommand.Connection = con
                ' All insurances are collected before any service query runs, so only one reader
                ' is open on the connection at a time.
                Dim instances As IList = New ArrayList()

                Using reader As IDataReader = findCommand.ExecuteReader()
                    While reader.Read()
                        Dim insuranceItem As Insurance = AssembleInsurance(reader)
                        instances.Add(insuranceItem)
                    End While
                    reader.Close()
                End Using

                Dim currentInsuranceNo As String = ""
                For Each insuranceItem As Insurance In instances
                    If Not insuranceItem.GetInsuranceNo().Equals(currentInsuranceNo) Then
                        ' Runs a separate TB2310 query for each insurance; its rows come back
                        ' ordered by service kind code.
                        Dim infos As IList = FindInsuranceServices(con, insuranceItem.GetInsuranceNo)
                        For Each info As InsuranceService In infos
                            insuranceItem.ModifyInsuranceService(info)
                        Next
                    End If
                Next
                Return instances

            Catch oleEx As OleDbException
                ' The log gets the SQL text but no parameter values. A DAOException raised inside
                ' FindInsuranceServices is not an OleDbException, so it passes through this
                ' handler unchanged.
                Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleEx)

            End Try
        End Function


        ''' <summary>
        ''' 保険番号をもとに保険サービスの配列を取得する.
        ''' </summary>
        ''' <param name="con"></param>
        ''' <param name="insuranceNo">保険番号</param>
        ''' <returns>配列</returns>
        ''' <remarks></remarks>
        Private Function FindInsuranceServices(ByRef con As IDbConnection, _
                                                         ByVal insuranceNo As String) As IList

            Dim sql As String = CreateFindInsuranceServicesSql()
            Try
                Dim findCommand As IDbCommand = con.CreateCommand()
                findCommand.CommandText = sql
                findCommand.Connection = con
                ' OLE DB binds ? placeholders by position, so this single parameter fills the
                ' WHERE clause whatever its name is.
                SetFindInsuranceServicesParameters(findCommand, insuranceNo)

                Dim instances As IList = New ArrayList()

                Using reader As IDataReader = findCommand.ExecuteReader()

                While reader.Read()
                    Dim serviceKindCode As String = DBUtil.ToStr(reader("DB_SVSSYU_COD"))
                    ' Rows whose service kind code InsuranceService rejects are dropped, so the
                    ' list can be shorter than the row count or empty.
                    If (InsuranceService.CanUseServiceKindCode(serviceKindCode)) Then
                        Dim instance As InsuranceService = AssembleInsuranceService(reader)
                        instances.Add(instance)
                    End If

                End While
                reader.Close()
                End Using
                Return instances

            Catch oleEx As OleDbException
                Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), oleEx)
            End Try
        End Function


		''' <summary>
		''' 全ての保険台帳情報を取得するSQLを生成する.
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
        Private Function CreateFindAllInsurancesSql() As String
            ' Because the rows are ordered by insurance number, the list that FindAllInsurances
            ' returns follows that order.
            Return "SELECT * FROM TB2300 ORDER BY DB_PWI_BAN"
        End Function


        '■保険サービスを検索するSQL
        Private Function CreateFindInsuranceServicesSql() As String
            Dim buffer As New System.Text.StringBuilder
            buffer.Append("SELECT * FROM TB2310 ")
            buffer.Append("WHERE DB_PWI_BAN = ? ")
            buffer.Append("ORDER BY DB_SVSSYU_COD")
            Return buffer.ToString()
        End Function


		''' <summary>
		''' クエリパラメータを設定する.
		''' </summary>
		''' <param name="command"></param>
		''' <param name="insuranceNo">保険番号</param>
		''' <remarks></remarks>
        Private Sub SetFindInsuranceServicesParameters(ByRef command As IDbCommand, ByVal insuranceNo As String)
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))
        End Sub

		''' <summary>
		''' オブジェクトにデータを詰める.
		''' </summary>
        ''' <param name="dataReader">データリーダー</param>
        ''' <returns>保険台帳オブジェクト</returns>
        ''' <remarks></remarks>
        Private Function AssembleInsurance(ByRef dataReader As IDataReader) As Insurance

            Dim instance As New Insurance()
            Dim insuranceNo As String = DBUtil.ToStr(dataReader("DB_PWI_BAN"))
            instance.SetInsuranceNo(insuranceNo)
            instance.SetStartMonth(DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            instance.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            instance.SetInsuranceName(DBUtil.ToStr(dataReader("DB_HKSNAM_KNJ")))

            ' Numbers in this list get type "2". Any other number is typed by its third character:
            ' "131002" gives "1", and "130002" gives "3". Substring(2, 1) needs at least three
            ' characters; a shorter number raises an ArgumentOutOfRangeException, which the
            ' OleDbException handler does not catch.
            Select Case insuranceNo
                Case "011007", "041004", "121004", _
                "141002", "141309", "231001", "261008", "281006", _
                "341008", "401000", "401307"                        ' -- 旧スタイルでも公費、障害福祉のものは名称の頭に保険者が入っていない
                    instance.SetInsuranceType("2")

                Case Else

                    Select Case insuranceNo.Substring(2, 1)
                        Case "0", "8", "9"
                            instance.SetInsuranceType("3")
                        Case Else
                            instance.SetInsuranceType("1")

                    End Select
            End Select

            Return instance

        End Function


		''' <summary>
		''' オブジェクトにデータを詰める.
		''' </summary>
        ''' <param name="dataReader">データリーダー</param>
		''' <returns>保険台帳サービスオブジェクト</returns>
		''' <remarks></remarks>
        Private Function AssembleInsuranceService(ByRef dataReader As IDataReader) As InsuranceService
            Dim serviceKindCode As String = DBUtil.ToStr(dataReader("DB_SVSSYU_COD"))
            Dim instance As InsuranceService = Nothing
            ' Service kind "43" is built without a pay limit map; every other kind receives the
            ' map from Insurance.GetInsurancePayLimitMap.
            If (serviceKindCode.Equals("43")) Then
                instance = New InsuranceService(serviceKindCode, Nothing)
            Else
                instance = New InsuranceService(serviceKindCode, Insurance.GetInsurancePayLimitMap())
            End If

            instance.SetBaseServiceExpenseRate(DBUtil.ToShort(dataReader("DB_KJNSVSTNI_PER")))
            Return instance

        End Function


#Region " ■ Singleton Pattern "

        ' ■ Singleton Pattern
        Private Shared singleton As New InsuranceLedgerConvertDAO()         ' シングルトンインスタンス変数
        ''' <summary>
        ''' Returns the instance created by the shared field initialiser; the private constructor
        ''' stops other code from creating more.
        ''' </summary>
        Public Shared Function GetInstance() As InsuranceLedgerConvertDAO   ' インスタンス取得イメージ
            Return singleton
        End Function
        Private Sub New()

        End Sub

#End Region


    End Class
End Namespace
