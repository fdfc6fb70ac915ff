Namespace UI.Ledger
''' <summary>
''' 利用者編集タイプ
''' </summary>
Public Enum UserEditType
    '変更なし
    UserUnmodified = 0
    '保険証情報化
    UserInsurance = 1
    '公費マスタ登録
    UserPublicExpense = 2
    '要介護マスタ登録
    UserCareState = 3
    '食費・居住費マスタ登録
    UserFoodResidenceCost = 4
    '社会福祉減免（旧.生活保護負担軽減制度）マスタ登録
    UserSocialWelfareReduction = 5
    '住所地特例情報
    UserJusyochiInfo = 6
End Enum
End Namespace
