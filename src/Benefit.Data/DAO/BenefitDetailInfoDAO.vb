Imports System.Data.OleDb
Imports System.Text
Imports Solratra.Zalvaria.Jigyosyo.Business.Benefit.TO
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

Namespace Global.Solratra.Zalvaria.Jigyosyo.Business.Benefit

    ''' <summary>
    ''' <pre>給付管理票明細情報(T3KYU02)へのアクセスを行うDAOクラス。
    ''' このクラスはシングルトンであり、唯一の実体はGetInstance()で参照できる。
    ''' </pre>
    ''' </summary>
    ''' <remarks>キーは基本情報(T3KYU01)のキー６項目と明細行番号。</remarks>
    Public Class BenefitDetailInfoDAO
        Implements IBenefitDetailInfoDAO

        '実体
        Private Shared singleton As New BenefitDetailInfoDAO

        ''' <summary>
        ''' <pre>唯一の実体を返す。</pre>
        ''' </summary>
        Public Shared Function GetInstance() As BenefitDetailInfoDAO
            ' The class has no instance fields, so every call works only from its arguments and
            ' the one instance can be shared by all callers.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        Private Sub New()
        End Sub

#Region " Transaction Methods "

        ''' <summary>
        ''' <pre>明細情報(T3KYU02)を登録する。同じキーの明細は先に全て削除する。</pre>
        ''' </summary>
        Public Sub InsertDetailBenefit(ByRef tx As IDbTransaction, ByVal detail As BenefitDetailInfoList, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitDetailInfoDAO.InsertDetailBenefit
            ' The delete runs first, on the same transaction, so the new rows replace the old set.
            ' Rolling back tx undoes both the delete and the inserts. An empty detail list leaves
            ' the slip with no detail rows.
            DeleteDetailBenefit(tx, basic)

            Dim sql As String = CreateInsertDetailSql()
            Try
                ' One command is reused for every row. SetInsertDetailParameters clears and
                ' rebinds its parameters before each ExecuteNonQuery.
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                ' Rows are written in list order, and each row's detail sequence number comes from
                ' the item itself, not from its position in the list.
                For Each info As BenefitDetailInfo In detail.GetDetailList()
                    SetInsertDetailParameters(command, info, basic)
                    command.ExecuteNonQuery()
                Next
            Catch ex As OleDbException
                ' The SQL and basic are logged before the OleDb error is wrapped in a DAOException
                ' carrying message DAO002.
                LogUtil.WriteLog(ex, sql, basic)
                ''DAO002=データアクセス時にエラーが発生しました。
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Sub

        ''' <summary>
        ''' <pre>明細情報(T3KYU02)を削除する。</pre>
        ''' </summary>
        Public Sub DeleteDetailBenefit(ByRef tx As IDbTransaction, ByVal basic As BenefitBasicInfo) _
            Implements IBenefitDetailInfoDAO.DeleteDetailBenefit
            ' KEY_CONDITION from BenefitBasicInfoDAO supplies the WHERE clause on the six slip
            ' keys, so every detail row of one slip is removed at once.
            Dim sql As String = "DELETE FROM T3KYU02 WHERE " & BenefitBasicInfoDAO.KEY_CONDITION
            Try
                Dim command As IDbCommand = tx.Connection.CreateCommand()
                command.CommandText = sql
                command.Transaction = tx
                command.Parameters.Clear()
                ' Key values are passed in the order office, service month, sequence number,
                ' style, insured number, insurer number. This matches the order of the first six
                ' columns in the insert.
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
        ''' <pre>明細情報(T3KYU02)を明細行番号順に検索する（更新用）。</pre>
        ''' </summary>
        Public Function FindDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As IList _
            Implements IBenefitDetailInfoDAO.FindDetailBenefit
            ' Reads the rows stored under basic's own six keys.
            Return FindDetails(con, basic, basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), basic.GetStyleNo())
        End Function

        ''' <summary>
        ''' <pre>明細情報(T3KYU02)を明細行番号順に検索する（参照用）。
        ''' 保存した明細は一通りなので、更新用と同じ行を返す。</pre>
        ''' </summary>
        Public Function FindReferenceDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo) As IList _
            Implements IBenefitDetailInfoDAO.FindReferenceDetailBenefit
            ' Uses the same key and the same query as FindDetailBenefit.
            Return FindDetails(con, basic, basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), basic.GetStyleNo())
        End Function

        ''' <summary>
        ''' <pre>複写元の明細情報(T3KYU02)を検索する。
        ''' 事業所・利用者は basic、提供年月・請求年月順番号・様式番号は copySource のもの。</pre>
        ''' </summary>
        Public Function FindCopyDetailBenefit(ByRef con As IDbConnection, ByVal basic As BenefitBasicInfo, _
                                              ByVal copySource As BenefitCreationInfo) As IList _
            Implements IBenefitDetailInfoDAO.FindCopyDetailBenefit
            ' Office and user come from basic, while service month, sequence number and style come
            ' from copySource. This lets another month's slip for the same user be read as a
            ' template.
            Return FindDetails(con, basic, copySource.GetServiceYmm(), copySource.GetClaimYmmSeqNo(), copySource.GetStyleNo())
        End Function

#End Region

#Region " Private Methods "

        ''' <summary>
        ''' 明細情報を明細行番号順に検索する。
        ''' </summary>
        Private Function FindDetails(ByVal con As IDbConnection, ByVal basic As BenefitBasicInfo, ByVal serviceMonth As String, _
                                     ByVal invoiceYmmSeqNo As Integer, ByVal styleNo As String) As IList
            ' Shared by the three Find methods, which differ only in where the month, sequence
            ' number and style values come from.
            Dim sql As String = CreateFindDetailSql()
            Try
                Dim command As IDbCommand = con.CreateCommand()
                command.CommandText = sql
                command.Connection = con
                ' basic supplies only the office and user numbers. The other three key values come
                ' from the arguments, which lets the copy lookup point at a different slip.
                BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), serviceMonth, invoiceYmmSeqNo, styleNo, _
                                                     basic.GetInsuredNo(), basic.GetInsuranceNo())
                Dim result As IList = New ArrayList()
                Dim dataReader As IDataReader = command.ExecuteReader()
                While dataReader.Read()
                    result.Add(AssembleDetailInfo(dataReader))
                End While
                dataReader.Close()
                ' A slip with no details returns an empty list.
                command.Dispose()
                Return result
            Catch ex As OleDbException
                LogUtil.WriteLog(ex, sql, basic)
                Throw New DAOException(ErrorMessageResource.GetInstance().GetMessage("DAO002"), ex)
            End Try
        End Function

        ''' <summary>
        ''' 明細情報(T3KYU02)に登録するSQL文を生成する。
        ''' </summary>
        Private Function CreateInsertDetailSql() As String
            ' There are thirteen ? marks: the six key columns first, then the detail sequence
            ' number and six detail fields. SetInsertDetailParameters must add values in exactly
            ' this order.
            Dim sql As New StringBuilder()
            sql.Append("INSERT INTO T3KYU02 (")
            sql.Append("    DB_JGS_BAN, ")              ''事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")           ''サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")        ''請求年月順番号
            sql.Append("    DB_YSK_BAN, ")              ''様式番号
            sql.Append("    DB_HHS_BAN, ")              ''被保険者番号
            sql.Append("    DB_PWI_BAN, ")              ''保険者番号
            sql.Append("    DB_MSIJHOJUN_BAN, ")        ''明細行番号
            sql.Append("    DB_SVSJGS_BAN, ")           ''サービス事業所番号
            sql.Append("    DB_JGSNAM_KNJ, ")           ''サービス事業所名
            sql.Append("    DB_SITKJNJGS_KBN, ")        ''指定／基準該当等事業所区分
            sql.Append("    DB_SVSSYU_COD, ")           ''サービス種類コード
            sql.Append("    DB_SVSSYURYK_KNJ, ")        ''サービス種類名
            sql.Append("    DB_KYFKKK_TNI )")           ''給付計画単位数
            sql.Append("VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' 明細情報(T3KYU02)を検索するSQL文を生成する。
        ''' </summary>
        Private Function CreateFindDetailSql() As String
            Dim sql As New StringBuilder()
            sql.Append("SELECT ")
            sql.Append("    DB_MSIJHOJUN_BAN, ")
            sql.Append("    DB_SVSJGS_BAN, ")
            sql.Append("    DB_JGSNAM_KNJ, ")
            sql.Append("    DB_SITKJNJGS_KBN, ")
            sql.Append("    DB_SVSSYU_COD, ")
            sql.Append("    DB_SVSSYURYK_KNJ, ")
            sql.Append("    DB_KYFKKK_TNI ")
            sql.Append("FROM T3KYU02 ")
            sql.Append("WHERE ")
            sql.Append(BenefitBasicInfoDAO.KEY_CONDITION)
            ' Ordering by detail sequence number returns the lines in their stored order.
            sql.Append(" ORDER BY DB_MSIJHOJUN_BAN")
            Return sql.ToString()
        End Function

        ''' <summary>
        ''' インサート文にバインド変数を設定する（CreateInsertDetailSqlの列順）。
        ''' </summary>
        Private Sub SetInsertDetailParameters(ByVal command As IDbCommand, ByVal info As BenefitDetailInfo, ByVal basic As BenefitBasicInfo)
            ' Clearing first matters because the same command is reused across rows. Without it,
            ' the parameter list would grow by thirteen entries on every row.
            command.Parameters.Clear()
            BenefitBasicInfoDAO.SetKeyParameters(command, basic.GetOfficeNo(), basic.GetServiceMonth(), basic.GetInvoiceYmmSeqNo(), _
                                                 basic.GetStyleNo(), basic.GetInsuredNo(), basic.GetInsuranceNo())
            ' After the six keys, these seven values follow the column order of
            ' CreateInsertDetailSql, since OleDb binds by position.
            command.Parameters.Add(New OleDbParameter("DB_MSIJHOJUN_BAN", info.GetDetailSeq()))
            command.Parameters.Add(New OleDbParameter("DB_SVSJGS_BAN", info.GetServiceOfficeNo()))
            command.Parameters.Add(New OleDbParameter("DB_JGSNAM_KNJ", info.GetServiceOfficeName()))
            command.Parameters.Add(New OleDbParameter("DB_SITKJNJGS_KBN", info.GetBusinessOfficeType()))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", info.GetServiceKindCode()))
            command.Parameters.Add(New OleDbParameter("DB_SVSSYURYK_KNJ", info.GetServiceKindName()))
            command.Parameters.Add(New OleDbParameter("DB_KYFKKK_TNI", info.GetSupplyPlanUnitage()))
        End Sub

        ''' <summary>
        ''' データリーダーの行から明細情報を作成する。
        ''' </summary>
        Private Function AssembleDetailInfo(ByVal dataReader As IDataReader) As BenefitDetailInfo
            Dim info As New BenefitDetailInfo()
            ' The detail sequence number and plan units are read with DBUtil.ToInt, and the five
            ' text fields with DBUtil.ToStr.
            info.SetDetailSeq(DBUtil.ToInt(dataReader("DB_MSIJHOJUN_BAN")))
            info.SetServiceOfficeNo(DBUtil.ToStr(dataReader("DB_SVSJGS_BAN")))
            info.SetServiceOfficeName(DBUtil.ToStr(dataReader("DB_JGSNAM_KNJ")))
            info.SetBusinessOfficeType(DBUtil.ToStr(dataReader("DB_SITKJNJGS_KBN")))
            info.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            info.SetServiceKindName(DBUtil.ToStr(dataReader("DB_SVSSYURYK_KNJ")))
            info.SetSupplyPlanUnitage(DBUtil.ToInt(dataReader("DB_KYFKKK_TNI")))
            Return info
        End Function

#End Region

    End Class

End Namespace
