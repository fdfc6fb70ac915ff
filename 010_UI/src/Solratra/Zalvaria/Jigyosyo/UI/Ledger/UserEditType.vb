' Integer codes for the kind of user ledger registration being edited, running from no update at 0
' through the residence-address special-case facility setting at 6.
Imports Solratra.Zalvaria.B_Ledger_User
Imports Solratra.Zalvaria.B_Ledger_User_TO
Imports Solratra.Zalvaria.B_Sender
Imports Solratra.Zalvaria.B_ControlMaster
Imports Solratra.Zalvaria.B_ControlMaster_TO
Imports Solratra.Zalvaria.U_ResourcesManager

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger

    ''' <summary>
    ''' Values are fixed explicitly, so converting to or from Integer yields 0 to 6, and an
    ''' unassigned variable of this type defaults to 0, which is UserUnmodified.
    ''' </summary>
    Public Enum UserEditType As Integer
        UserUnmodified = 0           '更新無し
        UserInsurance = 1            '被保険者の登録
        UserPublicExpense = 2        '公費情報の登録
        UserCareState = 3            '要介護状態区分情報の登録
        UserFoodResidenceCost = 4    '食費・住居費の登録
        UserSocialWelfareReduction = 5    '社会福祉法人軽減措置情報の登録
        UserJusyochiInfo = 6  '住所地特例対象施設を設定に追加

    End Enum
End Namespace
