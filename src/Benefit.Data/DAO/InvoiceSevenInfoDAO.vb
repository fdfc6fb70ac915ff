Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' <pre>様式第七(T3SV701)・様式第七の二(T3SV702)の請求書情報へのアクセスを行うDAOクラス。
    ''' このクラスはシングルトンであり、唯一の実体はGetInstance()で参照できる。
    ''' </pre>
    ''' </summary>
    ''' <remarks>
    ''' 様式第七は１請求書１行、様式第七の二は１請求書にサービス番号ごとの行を持つ。キーは請求書の
    ''' 基本情報と同じ６項目（様式第七の二はサービス番号を加える）。請求年月順番号は請求年度
    ''' (T3INF01、業務コード7111)の番号。事業所・利用者・作成年月日は請求書情報の事業所と利用者のもの。
    ''' </remarks>
    Public Class InvoiceSevenInfoDAO
        Implements IInvoiceSevenInfoDAO

        '実体
        Private Shared singleton As New InvoiceSevenInfoDAO

        ''' <summary>
        ''' <pre>唯一の実体を返す。</pre>
        ''' </summary>
        Public Shared Function GetInstance() As InvoiceSevenInfoDAO
            ' The single instance is created when the type is initialised, and the private
            ' constructor blocks any other. It holds no fields, so all callers share it freely.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region " 様式第七 "

        ''' <summary>
        ''' <pre>様式第七の請求書情報(T3SV701)を登録する。</pre>
        ''' </summary>
        Public Sub InsertInvoiceSeven(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo) _
            Implements IInvoiceSevenInfoDAO.InsertInvoiceSeven
            ' The column list is `INSERT_COLUMNS`: six key columns, then eleven invoice columns,
            ' matching the 17 placeholders below. OLE DB binds `?` markers by position, not by
            ' parameter name, so the `Add` calls must follow the column order exactly.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3SV701 (")
            sql.Append(INSERT_COLUMNS)
            sql.Append(") VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Try
                ' The command is created on the transaction's connection and given the
                ' transaction. OLE DB rejects a command run on a connection with a pending
                ' transaction unless the command is enlisted in it.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql.ToString()
                command.Transaction = tx
                command.Parameters.Clear()
                ' The six key values are passed in the same order as the first six insert columns:
                ' office, service month, sequence number, style, insured number, insurance number.
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                ' The care state code, then the certification start and end dates, follow the key,
                ' in the order of `INSERT_COLUMNS`.
                command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", basic.GetCareStateCode()))             ''要介護状態区分コード
                command.Parameters.Add(New OleDbParameter("DB_ATVSTA_YMD", basic.GetUserInsuranceStartYmd()))        ''認定有効期間(開始)
                command.Parameters.Add(New OleDbParameter("DB_ATVEND_YMD", basic.GetUserInsuranceEndYmd()))          ''認定有効期間(終了)
                command.Parameters.Add(New OleDbParameter("DB_FTS_BAN", basic.GetDefrayerNo()))                      ''負担者番号
                command.Parameters.Add(New OleDbParameter("DB_JKS_BAN", basic.GetBeneficiaryNo()))                   ''受給者番号
                command.Parameters.Add(New OleDbParameter("DB_CAREMANE_BAN", basic.GetChargeCareManagerNumber()))    ''担当介護支援専門員番号
                command.Parameters.Add(New OleDbParameter("DB_SVS_COD", basic.GetServiceCode()))                     ''サービスコード
                command.Parameters.Add(New OleDbParameter("DB_TNI_TNI", basic.GetUnitage()))                         ''単位数
                command.Parameters.Add(New OleDbParameter("DB_TNI_TNK", basic.GetUnitPrice()))                       ''単位数単価
                command.Parameters.Add(New OleDbParameter("DB_SKY_GAK", basic.GetAmountClaimed()))                   ''請求額
                command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", basic.GetRecapitulation()))                  ''摘要
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                ' The log gets the failing SQL and the argument object, so the key values can be
                ' traced.
                LogUtil.WriteLog(ex, sql.ToString(), basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>様式第七の請求書情報(T3SV701)を削除する。</pre>
        ''' </summary>
        Public Sub DeleteInvoiceSeven(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo) _
            Implements IInvoiceSevenInfoDAO.DeleteInvoiceSeven
            ' `KEY_CONDITION` supplies the placeholders that `SetKeyParameters` fills in the same
            ' six-key order. Every T3SV701 row with this key is removed. A key with no rows
            ' deletes nothing and raises no error.
            Dim sql As String = "DELETE FROM T3SV701 WHERE " & BenefitBasicInfoDAO.KEY_CONDITION
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Clear()
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>様式第七の請求書情報(T3SV701)を検索する。</pre>
        ''' </summary>
        ''' <returns>検索キーの複写に保存値を設定した請求書情報（ない場合はNothing）</returns>
        Public Function FindInvoiceSevenBasicInfo(ByRef con As IDbConnection, ByVal basic As InvoiceSevenBasicInfo) As InvoiceSevenBasicInfo _
            Implements IInvoiceSevenInfoDAO.FindInvoiceSevenBasicInfo
            ' The key columns are not selected because the result takes its key values from the
            ' search argument. `SELECT_COLUMNS` holds the eleven non-key columns shared with
            ' T3SV702.
            Dim sql As String = "SELECT " & SELECT_COLUMNS & " FROM T3SV701 WHERE " & BenefitBasicInfoDAO.KEY_CONDITION
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' This read uses the plain connection with no transaction assigned to the command.
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                Dim info As InvoiceSevenBasicInfo = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                ' Only the first matching row is read. When there is none, `info` stays `Nothing`
                ' and that is returned.
                If dataReader.Read() Then
                    ' The result is built on `basic.Clone()` rather than on `basic`, so its key
                    ' fields come from the search argument.
                    info = CType(basic.Clone(), InvoiceSevenBasicInfo)
                    ' `SetCareStateCode` takes the start date, end date and code, in a different
                    ' order from the insert columns.
                    info.SetCareStateCode(DBUtil.ToStr(dataReader("DB_ATVSTA_YMD")), DBUtil.ToStr(dataReader("DB_ATVEND_YMD")), _
                                          DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))
                    info.SetDefrayerNo(DBUtil.ToStr(dataReader("DB_FTS_BAN")))
                    info.SetBeneficiaryNo(DBUtil.ToStr(dataReader("DB_JKS_BAN")))
                    info.SetChargeCareManagerNumber(DBUtil.ToStr(dataReader("DB_CAREMANE_BAN")))
                    info.SetServiceCode(DBUtil.ToStr(dataReader("DB_SVS_COD")))
                    ' The number of units is read as an Integer, the unit price as a Short and the
                    ' amount claimed as a Long. These match the types the setters accept.
                    info.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
                    info.SetUnitPrice(DBUtil.ToShort(dataReader("DB_TNI_TNK")))
                    info.SetAmountClaimed(DBUtil.ToLng(dataReader("DB_SKY_GAK")))
                    info.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))
                End If
                dataReader.Close()
                command.Dispose()
                Return info
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

#End Region

#Region " 様式第七の二 "

        ''' <summary>
        ''' <pre>様式第七の二の請求書情報(T3SV702)の１行を登録する。</pre>
        ''' </summary>
        Public Sub InsertInvoiceSeven2(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo2) _
            Implements IInvoiceSevenInfoDAO.InsertInvoiceSeven2
            ' The statement uses the same 17 columns as T3SV701 plus four per-service columns,
            ' giving 21 placeholders in all. The four extra parameters must be added last, in this
            ' order.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3SV702 (")
            sql.Append(INSERT_COLUMNS)
            sql.Append(", DB_SVS_BAN, DB_DAYKAI_SUU, DB_SVS_TNI, DB_SVSGKI_TNI")
            sql.Append(") VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql.ToString()
                command.Transaction = tx
                command.Parameters.Clear()
                ' The six key values are bound first, followed by the shared invoice columns
                ' exactly as in `InsertInvoiceSeven`.
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                command.Parameters.Add(New OleDbParameter("DB_YKGJTIKBN_COD", basic.GetCareStateCode()))             ''要介護状態区分コード
                command.Parameters.Add(New OleDbParameter("DB_ATVSTA_YMD", basic.GetUserInsuranceStartYmd()))        ''認定有効期間(開始)
                command.Parameters.Add(New OleDbParameter("DB_ATVEND_YMD", basic.GetUserInsuranceEndYmd()))          ''認定有効期間(終了)
                command.Parameters.Add(New OleDbParameter("DB_FTS_BAN", basic.GetDefrayerNo()))                      ''負担者番号
                command.Parameters.Add(New OleDbParameter("DB_JKS_BAN", basic.GetBeneficiaryNo()))                   ''受給者番号
                command.Parameters.Add(New OleDbParameter("DB_CAREMANE_BAN", basic.GetChargeCareManagerNumber()))    ''担当介護支援専門員番号
                command.Parameters.Add(New OleDbParameter("DB_SVS_COD", basic.GetServiceCode()))                     ''サービスコード
                command.Parameters.Add(New OleDbParameter("DB_TNI_TNI", basic.GetUnitage()))                         ''単位数
                command.Parameters.Add(New OleDbParameter("DB_TNI_TNK", basic.GetUnitPrice()))                       ''単位数単価
                command.Parameters.Add(New OleDbParameter("DB_SKY_GAK", basic.GetAmountClaimed()))                   ''請求額
                command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", basic.GetRecapitulation()))                  ''摘要
                ' The service number is the seventh key part for T3SV702, so each service on an
                ' invoice is stored as its own row.
                command.Parameters.Add(New OleDbParameter("DB_SVS_BAN", basic.GetServiceNo()))                       ''サービス番号
                command.Parameters.Add(New OleDbParameter("DB_DAYKAI_SUU", basic.GetTimes()))                        ''回数
                command.Parameters.Add(New OleDbParameter("DB_SVS_TNI", basic.GetServiceUnitage()))                  ''サービス単位数
                command.Parameters.Add(New OleDbParameter("DB_SVSGKI_TNI", basic.GetServiceUnitageTotal()))          ''サービス単位数合計
                ' Only one service row is written per call. Storing a whole style 7-2 invoice
                ' takes one call per service number within the caller's transaction.
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql.ToString(), basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>様式第七の二の請求書情報(T3SV702)のうち、サービス番号の行を削除する。</pre>
        ''' </summary>
        Public Sub DeleteInvoiceSeven2(ByRef tx As IDbTransaction, ByVal basic As InvoiceSevenBasicInfo2) _
            Implements IInvoiceSevenInfoDAO.DeleteInvoiceSeven2
            ' The service number narrows the delete to a single row. Example: with rows 01, 02 and
            ' 03 saved, deleting with service number 02 leaves 01 and 03. Clearing an invoice
            ' takes one call per row.
            Dim sql As String = "DELETE FROM T3SV702 WHERE " & BenefitBasicInfoDAO.KEY_CONDITION & " AND DB_SVS_BAN = ?"
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Clear()
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                ' The service number parameter is added after the six key parameters because its
                ' `?` follows `KEY_CONDITION` in the SQL.
                command.Parameters.Add(New OleDbParameter("DB_SVS_BAN", basic.GetServiceNo()))
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>様式第七の二の請求書情報(T3SV702)の全行をサービス番号順に検索する。</pre>
        ''' </summary>
        ''' <returns>検索キーの複写に各行の保存値を設定した請求書情報のリスト</returns>
        Public Function FindInvoiceSevenBasicInfo2(ByRef con As IDbConnection, ByVal basic As InvoiceSevenBasicInfo2) As IList _
            Implements IInvoiceSevenInfoDAO.FindInvoiceSevenBasicInfo2
            ' The WHERE clause uses only the six shared key columns, so every service row of the
            ' invoice is returned whatever service number `basic` holds.
            Dim sql As String = "SELECT " & SELECT_COLUMNS & ", DB_SVS_BAN, DB_DAYKAI_SUU, DB_SVS_TNI, DB_SVSGKI_TNI FROM T3SV702 WHERE " _
                                & BenefitBasicInfoDAO.KEY_CONDITION & " ORDER BY DB_SVS_BAN"
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                ' An invoice with no saved rows yields an empty list, never `Nothing`.
                Dim result As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    Dim info As InvoiceSevenBasicInfo2 = CType(basic.Clone(), InvoiceSevenBasicInfo2)
                    info.SetCareStateCode(DBUtil.ToStr(dataReader("DB_ATVSTA_YMD")), DBUtil.ToStr(dataReader("DB_ATVEND_YMD")), _
                                          DBUtil.ToStr(dataReader("DB_YKGJTIKBN_COD")))
                    info.SetDefrayerNo(DBUtil.ToStr(dataReader("DB_FTS_BAN")))
                    info.SetBeneficiaryNo(DBUtil.ToStr(dataReader("DB_JKS_BAN")))
                    info.SetChargeCareManagerNumber(DBUtil.ToStr(dataReader("DB_CAREMANE_BAN")))
                    info.SetServiceCode(DBUtil.ToStr(dataReader("DB_SVS_COD")))
                    info.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
                    info.SetUnitPrice(DBUtil.ToShort(dataReader("DB_TNI_TNK")))
                    info.SetAmountClaimed(DBUtil.ToLng(dataReader("DB_SKY_GAK")))
                    info.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))
                    info.SetServiceNo(DBUtil.ToStr(dataReader("DB_SVS_BAN")))
                    ' The count, service units and total service units are read as Integers,
                    ' matching the columns added at insert.
                    info.SetTimes(DBUtil.ToInt(dataReader("DB_DAYKAI_SUU")))
                    info.SetServiceUnitage(DBUtil.ToInt(dataReader("DB_SVS_TNI")))
                    info.SetServiceUnitageTotal(DBUtil.ToInt(dataReader("DB_SVSGKI_TNI")))
                    result.Add(info)
                End While
                dataReader.Close()
                command.Dispose()
                ' The rows come back in `DB_SVS_BAN` order, as the database sorts that column.
                Return result
            Catch ex As OleDbException
                ' Errors are logged with the SQL and the search argument, then wrapped as `DAO002`
                ' like the other methods.
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

#End Region

#Region " Private "

        ''' <summary>T3SV701/T3SV702 共通の登録列（キー６項目の後に請求書情報）</summary>
        Private Const INSERT_COLUMNS As String = _
            "DB_JGS_BAN, DB_SVSTKY_YMM, DB_SKYYMMJUN_BAN, DB_YSK_BAN, DB_HHS_BAN, DB_PWI_BAN, " & _
            "DB_YKGJTIKBN_COD, DB_ATVSTA_YMD, DB_ATVEND_YMD, DB_FTS_BAN, DB_JKS_BAN, DB_CAREMANE_BAN, " & _
            "DB_SVS_COD, DB_TNI_TNI, DB_TNI_TNK, DB_SKY_GAK, DB_SUM_MEM"

        ''' <summary>T3SV701/T3SV702 共通の検索列</summary>
        Private Const SELECT_COLUMNS As String = _
            "DB_YKGJTIKBN_COD, DB_ATVSTA_YMD, DB_ATVEND_YMD, DB_FTS_BAN, DB_JKS_BAN, DB_CAREMANE_BAN, " & _
            "DB_SVS_COD, DB_TNI_TNI, DB_TNI_TNK, DB_SKY_GAK, DB_SUM_MEM"

#End Region

    End Class

End Namespace
