' Reads every user from the old tables over an OLE DB connection and builds User objects, each
' carrying its care states, insurance, public expense, food and residence cost, latest home
' service record and welfare reductions. FindAllUsers is the only public entry point. It loads all
' users from TB2410, then for each user runs five private Find methods keyed on the insured and
' insurance numbers. Each Find method builds its SQL with a Create…Sql method, binds the two
' numbers positionally with a Set…Parameters method, and maps each row with an Assemble method.
' Every query runs on the caller's connection, and the Find methods close their readers in Finally
' blocks. OLE DB errors are logged with the failing SQL and rethrown as DAOException.
Imports System.Text
Imports System.Data
Imports System.Data.OleDb
Imports Solratra.Zalvaria.Jigyosyo.DAO
Imports Solratra.Zalvaria.Jigyosyo.Util.Logger
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.MFormKind.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO


Namespace Solratra.Zalvaria.Jigyosyo.Business.Converter.DAO

	''' <summary>
	''' 利用者システムデータコンバート機能のためのDAO実装クラス
	''' </summary>
	Public Class UserLedgerConvertDAO : Implements IUserLedgerConvertDAO

		''' <summary>
		''' The one shared instance. The class declares no other fields, so callers sharing it share
		''' no per-call state.
		''' </summary>
		Private Shared singleton As New UserLedgerConvertDAO()

		Public Shared Function GetInstance() As UserLedgerConvertDAO
			Return singleton
		End Function

		''' <summary>
		''' Kept private so that GetInstance is the only way to obtain the DAO.
		''' </summary>
		Private Sub New()
		End Sub

		''' <summary>
		'''　利用者情報を取得する
		''' </summary>
		''' <param name="con">DBコネクション</param>
		''' <returns>全利用者のリスト(数量0の場合があり)</returns>
		''' <remarks></remarks>
		Public Function FindAllUsers(ByVal con As IDbConnection) As IList Implements IUserLedgerConvertDAO.FindAllUsers

			' The SQL is built before the Try so that the Catch can pass the same text to the log.
			Dim sql As String = CreateFindAllUsersSql()

			Try
				Dim cmd As IDbCommand = con.CreateCommand()

				cmd.CommandText = sql
				cmd.Connection = con

				'****利用者情報の取得****
				'登録されている全ての利用者を取得する。
				Dim users As IList = New ArrayList()
				' The user reader is fully read and closed in the Finally below before any
				' per-user query runs on the same connection, so no two readers are open on it at
				' once.
				Dim dr As IDataReader = cmd.ExecuteReader()
				Try
				' i is a zero-based sequence number in read order, which follows the ORDER BY
				' DB_HHS_BAN, DB_PWI_BAN of TB2410. The first user read gets seqNo 0, the second
				' 1, and so on.
				Dim i As Integer = 0
				While dr.Read
					Dim assembled As User = AssembleUser(dr, i)
					users.Add(assembled)
					i = i + 1
				End While
				Finally
					dr.Close()
				End Try
				'****利用者情報の取得終了****

				'****ケアの状態の取得****
				For Each usr As User In users
					' This number pair is the key for every per-user query below. Each query
					' filters on DB_HHS_BAN = insuredNo and DB_PWI_BAN = insuranceNo.
					Dim insuredNo As String = usr.GetInsuredNo()
					Dim insuranceNo As String = usr.GetInsuranceNo()

					'利用者のケアの状態情報を取得する。
					Dim userCareStates As IList = FindUserCareStates(con, insuredNo, insuranceNo)
					For Each careState As UserCareState In userCareStates
						usr.AddUserCareState(careState)
					Next
					'****ケアの状態の取得終了****

					'****公費保険情報の取得****
					'利用者の公費・保険情報を取得する。
					Dim holder As OldPublicExpenceInfoHolder = FindOldUserPublicExpences(con, insuredNo, insuranceNo)
					' The holder sorts the TB2430 rows into three lists. Each list is copied entry
					' by entry onto the user in the holder's order, which is DB_HBT_BAN ascending,
					' then newest start month first.
					For Each userPE As UserPublicExpense In holder.GetUserPublicExpenses()
						usr.AddUserPublicExpense(userPE)
					Next
					For Each userInsurace As UserInsurance In holder.GetUserInsurances()
						usr.AddUserInsurance(userInsurace)
					Next
					For Each userFnr As UserFoodResidenceCost In holder.GetFoodResidences()
						usr.AddUserFoodResidenceCost(userFnr)
					Next
					'****公費保険情報の取得終了****

					'利用者の居宅サービス情報を取得する。
					'なお、居宅サービス情報は最新の時点のもの１件のみを、居宅サービス情報としてここでは扱う
					Dim userSvc As UserService = FindUserService(con, insuredNo, insuranceNo)
					' userSvc is Nothing when TB2440 has no row for this user, and SetUserService
					' then receives Nothing.
					usr.SetUserService(userSvc)

					'****社会福祉の減免情報の取得****
					'利用者の社会福祉の減免情報を取得する。
					Dim welfareReductions As IList = FindUserSocialWelfareReductions(con, insuredNo, insuranceNo)
					For Each welfareReducton As UserSocialWelfareReduction In welfareReductions
						usr.AddUserSocialWelfareReduction(welfareReducton)
					Next
					'****社会福祉の減免情報の取得終了****

				Next

				Return users

			Catch ex As OleDbException
				' Only OleDbException is caught here. The inner Find methods already turn their
				' own OLE DB errors into DAOException, which passes through this handler without
				' being logged a second time, as does any other exception type.
				LogUtil.WriteLog(ex, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
			End Try
		End Function
		''' <summary>
		''' 利用者のケアの状態情報を取得する
		''' </summary>
		''' <returns>利用者のケアの状態情報のリスト</returns>
		''' <remarks></remarks>
		Private Function FindUserCareStates(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As IList

			Dim sql As String = CreateFindUserCareStatesSql()

			Try

				Dim cmd As IDbCommand = con.CreateCommand()

				cmd.CommandText = sql
				cmd.Connection = con

				' Binds the two "?" placeholders of the care state query, so the parameter order
				' must match the order in the WHERE clause.
				SetFindUserCareStatesParameters(cmd, insuredNo, insuranceNo)

				Dim userCareStates As IList = New ArrayList()
				Dim dr As IDataReader = cmd.ExecuteReader()
				Try
				While dr.Read()
					'ケア状態区分が旧データ側で登録されている場合のみ、
					'新データ側に登録する
					If DBUtil.ToStr(dr.Item("DB_YKGJTIKBN_COD")).Equals("01") = False Then
						userCareStates.Add(AssembleUserCareState(dr))
					End If
				End While
				Finally
					dr.Close()
				End Try
				Return userCareStates

			Catch ex As OleDbException
				LogUtil.WriteLog(ex, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
			End Try

		End Function

		''' <summary>
		''' 公費保険情報を取得する
		''' </summary>
		''' <param name="con">コネクション</param>
		''' <param name="insuredNo">被保険者番号</param>
		''' <param name="insuranceNo">負担者番号</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function FindOldUserPublicExpences(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As OldPublicExpenceInfoHolder

			Dim sql As String = CreateFindOldUserPublicExpencesSql()
			Try
				Dim cmd As IDbCommand = con.CreateCommand()

				cmd.CommandText = sql
				cmd.Connection = con

				SetFindFindOldUserPublicExpencesParameters(cmd, insuredNo, insuranceNo)

				Dim result As New OldPublicExpenceInfoHolder()
				Dim dr As IDataReader = cmd.ExecuteReader()
				Try
				While dr.Read()

					' DB_HBT_BAN decides where each row goes. "00" becomes an insurance entry and
					' possibly a food and residence entry, "56" is discarded, and any other code
					' becomes a public expense entry unless AssembleUserPublicExpense returns
					' Nothing.
					Dim hbtBan As String = DBUtil.ToStr(dr.Item("DB_HBT_BAN"))

					If hbtBan.Equals("00") Then
						''''''''''
						'新規追加
						''''''''''

						'保険の方一つでよい
						result.AddUserInsurance(AssembleUserInsurance(dr))

						'旧データ側で食事・居住・日常生活に関すること、いずれかの項目に登録がある場合
						'食費・居住費情報を追加登録する。
						Dim emlaut As String = DBUtil.ToStr(dr.Item("DB_SKHAUT_FLG"))  '介護福祉施設サービスのフラグ
						Dim hcsaut As String = DBUtil.ToStr(dr.Item("DB_REUAUT_FLG"))  'ショートステイのフラグ
						Dim resaut As String = DBUtil.ToStr(dr.Item("DB_RESAUT_FLG"))  '介護老人保健施設サービスのフラグ
						Dim hcaaut As String = DBUtil.ToStr(dr.Item("DB_REPAUT_FLG"))  'グループホームサービスのフラグ
						Dim taaaut As String = DBUtil.ToStr(dr.Item("DB_RETAUT_FLG"))  '短期入所療養(旧短期入所訓練)のフラグ
						Dim jssaut As String = DBUtil.ToStr(dr.Item("DB_REMAUT_FLG"))  '特定施設サービスのフラグ
						' A food and residence entry is added only when at least one of the six
						' flags equals "1". For example, a "00" row with all six flags at "0"
						' yields only the insurance entry.
						If emlaut.Equals("1") OrElse hcsaut.Equals("1") OrElse resaut.Equals("1") OrElse _
							hcaaut.Equals("1") OrElse taaaut.Equals("1") OrElse jssaut.Equals("1") Then
							result.AddUserFoodResidence(AssembleUserFoodResidenceCost(dr))
						End If

					ElseIf hbtBan.Equals("56") Then
						'３ヶ月超入院している場合

						'旧データ側では登録しない
					Else
						' AssembleUserPublicExpense returns Nothing for rows of code "21" or "57"
						' whose start month falls on or after that code's cutoff, and those rows
						' are left out of the holder.
						Dim temp As UserPublicExpense = AssembleUserPublicExpense(dr)
						If temp IsNot Nothing Then
							result.AddUserPublicExpense(temp)
						End If

					End If


				End While
				Finally
					dr.Close()
				End Try

				Return result

			Catch ex As OleDbException
				LogUtil.WriteLog(ex, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
			End Try
		End Function


		''' <summary>
		''' 居宅サービス情報を取得する
		''' </summary>
		''' <returns>居宅サービス情報</returns>
		''' <remarks>居宅サービス情報があれば最新の情報１件を返す</remarks>
		Private Function FindUserService(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As UserService


			Dim sql As String = CreateFindUserServiceSql()

			Try

				Dim cmd As IDbCommand = con.CreateCommand()

				cmd.CommandText = sql
				cmd.Connection = con

				SetFindUserServiceParameters(cmd, insuredNo, insuranceNo)

				' Stays Nothing when no row matches.
				Dim service As UserService = Nothing
				Dim dr As IDataReader = cmd.ExecuteReader()
				Try
				' Each row overwrites service, so the last row read wins. The SQL already limits
				' the rows to the user's maximum DB_TKYSTA_YMM, so several rows arise only when
				' more than one shares that month.
				While dr.Read()
					service = AssembleUserService(dr)
				End While
				Finally
					dr.Close()
				End Try
				Return service

			Catch ex As OleDbException
				LogUtil.WriteLog(ex, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
			End Try

		End Function

		''' <summary>
		''' 社会福祉の減免情報を取得する
		''' </summary>
		''' <returns>利用者の社会福祉の減免情報のリスト</returns>
		''' <remarks></remarks>
		Private Function FindUserSocialWelfareReductions(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As IList


			' Unlike the other Find methods, no rows are filtered out here: every TB2450 row for
			' the user becomes a reduction entry.
			Dim sql As String = CreateUserSocialWelfareReductionsSql()

			Try

				Dim cmd As IDbCommand = con.CreateCommand()

				cmd.CommandText = sql
				cmd.Connection = con

				SetFindUserSocialWelfareReductionsParameters(cmd, insuredNo, insuranceNo)

				Dim welfareReduction As IList = New ArrayList()
				Dim dr As IDataReader = cmd.ExecuteReader()
				Try
				While dr.Read()
					welfareReduction.Add(AssembleUserSocialWelfareReduction(dr))
				End While
				Finally
					dr.Close()
				End Try
				Return welfareReduction

			Catch ex As OleDbException
				LogUtil.WriteLog(ex, sql, Nothing)
				Throw New DAOException(ErrorMessageResource.GetInstance.GetMessage("DAO002"), ex)
			End Try
		End Function

		''' <summary>
		'''　利用者情報を取得するためのSql文を作成する。
		''' </summary>
		''' <returns>Sql文</returns>
		''' <remarks></remarks>
		Private Function CreateFindAllUsersSql() As String
			Dim sql As New StringBuilder
			' This sort order fixes the seqNo that FindAllUsers gives each user.
			sql.Append("SELECT * FROM TB2410 ")
			sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN")
			Return sql.ToString()
		End Function

		''' <summary>
		'''　ケアの状態取得用SQLを作成する
		''' </summary>
		''' <returns>Sql文</returns>
		''' <remarks></remarks>
		Private Function CreateFindUserCareStatesSql() As String
			Dim sql As New StringBuilder
			sql.Append("SELECT * FROM TB2420 ")
			sql.Append("WHERE DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
			' The DESC on the start date puts the newest care state first for each user.
			sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN, DB_TKYSTA_YMD DESC")
			Return sql.ToString()
		End Function

		''' <summary>
		''' 居宅サービス情報 を取得するためのSQLを作成する
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function CreateFindUserServiceSql() As String

			Dim sql As New StringBuilder

			sql.Append("SELECT * ")
			sql.Append("FROM ")
			sql.Append("    TB2440, ")
			' The derived table X holds the latest start month for this user, and the outer WHERE
			' keeps only TB2440 rows of that month. The query has four "?" placeholders: the first
			' pair belongs to the subquery and the second pair to the outer WHERE.
			sql.Append("    (SELECT MAX(DB_TKYSTA_YMM) AS TKYSTA_YMM ")
			sql.Append("     FROM TB2440 ")
			sql.Append("     WHERE DB_HHS_BAN = ? AND DB_PWI_BAN = ?) AS X ")
			sql.Append("WHERE ")
			sql.Append("    DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
			sql.Append("    AND DB_TKYSTA_YMM = X.TKYSTA_YMM")

			Return sql.ToString()

		End Function

		''' <summary>
		''' 公費保険情報を取得するためのSQL文を作成する
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function CreateFindOldUserPublicExpencesSql() As String

			Dim sql As New StringBuilder

			sql.Append("SELECT * FROM TB2430 ")
			sql.Append("WHERE DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
			' Sorting by DB_HBT_BAN groups rows by code, and within each code the newest start
			' month comes first. This is the order in which the holder lists are filled.
			sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN, DB_HBT_BAN, DB_TKYSTA_YMM DESC")
			Return sql.ToString()

		End Function

		''' <summary>
		''' 社会福祉減免情報を取得するためのSQLを作成する
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Function CreateUserSocialWelfareReductionsSql() As String

			Dim sql As New StringBuilder

			sql.Append("SELECT * FROM TB2450 ")
			sql.Append("WHERE DB_HHS_BAN = ? AND DB_PWI_BAN = ? ")
			sql.Append("ORDER BY DB_HHS_BAN, DB_PWI_BAN, DB_TKYSTA_YMD DESC")

			Return sql.ToString()

		End Function

		''' <summary>
		''' ケアの状態を取得するSQLの引数を設定する。
		''' </summary>
		''' <param name="command">設定するコマンド</param>
		''' <remarks></remarks>
		Private Sub SetFindUserCareStatesParameters(ByRef command As IDbCommand, _
																		ByVal insuredNo As String, ByVal insuranceNo As String)
			' OLE DB placeholders are bound by position, so the parameter names here are only
			' labels. Swapping the two Add calls would swap the two filter values.
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_HHS_BAN", insuredNo))
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
		End Sub

		''' <summary>
		'''　居宅サービス情報を取得するSQLの引数を設定する。
		''' </summary>
		''' <param name="command">設定するコマンド</param>
		''' <remarks></remarks>
		Private Sub SetFindUserServiceParameters(ByRef command As IDbCommand, _
																ByVal insuredNo As String, ByVal insuranceNo As String)
			' Four parameters are needed because the service query repeats the same number pair.
			' The first two fill the subquery's placeholders and the last two fill the outer
			' WHERE.
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_HHS_BAN1", insuredNo))
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_PWI_BAN1", insuranceNo))
			command.Parameters.Add( _
						 New OleDb.OleDbParameter("DB_HHS_BAN2", insuredNo))
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_PWI_BAN2", insuranceNo))

		End Sub

		''' <summary>
		''' 公費保険情報を取得するSQL文の引数を設定する
		''' </summary>
		''' <param name="command"></param>
		''' <param name="insuredNo"></param>
		''' <param name="insuranceNo"></param>
		''' <remarks></remarks>
		Private Sub SetFindFindOldUserPublicExpencesParameters(ByRef command As IDbCommand, _
																									ByVal insuredNo As String, ByVal insuranceNo As String)
			' Same positional binding as the care state query: the insured number first, then the
			' insurance number.
			command.Parameters.Add(New OleDb.OleDbParameter("DB_HHS_BAN", insuredNo))
			command.Parameters.Add(New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
		End Sub

		''' <summary>
		''' 社会福祉減免情報情報を取得するSQL文の引数を設定する
		''' </summary>
		''' <param name="command"></param>
		''' <param name="insuredNo"></param>
		''' <param name="insuranceNo"></param>
		''' <remarks></remarks>
		Private Sub SetFindUserSocialWelfareReductionsParameters(ByRef command As IDbCommand, _
																										ByVal insuredNo As String, ByVal insuranceNo As String)
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_HHS_BAN", insuredNo))
			command.Parameters.Add( _
			   New OleDb.OleDbParameter("DB_PWI_BAN", insuranceNo))
		End Sub

		''' <summary>
		''' 利用者情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた利用者情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUser(ByRef dataReader As IDataReader, ByVal seqNo As Integer) As User

			Dim userInfo As New User

			' The same two columns are later read back through GetInsuredNo and GetInsuranceNo to
			' key every per-user query.
			userInfo.SetInsuredNo(DBUtil.ToStr(dataReader.Item("DB_HHS_BAN")))
			userInfo.SetInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
			userInfo.SetSeqNo(seqNo)
			userInfo.SetHurigana(DBUtil.ToStr(dataReader.Item("DB_FGN_KNA")))
			userInfo.SetName(DBUtil.ToStr(dataReader.Item("DB_NAM_KNJ")))
			userInfo.SetBirthDay(DateUtil.ToDominicalDate(DBUtil.ToDate(dataReader.Item("DB_BTH_YMD"))))

			' 性別
			If DBUtil.ToStr(dataReader.Item("DB_SEX_COD")).Equals("1") Then
				userInfo.SetGender(User.Gender.Man)
			Else
				userInfo.SetGender(User.Gender.Women)
			End If

			' 特定地域加算フラグ
			userInfo.SetSpecialAreaAdder(DBUtil.ToStr(dataReader.Item("DB_TBTIKKSNX_FLG")).Equals("1"))

			' The address setters below act on the object returned by GetAddress; the User is not
			' handed a new address.
			Dim address As UserAddress = userInfo.GetAddress

			'利用者電話番号(自宅)
			Dim tel11 As String = DBUtil.ToStr(dataReader.Item("DB_TEL11X_KNJ"))
			Dim tel12 As String = DBUtil.ToStr(dataReader.Item("DB_TEL12X_KNJ"))
			Dim tel13 As String = DBUtil.ToStr(dataReader.Item("DB_TEL13X_KNJ"))
			' The phone number is set only when all three parts are non-empty. For example, "03",
			' "1234" and "5678" give "03-1234-5678", while an empty middle part leaves the phone
			' number unset.
			If Not tel11.Equals("") AndAlso Not tel12.Equals("") AndAlso Not tel13.Equals("") Then
				address.SetPhoneNumber(tel11 & "-" & tel12 & "-" & tel13)
			End If

			'利用者電話番号(タイトル定まらず２)
			Dim tel21 As String = DBUtil.ToStr(dataReader.Item("DB_TEL21X_KNJ"))
			Dim tel22 As String = DBUtil.ToStr(dataReader.Item("DB_TEL22X_KNJ"))
			Dim tel23 As String = DBUtil.ToStr(dataReader.Item("DB_TEL23X_KNJ"))
			' The second phone number follows the same rule: all three parts must be present, and
			' they are joined with hyphens.
			If Not tel21.Equals("") AndAlso Not tel22.Equals("") AndAlso Not tel23.Equals("") Then
				address.SetPhoneNumber2(tel21 & "-" & tel22 & "-" & tel23)
			End If

			'郵便番号
			address.SetZipCode(DBUtil.ToStr(dataReader.Item("DB_PCN_COD")))
			'アドレス１
			address.SetAddress1(DBUtil.ToStr(dataReader.Item("DB_ADD1XX_KNJ")))
			'アドレス2
			address.SetAddress2(DBUtil.ToStr(dataReader.Item("DB_ADD2XX_KNJ")))


			Return userInfo

		End Function

		''' <summary>
		''' ケアの状態を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられたケアの状態</returns>
		''' <remarks></remarks>
		Private Function AssembleUserCareState(ByRef dataReader As IDataReader) As UserCareState

			Dim startDate As String = DateUtil.ToDominicalDate(DBUtil.ToDate(dataReader.Item("DB_TKYSTA_YMD")))
			Dim endDate As String = DateUtil.ToDominicalDate(DBUtil.ToDate(dataReader.Item("DB_TKYEND_YMD")))
			Dim careState As String = DBUtil.ToStr(dataReader.Item("DB_YKGJTIKBN_COD"))
			Dim careStateInfo As New UserCareState(startDate, endDate, careState)

			Return careStateInfo

		End Function

		''' <summary>
		''' 保険情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた保険情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUserInsurance(ByRef dataReader As IDataReader) As UserInsurance
			Dim insurance As New UserInsurance
			' Start and end months are copied as stored strings, the benefit rate is read as a
			' Short and the base daily amount as an Integer.
			insurance.SetStartMonth(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
			insurance.SetEndMonth(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")))
			insurance.SetBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KYF_PER")))
			insurance.SetBaseDailyAmount(DBUtil.ToInt(dataReader.Item("DB_STDFTN_GAK")))
			Return insurance
		End Function

		''' <summary>
		''' 公費情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた公費情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUserPublicExpense(ByRef dataReader As IDataReader) As UserPublicExpense

			Dim hbtBan As String
			Dim futanshaAraweruNo As String
			Dim startMonth As String
			Dim endMonth As String

			' The code and start month are read first because the Select Case below uses them to
			' decide whether to return Nothing and how to set the end month.
			hbtBan = DBUtil.ToStr(dataReader.Item("DB_HBT_BAN"))
			startMonth = DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM"))
			endMonth = Nothing

			'終了年月の設定
			'今回コンバート対象となる公費の負担保険者番号（市町村番号）
			'（被保険者番号の者の所属する所（している）市町村番号）
			'21 他法による扶助 ... 2006/5は未適用
			'57 地域生活(精)  ... 2006/5は未適用
			'59 地域生活(育成)
			'60 発達(育成)
			'
			'まずは上記3文字から
			Select Case hbtBan
				Case "21"
					' Month strings are compared as text, which orders correctly for fixed-width
					' year-month values. With code "21", start "200512" and end "200712", the end
					' is clipped to "200603"; with start "200604" or later, the method returns
					' Nothing.
					If startMonth.CompareTo("200604") >= 0 Then
						'2006/5より適用（開始年月200604以降）なら 作成対象外
						Return Nothing
					Else
						'有効期間が2006/4までの交付申請書として作成
						If DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")).CompareTo("200603") > 0 Then
							endMonth = "200603"
						Else
							endMonth = DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM"))
						End If
					End If
				Case "57"
					' With code "57", a start of "200707" or later returns Nothing. Otherwise an
					' end month later than "200706" is clipped to "200706", and an earlier end
					' month is kept as stored.
					If startMonth.CompareTo("200707") >= 0 Then
						'2007/6より適用（開始年月200707以降）なら 作成対象外
						Return Nothing
					Else
						'有効期間が2007/5までの交付申請書として作成
						If DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")).CompareTo("200706") > 0 Then
							endMonth = "200706"
						Else
							endMonth = DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM"))
						End If
					End If
				' Every other code keeps its stored end month unchanged.
				Case Else
					'その他それ以外は
					endMonth = DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM"))
			End Select

			futanshaAraweruNo = DBUtil.ToStr(dataReader.Item("DB_FTS_BAN"))


			' The constructor takes the code, start month and DB_FTS_BAN value. The adjusted end
			' month and the remaining fields are set afterwards.
			Dim returnVal As New UserPublicExpense(hbtBan, startMonth, futanshaAraweruNo)
			returnVal.SetEndMonth(endMonth)
			returnVal.SetBeneficiaryNo(DBUtil.ToStr(dataReader.Item("DB_JKS_BAN")))
			returnVal.SetBenefitRate(DBUtil.ToShort(dataReader.Item("DB_KYF_PER")))
			returnVal.SetOwnBurdenAmount(DBUtil.ToInt(dataReader.Item("DB_HNNFTN_GAK")))

			Return returnVal
		End Function

		''' <summary>
		''' 食費・居住費情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた食費・居住費情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUserFoodResidenceCost(ByRef dataReader As IDataReader) As UserFoodResidenceCost
			' Each of the six limit costs pairs a flag, true only when the column equals "1", with
			' its limit amount read as a Short. These are the same six flag columns
			' FindOldUserPublicExpences checks before calling this method.
			Dim food As New UserFoodResidenceCost

			food.SetStartMonth(DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMM")))
			food.SetEndMonth(DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMM")))
			'食事提供の有無
			food.SetFoodLimitCost(New UserLimitCost( _
										 DBUtil.ToStr(dataReader.Item("DB_SKHAUT_FLG")).Equals("1"), _
										 DBUtil.ToShort(dataReader.Item("DB_SKHFTNLMT_GAK"))))

			food.SetUnitPrivateRoomLimitCost(New UserLimitCost( _
										   DBUtil.ToStr(dataReader.Item("DB_REUAUT_FLG")).Equals("1"), _
										   DBUtil.ToShort(dataReader.Item("DB_REUFTNLMT_GAK"))))

			food.SetUnitSemiprivateRoomLimitCost(New UserLimitCost( _
										   DBUtil.ToStr(dataReader.Item("DB_RESAUT_FLG")).Equals("1"), _
										   DBUtil.ToShort(dataReader.Item("DB_RESFTNLMT_GAK"))))

			food.SetPrivateRoukenLimitCost(New UserLimitCost( _
										   DBUtil.ToStr(dataReader.Item("DB_REPAUT_FLG")).Equals("1"), _
										   DBUtil.ToShort(dataReader.Item("DB_REPFTNLMT_GAK"))))

			food.SetPrivateTokuyouLimitCost(New UserLimitCost( _
										   DBUtil.ToStr(dataReader.Item("DB_RETAUT_FLG")).Equals("1"), _
										   DBUtil.ToShort(dataReader.Item("DB_RETFTNLMT_GAK"))))

			food.SetLargeRoomLimitCost(New UserLimitCost( _
										   DBUtil.ToStr(dataReader.Item("DB_REMAUT_FLG")).Equals("1"), _
										   DBUtil.ToShort(dataReader.Item("DB_REMFTNLMT_GAK"))))


			Return food

		End Function

		''' <summary>
		''' 居宅サービス情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた居宅サービス情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUserService(ByRef dataReader As IDataReader) As UserService
			Dim service As New UserService
			service.SetCreationType(DBUtil.ToStr(dataReader.Item("DB_KYTSVPMAK_KBN"))) '作成区分（申請・変更）
			Dim kytsvpmak_ymd As DateTime = DBUtil.ToDate(dataReader.Item("DB_KYTSVPMAK_YMD"))     '計画作成・変更日
			' Comparing with Nothing compares against DateTime's default value. The creation date
			' is set only when the converted date differs from that default, and otherwise stays
			' unset.
			If kytsvpmak_ymd.Equals(Nothing) = False Then
				service.SetCreationDate(DateUtil.ToDominicalDate(DBUtil.ToDate(dataReader.Item("DB_KYTSVPMAK_YMD"))))
			End If
			service.SetSupportOfficeNo(DBUtil.ToStr(dataReader.Item("DB_KYTCASJGS_BAN")))  '指定居宅介護支援事業所コード
			' The old measure is true only when DB_OLDSOTNYS_COD equals "2".
			service.SetOldMeasure(DBUtil.ToStr(dataReader.Item("DB_OLDSOTNYS_COD")).Equals("2")) '有料老人ホーム設置者 経過措置
			' Each of the nine form flags becomes true only when its column equals "1".
			' DB_Y07TSY_FLG is mapped to BenefitForm rather than a numbered form.
			service.SetTargetForm(UserService.TargetForm.No2Form, DBUtil.ToStr(dataReader.Item("DB_Y02TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No3Form, DBUtil.ToStr(dataReader.Item("DB_Y03TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No4Form, DBUtil.ToStr(dataReader.Item("DB_Y04TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No5Form, DBUtil.ToStr(dataReader.Item("DB_Y05TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No6Form, DBUtil.ToStr(dataReader.Item("DB_Y06TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.BenefitForm, DBUtil.ToStr(dataReader.Item("DB_Y07TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No8Form, DBUtil.ToStr(dataReader.Item("DB_Y08TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No9Form, DBUtil.ToStr(dataReader.Item("DB_Y09TSY_FLG")).Equals("1"))
			service.SetTargetForm(UserService.TargetForm.No10Form, DBUtil.ToStr(dataReader.Item("DB_Y10TSY_FLG")).Equals("1"))

			Return service

		End Function

		''' <summary>
		''' 社会福祉の減免情報を組み立てる
		''' </summary>
		''' <param name="dataReader">組み立てに使う情報が格納されたデータリーダー</param>
		''' <returns>組み立てられた利用者の社会福祉の減免情報</returns>
		''' <remarks></remarks>
		Private Function AssembleUserSocialWelfareReduction(ByRef dataReader As IDataReader) As UserSocialWelfareReduction
			' Keeps the first six characters of each date's text form as the month. A value
			' shorter than six characters, such as an empty string, makes Substring throw
			' ArgumentOutOfRangeException, which the OleDbException handlers do not catch.
			Dim startMonth As String = DBUtil.ToStr(dataReader.Item("DB_TKYSTA_YMD")).Substring(0, 6)
			Dim endMonth As String = DBUtil.ToStr(dataReader.Item("DB_TKYEND_YMD")).Substring(0, 6)
			Dim welfareReduction As New UserSocialWelfareReduction(startMonth, endMonth)
			' The claim insurance number is copied from the row's own DB_PWI_BAN, the same column
			' the query filters on.
			welfareReduction.SetClaimInsuranceNo(DBUtil.ToStr(dataReader.Item("DB_PWI_BAN")))
			welfareReduction.SetReductionRate(DBUtil.ToInt(dataReader.Item("DB_RED_PER")))
			Return welfareReduction
		End Function


		''' <summary>
		''' 旧データ側の、負担者証葉に関する情報の一時保持用情報保持クラスです。
		''' </summary>
		''' <remarks></remarks>
		Private Class OldPublicExpenceInfoHolder

			' 保険情報のリスト
			Friend userInsurances As IList = New ArrayList
			' 給付公費情報のリスト
			Friend userPublicExpenses As IList = New ArrayList
			' 食事・居住費情報のリスト
			Friend userFoodResidences As IList = New ArrayList

			''' <summary>
			''' 保険情報のリストを返します。
			''' </summary>
			''' <returns></returns>
			''' <remarks></remarks>
			Friend Function GetUserInsurances() As IList
				' Returns the field's own list rather than a copy, so callers see entries in the
				' order they were added.
				Return userInsurances
			End Function

			''' <summary>
			''' 公費情報のリストを返します。
			''' </summary>
			''' <returns></returns>
			''' <remarks></remarks>
			Friend Function GetUserPublicExpenses() As IList
				Return userPublicExpenses
			End Function

			''' <summary>
			''' 食費・居住費情報のリストを返します。
			''' </summary>
			''' <returns></returns>
			''' <remarks></remarks>
			Friend Function GetFoodResidences() As IList
				Return userFoodResidences
			End Function

			''' <summary>
			''' 保険情報を追加します。
			''' </summary>
			''' <param name="insurance"></param>
			''' <remarks></remarks>
			Friend Sub AddUserInsurance(ByVal insurance As UserInsurance)
				' Entries are appended in reader order. Nothing here checks for duplicates or
				' Nothing, because the caller filters rows before adding them.
				userInsurances.Add(insurance)
			End Sub

			''' <summary>
			''' 公費情報を追加します。
			''' </summary>
			''' <param name="publicExpense"></param>
			''' <remarks></remarks>
			Friend Sub AddUserPublicExpense(ByVal publicExpense As UserPublicExpense)
				userPublicExpenses.Add(publicExpense)
			End Sub

			''' <summary>
			''' 食費・居住費情報を追加します。
			''' </summary>
			''' <param name="userFoodResidence"></param>
			''' <remarks></remarks>
			Friend Sub AddUserFoodResidence(ByVal userFoodResidence As UserFoodResidenceCost)
				' Filled only for "00" rows that have at least one of the six flags set, so this
				' list may be shorter than the insurance list.
				userFoodResidences.Add(userFoodResidence)
			End Sub

		End Class

	End Class

End Namespace
