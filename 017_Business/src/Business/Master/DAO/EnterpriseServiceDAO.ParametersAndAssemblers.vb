' Binds OLE DB parameters for this DAO's enterprise service queries and turns reader rows into
' EnterpriseService objects. The Set...Parameters methods take a command whose SQL text is
' prepared elsewhere. They append values in an order that must match that text, because the OleDb
' provider binds parameters by position, not by name. The Assemble methods read the current row of
' a reader the caller has already advanced. AssembleEnterpriseService fills the full object plus
' its control and search configuration, while AssembleSampleServices fills only the key, the
' validity dates and one search flag.
Imports System.Data
Imports System.Data.OleDb

Imports Business.Master.TO
Imports DAO

Namespace Business.Master.DAO

	Partial Public Class EnterpriseServiceDAO
		Implements IEnterpriseServiceMasterDAO

#Region "内部処理"
		''' <summary>
		''' 事業所サービス検索パラメータ設定
		''' </summary>
		''' <param name="command">IDbCommandインタフェース</param>
		''' <param name="searchCondition">検索条件</param>
		''' <remarks></remarks>
		Private Sub SetFindEnterpriseServicesParameters(ByRef command As IDbCommand, searchCondition As ServiceMasterOptionSearchCondition, serviceYmm As String)

			' Parameter names are only labels for OleDb, so the kind code and insurance number
			' must match the first two placeholders of the command text.
			command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", searchCondition.GetShisetsuInsurance()))

			' Each listed care state code appends a "1" for the flag column the parameter names,
			' then the kind code once more, so two parameters are added. Any other code, including
			' an empty one, appends nothing, and the SQL must then lack those two placeholders.
			Select Case searchCondition.GetCareStateCode()
				Case "12"
					command.Parameters.Add(New OleDbParameter("DB_YSN1JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "13"
					command.Parameters.Add(New OleDbParameter("DB_YSN2JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "06"
					command.Parameters.Add(New OleDbParameter("DB_JGYJKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "21"
					command.Parameters.Add(New OleDbParameter("DB_YKG1JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "22"
					command.Parameters.Add(New OleDbParameter("DB_YKG2JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "23"
					command.Parameters.Add(New OleDbParameter("DB_YKG3JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "24"
					command.Parameters.Add(New OleDbParameter("DB_YKG4JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "25"
					command.Parameters.Add(New OleDbParameter("DB_YKG5JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
			End Select

			' The service name is wrapped in percent signs for a LIKE match, so "ABC" is bound as
			' "%ABC%". An empty name binds nothing. Equals is called on the value, so it must not
			' be Nothing.
			If Not searchCondition.GetServiceName().Equals(String.Empty) Then
				Dim serviceName As String = "%" + searchCondition.GetServiceName() + "%"
				command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", serviceName))
			End If
			'SQLパラメータに単位数を設定
			If searchCondition.GetUnitage <> 0 Then
				' A unitage of zero means no filter and adds no parameter. A unitage of 250 binds
				' one value, 250.
				command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", searchCondition.GetUnitage))
			End If

			' An empty calculation unit binds nothing. Like the service name, this value must not
			' be Nothing, because Equals is called on it.
			If Not searchCondition.GetCalcUnit().Equals(String.Empty) Then
				command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", searchCondition.GetCalcUnit()))
			End If

			' The year-month gets day "01" appended, so a six-character value becomes an
			' eight-character first-of-month string. The same value is bound as both start and
			' end, so one date can be tested against the validity range.
			command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", serviceYmm + "01"))
			command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", serviceYmm + "01"))

			' The whole sequence above is appended a second time under identical rules. The
			' command text must therefore hold a second, matching set of placeholders, and each
			' optional filter must be present or absent in both halves alike.
			command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", searchCondition.GetShisetsuInsurance()))

			' This is the same care state handling as in the first half; the chosen branch adds
			' its two parameters again.
			Select Case searchCondition.GetCareStateCode()
				Case "12"
					command.Parameters.Add(New OleDbParameter("DB_YSN1JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "13"
					command.Parameters.Add(New OleDbParameter("DB_YSN2JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "06"
					command.Parameters.Add(New OleDbParameter("DB_JGYJKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "21"
					command.Parameters.Add(New OleDbParameter("DB_YKG1JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "22"
					command.Parameters.Add(New OleDbParameter("DB_YKG2JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "23"
					command.Parameters.Add(New OleDbParameter("DB_YKG3JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "24"
					command.Parameters.Add(New OleDbParameter("DB_YKG4JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
				Case "25"
					command.Parameters.Add(New OleDbParameter("DB_YKG5JKY_KBN", "1"))
					command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", searchCondition.GetServiceKindCode()))
			End Select

			' The service name filter is repeated here under the same empty-string rule, so it
			' stays in step with the first half.
			If Not searchCondition.GetServiceName().Equals(String.Empty) Then
				Dim serviceName As String = "%" + searchCondition.GetServiceName() + "%"
				command.Parameters.Add(New OleDbParameter("DB_SVSRYK_KNJ", serviceName))
			End If
			'SQLパラメータに単位数を設定
			If searchCondition.GetUnitage <> 0 Then
				command.Parameters.Add(New OleDbParameter("DB_GSI_TNI", searchCondition.GetUnitage))
			End If

			If Not searchCondition.GetCalcUnit().Equals(String.Empty) Then
				command.Parameters.Add(New OleDbParameter("DB_STETNI_COD", searchCondition.GetCalcUnit()))
			End If

			' This closing date pair of the second half is built exactly like the first, from
			' serviceYmm plus "01".
			command.Parameters.Add(New OleDbParameter("DB_TKYSTA_YMD", serviceYmm + "01"))
			command.Parameters.Add(New OleDbParameter("DB_TKYEND_YMD", serviceYmm + "01"))

		End Sub

		''' <summary>
		''' サービス検索パラメータ設定処理
		''' </summary>
		''' <param name="command">IDbCommandインタフェース</param>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <remarks>サービス検索パラメータ設定処理</remarks>
		Private Sub SetFindEnterpriseServiceForKindCodeParameters(ByRef command As IDbCommand, serviceKindCode As String, serviceItemCode As String)
			' There are two positional values, kind code then item code, and the command text must
			' take them in that order.
			command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
			command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
		End Sub

		''' <summary>
		''' 事業所サービス検索パラメータ設定処理
		''' </summary>
		''' <param name="command">IDbCommandインタフェース</param>
		''' <param name="serviceKindCode">サービス種類コード</param>
		''' <remarks>事業所サービス検索パラメータ設定処理</remarks>
		Private Sub SetFindExistingEnterpriseServiceParameters(ByRef command As IDbCommand, serviceKindCode As String,
		serviceItemCode As String, insuranceNo As String)

			' The order of these three values must match the placeholders. None of them is
			' checked, so an empty string is bound as is.
			command.Parameters.Add(New OleDbParameter("DB_SVSSYU_COD", serviceKindCode))
			command.Parameters.Add(New OleDbParameter("DB_SVSKMK_COD", serviceItemCode))
			command.Parameters.Add(New OleDbParameter("DB_PWI_BAN", insuranceNo))

		End Sub

		''' <summary>
		''' 対象データ取得
		''' </summary>
		''' <param name="dataReader">IDataReaderインタフェース</param>
		''' <returns>サービス一覧TOクラス</returns>
		''' <remarks>対象データ取得</remarks>
		Private Function AssembleEnterpriseService(dataReader As IDataReader) As EnterpriseService
			' Only the current row is read, so the caller must have called Read and got True
			' before each call. Each named column must be in the query's select list, or the
			' reader's indexer fails.
			Dim result As EnterpriseService = New EnterpriseService()

			' The supply limit type goes to the control configuration and several allowance flags
			' go to the search configuration, both obtained from the new result. Every other value
			' is set on result directly.
			Dim controlTo As ServiceControlConfiguration = result.GetControlConfiguration()
			Dim searchTo As ServiceSearchConfiguration = result.GetSearchConfiguration()

			result.SetInsuranceNo(DBUtil.ToStr(dataReader("DB_PWI_BAN")))
			result.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
			result.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
			result.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
			result.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
			result.SetServiceName(DBUtil.ToStr(dataReader("DB_SVSRYK_KNJ")))
			' Numeric columns go through DBUtil.ToInt or ToShort and text columns through
			' DBUtil.ToStr. The conversion used for each column must suit the type its setter
			' takes.
			result.SetUnitage(DBUtil.ToInt(dataReader("DB_GSI_TNI")))
			result.SetCalcUnit(DBUtil.ToStr(dataReader("DB_STETNI_COD")))
			result.SetLimitCount(DBUtil.ToInt(dataReader("DB_SGN_SUU")))
			result.SetCalcPriod(DBUtil.ToStr(dataReader("DB_SNT_SUU")))
			controlTo.SetSupplyLimitType(DBUtil.ToStr(dataReader("DB_SKULMT_KBN")))
			result.SetBenefitRate(DBUtil.ToShort(dataReader("DB_KYF_PER")))
			result.SetUserWeightedAmount(DBUtil.ToInt(dataReader("DB_RIYFTN_GAK")))
			result.SetJigyoTaisyo(DBUtil.ToStr(dataReader("DB_JGYJKY_KBN")))

			'介護
			result.SetNeedOfSupport1(DBUtil.ToStr(dataReader("DB_YSN1JKY_KBN")))
			' These eligibility flag columns are the same ones the search parameters set to "1"
			' when the search filters by care state.
			result.SetNeedOfSupport2(DBUtil.ToStr(dataReader("DB_YSN2JKY_KBN")))
			result.SetNeedOfCare1(DBUtil.ToStr(dataReader("DB_YKG1JKY_KBN")))
			result.SetNeedOfCare2(DBUtil.ToStr(dataReader("DB_YKG2JKY_KBN")))
			result.SetNeedOfCare3(DBUtil.ToStr(dataReader("DB_YKG3JKY_KBN")))
			result.SetNeedOfCare4(DBUtil.ToStr(dataReader("DB_YKG4JKY_KBN")))
			result.SetNeedOfCare5(DBUtil.ToStr(dataReader("DB_YKG5JKY_KBN")))

			result.SetCreateYMD(DBUtil.ToStr(dataReader("DB_CRE_YMD")))
			'不足項目
			result.SetUnitageType(DBUtil.ToStr(dataReader("DB_TNISKB_COD")))                                    '単位種類
			' The area, office, scale and allowance flags go to the search configuration, while
			' the unit count for the treatment allowance is set on result itself.
			searchTo.SetSpecialAreaAdder(DBUtil.ToStr(dataReader("DB_TBTIKKSNX_KBN")))                          '特別地域加算区分
			result.SetRemarksCondition(DBUtil.ToStr(dataReader("DB_SUMKSIJKN_KBN")))                            '摘要条件区分
			searchTo.SetOfficedivision(DBUtil.ToStr(dataReader("DB_SJGSARAKSN_KBN")))                           '事業所算定区分
			searchTo.SetScaledivision(DBUtil.ToStr(dataReader("DB_SJGSSCLKSN_KBN")))                            '事業所規模区分
			searchTo.SetAreadivision(DBUtil.ToStr(dataReader("DB_MAMGSVSKSN_KBN")))                             '当該地域サービス加算算定有無区分 
			searchTo.SetSyoguksn(DBUtil.ToStr(dataReader("DB_SYOGUKSN_KBN")))                                   '処遇改善加算
			result.SetUnitageSyoguksn(DBUtil.ToInt(dataReader("DB_SYOGUKSN_TNI")))                              '処遇改善加算_単位数
			result.SetSogoServiceCategoryType(DBUtil.ToStr(dataReader("DB_SOSVSCLS_KBN")))                      '総合サービス種別区分
			result.SetSogoServiceChangeType(DBUtil.ToStr(dataReader("DB_SOSVSCHG_KBN")))                        '総合サービス変更区分
			result.SetSogoRateGakuType(DBUtil.ToStr(dataReader("DB_SOHTN_KBN")))                                '総（較）額報酬制フラグ
			result.SetGouseiKbn(DBUtil.ToStr(dataReader("DB_GSISKB_KBN")))                                      '合成区分
			searchTo.SetTokuteiSyoguksn(DBUtil.ToStr(dataReader("DB_TKTSYOGUKSN_KBN")))                         '(全額請求)特定処遇改善加算算定有無区分 
			searchTo.SetKaigoKansenTokurei(DBUtil.ToStr(dataReader("DB_KANSENTOK_KBN")))
			searchTo.SetSmbldgsn(DBUtil.ToStr(dataReader("DB_SMBLDGSN_KBN")))                                   '（全額請求）事務職員処遇改善加算算定有無 
			searchTo.SetBaseupSienKsn(DBUtil.ToStr(dataReader("DB_BASEUPKSN_KBN")))                             '（全額請求）ベースアップ等支援加算算定有無 
			searchTo.SetRiyouTeiinType(DBUtil.ToStr(dataReader("DB_RIYOUTEIIN_KBN")))                           '利用定員人数に応じた加算区分 

			Return result

		End Function

		''' <summary>
		''' 対象データ取得
		''' </summary>
		''' <param name="dataReader">IDataReaderインタフェース</param>
		''' <returns>サービス一覧TOクラス</returns>
		''' <remarks>対象データ取得</remarks>
		Private Function AssembleSampleServices(dataReader As IDataReader) As EnterpriseService
			' This lighter assembler serves queries that return only the key columns, the validity
			' dates and the capacity-based flag. Every other field keeps what a new
			' EnterpriseService holds, and the same current-row precondition as
			' AssembleEnterpriseService applies.
			Dim result As EnterpriseService = New EnterpriseService()

			Dim searchTo As ServiceSearchConfiguration = result.GetSearchConfiguration()

			result.SetServiceKindCode(DBUtil.ToStr(dataReader("DB_SVSSYU_COD")))
			result.SetServiceItemCode(DBUtil.ToStr(dataReader("DB_SVSKMK_COD")))
			result.SetStartDate(DBUtil.ToStr(dataReader("DB_TKYSTA_YMD")))
			result.SetEndDate(DBUtil.ToStr(dataReader("DB_TKYEND_YMD")))
			' This flag is the only search configuration value filled here, and it is read from
			' the same column as in the full assembler.
			searchTo.SetRiyouTeiinType(DBUtil.ToStr(dataReader("DB_RIYOUTEIIN_KBN")))                           '利用定員人数に応じた加算区分 

			Return result
		End Function

#End Region

	End Class
End Namespace
