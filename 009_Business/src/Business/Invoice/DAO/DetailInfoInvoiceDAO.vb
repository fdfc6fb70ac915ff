' Reads and writes invoice detail rows in table T3MEI01 through OLE DB, keyed by the six
' identifying values of a BasicInfo (office, service year-month, year-month sequence, style,
' insured number, insurance number). InsertDetailInvoice runs a delete of every row under that key
' and then a row-by-row insert, both on the caller's transaction, so the caller decides commit or
' rollback. FindDetailInvoice and FindCopyDetailInvoice share one SELECT but bind different key
' sources and build different detail types. Each public method builds its SQL from a private
' Create method and binds values through a matching private Set method. OleDbException is logged
' with the SQL and rethrown as DAOException.
Imports System.Text

#Region "クラス定義 コメント"

'********************************************************************************************************
Namespace Business.Invoice.DAO

    ''' <summary>
    ''' 空
    ''' </summary>
    ''' <remarks>請求情報明細データを操作するクラス</remarks>
    Public Class DetailInfoInvoiceDAO
        Implements IDetailInfoInvoiceDAO

#End Region

#Region "シングルトン"

        '**************************************************************************************************** 
        '	シングルトン(Singleton)
        '****************************************************************************************************
        'オブジェクト生成
        Private Shared singleton As DetailInfoInvoiceDAO = New DetailInfoInvoiceDAO()

        ''' <summary>
        ''' The single shared instance is created when the class is first used and the constructor
        ''' is private, so every caller gets this same object. It has no instance fields, so nothing
        ''' carries over between calls.
        ''' </summary>
        Public Shared Function GetInstance() As DetailInfoInvoiceDAO
            Return singleton
        End Function

        'コンストラクタのアクセス指定を変更
        Private Sub New()
            '処理なし
        End Sub

#End Region

#Region "請求情報明細データ操作"

        '**************************************************************************************************** 
        '	明細情報登録処理
        '****************************************************************************************************
        Public Sub InsertDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As Business.Invoice.TO.IDetailInfoInvoice, ByVal basic As Business.Invoice.TO.BasicInfo) Implements IDetailInfoInvoiceDAO.InsertDetailInvoice

            ' The delete must run before the insert: rows under the six-value key are replaced as
            ' a set. A detail that is no longer in the list therefore disappears instead of
            ' surviving beside the new rows.
            Try
                '事前に更新対象データを削除する。
                Call DeleteDetailInvoice(tx, basic)

                Call InsertOnlyDetailInvoice(tx, detail, basic)

            Catch daoEx As Global.DAO.DAOException

                ' Only DAOException, which both called methods raise after logging, is caught and
                ' passed on. Any other exception type leaves this method without passing through
                ' this block.
                Throw daoEx
            End Try

        End Sub

        '**************************************************************************************************** 
        '	明細情報登録処理(単体登録処理)
        '****************************************************************************************************
        Public Sub InsertOnlyDetailInvoice(ByRef tx As IDbTransaction, ByVal detail As Business.Invoice.TO.IDetailInfoInvoice, ByVal basic As Business.Invoice.TO.BasicInfo) Implements IDetailInfoInvoiceDAO.InsertOnlyDetailInvoice

            ' The SQL text is built outside the Try so the Catch block can pass it to the log.
            Dim sql As String = CreateInsertDetailSql()

            Try

                ' One command is created and reused for every detail row.
                ' SetInsertDetailParameters clears and rebinds its parameters on each pass.
                Using command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                ' Enlisting the command in tx puts these inserts in the same unit of work as the
                ' delete in InsertDetailInvoice.
                command.Transaction = tx

                '明細情報リストを取得する。
                Dim detailList As IList = detail.GetDetailList

                ' An empty detail list runs no inserts. When called through InsertDetailInvoice,
                ' that leaves the key with no rows at all.
                For idx As Integer = 0 To detailList.Count - 1

                    ' Rows flagged by any of these three addition checks are written only when
                    ' their service unitage is positive, so a zero-unit addition produces no row.
                    ' For example, unitage 0 skips the row and unitage 120 writes it. Every other
                    ' row is written unconditionally.
                    If CType(detailList(idx), Invoice.TO.DetailInfo).IsSyoguKsn OrElse _
                    CType(detailList(idx), Invoice.TO.DetailInfo).IsTokuteiSyoguKsn OrElse _
                    CType(detailList(idx), Invoice.TO.DetailInfo).IsBaseupSienKsn Then

                        ' A negative unitage is also skipped here, because the test is strictly
                        ' greater than zero.
                        If CType(detailList(idx), Invoice.TO.DetailInfo).GetServiceUnitage > 0 Then

                            Call SetInsertDetailParameters(command, CType(detailList(idx), Invoice.TO.DetailInfo), basic)

                            command.ExecuteNonQuery()

                        End If
                    Else
                        ' Non-addition rows are inserted whatever their unitage, including zero.
                        Call SetInsertDetailParameters(command, CType(detailList(idx), Invoice.TO.DetailInfo), basic)

                        command.ExecuteNonQuery()

                    End If
                Next
                End Using

            Catch oleEx As OleDb.OleDbException

                '例外部分(catchブロック)のcommand等の状態を制御する場合、
                '例外キャッチ前にcatchブロックで定義した変数に値を代入しておく必要がある
                'これは、catchブロック開始と同時にローカル変数等がリセットされるため。

                Call Util.Logger.LogUtil.WriteLog(oleEx, sql, basic)

                ' The message text comes from the resource entry EKD002. The OleDbException is
                ' kept as the inner exception so its details are not lost.
                Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, oleEx)

            End Try

        End Sub

        '**************************************************************************************************** 
        '	明細情報削除処理
        '****************************************************************************************************
        Public Sub DeleteDetailInvoice(ByRef tx As IDbTransaction, ByVal basic As Business.Invoice.TO.BasicInfo) Implements IDetailInfoInvoiceDAO.DeleteDetailInvoice

            ' This delete is used on its own and as the first step of InsertDetailInvoice. It
            ' removes every row matching the six key values, whatever their detail sequence.
            Dim sql As String = CreateDeleteDetailSql()

            Try

                Using command As IDbCommand = tx.Connection.CreateCommand
                command.CommandText = sql
                command.Transaction = tx

                ' The six values are bound in the same order as the six ? markers in the WHERE
                ' clause.
                Call SetDeleteDetailParameters(command, basic)

                command.ExecuteNonQuery()
                End Using

            Catch oleEx As OleDb.OleDbException

                '例外部分(catchブロック)のcommand等の状態を制御する場合、
                '例外キャッチ前にcatchブロックで定義した変数に値を代入しておく必要がある
                'これは、catchブロック開始と同時にローカル変数等がリセットされるため。

                Call Util.Logger.LogUtil.WriteLog(oleEx, sql, basic)

                Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, oleEx)

            End Try

        End Sub

        '**************************************************************************************************** 
        '	明細情報検索処理
        '****************************************************************************************************
        Public Function FindDetailInvoice(ByRef con As IDbConnection, ByVal basic As Business.Invoice.TO.BasicInfo) As IList Implements IDetailInfoInvoiceDAO.FindDetailInvoice

            ' The same SELECT is shared with FindCopyDetailInvoice. Only the parameter values and
            ' the object built from each row differ.
            Dim sql As String = CreateFindDetailSql()

            Try

                Using command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                ' No transaction is set, so this read runs on the connection alone.
                command.Connection = con

                Call SetFindDetailParameters(command, basic)

                ' When no row matches, this list is returned empty, not Nothing.
                Dim detailInfoList As IList = New ArrayList

                Using reader As IDataReader = command.ExecuteReader

                ' Rows arrive in ascending detail sequence because of the ORDER BY, and the list
                ' keeps that order.
                While reader.Read
                    Dim detailInfo As Business.Invoice.TO.DetailInfo = AssembleDetailInfo(reader)

                    detailInfoList.Add(detailInfo)
                End While

                reader.Close()
                command.Dispose()

                ' Each element is built by AssembleDetailInfo, so it is an
                ' InvoiceSevenDetailInfoSOConsult returned as DetailInfo.
                Return detailInfoList
                End Using
                End Using

            Catch oleEx As OleDb.OleDbException

                '例外部分(catchブロック)のcommand等の状態を制御する場合、
                '例外キャッチ前にcatchブロックで定義した変数に値を代入しておく必要がある
                'これは、catchブロック開始と同時にローカル変数等がリセットされるため。

                Call Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)

                Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, oleEx)

            End Try

        End Function

        '**************************************************************************************************** 
        '複写UC用検索：明細情報検索処理
        '****************************************************************************************************
        Public Function FindCopyDetailInvoice(ByRef con As IDbConnection, ByVal basic As Business.Invoice.TO.BasicInfo, ByVal info As Business.Invoice.TO.CreationInfo) As IList Implements IDetailInfoInvoiceDAO.FindCopyDetailInvoice

            ' This SELECT is the same text as in FindDetailInvoice, so the row order is again
            ' ascending detail sequence.
            Dim sql As String = CreateFindDetailSql()

            Try

                Using command As IDbCommand = con.CreateCommand
                command.CommandText = sql
                command.Connection = con

                ' Office, insured and insurance numbers come from basic, but service year-month,
                ' sequence number and style come from info. This reads the details of another
                ' invoice for the same office and insured person.
                Call SetFindCopyDetailParameters(command, basic, info)

                ' Each element here is a plain DetailInfo built by AssembleCopyDetailInfo. An
                ' empty result gives an empty list.
                Dim detailInfoList As ArrayList = New ArrayList

                Using reader As IDataReader = command.ExecuteReader

                While reader.Read
                    Dim detailInfo As Business.Invoice.TO.DetailInfo = AssembleCopyDetailInfo(reader)

                    detailInfoList.Add(detailInfo)
                End While

                reader.Close()

                Return detailInfoList
                End Using
                End Using

            Catch oleEx As OleDb.OleDbException

                '例外部分(catchブロック)のcommand等の状態を制御する場合、
                '例外キャッチ前にcatchブロックで定義した変数に値を代入しておく必要がある
                'これは、catchブロック開始と同時にローカル変数等がリセットされるため。

                Call Util.Logger.LogUtil.WriteLog(oleEx, sql, Nothing)

                Throw New Global.DAO.DAOException(Util.Resource.UIMessageResource.GetInstance.GetUIMessage("EKD002").GetMessage, oleEx)

            End Try

        End Function

        '****************************************************************************************************
        '   INSERT文(明細)作成
        '****************************************************************************************************
        Private Function CreateInsertDetailSql() As String

            Dim sql As StringBuilder = New StringBuilder
            ' Columns appear in the same order as the parameters added in
            ' SetInsertDetailParameters. OLE DB fills ? markers by position, not by name, so
            ' reordering either list alone would put values into the wrong columns.
            sql.Append("INSERT INTO T3MEI01 (")
            sql.Append("    DB_JGS_BAN, ")                      '事業所番号
            sql.Append("    DB_SVSTKY_YMM, ")                   'サービス提供年月
            sql.Append("    DB_SKYYMMJUN_BAN, ")                'サービス提供年月順番号
            sql.Append("    DB_YSK_BAN, ")                      '様式番号
            sql.Append("    DB_HHS_BAN, ")                      '被保険者番号
            sql.Append("    DB_PWI_BAN, ")                      '保険者番号
            sql.Append("    DB_MSIJHOJUN_BAN, ")                '明細情報順番号
            sql.Append("    DB_SVSSYU_COD, ")                   'サービス種類コード
            sql.Append("    DB_SVSKMK_COD, ")                   'サービス項目コード
            sql.Append("    DB_RECSYB_COD, ")                   '県外コード
            sql.Append("    DB_TNI_TNI, ")                      '単位数
            sql.Append("    DB_DAYKAI_SUU, ")                   '提供回数
            sql.Append("    DB_KH1DAYKAI_SUU, ")                '公費１提供回数
            sql.Append("    DB_KH2DAYKAI_SUU, ")                '公費２提供回数
            sql.Append("    DB_KH3DAYKAI_SUU, ")                '公費３提供回数
            sql.Append("    DB_SVS_TNI, ")                      'サービス単位数
            sql.Append("    DB_KH1SVS_TNI, ")                   '公費１サービス単位数
            sql.Append("    DB_KH2SVS_TNI, ")                   '公費２サービス単位数
            sql.Append("    DB_KH3SVS_TNI, ")                   '公費３サービス単位数
            sql.Append("    DB_SUM_MEM, ")                      '集計コード
            sql.Append("    DB_TKY1SYOXX_MEM, ")                '摘要１（照会番号文字）
            sql.Append("    DB_TKY2DAYSXX_DAY, ")               '摘要２（サービス年月日）
            sql.Append("    DB_TKY3WETXX_COD, ")                '摘要３（福祉用具コード）
            sql.Append("    DB_TKY4SATXX_FLG, ")                '摘要４（サテライト型小規模施設在所フラグ）
            sql.Append("    DB_TKY5WBKXX_PER, ")                '摘要５（算定割引率）
            sql.Append("    DB_TKY6REMXX_PER,  ")               '摘要６（小規模施設利用型訪問リハビリテーション事業所・病院・診療所の種類）
            sql.Append("    DB_KYF_PER, ")                      '給付率
            sql.Append("    DB_TNI_TNK, ")                      '単位単価
            sql.Append("    DB_USRHTN_SUU,  ")                  '利用者負担額
            sql.Append("    DB_SSPWI_BAN )")                    'サービス提供先被保険者番号
            ' There is one positional marker per column listed above. Adding a column means adding
            ' a marker here and a parameter at the same position.
            sql.Append("VALUES ( ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ? )")

            Return sql.ToString

        End Function

        '****************************************************************************************************
        '   DELETE文作成
        '****************************************************************************************************
        Private Function CreateDeleteDetailSql() As String

            Dim sql As StringBuilder = New StringBuilder
            ' The WHERE clause uses the same six key columns as the SELECT and the other key-based
            ' statements, so delete and find always cover the same set of rows.
            sql.Append("DELETE FROM T3MEI01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")           '事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ")    'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ") 'サービス提供年月順番号
            sql.Append("    AND DB_YSK_BAN = ? ")       '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")       '被保険者番号
            sql.Append("    AND DB_PWI_BAN = ?")        '保険者番号

            Return sql.ToString

        End Function

        '****************************************************************************************************
        '   SELECT文(明細)作成
        '****************************************************************************************************
        Private Function CreateFindDetailSql() As String

            Dim sql As StringBuilder = New StringBuilder

            ' DB_RECSYB_COD is written on insert but not selected here, so neither Assemble method
            ' sets it from the database.
            sql.Append("SELECT ")
            sql.Append("    DB_MSIJHOJUN_BAN, ")        '明細情報順番号
            sql.Append("    DB_SVSSYU_COD, ")           'サービス種類コード
            sql.Append("    DB_SVSKMK_COD, ")           'サービス項目コード
            sql.Append("    DB_TNI_TNI, ")              '単位数
            sql.Append("    DB_DAYKAI_SUU, ")           '提供回数
            sql.Append("    DB_KH1DAYKAI_SUU, ")        '公費１提供回数
            sql.Append("    DB_KH2DAYKAI_SUU, ")        '公費２提供回数
            sql.Append("    DB_KH3DAYKAI_SUU, ")        '公費３提供回数
            sql.Append("    DB_SVS_TNI, ")              'サービス単位数
            sql.Append("    DB_KH1SVS_TNI, ")           '公費１サービス単位数
            sql.Append("    DB_KH2SVS_TNI, ")           '公費２サービス単位数
            sql.Append("    DB_KH3SVS_TNI, ")           '公費３サービス単位数
            sql.Append("    DB_SUM_MEM, ")              '集計コード
            sql.Append("    DB_TKY1SYOXX_MEM, ")        '摘要１（照会番号文字）
            sql.Append("    DB_TKY2DAYSXX_DAY, ")       '摘要２（サービス年月日）
            sql.Append("    DB_TKY3WETXX_COD, ")        '摘要３（福祉用具コード）
            sql.Append("    DB_TKY4SATXX_FLG, ")        '摘要４（サテライト型小規模施設在所フラグ）
            sql.Append("    DB_TKY5WBKXX_PER, ")        '摘要５（算定割引率）
            sql.Append("    DB_TKY6REMXX_PER, ")        '摘要６（小規模施設利用型訪問リハビリテーション加算・病院・診療所の種類）
            sql.Append("    DB_KYF_PER, ")              '給付率
            sql.Append("    DB_TNI_TNK, ")              '単位単価
            sql.Append("    DB_USRHTN_SUU, ")           '利用者負担額
            sql.Append("    DB_SSPWI_BAN ")             'サービス提供先被保険者番号
            sql.Append("FROM T3MEI01 ")
            sql.Append("WHERE ")
            sql.Append("    DB_JGS_BAN = ? ")           '事業所番号
            sql.Append("    AND DB_SVSTKY_YMM = ? ")    'サービス提供年月
            sql.Append("    AND DB_SKYYMMJUN_BAN = ? ") 'サービス提供年月順番号
            sql.Append("    AND DB_YSK_BAN = ? ")       '様式番号
            sql.Append("    AND DB_HHS_BAN = ? ")       '被保険者番号
            sql.Append("    AND DB_PWI_BAN = ? ")       '保険者番号
            ' Ordering by detail sequence gives callers a stable row order. Without it, the order
            ' would be whatever the database returns.
            sql.Append("ORDER BY DB_MSIJHOJUN_BAN")     '明細情報順番号

            Return sql.ToString

        End Function

        '**************************************************************************************************** 
        '   INSERTパラメータ設定(明細)
        '****************************************************************************************************
        Private Sub SetInsertDetailParameters(ByRef command As IDbCommand, ByVal detail As Business.Invoice.TO.DetailInfo, ByVal basic As Business.Invoice.TO.BasicInfo)

            ' Clearing is needed because the same command is reused for every row in
            ' InsertOnlyDetailInvoice. Without it, parameters from earlier rows would pile up
            ' ahead of the new ones.
            Call command.Parameters.Clear()

            ' For the three addition kinds, this block changes the passed detail object itself
            ' before binding, so the caller's object keeps these values afterwards. For example,
            ' service unitage 300 with public expense 1 unitage 300 and expenses 2 and 3 at 0
            ' gives unitage 300, count 1, and public expense counts 1, 0, 0.
            If detail.IsSyoguKsn OrElse _
            detail.IsTokuteiSyoguKsn OrElse _
            detail.IsBaseupSienKsn Then

                '単位数にサービス単位数を設定する。
                Call detail.SetUnitage(detail.GetServiceUnitage)
                '提供回数に１を設定する。
                Call detail.SetServiceCount(1)

                '公費１～３に対ししかるべき設定を行う
                If detail.GetPublicExpenseServiceUnitage(1) > 0 Then
                    ' The first argument is the count and the second is which public expense (1 to
                    ' 3), matching how AssembleDetailInfo calls the same setter.
                    Call detail.SetPublicExpenseCount(1, 1)
                Else
                    Call detail.SetPublicExpenseCount(0, 1)
                End If
                If detail.GetPublicExpenseServiceUnitage(2) > 0 Then
                    Call detail.SetPublicExpenseCount(1, 2)
                Else
                    Call detail.SetPublicExpenseCount(0, 2)
                End If
                If detail.GetPublicExpenseServiceUnitage(3) > 0 Then
                    Call detail.SetPublicExpenseCount(1, 3)
                Else
                    Call detail.SetPublicExpenseCount(0, 3)
                End If
            End If

            ' The six key values come from basic, so every inserted row shares the key that
            ' DeleteDetailInvoice cleared beforehand.
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

            ' The detail sequence from the object is stored as is. Nothing here checks that it is
            ' unique within the key.
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_MSIJHOJUN_BAN", detail.GetDetailSeq))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSSYU_COD", detail.GetServiceKindCode))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSKMK_COD", detail.GetServiceItemCode))

            'サービス提供市区町村コードが保険者と異なる場合は"14"を設定する。
            If Not detail.GetUserAddress.EndsWith("000000") AndAlso Not detail.GetUserAddress.Equals(String.Empty) Then
                ' This branch is taken when the user address is non-empty and does not end in
                ' "000000". For example, "123456" stores the fixed code "14" instead of the
                ' detail's own record kind code.
                Call command.Parameters.Add(New OleDb.OleDbParameter("DB_RECSYB_COD", "14"))
            Else
                ' This branch covers an empty address or one ending in "000000", such as the
                ' "000000" that the Assemble methods set when the column was empty.
                Call command.Parameters.Add(New OleDb.OleDbParameter("DB_RECSYB_COD", detail.GetRecordKindCode))
            End If

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TNI_TNI", detail.GetUnitage))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_DAYKAI_SUU", detail.GetServiceCount))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1DAYKAI_SUU", detail.GetPublicExpenseCount(1)))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2DAYKAI_SUU", detail.GetPublicExpenseCount(2)))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3DAYKAI_SUU", detail.GetPublicExpenseCount(3)))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVS_TNI", detail.GetServiceUnitage))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH1SVS_TNI", detail.GetPublicExpenseServiceUnitage(1)))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH2SVS_TNI", detail.GetPublicExpenseServiceUnitage(2)))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KH3SVS_TNI", detail.GetPublicExpenseServiceUnitage(3)))

            ' The test compares only the runtime type's simple name. For that type the call goes
            ' through a cast to the subtype; any other type, including a subclass with a different
            ' name, goes through DetailInfo.
            If detail.GetType.Name.Equals("InvoiceSevenDetailInfoSOConsult") Then
                '集計コード
                Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM_MEM", CType(detail, Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult).GetRecapitulation))
            Else
                '集計コード
                Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SUM_MEM", detail.GetRecapitulation))
            End If

            ' The six summary fields are bound in the order of DB_TKY1 to DB_TKY6 in the INSERT
            ' column list.
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY1SYOXX_MEM", detail.GetRecapitulationTime))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY2DAYSXX_DAY", detail.GetRecapitulationDate))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY3WETXX_COD", detail.GetRecapitulationWelfareTools))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY4SATXX_FLG", detail.GetRecapitulationSatellite))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY5WBKXX_PER", detail.GetRecapitulationDiscountRate))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TKY6REMXX_PER", detail.GetRecapitulationMultiFloorRoom))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_KYF_PER", detail.GetBenefitRate))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_TNI_TNK", detail.GetUnitPrice))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_USRHTN_SUU", detail.GetUserCost))
            ' The user address is stored unchanged, so a "000000" set on read is written back as
            ' "000000", not as empty.
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SSPWI_BAN", detail.GetUserAddress))

        End Sub

        '**************************************************************************************************** 
        '   DELETEパラメータ設定
        '****************************************************************************************************
        Private Sub SetDeleteDetailParameters(ByRef command As IDbCommand, ByVal basic As Business.Invoice.TO.BasicInfo)

            ' The parameters are bound in the same order as the WHERE markers, which OLE DB
            ' matches by position.
            Call command.Parameters.Clear()

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        '****************************************************************************************************
        '   SELECTパラメータ設定
        '****************************************************************************************************
        Private Sub SetFindDetailParameters(ByRef command As IDbCommand, ByVal basic As Business.Invoice.TO.BasicInfo)

            ' This binding is the same as for delete: all six values come from basic, matching the
            ' SELECT's WHERE order.
            Call command.Parameters.Clear()

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", basic.GetServiceYmm))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", basic.GetInvoiceYmmSeqNo))

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", basic.GetStyleNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub

        '****************************************************************************************************
        '   複写UC用SELECTパラメータ設定
        '****************************************************************************************************
        Private Sub SetFindCopyDetailParameters(ByRef command As IDbCommand, ByVal basic As Business.Invoice.TO.BasicInfo, ByVal info As Business.Invoice.TO.CreationInfo)
            ' Position matters, not source. Each value must stay at the position of its column in
            ' the shared WHERE clause, even though the values mix basic and info.
            Call command.Parameters.Clear()
            '事業所番号
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_JGS_BAN", basic.GetOfficeNo))
            'サービス提供年月
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SVSTKY_YMM", info.GetServiceYmm))

            ' The sequence number comes from info.GetClaimYmmSeqNo, not basic.GetInvoiceYmmSeqNo
            ' as in the normal find.
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_SKYYMMJUN_BAN", info.GetClaimYmmSeqNo))

            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_YSK_BAN", info.GetStyleNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", basic.GetInsuredNo))
            Call command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", basic.GetInsuranceNo))

        End Sub


        '**************************************************************************************************** 
        '   データクラスにデータを詰める処理
        '****************************************************************************************************
        Private Function AssembleDetailInfo(ByVal dataReader As IDataReader) As Business.Invoice.TO.DetailInfo

            ' The concrete object is an InvoiceSevenDetailInfoSOConsult. That runtime type sends
            ' DB_SUM_MEM through its cast branch if the object is later passed to
            ' SetInsertDetailParameters.
            Dim detailInfo As New Business.Benefit.TO.InvoiceSevenDetailInfoSOConsult

            ' Each column is converted by a DBUtil helper, ToInt, ToShort or ToStr according to
            ' the setter's type, before being set.
            detailInfo.SetDetailSeq(Global.DAO.DBUtil.ToInt(dataReader("DB_MSIJHOJUN_BAN")))
            detailInfo.SetServiceKindCode(Global.DAO.DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            detailInfo.SetServiceItemCode(Global.DAO.DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            detailInfo.SetUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_TNI_TNI")))
            detailInfo.SetServiceCount(Global.DAO.DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
            detailInfo.SetPublicExpenseCount(Global.DAO.DBUtil.ToShort(dataReader("DB_KH1DAYKAI_SUU")), 1)
            detailInfo.SetPublicExpenseCount(Global.DAO.DBUtil.ToShort(dataReader("DB_KH2DAYKAI_SUU")), 2)
            detailInfo.SetPublicExpenseCount(Global.DAO.DBUtil.ToShort(dataReader("DB_KH3DAYKAI_SUU")), 3)
            detailInfo.SetServiceUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_SVS_TNI")))
            detailInfo.SetPublicExpenseServiceUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_KH1SVS_TNI")), 1)
            detailInfo.SetPublicExpenseServiceUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_KH2SVS_TNI")), 2)
            detailInfo.SetPublicExpenseServiceUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_KH3SVS_TNI")), 3)
            detailInfo.SetRecapitulationTime(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY1SYOXX_MEM")))
            detailInfo.SetRecapitulationDate(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY2DAYSXX_DAY")))
            detailInfo.SetRecapitulationWelfareTools(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY3WETXX_COD")))
            detailInfo.SetRecapitulationSatellite(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY4SATXX_FLG")))
            detailInfo.SetRecapitulationDiscountRate(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY5WBKXX_PER")))
            detailInfo.SetrecapitulationMultiFloorRoom(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY6REMXX_PER")))
            detailInfo.SetBenefitRate(Global.DAO.DBUtil.ToInt(dataReader("DB_KYF_PER")))
            detailInfo.SetUnitPrice(Global.DAO.DBUtil.ToInt(dataReader("DB_TNI_TNK")))
            detailInfo.SetUserCost(Global.DAO.DBUtil.ToInt(dataReader("DB_USRHTN_SUU")))

            ' An empty address is replaced by "000000" so later code sees a fixed value.
            ' SetInsertDetailParameters treats that value like empty when choosing DB_RECSYB_COD.
            Dim userAddress As String = Global.DAO.DBUtil.ToStr(dataReader("DB_SSPWI_BAN"))

            '市区町村コードが存在しない場合"000000"を設定
            If userAddress.Equals("") Then
                detailInfo.SetUserAddress("000000")
            Else
                detailInfo.SetUserAddress(userAddress)
            End If

            ' The summary code is set last, through the SOConsult object's own SetRecapitulation.
            detailInfo.SetRecapitulation(Global.DAO.DBUtil.ToStr(dataReader("DB_SUM_MEM")))

            Return detailInfo

        End Function

        '**************************************************************************************************** 
        '   データクラスにデータを詰める処理（複写UC用）
        '****************************************************************************************************
        Private Function AssembleCopyDetailInfo(ByVal dataReader As IDataReader) As Business.Invoice.TO.DetailInfo

            ' A plain DetailInfo is built here, so on insert DB_SUM_MEM is read through
            ' DetailInfo, not through the SOConsult branch.
            Dim detailInfo As New Business.Invoice.TO.DetailInfo

            detailInfo.SetDetailSeq(Global.DAO.DBUtil.ToInt(dataReader("DB_MSIJHOJUN_BAN")))
            detailInfo.SetServiceKindCode(Global.DAO.DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
            detailInfo.SetServiceItemCode(Global.DAO.DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
            detailInfo.SetUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_TNI_TNI")))
            detailInfo.SetServiceCount(Global.DAO.DBUtil.ToShort(dataReader("DB_DAYKAI_SUU")))
            ' The public expense counts and unitages are selected but not set on the copy object.
            ' Summary code is not set either, so the object keeps whatever values DetailInfo
            ' starts with.
            detailInfo.SetServiceUnitage(Global.DAO.DBUtil.ToInt(dataReader("DB_SVS_TNI")))
            detailInfo.SetRecapitulationTime(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY1SYOXX_MEM")))
            detailInfo.SetRecapitulationDate(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY2DAYSXX_DAY")))
            detailInfo.SetRecapitulationWelfareTools(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY3WETXX_COD")))
            detailInfo.SetRecapitulationSatellite(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY4SATXX_FLG")))
            detailInfo.SetRecapitulationDiscountRate(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY5WBKXX_PER")))
            detailInfo.SetrecapitulationMultiFloorRoom(Global.DAO.DBUtil.ToStr(dataReader("DB_TKY6REMXX_PER")))
            detailInfo.SetBenefitRate(Global.DAO.DBUtil.ToInt(dataReader("DB_KYF_PER")))
            detailInfo.SetUnitPrice(Global.DAO.DBUtil.ToInt(dataReader("DB_TNI_TNK")))
            detailInfo.SetUserCost(Global.DAO.DBUtil.ToInt(dataReader("DB_USRHTN_SUU")))

            ' The same empty-to-"000000" rule applies as in AssembleDetailInfo, so copied and
            ' normally read details handle a missing address alike.
            Dim userAddress As String = Global.DAO.DBUtil.ToStr(dataReader("DB_SSPWI_BAN"))

            '市区町村コードが存在しない場合"000000"を設定
            If userAddress.Equals("") Then
                detailInfo.SetUserAddress("000000")
            Else
                detailInfo.SetUserAddress(userAddress)
            End If

            Return detailInfo

        End Function

#End Region

    End Class

End Namespace
