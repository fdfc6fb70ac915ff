' Reads and writes a consultation invoice stored across two tables: T3TOK02 holds one header row
' of totals, and T3TOK01 holds one detail row per item. Both tables are keyed on the same six
' values taken from BasicInfo: office, service month, sequence, style, insured and insurance
' numbers. Saving deletes any existing rows for that key and then inserts the header and its
' details, all on the caller's transaction. Finds read only the detail table, on a connection the
' caller owns and keeps open. Every statement uses positional "?" placeholders, and any
' OleDbException is logged with the failing SQL and rethrown as a DAOException carrying message
' EKD002.
Option Strict On
Imports Business
Imports Business.Invoice.TO
Imports DAO
Imports Business.Invoice.DAO
Imports Util.Logger
Imports Util.Resource
Imports System.Text
Imports System.Data.OleDb

Namespace Business.Invoice.DAO
    ''' <summary>
    ''' 特別指導診療料請求書DAOクラス
    ''' </summary>
    Public Class SpecificConsultationInvoiceDAO
        Implements ISpecificConsultationInvoiceDAO

        ''' <summary>
        ''' The single instance is created when the class is first used. The class keeps no per-call
        ''' fields, so this one shared instance carries no state from one call to the next.
        ''' </summary>
        Private Shared singleton As SpecificConsultationInvoiceDAO = New SpecificConsultationInvoiceDAO()
        Public Shared Function GetInstance() As SpecificConsultationInvoiceDAO
            Return singleton
        End Function

        ''' <summary>
        ''' The private constructor makes GetInstance the only way to obtain the object.
        ''' </summary>
        Private Sub New()
        End Sub

#Region "パブリックメソッド"

        ''' <summary>
        ''' 療養費請求書の情報を新規作成する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="specific">登録するデータ</param>
        ''' <param name="basic">登録するデータの基本情報</param>
        Public Sub InsertConsultationInvoice( _
                ByRef tx As IDbTransaction _
                , ByVal specific As ISpecificConsultationInvoice _
                , ByVal basic As BasicInfo) _
                Implements ISpecificConsultationInvoiceDAO.InsertConsultationInvoice
            ' Deleting before inserting means that saving the same key again replaces the earlier
            ' header and details instead of adding duplicates. Both calls run on tx, so the caller
            ' decides whether to commit or roll back the delete and insert together.
            Try
                '更新処理と異なり、生成時には前作成物の削除を行う
                DeleteConsultationInvoice(tx, basic)
                '削除後に新規作成処理を呼ぶ
                InsertOnlyConsultationInvoice(tx, specific, basic)
            Catch daoEx As DAOException
                '共通でキャッチする例外はスロー
                Throw daoEx
            End Try
        End Sub

        ''' <summary>
        ''' 療養費請求書の情報を新規作成する
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="specific">登録するデータ</param>
        ''' <param name="basic">登録するデータの基本情報</param>
        ''' <remarks></remarks>
        Public Sub InsertOnlyConsultationInvoice( _
                ByRef tx As System.Data.IDbTransaction _
                , ByVal specific As ISpecificConsultationInvoice _
                , ByVal basic As BasicInfo) _
                Implements ISpecificConsultationInvoiceDAO.InsertOnlyConsultationInvoice
            ' logSql follows whichever statement is running, so the log written on failure names
            ' the header insert or the detail insert correctly.
            Dim sqlSpec As String = CreateInsertSpecificConsultationSql()
            Dim logSql As String = sqlSpec
            Try
                ' The one command is reused for the header and every detail row. Its Transaction
                ' must be set, because OleDb refuses to run a command on a connection with a
                ' pending transaction unless the command is enlisted in it.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sqlSpec
                command.Transaction = tx

                '療養費のリストを取得してその数だけループをまわす
                SetInsertSpecificConsultationParameters(command, specific, basic)
                ' The header row is written first, and the detail rows follow under the same key.
                command.ExecuteNonQuery()

                Dim sqlDet As String = CreateInsertSpecificConsultationDetailSql()
                command.CommandText = sqlDet
                logSql = sqlDet
                ' Example: a list of 3 items gives 4 ExecuteNonQuery calls, one for the header and
                ' three for the details. An empty list writes the header alone. Each element is
                ' cast to SpecificConsultation, and a cast failure is not an OleDbException, so it
                ' passes through the Catch unwrapped.
                Dim list As IList = specific.GetSpecificConsultationList()
                For num As Integer = 0 To list.Count - 1
                    ' The parameter setter clears and rebuilds the whole parameter set for each
                    ' row, so values from the previous row never carry over.
                    SetInsertSpecificConsultationDetailParameters(command, CType(list(num), SpecificConsultation), basic)
                    command.ExecuteNonQuery()
                Next
            Catch Exc As OleDbException
                ' Passing basic records the invoice key next to the failing SQL.
                LogUtil.WriteLog(Exc, logSql, basic)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), Exc)
            End Try
        End Sub

        ''' <summary>
        ''' 療養費請求書の情報を削除する。
        ''' 更新処理の中に入っており、既存データを削除する。
        ''' </summary>
        ''' <param name="tx">トランザクション</param>
        ''' <param name="basic">登録するデータの検索条件</param>
        Public Sub DeleteConsultationInvoice( _
                ByRef tx As IDbTransaction _
                , ByVal basic As BasicInfo) _
                Implements ISpecificConsultationInvoiceDAO.DeleteConsultationInvoice
            ' The header delete runs before the detail delete, and both match on the same six key
            ' columns. When no rows match, the DELETE affects nothing and raises no error, so a
            ' first-time insert passes straight through it.
            Dim sqlSpec As String = CreateDeleteSpecificConsultationSql()
            Dim sqlSpecDet As String = CreateDeleteSpecificConsultationDetailSql()
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sqlSpec
                command.Transaction = tx

                'センター明細
                SetDeleteSpecificConsultationParameters(command, basic)
                command.ExecuteNonQuery()

                command.CommandText = sqlSpecDet
                ' The parameters are rebuilt because the setter clears them first. The detail
                ' delete's WHERE clause has the same placeholder order as the header delete's, so
                ' the same six values apply.
                SetDeleteSpecificConsultationParameters(command, basic)
                command.ExecuteNonQuery()
            Catch Exc As OleDbException
                LogUtil.WriteLog(Exc, sqlSpec, basic)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), Exc)
            End Try
        End Sub

        ''' <summary>
        ''' 療養費請求書の情報を検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">検索条件（基本情報）</param>
        ''' <returns>検索結果 SpecificConsultation のリスト</returns>
        Public Function FindConsultationInvoice( _
                ByRef con As IDbConnection _
                , ByVal basic As BasicInfo) _
                As IList _
                Implements ISpecificConsultationInvoiceDAO.FindConsultationInvoice
            ' Only detail rows are read, and the header totals in T3TOK02 are not returned. The
            ' result is an ArrayList of SpecificConsultation, empty when nothing matches the key.
            Dim sqlSpec As String = CreateFindSpecificConsultationDetailSql()
            Try
                'コマンドを作成
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sqlSpec
                command.Connection = con

                SetFindSpecificConsultationParameters(command, basic)
                'センター明細を取得する
                Dim result As IList = New ArrayList()
                ' The reader is closed on every path. The connection belongs to the
                ' caller and is left open.
                Using dataReaderSpec As IDataReader = command.ExecuteReader()
                While dataReaderSpec.Read()
                    ' Rows are added in the order the database returns them. The SELECT has no
                    ' ORDER BY, so ordering by the sequence column is not guaranteed.
                    Dim specDet As SpecificConsultation = AssembleSpecificConsultationDetailInfo(dataReaderSpec)
                    result.Add(specDet)
                End While
                dataReaderSpec.Close()
                End Using
                command.Dispose()

                Return result
                End Using
            Catch Exc As OleDbException
                ' The log is written without a BasicInfo, so only the exception and the SQL are
                ' recorded.
                LogUtil.WriteLog(Exc, sqlSpec, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), Exc)
            End Try
        End Function


        ''' <summary>
        ''' 療養費請求書の情報を検索する
        ''' </summary>
        ''' <param name="con">コネクション</param>
        ''' <param name="basic">検索条件（基本情報）</param>
        ''' <param name="info">検索条件（複写用情報）</param>
        ''' <returns>検索結果 SpecificConsultation のリスト</returns>
        Public Function FindCopyConsultationInvoice( _
                ByRef con As IDbConnection _
                , ByVal basic As BasicInfo _
                , ByVal info As CreationInfo) _
                As IList _
                Implements ISpecificConsultationInvoiceDAO.FindCopyConsultationInvoice
            ' The SQL is the same as in FindConsultationInvoice, but the key is mixed. Service
            ' month, sequence and style come from info, while office, insured and insurance
            ' numbers come from basic. This reads another invoice's details for the same person at
            ' the same office.
            Dim sqlSpec As String = CreateFindSpecificConsultationDetailSql()
            Try
                'コマンドを作成
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = sqlSpec
                command.Connection = con

                SetFindCopySpecificConsultationParameters(command, basic, info)
                'センター明細を取得する
                Dim result As New ArrayList()
                Using dataReaderSpec As IDataReader = command.ExecuteReader()
                While dataReaderSpec.Read()
                    ' The copy assembler fills only the base fields. The three public-expense
                    ' counts and unit amounts are not set from the row.
                    Dim specDet As SpecificConsultation = AssembleCopySpecificConsultationDetailInfo(dataReaderSpec)
                    result.Add(specDet)
                End While
                dataReaderSpec.Close()
                End Using

                ' Returning inside the Using blocks still disposes the command before control
                ' leaves.
                Return result
                End Using
            Catch Exc As OleDbException
                LogUtil.WriteLog(Exc, sqlSpec, Nothing)
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage(), Exc)
            End Try
        End Function

#End Region

#Region "内部処理メソッド"


#Region "Sqlの生成"
        ''' <summary>
        ''' 療養費請求書の登録用Sql T3TOK01
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertSpecificConsultationDetailSql() As String
            ' There are 19 columns and 19 placeholders. The first six are the key, and the order
            ' must match SetInsertSpecificConsultationDetailParameters one for one. Adding a
            ' column means adding a placeholder and a parameter at the same position.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("INSERT INTO T3TOK01 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_MSIRECJUN_BAN, ")
            sql.Append("    DB_SAWNAM_KNJ, ")
            sql.Append("    DB_SMESKB_BAN, ")
            sql.Append("    DB_TNI_TNI, ")
            sql.Append("    DB_DAYKAI_SUU, ")
            sql.Append("    DB_SVS_TNI, ")
            sql.Append("    DB_KH1DAYKAI_SUU, ")
            sql.Append("    DB_KH1SVS_TNI, ")
            sql.Append("    DB_KH2DAYKAI_SUU, ")
            sql.Append("    DB_KH2SVS_TNI, ")
            sql.Append("    DB_KH3DAYKAI_SUU, ")
            sql.Append("    DB_KH3SVS_TNI, ")
            sql.Append("    DB_SUM_MEM ) ")
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 療養費請求書の削除用Sql T3TOK01
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteSpecificConsultationDetailSql() As String
            ' The WHERE clause covers only the six invoice key columns, so every detail row of the
            ' invoice is removed, whatever its DB_MSIRECJUN_BAN.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("DELETE FROM T3TOK01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 療養費請求書の検索用Sql T3TOK01
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindSpecificConsultationDetailSql() As String
            ' The key columns are not selected because the caller already holds them. The
            ' assemblers read columns by name, so the select-list order can change freely, but the
            ' WHERE placeholder order must stay as the setters add values.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("    DB_MSIRECJUN_BAN, ")
            sql.Append("    DB_SAWNAM_KNJ, ")
            sql.Append("    DB_SMESKB_BAN, ")
            sql.Append("    DB_TNI_TNI, ")
            sql.Append("    DB_DAYKAI_SUU, ")
            sql.Append("    DB_SVS_TNI, ")
            sql.Append("    DB_KH1DAYKAI_SUU, ")
            sql.Append("    DB_KH1SVS_TNI, ")
            sql.Append("    DB_KH2DAYKAI_SUU, ")
            sql.Append("    DB_KH2SVS_TNI, ")
            sql.Append("    DB_KH3DAYKAI_SUU, ")
            sql.Append("    DB_KH3SVS_TNI, ")
            sql.Append("    DB_SUM_MEM ")
            sql.Append("FROM T3TOK01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 療養費請求書の登録用Sql T3TOK02
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateInsertSpecificConsultationSql() As String
            ' There are 11 columns: the six key values, a record kind code, and four totals,
            ' namely the service total and one total per public expense slot 1 to 3.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("INSERT INTO T3TOK02 (")
            sql.Append("    DB_JGS_BAN, ")
            sql.Append("    DB_SVSTKY_YMM, ")
            sql.Append("    DB_SKYYMMJUN_BAN, ")
            sql.Append("    DB_YSK_BAN, ")
            sql.Append("    DB_HHS_BAN, ")
            sql.Append("    DB_PWI_BAN, ")
            sql.Append("    DB_RECSYB_COD, ")
            sql.Append("    DB_HKNGKI_TNI, ")
            sql.Append("    DB_KH1GKI_TNI, ")
            sql.Append("    DB_KH2GKI_TNI, ")
            sql.Append("    DB_KH3GKI_TNI ) ")
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 療養費請求書の削除用Sql T3TOK02
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateDeleteSpecificConsultationSql() As String
            ' The WHERE clause is identical to the detail delete's, which lets
            ' SetDeleteSpecificConsultationParameters serve both statements.
            Dim sql As StringBuilder = New StringBuilder()
            sql.Append("DELETE FROM T3TOK02 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")
            sql.Append("    AND DB_SVSTKY_YMM = ? ")
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ")
            sql.Append("    AND DB_YSK_BAN = ? ")
            sql.Append("    AND DB_HHS_BAN = ? ")
            sql.Append("    AND DB_PWI_BAN = ?")

            Return sql.ToString()
        End Function
#End Region

#Region "パラメータ設定"
        ''' <summary>
        ''' 療養費請求書登録用のパラメータを設定する。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="specificDetail"></param>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertSpecificConsultationDetailParameters( _
                    ByRef command As IDbCommand _
                    , ByVal specificDetail As SpecificConsultation _
                    , ByVal basic As BasicInfo)
            ' Clear is required because the command is reused across statements and rows. Without
            ' it, parameters would pile up, and since OleDb binds "?" by position and ignores the
            ' names, the values would shift into the wrong columns.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_MSIRECJUN_BAN", specificDetail.GetSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_SAWNAM_KNJ", specificDetail.GetWoundName()))
            command.Parameters.Add(New OleDbParameter("DB_SMESKB_BAN", specificDetail.GetIdentificationNo()))
            command.Parameters.Add(New OleDbParameter("DB_TNI_TNI", specificDetail.GetUnitage()))
            command.Parameters.Add(New OleDbParameter("DB_DAYKAI_SUU", specificDetail.GetServiceCount()))
            command.Parameters.Add(New OleDbParameter("DB_SVS_TNI", specificDetail.GetServiceUnitage()))
            ' Slots 1, 2 and 3 map to the KH1, KH2 and KH3 columns. The integer passed to the
            ' getter selects the slot, so the index and the column prefix must agree.
            command.Parameters.Add(New OleDbParameter("DB_KH1DAYKAI_SUU", specificDetail.GetPublicExpenseCount(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH1SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2DAYKAI_SUU", specificDetail.GetPublicExpenseCount(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH2SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3DAYKAI_SUU", specificDetail.GetPublicExpenseCount(3)))
            command.Parameters.Add(New OleDbParameter("DB_KH3SVS_TNI", specificDetail.GetPublicExpenseServiceUnitage(3)))
            command.Parameters.Add(New OleDbParameter("DB_SUM_MEM", specificDetail.GetRecapitulation()))
        End Sub

        ''' <summary>
        ''' 療養費請求書登録用のパラメータを設定する。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="specific"></param>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Private Sub SetInsertSpecificConsultationParameters( _
                    ByRef command As IDbCommand _
                    , ByVal specific As ISpecificConsultationInvoice _
                    , ByVal basic As BasicInfo)
            ' The parameter order must follow CreateInsertSpecificConsultationSql: the six key
            ' values, the record kind code, the service total, then the totals for slots 1 to 3.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
            command.Parameters.Add(New OleDbParameter("DB_RECSYB_COD", specific.GetRecordKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_HKNGKI_TNI", specific.GetTotalServiceUnitage()))
            ' The header stores one public-expense total per slot, and these are read from the
            ' invoice object, not summed here from the detail list.
            command.Parameters.Add(New OleDbParameter("DB_KH1GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(1)))
            command.Parameters.Add(New OleDbParameter("DB_KH2GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(2)))
            command.Parameters.Add(New OleDbParameter("DB_KH3GKI_TNI", specific.GetTotalPublicExpenseServiceUnitage(3)))
        End Sub

        ''' <summary>
        ''' 療養費請求書削除用のパラメータを設定する。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Private Sub SetDeleteSpecificConsultationParameters( _
                    ByRef command As IDbCommand _
                    , ByVal basic As Business.Invoice.TO.BasicInfo)
            ' The same six values in the same order fit both delete statements, because their
            ' WHERE clauses match.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' 療養費請求書の検索用パラメータを設定する。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="basic"></param>
        ''' <remarks></remarks>
        Private Sub SetFindSpecificConsultationParameters( _
                    ByRef command As IDbCommand _
                    , ByVal basic As Business.Invoice.TO.BasicInfo)
            ' The values are identical to the delete set. They are kept in a separate method so
            ' the find key can change without touching deletion.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", basic.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub

        ''' <summary>
        ''' 療養費請求書の複写用検索用パラメータを設定する。
        ''' </summary>
        ''' <param name="command"></param>
        ''' <param name="basic"></param>
        ''' <param name="info"></param>
        ''' <remarks></remarks>
        Private Sub SetFindCopySpecificConsultationParameters( _
                    ByRef command As IDbCommand _
                    , ByVal basic As BasicInfo _
                    , ByVal info As CreationInfo)
            ' Office, insured and insurance numbers stay those of the current invoice. Service
            ' month, sequence and style come from the copy source in info. For example, the same
            ' insured person's invoice for a different service month under the same office is
            ' matched.
            command.Parameters.Clear()
            command.Parameters.Add(New OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm()))
            command.Parameters.Add(New OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo()))
            command.Parameters.Add(New OleDbParameter("DB_YSK_BAN", info.GetStyleNo()))
            command.Parameters.Add(New OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo()))
            command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo()))
        End Sub
#End Region

#Region "オブジェクトへの取得"
        ''' <summary>
        ''' リーダーに設定された情報をTOに設定する。明細情報。検索に利用する
        ''' </summary>
        ''' <param name="dataReader">情報が格納されたリーダー</param>
        ''' <remarks></remarks>
        Private Function AssembleSpecificConsultationDetailInfo( _
            ByVal dataReader As IDataReader) As SpecificConsultation
            ' Each column is converted by DBUtil to the width the setter expects. Sequence and
            ' counts become Short, the unit becomes Int, and service unit amounts become Lng.
            ' Public expense slots 1 to 3 are filled by passing the slot index alongside each
            ' value.
            Dim specDet As SpecificConsultation = New SpecificConsultation()
            specDet.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            specDet.SetWoundName(DBUtil.ToStr(dataReader("DB_SAWNAM_KNJ")))
            specDet.SetIdentificationNo(DBUtil.ToStr(dataReader("DB_SMESKB_BAN")))
            specDet.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
            specDet.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
            specDet.SetServiceUnitage(DBUtil.ToLng(dataReader("DB_SVS_TNI")))
            specDet.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH1DAYKAI_SUU")), 1)
            specDet.SetPublicExpenseServiceUnitage(DBUtil.ToLng(dataReader("DB_KH1SVS_TNI")), 1)
            specDet.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH2DAYKAI_SUU")), 2)
            specDet.SetPublicExpenseServiceUnitage(DBUtil.ToLng(dataReader("DB_KH2SVS_TNI")), 2)
            specDet.SetPublicExpenseCount(DBUtil.ToShort(dataReader("DB_KH3DAYKAI_SUU")), 3)
            specDet.SetPublicExpenseServiceUnitage(DBUtil.ToLng(dataReader("DB_KH3SVS_TNI")), 3)
            specDet.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))
            Return specDet
        End Function

        ''' <summary>
        ''' リーダーに設定された情報をTOに設定する。明細情報。複写用検索に利用する
        ''' </summary>
        ''' <param name="dataReader">情報が格納されたリーダー</param>
        ''' <remarks></remarks>
        Private Function AssembleCopySpecificConsultationDetailInfo( _
            ByVal dataReader As IDataReader) As SpecificConsultation
            ' This is the same mapping as AssembleSpecificConsultationDetailInfo except that the
            ' KH1 to KH3 columns are skipped. Those columns are still selected by the shared SQL
            ' but are not read here.
            Dim specDet As SpecificConsultation = New SpecificConsultation()
            specDet.SetSeqNo(DBUtil.ToShort(dataReader("DB_MSIRECJUN_BAN")))
            specDet.SetWoundName(DBUtil.ToStr(dataReader("DB_SAWNAM_KNJ")))
            specDet.SetIdentificationNo(DBUtil.ToStr(dataReader("DB_SMESKB_BAN")))
            specDet.SetUnitage(DBUtil.ToInt(dataReader("DB_TNI_TNI")))
            specDet.SetServiceCount(DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
            specDet.SetServiceUnitage(DBUtil.ToLng(dataReader("DB_SVS_TNI")))
            specDet.SetRecapitulation(DBUtil.ToStr(dataReader("DB_SUM_MEM")))
            Return specDet
        End Function

#End Region

#End Region

    End Class

End Namespace
