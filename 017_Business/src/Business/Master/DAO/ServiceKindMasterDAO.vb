' Reads service kind master rows from table T0CTR01 and turns each row into a ServiceKind object.
' Callers get the one shared instance through GetInstance, then call FindAllServiceKinds or
' FindSOServiceKinds with a connection they already opened. Each finder builds its SQL through a
' private Create…Sql helper, runs it and passes every row to AssembleServiceKind. Both finders
' return rows sorted by service kind code, then by start month with the newest first. OleDb errors
' are logged together with the failing SQL and rethrown as DAOException.
Imports System.Text
Imports Business.Master.TO
Imports DAO
Imports Util.Logger
Imports Util.Resource

Namespace Business.Master.DAO

    ''' <summary>
    ''' サービス種別マスタDAOクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ServiceKindMasterDAO
        Implements IServiceKindMasterDAO

        ''' <summary>
        ''' シングルトンインスタンス。
        ''' </summary>
        ''' <remarks></remarks>
        Private Shared singleton As New ServiceKindMasterDAO()

        ''' <summary>
        ''' インスタンス取得メソッド
        ''' </summary>
        ''' <returns>インスタンス</returns>
        ''' <remarks>インスタンス</remarks>
        Public Shared Function GetInstance() As ServiceKindMasterDAO
            ' The instance is created once at class initialization and the constructor is private,
            ' so every caller shares this object; it holds no per-call state, because each finder
            ' works only with the connection passed in.
            Return singleton
        End Function

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub New()
        End Sub

        ''' <summary>
        ''' Method OverViewGet
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindAllServiceKinds(ByRef con As System.Data.IDbConnection) _
            As System.Collections.IList Implements IServiceKindMasterDAO.FindAllServiceKinds

            ' SQL文の作成
            Dim selectSql As String = CreateFindAllServiceKindsSql()
            ' Returns one ServiceKind per table row, and an empty table gives an empty list rather
            ' than Nothing. Only OleDbException is caught and converted, so any other exception
            ' reaches the caller unchanged.
            Try

                'SQL実行
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = selectSql
                ' The command comes from con and is bound to it again here. The caller keeps
                ' ownership of the connection and must have opened it, since this method neither
                ' opens nor closes it.
                command.Connection = con

                '検索実行
                Using dataReader As IDataReader = command.ExecuteReader()

                ' ArrayList keeps rows in the order the reader returns them, which is the ORDER BY
                ' order of the SQL.
                Dim serviceKinds As IList = New ArrayList()

                While dataReader.Read()
                    serviceKinds.Add(AssembleServiceKind(dataReader))
                End While

                ' リーダーを閉じる
                dataReader.Close()

                ' Returning from inside both Using blocks still disposes the reader and the
                ' command before control leaves the method.
                Return serviceKinds
                End Using
                End Using
            Catch e As OleDb.OleDbException

                ' ログ出力
                Call LogUtil.WriteLog(e, selectSql)

                ' DAO例外をスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try

        End Function

        ''' <summary>
        ''' Method OverViewGet
        ''' </summary>
        ''' <param name="con"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function FindSOServiceKinds(ByRef con As System.Data.IDbConnection) _
            As System.Collections.IList Implements IServiceKindMasterDAO.FindSOServiceKinds

            ' SQL文の作成
            Dim selectSql As String = CreateFindSOServiceKindsSql()
            ' Follows the same flow as FindAllServiceKinds, but the SQL keeps only rows whose type
            ' code is '4'. AssembleServiceKind maps that code to ServiceType.SO, so every element
            ' of this list has that type.
            Try

                'SQL実行
                Using command As IDbCommand = con.CreateCommand()
                command.CommandText = selectSql
                command.Connection = con

                '検索実行
                Using dataReader As IDataReader = command.ExecuteReader()

                Dim serviceKinds As IList = New ArrayList()

                While dataReader.Read()
                    serviceKinds.Add(AssembleServiceKind(dataReader))
                End While

                ' リーダーを閉じる
                dataReader.Close()

                Return serviceKinds
                End Using
                End Using
            Catch e As OleDb.OleDbException

                ' ログ出力
                Call LogUtil.WriteLog(e, selectSql)

                ' DAO例外をスロー
                Throw New DAOException(UIMessageResource.GetInstance().GetUIMessage("EKD002").GetMessage, e)
            End Try

        End Function

        ''' <summary>
        ''' Method CreateFindAllServiceKindsSql
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindAllServiceKindsSql() As String

            Dim returnSql As StringBuilder = New StringBuilder()

            ' No parameters are used, so the text is fixed; the trailing space after the table
            ' name matters because the pieces are joined with no separator.
            returnSql.Append("SELECT * FROM T0CTR01 ")
            ' Sorting by code and then by start month descending puts each code's newest record
            ' first. For example, rows of one code with start months A and B, where B is later,
            ' come out as B and then A.
            returnSql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC")

            Return returnSql.ToString
        End Function

        ''' <summary>
        ''' Method CreateFindSOServiceKindsSql
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function CreateFindSOServiceKindsSql() As String
            Dim returnSql As StringBuilder = New StringBuilder()

            returnSql.Append("SELECT * FROM T0CTR01 ")
            ' This literal '4' has to stay in step with the Case "4" branch in AssembleServiceKind
            ' that yields ServiceType.SO.
            returnSql.Append("WHERE DB_SVSSYUKBN_COD = '4' ")
            returnSql.Append("ORDER BY DB_SVSSYU_COD, DB_TKYSTA_YMM DESC")

            Return returnSql.ToString
        End Function

        ''' <summary>
        ''' サービス種別TOアセンブルメソッド
        ''' </summary>
        ''' <param name="dataReader"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function AssembleServiceKind(ByVal dataReader As IDataReader) As ServiceKind

            ' Builds one ServiceKind from the reader's current row by reading columns by name, so
            ' both SELECT * queries have to return every column named below.
            Dim serviceType As ServiceType = Nothing

            ' サービス種類区分（サービス種類区分）
            Dim typeString As String = DBUtil.ToStr(dataReader("DB_SVSSYUKBN_COD"))
            ' Codes "1" to "4" map to the four ServiceType values. Any other code, including an
            ' empty one, matches no Case, so serviceType stays Nothing and is passed to the
            ' constructor as is.
            Select Case typeString
                Case "1"
                    serviceType = ServiceType.KOUGAI
                Case "2"
                    serviceType = ServiceType.KEIKA
                Case "3"
                    serviceType = ServiceType.JUDO
                Case "4"
                    serviceType = ServiceType.SO
            End Select

            ' サービス種類区分の情報を生成
            Dim serviceKind As ServiceKind = New ServiceKind(serviceType _
                                                           , DBUtil.ToStr(dataReader("DB_SVSSYU_COD")) _
                                                           , DBUtil.ToStr(dataReader("DB_TKYSTA_YMM")))
            ' Code and start month go to the constructor, while the end month and every later
            ' field are set afterwards through setters.
            serviceKind.SetEndMonth(DBUtil.ToStr(dataReader("DB_TKYEND_YMM")))
            ' サービス種類名（漢字）	
            serviceKind.SetServiceKindName(DBUtil.ToStr(dataReader("DB_SVSSYURYK_KNJ")))
            ' 識別番号（番号）	
            serviceKind.SetIdentificationNo(DBUtil.ToStr(dataReader("DB_KKNJHOSKB_BAN")))
            ' 検索条件コード	
            serviceKind.SetSearchConditionCode(DBUtil.ToStr(dataReader("DB_SVSCODSEL_COD")))
            ' 日数パターン（日数パターン）	
            serviceKind.SetDaysPattern(DBUtil.ToStr(dataReader("DB_JITDAYCAL_COD")))
            ' 単位数単価入力フラグ（単位数単価入力）	
            serviceKind.SetInputUnitPrice(DBUtil.ToStr(dataReader("DB_SUMTNK_JKN")).Equals("1"))
            ' 割引入力フラグ（割引入力）	
            serviceKind.SetInputDiscount(DBUtil.ToStr(dataReader("DB_WBKTNK_JKN")).Equals("1"))
            ' 福祉用具貸与フラグ（福祉用具貸与）	
            serviceKind.SetLendWelfareEquipment(DBUtil.ToStr(dataReader("DB_WET_FLG")).Equals("1"))
            ' 集計パターン（集計パターン）
            serviceKind.SetSummaryPattern(DBUtil.ToStr(dataReader("DB_CALTYP_COD")))
            ' 社減減算フラグ（社会福祉法人減額）
            serviceKind.SetSocialWelfareReduction(DBUtil.ToStr(dataReader("DB_RED_FLG")).Equals("1"))
            ' 特定事業所フラグ（特定事業所）
            serviceKind.SetTokuteiJigyousyo(DBUtil.ToStr(dataReader("DB_TKTJGSKSN_FLG")).Equals("1"))
            ' 基準を満たすサービス提供体制加算フラグ	（介護職員）
            serviceKind.SetBaseServiceExpenseRate(DBUtil.ToStr(dataReader("DB_KJNSVSTNI_FLG")).Equals("1"))

            ' 食材料費負担限度額入力フラグ（主食・副食に係る所定言う激より）	
            serviceKind.SetFoodResidentCost(DBUtil.ToStr(dataReader("DB_SKHKJH_FLG")).Equals("1"))
            ' 事業所タイプ指定フラグ（介護保険施設での利用である場合は、施設種別利用人数割合記載欄への入力を可能とする場合にチェック｡）	
            serviceKind.SetBusinessOfficeTypeSpecification(DBUtil.ToStr(dataReader("DB_JGSKBNSIT_FLG")).Equals("1"))
            ' 事業所タイプ基準該当フラグ（居宅サービスにおける介護予防サービスでは、事業所タイプ区分が基準該当であった場合 、基準該当事業所加算を算定できる大規模事業所区分とする場合、チェックを入れる）	
            serviceKind.SetBusinessOfficeTypeStandardCorrespondence(DBUtil.ToStr(dataReader("DB_JGSKBNSDC_FLG")).Equals("1"))
            ' 事業所タイプ同等サービスフラグ	（居宅サービスにおける介護予防サービスにおいて、同等のサービスを実施している場合 、同等サービス事業所を算定できる大規模事業所区分とする場合、チェックを入れる。）
            serviceKind.SetBusinessOfficeTypeEquivalentService(DBUtil.ToStr(dataReader("DB_JGSKBNETS_FLG")).Equals("1"))
            ' 事業所タイプその他地域サービスフラグ（個別サービス種類ごとに、事業所タイプ区分として「その他地域サービス」を可能とする場合にチェック）	
            serviceKind.SetBusinessOfficeTypeOthers(DBUtil.ToStr(dataReader("DB_JGSKBNOTS_FLG")).Equals("1"))
            ' 事業所タイプ地域密着フラグ（様式第三号の五 居宅介護等取得別事業所情報一覧表の予防、訪問、通所、短期入所の場合にチェック）	
            serviceKind.SetBusinessOfficeTypeRegionalSticking(DBUtil.ToStr(dataReader("DB_JGSKBNRLS_FLG")).Equals("1"))
            ' 事業所タイプ企業密着フラグ	
            serviceKind.SetEnterpriseOfficeTypeRegionalSticking(DBUtil.ToStr(dataReader("DB_JGSKBNSGJ_FLG")).Equals("1"))
            ' 総報酬月額区分（総報酬月額額特例適用）
            serviceKind.SetSogoRateGakuType(DBUtil.ToStr(dataReader("DB_SOHTN_KBN")))
            ' 地域別単価設定区分（地域別単価設定）
            serviceKind.SetAreaUnitPriceType(DBUtil.ToStr(dataReader("DB_TIKTNK_KBN")))
            ' 外部サービスフラグ (外部サービス有)	
            serviceKind.SetExternalService(DBUtil.ToStr(dataReader("DB_EXTSVSSYU_FLG")).Equals("1"))
            ' 外部サービス種類コード（外部サービス）	
            serviceKind.SetExternalServiceKindCode(DBUtil.ToStr(dataReader("DB_EXTSVSSYU_COD")))
            ' 特別地域加算フラグ（特別地域加算）
            serviceKind.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_FLG")).Equals("1"))
            ' 種類限度額管理区分（支給限度額対象）
            serviceKind.SetAmountKindProvisionLimit(DBUtil.ToStr(dataReader("DB_SYUPRNLMT_FLG")).Equals("1"))
            ' As with the flags above, a column gives True only when its text is exactly "1"; "0",
            ' an empty string or any other value gives False.
            serviceKind.SetHavaOffice(DBUtil.ToStr(dataReader("DB_SJGSKSN_FLG")).Equals("1"))
            serviceKind.SetSyogukaizen(DBUtil.ToStr(dataReader("DB_SYOGUKSN_FLG")).Equals("1"))
            serviceKind.SetTokuteisyogukaizen(DBUtil.ToStr(dataReader("DB_TKTSYOGUKSN_FLG")).Equals("1"))
            serviceKind.SetBaseupSien(DBUtil.ToStr(dataReader("DB_BASEUPKSN_FLG")).Equals("1"))

            ' Only the current row is read here; this method never advances the reader, which is
            ' left to the While loop in the callers.
            Return serviceKind

        End Function
    End Class

End Namespace
