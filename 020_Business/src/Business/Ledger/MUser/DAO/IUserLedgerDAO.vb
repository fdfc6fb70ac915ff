Imports Business.Ledger.MOffice.TO

Namespace Business.Ledger.MUser.DAO
	''' <summary>
	''' IUserLedgerDAOインターフェース
	''' </summary>
	Public Interface IUserLedgerDAO

		''' <summary>
		''' 利用者基本を登録します。
		''' </summary>
		Sub InsertUsers(ByRef tx As System.Data.IDbTransaction, ByVal users As System.Collections.IList)

		''' <summary>
		''' 利用者基本を登録します。
		''' </summary>
		Sub InsertUser(ByRef tx As System.Data.IDbTransaction, ByVal user As [TO].User)

		''' <summary>
		''' 利用者基本を更新します。
		''' </summary>
		Sub UpdateUser(ByRef tx As System.Data.IDbTransaction, ByVal user As [TO].User)

		''' <summary>
		''' 利用者基本を削除します。
		''' </summary>
		Sub DeleteUser(ByRef tx As System.Data.IDbTransaction, ByVal user As [TO].User)

		''' <summary>
		''' 利用者基本を取得します。
		''' </summary>
		''' <returns>Users</returns>
		Function FindAllUsers(ByRef con As System.Data.IDbConnection) As System.Collections.IList

		''' <summary>
		''' 利用者一覧情報を取得します。
		''' </summary>
		''' <returns>Users</returns>
		Function FindAllListViewUsers(ByRef con As System.Data.IDbConnection) As System.Collections.IList

		''' <summary>
		''' 介護保険情報を取得します。
		''' </summary>
		''' <returns>UserInsurances</returns>
		Function FindUserInsurances(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList

		''' <summary>
		''' 状態を取得します。
		''' </summary>
		''' <returns>UserCareStates</returns>
		Function FindUserCareStates(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList


		''' <summary>
		''' 公費請求情報を取得します。
		''' </summary>
		''' <returns>UserPublicExpenses</returns>
		Function FindUserPublicExpenses(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList

		''' <summary>
		''' 利用者サービスを取得します。
		''' </summary>
		''' <returns>UserService</returns>
		Function FindUserService(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As [TO].UserService

		''' <summary>
		''' 食費負担の軽減を取得します。
		''' </summary>
		''' <returns>UserFoodResidenceCosts</returns>
		Function FindUserFoodResidenceCosts(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList

		''' <summary>
		''' 社会福祉法人等による利用者負担額軽減を取得します。
		''' </summary>
		''' <returns>UserSocialWelfareReductons</returns>
		Function FindUserSocialWelfareReductons(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList

		''' <summary>
		''' 住所地特例を取得します。
		''' </summary>
		''' <returns>住所地特例</returns>
		Function FindUserJusyochiInfos(ByRef con As System.Data.IDbConnection, ByVal seqNo As Integer) As System.Collections.IList

		''' <summary>
		''' ユーザーオブジェクトを取得します。
		''' </summary>
		Function FindByPrimaryKey(ByRef con As IDbConnection, ByVal insuredNo As String, ByVal insuranceNo As String) As [TO].User

		''' <summary>
		''' 指定保険者の利用者の件数を取得します。
		''' </summary>
		Function GetUserCount(ByRef con As IDbConnection, ByVal insuranceNo As String) As Integer

		''' <summary>
		''' 利用者の件数を取得します。
		''' </summary>
		Function GetUserCount(ByRef con As IDbConnection, ByVal office As MOffice.TO.Office) As Integer

		''' <summary>
		''' 公費の件数を取得します。
		''' </summary>
		Function GetUsePublicExpensesCount(ByRef con As IDbConnection, ByVal lawNo As String) As Integer

		''' <summary>
		''' 全利用者数を取得します。
		''' </summary>
		Function GetAllUserCount(ByRef con As IDbConnection) As Integer


		''' <summary>
		''' 印刷対象の利用者情報一覧を取得します。
		''' </summary>
		Function GetPrintUsers(ByRef con As System.Data.IDbConnection, ByVal yyyymm As String) As System.Collections.IList

		''' <summary>
		''' 印刷対象の利用者情報一覧を取得します。
		''' </summary>
		Function GetPrintUsers(ByRef con As System.Data.IDbConnection, ByVal userChoiceFlag As Boolean, ByVal yyyymm As String _
							   , ByVal userCareState As [TO].UserCareState, ByVal hokensyaNo As String, ByVal benefitRate As Short) As System.Collections.IList

		''' <summary>
		''' SEQ_NOの最大値を取得します。
		''' </summary>
		Function GetMaxSeqNo(ByRef con As System.Data.IDbConnection) As Integer

		''' <summary>
		''' 利用者住所をカウントします。
		''' </summary>
		Function GetUserAdressCount(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As Integer

		''' <summary>
		''' 社会福祉法人等による利用者負担額軽減をカウントします。
		''' </summary>
		Function GetUserSocialWelfareReductionsCount(ByRef con As System.Data.IDbConnection, ByVal insuranceNo As String) As Integer

	End Interface
End Namespace
