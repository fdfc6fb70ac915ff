Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' <pre>給付管理票合計情報(T3KYU03)へのアクセスを行うDAOクラス。
    ''' このクラスはシングルトンであり、唯一の実体はGetInstance()で参照できる。
    ''' </pre>
    ''' </summary>
    ''' <remarks>給付管理票１件に１行。キーは基本情報(T3KYU01)のキー６項目。</remarks>
    Public Class BenefitTerminalInfoDAO
        Implements IBenefitTerminalInfoDAO

        '実体
        Private Shared singleton As New BenefitTerminalInfoDAO

        ''' <summary>
        ''' <pre>唯一の実体を返す。</pre>
        ''' </summary>
        Public Shared Function GetInstance() As BenefitTerminalInfoDAO
            ' The class has no instance fields, so the one shared instance carries no state
            ' between calls.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region " Transaction Methods "

        ''' <summary>
        ''' <pre>明細情報リストの合計行を合計情報(T3KYU03)に登録する。同じキーの行は先に削除する。</pre>
        ''' </summary>
        Public Sub InsertTerminalBenefit(ByRef tx As IDbTransaction, ByVal detail As BenefitDetailInfoList, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitTerminalInfoDAO.InsertTerminalBenefit
            ' The slip's existing total row is deleted first, in the same transaction, so a
            ' repeated save leaves one total row per slip.
            DeleteTerminalBenefit(tx, basic)

            ' The totals come ready-made from the detail list; nothing is summed in this method.
            Dim terminal As BenefitTerminalInfo = detail.GetTerminal()
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3KYU03 (")
            sql.Append("    DB_JGS_BAN, ")              ''事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")           ''サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")        ''請求年月順番号
            sql.Append("    DB_YSK_BAN, ")              ''様式番号
            sql.Append("    DB_HHS_BAN, ")              ''被保険者番号
            sql.Append("    DB_PWI_BAN, ")              ''保険者番号
            sql.Append("    DB_KBNSKYLMT_GAK, ")        ''居宅サービス計画における支給限度額
            sql.Append("    DB_SITSVSSKI_TNI, ")        ''指定サービス分小計
            sql.Append("    DB_KJNSVSSKI_TNI, ")        ''基準該当サービス分小計
            sql.Append("    DB_KYFKKKGKI_TNI )")        ''給付計画合計単位数
            ' There are ten ? marks: the six key values from SetKeyParameters, then the four
            ' totals in the order they are added below.
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql.ToString()
                command.Transaction = tx
                command.Parameters.Clear()
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                ' These four Add calls must stay in the column order of the INSERT, since OleDb
                ' binds parameters by position.
                command.Parameters.Add(New OleDbParameter("DB_KBNSKYLMT_GAK", terminal.GetAmountSuppliedLimit()))
                command.Parameters.Add(New OleDbParameter("DB_SITSVSSKI_TNI", terminal.GetSpecifiedServiceSubTotales()))
                command.Parameters.Add(New OleDbParameter("DB_KJNSVSSKI_TNI", terminal.GetStandardPertinentServiceSubTotales()))
                command.Parameters.Add(New OleDbParameter("DB_KYFKKKGKI_TNI", terminal.GetSupplyPlanTotalUnits()))
                command.ExecuteNonQuery()
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql.ToString(), basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>合計情報(T3KYU03)を削除する。</pre>
        ''' </summary>
        Public Sub DeleteTerminalBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitTerminalInfoDAO.DeleteTerminalBenefit
            ' Removes the total row matching the slip's six keys. When no row matches,
            ' ExecuteNonQuery simply affects nothing.
            Dim sql As String = "DELETE FROM T3KYU03 WHERE " & BenefitBasicInfoDAO.KEY_CONDITION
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

#End Region

#Region " Read Methods "

        ''' <summary>
        ''' <pre>合計情報(T3KYU03)を検索する（ない場合はNothing）。</pre>
        ''' </summary>
        Public Function FindTerminalBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As BenefitTerminalInfo _
            Implements IBenefitTerminalInfoDAO.FindTerminalBenefit
            Dim sql As String = "SELECT DB_KBNSKYLMT_GAK, DB_SITSVSSKI_TNI, DB_KJNSVSSKI_TNI, DB_KYFKKKGKI_TNI FROM T3KYU03 WHERE " _
                                & BenefitBasicInfoDAO.KEY_CONDITION
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                     basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
                ' Stays Nothing when the slip has no total row, which is what callers receive in
                ' that case.
                Dim terminal As BenefitTerminalInfo = Nothing
                Dim dataReader As IDataReader = command.ExecuteReader()
                ' Only the first row is read, and all four totals are read as Long values through
                ' DBUtil.ToLng.
                If dataReader.Read() Then
                    terminal = New BenefitTerminalInfo()
                    terminal.SetAmountSuppliedLimit(DBUtil.ToLng(dataReader("DB_KBNSKYLMT_GAK")))
                    terminal.SetSpecifiedServiceSubTotales(DBUtil.ToLng(dataReader("DB_SITSVSSKI_TNI")))
                    terminal.SetStandardPertinentServiceSubTotales(DBUtil.ToLng(dataReader("DB_KJNSVSSKI_TNI")))
                    terminal.SetSupplyPlanTotalUnits(DBUtil.ToLng(dataReader("DB_KYFKKKGKI_TNI")))
                End If
                dataReader.Close()
                command.Dispose()
                Return terminal
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

#End Region

    End Class

End Namespace
