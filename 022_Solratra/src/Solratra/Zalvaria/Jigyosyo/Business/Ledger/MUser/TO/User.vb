' Holds one care-service user's master record: identity fields, gender, address, a special-area
' flag, one service object, and several period-based histories (care states, insurance, public
' expenses, food and residence costs, social-welfare reductions, residence-address entries).
' Almost every method hands straight off to the owning list object, so the rules on keys,
' duplicates and month matching live in those lists. Reads by month use each list's own range
' test, and Add, Modify and Remove find an entry by the key the list takes from it. GetInsurance
' and GetGenderName are the only methods that reach shared masters through GetInstance, and Clone
' makes a shallow copy.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance

#Region "利用者マスタTO"
''' <summary>
'''利用者マスタ
''' </summary>
''' <remarks></remarks>
Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    Public Class User : Implements ICloneable
        ''' <summary>
        ''' The first character decides IsLifeInsurance; a value starting with "H" counts as a
        ''' life-insurance ID.
        ''' </summary>
        Private insuredNo As String = String.Empty '被保険番号
        ''' <summary>
        ''' GetInsurance drops the first two characters of this value before the master lookup, so
        ''' it must hold at least two characters whenever that method runs.
        ''' </summary>
        Private insuranceNo As String = String.Empty '保険者番号
        Private seqNo As Integer = 0 'シークエンス
        Private userName As String = String.Empty '利用者名
        Private hurigana As String = String.Empty 'カナ氏名
        ''' <summary>
        ''' Stored and returned exactly as given; nothing in this class parses or checks it.
        ''' </summary>
        Private birthDay As String = String.Empty '生年月日Wareki(7)
        ''' <summary>
        ''' Defaults to Man, so a user whose gender is never set reports IsMan as True and looks up
        ''' code "1" in GetGenderName.
        ''' </summary>
        Private userGender As Gender = Gender.Man '性別
        ''' <summary>
        ''' Created with each instance, so GetAddress returns an object until SetAddress is given
        ''' Nothing.
        ''' </summary>
        Private userAddress As New UserAddress() '住所
        Private specialAreaAdder As Boolean = False '特別地域加算対象者フラグ
        ''' <summary>
        ''' This list and the other lists below are created with the user and never replaced by this
        ''' class, so the Add, Modify and Remove methods always have a target.
        ''' </summary>
        Private userCareStateList As New UserCareStateList() ' 利用者要介護状態リスト
        Private userInsuranceList As New UserInsuranceList() ' 利用者保険情報リスト
        Private userPublicExpenseList As New UserPublicExpenseList() ' 利用者公費リスト
        Private userService As New UserService() ' 利用者サービス
        Private userFoodResidenceCostList As New UserFoodResidenceCostList() ' 利用者食費・居住費リスト
        Private userSocialWelfareReductionList As New UserSocialWelfareReductionList() ' 社会福祉法人等による利用者負担額軽減リスト
        ''' <summary>
        ''' Reached only through the methods in the residence-address region at the end of the
        ''' class.
        ''' </summary>
        Private userJusyochiInfoList As New UserJusyochiInfoList()

        ''' <summary>
        ''' The numeric values matter: GetGenderName writes them as the strings "1" and "2" to match
        ''' codes in the code-name master.
        ''' </summary>
        Public Enum Gender
            Man = 1 '男性
            Women = 2 '女性
        End Enum

        Public Sub New()
        End Sub
        ''' <summary>
        ''' 被保険者番号
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetInsuredNo() As String
            Return insuredNo
        End Function
        ''' <summary>
        ''' 保険者番号
        ''' </summary>
        ''' <returns>String</returns>
        ''' <remarks></remarks>
        Public Function GetInsuranceNo() As String
            Return insuranceNo
        End Function
        ''' <summary>
        ''' 保険者マスタと連結
        ''' </summary>
        ''' <returns>Insurance</returns>
        ''' <remarks></remarks>
        Public Function GetInsurance(ByVal yyyymm As String) As Insurance
            ' Strips the first two characters of insuranceNo and asks the insurance ledger for
            ' that key in the given month; for "12345678" the key becomes "345678". A shorter
            ' insuranceNo makes Substring throw ArgumentOutOfRangeException.
            Return InsuranceLedger.GetInstance().GetInsurance(insuranceNo.Substring(2), yyyymm)
        End Function
        ''' <summary>
        ''' シーケンス番号
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetSeqNo() As Int32
            Return seqNo
        End Function
        ''' <summary>
        ''' 利用者名
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetName() As String
            Return userName
        End Function
        ''' <summary>
        ''' カナ氏名
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetHurigana() As String
            Return hurigana
        End Function
        ''' <summary>
        ''' 生年月日
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetBirthDay() As String
            Return birthDay
        End Function
        ''' <summary>
        ''' 性別(男性:true)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsMan() As Boolean
            ' Enum comparison on the stored value; every value other than Man, including a number
            ' cast to Gender that has no name, gives False.
            If userGender.Equals(Gender.Man) Then
                Return True
            End If
            Return False
        End Function

        ''' <summary>
        ''' Walks the gender code list from the code-name master and returns the name of the first
        ''' entry whose code equals the enum's integer written as a string; for Women the code
        ''' sought is "2". When no entry matches, the result is an empty string, not Nothing.
        ''' </summary>
        Public Function GetGenderName() As String
            For Each genderType As CodeName In CodeNameMaster.GetInstance().GetGenderTypes()
                If genderType.GetCode().Equals(CStr(CInt(userGender))) Then
                    Return genderType.GetName()
                End If
            Next
            Return String.Empty
        End Function
        ''' <summary>
        ''' 住所(実体)
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAddress() As UserAddress
            ' Returns the stored object itself, so a caller that edits it edits this user's
            ' address.
            Return userAddress
        End Function
        ''' <summary>
        ''' 特別地域加算対象者
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsSpecialAreaAdder() As Boolean
            Return specialAreaAdder
        End Function
        ''' <summary>
        ''' 全ての利用者保険情報リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserInsurances() As IList
            ' Every insurance entry in the list's key order, with no month filter.
            Return userInsuranceList.GetAllUserInsurances()
        End Function
        ''' <summary>
        ''' 利用者保険情報リスト
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserInsurances(ByVal yyyymm As String) As IList
            ' Only the entries whose start and end months enclose yyyymm, inclusive at both ends;
            ' several can match, and a new empty list is returned when none does.
            Return userInsuranceList.GetUserInsurances(yyyymm)
        End Function
        ''' <summary>
        ''' 全ての利用者要介護状態リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStates() As IList
            ' Every care-state period in the list's key order, with no date filter.
            Return userCareStateList.GetAllUserCareStates()
        End Function
        ''' <summary>
        ''' 利用者要介護状態リスト
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStates(ByVal yyyymm As String) As IList
            ' The month test uses the first six characters of each period's start and end dates,
            ' so every period that overlaps yyyymm at all is returned.
            Return userCareStateList.GetUserCareStates(yyyymm)
        End Function
        ''' <summary>
        ''' 利用者要介護状態(月末日)
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String) As UserCareState
            ' Returns the first period, in the list's key order, whose date range holds the date
            ' the list derives for the end of yyyymm, or Nothing.
            Return userCareStateList.GetUserCareStateByEndOfMonth(yyyymm)
        End Function
        ''' <summary>
        ''' 利用者要介護状態(月末日),様式指定
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStateByEndOfMonth(ByVal yyyymm As String, ByVal styleNo As String) As UserCareState
            ' Uses the same date as the one-argument form, but also skips periods by care state
            ' code according to styleNo; a styleNo outside the list's known groups always gives
            ' Nothing.
            Return userCareStateList.GetUserCareStateByEndOfMonth(yyyymm, styleNo)
        End Function
        ''' <summary>
        ''' 利用者要介護状態(月初日)
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserCareStateByStartOfMonth(ByVal yyyymm As String) As UserCareState
            ' Like GetUserCareStateByEndOfMonth, except the list derives the date for the start of
            ' the month.
            Return userCareStateList.GetUserCareStateByStartOfMonth(yyyymm)
        End Function
        ''' <summary>
        ''' 全ての利用者公費リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenses() As IList
            Return userPublicExpenseList.GetAllUserPublicExpenses()
        End Function
        ''' <summary>
        ''' 利用者公費リスト
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenses(ByVal yyyymm As String) As IList
            Return userPublicExpenseList.GetUserPublicExpenses(yyyymm)
        End Function
        ' 利用者サービスを取得するメソッドを追加
        Public Function GetUserService() As UserService
            ' Returns the held object, not a copy; it is replaced only through SetUserService.
            Return userService

        End Function
        ''' <summary>
        ''' 全ての利用者食費・居住費リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserFoodResidenceCosts() As IList
            ' Every food and residence cost entry, unfiltered, in the list's key order.
            Return userFoodResidenceCostList.GetAllUserFoodResidenceCosts()
        End Function
        ''' <summary>
        ''' 適用開始年月⇔適用終了年月の被保険者年月日をもつ
        ''' 利用者食費・居住費を低所得の軽減元マスタ用に用いる。2007.6追加
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>UserFoodResidenceCost</returns>
        ''' <remarks></remarks>
        Public Function GetUserFoodResidenceCost(ByVal yyyymm As String) As UserFoodResidenceCost
            ' First entry in key order whose start and end months enclose yyyymm, or Nothing when
            ' none does.
            Return userFoodResidenceCostList.GetUserFoodResidenceCost(yyyymm)
        End Function
        ''' <summary>
        ''' 利用者公費チェック
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CheckUserPublicExpenses(ByVal lawNo As String, ByVal startMonth As String, ByVal endMonth As String) As Boolean
            Return userPublicExpenseList.CheckUserPublicExpenses(lawNo, startMonth, endMonth)
        End Function
        ''' <summary>
        ''' 全ての利用者社会福祉法人等による利用者負担額軽減リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserSocialWelfareReductions() As IList
            Return userSocialWelfareReductionList.GetAllUserSocialWelfareReductions()
        End Function
        ''' <summary>
        ''' 適用開始年月⇔適用終了年月の被保険者年月日をもつ
        ''' 利用者社会福祉法人等による利用者負担額軽減を低所得の軽減元マスタ用に用いる。2007.6追加
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns>UserSocialWelfareReduction</returns>
        ''' <remarks></remarks>
        Public Function GetUserSocialWelfareReduction(ByVal yyyymm As String) As UserSocialWelfareReduction
            Return userSocialWelfareReductionList.GetuserSocialWelfareReduction(yyyymm)
        End Function
        ''' <summary>
        ''' 被保険者番号
        ''' </summary>
        ''' <param name="insuredNo">被保険者番号</param>
        ''' <remarks></remarks>
        Public Sub SetInsuredNo(ByVal insuredNo As String)
            Me.insuredNo = insuredNo
        End Sub
        ''' <summary>
        ''' 保険者番号
        ''' </summary>
        ''' <param name="insuranceNo">保険者番号</param>
        ''' <remarks></remarks>
        Public Sub SetInsuranceNo(ByVal insuranceNo As String)
            Me.insuranceNo = insuranceNo
        End Sub
        ''' <summary>
        ''' シーケンス番号
        ''' </summary>
        ''' <param name="seqNo">シークエンス番号</param>
        ''' <remarks></remarks>
        Public Sub SetSeqNo(ByVal seqNo As Int32)
            Me.seqNo = seqNo
        End Sub
        ''' <summary>
        ''' 利用者名
        ''' </summary>
        ''' <param name="name">利用者名</param>
        ''' <remarks></remarks>
        Public Sub SetName(ByVal name As String)
            Me.userName = name
        End Sub

        ''' <summary>
        ''' カナ氏名
        ''' </summary>
        ''' <param name="hurigana">カナヒ氏名</param>
        ''' <remarks></remarks>
        Public Sub SetHurigana(ByVal hurigana As String)
            Me.hurigana = hurigana
        End Sub
        ''' <summary>
        ''' 生年月日
        ''' </summary>
        ''' <param name="birthDay">生年月日</param>
        ''' <remarks></remarks>
        Public Sub SetBirthDay(ByVal birthDay As String)
            Me.birthDay = birthDay
        End Sub
        ''' <summary>
        ''' 性別
        ''' </summary>
        ''' <param name="gender">性別</param>
        ''' <remarks></remarks>
        Public Sub SetGender(ByVal gender As Gender)
            Me.userGender = gender
        End Sub
        ''' <summary>
        ''' 住所(実体)
        ''' </summary>
        ''' <param name="address">住所</param>
        ''' <remarks></remarks>
        Public Sub SetAddress(ByVal address As UserAddress)
            ' Replaces the reference; the earlier address object is no longer held, and Nothing is
            ' accepted as it stands.
            Me.userAddress = address
        End Sub
        ''' <summary>
        ''' 特別地域加算対象者
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Sub SetSpecialAreaAdder(ByVal target As Boolean)
            Me.specialAreaAdder = target
        End Sub
        ''' <summary>
        ''' 利用者保険情報の追加
        ''' </summary>
        ''' <param name="userInsurance">利用者保険情報</param>
        ''' <remarks></remarks>
        Public Sub AddUserInsurance(ByVal userInsurance As UserInsurance)
            ' The insurance list keys the entry by its start month, and SortedList.Add throws
            ' ArgumentException when that month is already present, so use ModifyUserInsurance to
            ' replace an entry.
            Me.userInsuranceList.AddUserInsurance(userInsurance)
        End Sub
        ''' <summary>
        ''' 利用者要介護状態の追加
        ''' </summary>
        ''' <param name="userCareState">利用者要介護状態</param>
        ''' <remarks></remarks>
        Public Sub AddUserCareState(ByVal userCareState As UserCareState)
            ' Keyed by start date, so a second period with the same start date throws
            ' ArgumentException.
            Me.userCareStateList.AddUserCareState(userCareState)
        End Sub
        ''' <summary>
        ''' 利用者公費の追加
        ''' </summary>
        ''' <param name="userPublicExpense">利用者公費</param>
        ''' <remarks></remarks>
        Public Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
            Me.userPublicExpenseList.AddUserPublicExpense(userPublicExpense)
        End Sub
        Public Sub SetUserService(ByVal userService As UserService)
            ' Swaps the service object; a reference obtained earlier from GetUserService still
            ' points at the old one.
            Me.userService = userService

        End Sub
        ''' <summary>
        ''' 利用者食費・居住費の追加2007.6追加
        ''' </summary>
        ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
        ''' <remarks></remarks>
        Public Sub AddUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
            ' Keyed by start month like insurance, so a repeated start month throws
            ' ArgumentException.
            Me.userFoodResidenceCostList.AddUserFoodResidenceCost(userFoodResidenceCost)
        End Sub
        ''' <summary>
        ''' 利用者社会福祉法人等による利用者負担額軽減の追加2007.6追加
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">利用者社会福祉法人等による利用者負担額軽減</param>
        ''' <remarks></remarks>
        Public Sub AddUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
            Me.userSocialWelfareReductionList.AddUserSocialWelfareReduction(userSocialWelfareReduction)
        End Sub
        ''' <summary>
        ''' 利用者保険情報の変更
        ''' </summary>
        ''' <param name="userInsurance">利用者保険</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserInsurance(ByVal userInsurance As UserInsurance)
            ' Replaces the entry that has the same start month; if the start month was changed on
            ' the object, the old entry stays and this one is added beside it.
            Me.userInsuranceList.ModifyUserInsurance(userInsurance)
        End Sub
        ''' <summary>
        ''' 利用者要介護状態の変更
        ''' </summary>
        ''' <param name="userCareState">利用者要介護状態</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserCareState(ByVal userCareState As UserCareState)
            ' Replaces by start date; a period whose start date was edited is added as a new
            ' entry, and the old one stays.
            Me.userCareStateList.ModifyUserCareState(userCareState)
        End Sub
        ''' <summary>
        ''' 利用者公費の変更
        ''' </summary>
        ''' <param name="userPublicExpense">利用者公費マスタ</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
            Me.userPublicExpenseList.ModifyUserPublicExpense(userPublicExpense)
        End Sub
        ''' <summary>
        ''' 利用者食費・居住費の変更2007.6追加
        ''' </summary>
        ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
            Me.userFoodResidenceCostList.ModifyUserFoodResidenceCost(userFoodResidenceCost)
        End Sub
        ''' <summary>
        ''' 利用者社会福祉法人等による利用者負担額軽減の変更2007.6追加
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">利用者社会福祉法人等による利用者負担額軽減</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
            Me.userSocialWelfareReductionList.ModifyUserSocialWelfareReduction(userSocialWelfareReduction)
        End Sub
        ''' <summary>
        ''' 利用者保険情報の削除
        ''' </summary>
        ''' <param name="userInsurance">利用者保険</param>
        ''' <remarks></remarks>
        Public Sub RemoveUserInsurance(ByVal userInsurance As UserInsurance)
            ' Removes by the start month read from the argument, not by object identity, so any
            ' object with the same start month removes the stored one; a month not present is
            ' ignored.
            Me.userInsuranceList.RemoveUserInsurance(userInsurance)
        End Sub
        ''' <summary>
        ''' 利用者要介護状態の削除
        ''' </summary>
        ''' <param name="userCareState">利用者要介護状態</param>
        ''' <remarks></remarks>
        Public Sub RemoveUserCareState(ByVal userCareState As UserCareState)
            ' Removes by start date, so the argument only has to carry the same start date as the
            ' stored period.
            Me.userCareStateList.RemoveUserCareState(userCareState)
        End Sub
        ''' <summary>
        ''' 利用者公費の削除
        ''' </summary>
        ''' <param name="userPublicExpense">利用者公費マスタ</param>
        ''' <remarks></remarks>
        Public Sub RemoveUserPublicExpense(ByVal userPublicExpense As UserPublicExpense)
            Me.userPublicExpenseList.RemoveUserPublicExpense(userPublicExpense)
        End Sub
        ''' <summary>
        ''' 利用者食費・居住費の削除2007.6追加
        ''' </summary>
        ''' <param name="userFoodResidenceCost">利用者食費・居住費</param>
        ''' <remarks></remarks>
        Public Sub RemoveUserFoodResidenceCost(ByVal userFoodResidenceCost As UserFoodResidenceCost)
            Me.userFoodResidenceCostList.RemoveUserFoodResidenceCost(userFoodResidenceCost)
        End Sub
        ''' <summary>
        ''' 利用者社会福祉法人等による利用者負担額軽減の削除2007.6追加
        ''' </summary>
        ''' <param name="userSocialWelfareReduction">利用者社会福祉法人等による利用者負担額軽減</param>
        Public Sub RemoveUserSocialWelfareReduction(ByVal userSocialWelfareReduction As UserSocialWelfareReduction)
            Me.userSocialWelfareReductionList.RemoveUserSocialWelfareReduction(userSocialWelfareReduction)
        End Sub

        ''' <summary>
        ''' 生命保険者用ID
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function IsLifeInsurance() As Boolean
            ' StartsWith("H") is case-sensitive, so a lower-case "h" does not count.
            Return insuredNo.StartsWith("H")
        End Function

        ''' <summary>
        ''' 利用者のコピー
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' MemberwiseClone copies fields only: the clone shares the address, the service and
            ' every list object with the original, so adding or removing entries through either
            ' one changes both. Only the strings, number, flag and gender can change
            ' independently.
            Return MemberwiseClone()
        End Function


#Region "利用者住所地情報"
        ''' <summary>
        ''' 全ての利用者住所地情報リスト
        ''' </summary>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserJusyochiInfos() As IList
            Return userJusyochiInfoList.GetAllUserJusyochiInfos()
        End Function
        ''' <summary>
        ''' 利用者住所地情報リスト(月末日)
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserJusyochiInfo(ByVal yyyymm As String) As UserJusyochi
            ' Returns one entry for the month; the list decides which one.
            Return userJusyochiInfoList.GetuserJusyochiInfo(yyyymm)
        End Function
        ''' <summary>
        ''' 利用者住所地情報の追加
        ''' </summary>
        ''' <param name="userJusyochiInfo">利用者住所地情報</param>
        ''' <remarks></remarks>
        Public Sub AddUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
            Me.userJusyochiInfoList.AddUserJusyochiInfo(userJusyochiInfo)
        End Sub
        ''' <summary>
        ''' 利用者住所地情報の変更
        ''' </summary>
        ''' <param name="userJusyochiInfo">利用者住所地情報</param>
        ''' <remarks></remarks>
        Public Sub ModifyUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
            Me.userJusyochiInfoList.ModifyUserJusyochiInfo(userJusyochiInfo)
        End Sub
        ''' <summary>
        ''' 利用者住所地情報の削除
        ''' </summary>
        ''' <param name="userJusyochiInfo">利用者住所地情報</param>
        ''' <remarks></remarks>
        Public Sub RemoveUserJusyochiInfo(ByVal userJusyochiInfo As UserJusyochi)
            Me.userJusyochiInfoList.RemoveUserJusyochiInfo(userJusyochiInfo)
        End Sub
        ''' <summary>
        ''' 利用者住所地情報リスト
        ''' </summary>
        ''' <param name="yyyymm">年月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetUserJusyochiInfoList(ByVal yyyymm As String) As IList
            ' Returns the list of entries for yyyymm, unlike GetUserJusyochiInfo, which returns a
            ' single entry.
            Return userJusyochiInfoList.GetUserJusyochiInfoList(yyyymm)
        End Function

#End Region
    End Class


End Namespace
#End Region
