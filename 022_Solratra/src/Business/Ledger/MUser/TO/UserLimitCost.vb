' Pairs a target flag with a Short limit amount for one cost category, and supplies the Integer
' constants 0 through 10 that UserFoodResidenceCost uses as Hashtable keys for its eleven
' categories.
Namespace Business.Ledger.MUser.TO

    ''' <summary>限度額の情報を持つクラス</summary>
    Public Class UserLimitCost

        ' 負担限度額情報配列キー定数定義
        ''' <summary>食費配列キー定数</summary>
        Friend Const KeyFoodLimitCost As Integer = 0

        ''' <summary>ユニット型個室（特養等居住費相当額）配列キー定数</summary>
        Friend Const KeyUnitPrivateRoomLimitCost As Integer = 1

        ''' <summary>ユニット型準個室（地域包括居住費相当額）配列キー定数</summary>
        Friend Const KeyUnitSemiprivateRoomLimitCost As Integer = 2

        ''' <summary>特養（従来型）個室居住費配列キー定数</summary>
        Friend Const KeyPrivateTokuyouLimitCost As Integer = 3

        ''' <summary>老健・療養・老人短期配列キー定数</summary>
        Friend Const KeyPrivateRoukenLimitCost As Integer = 4

        ''' <summary>施設入所・病院（療養型以外）・短期居住費配列キー定数</summary>
        Friend Const KeyLargeRoomLimitCost As Integer = 5

        ''' <summary>施設入所食費配列キー定数</summary>
        Friend Const KeyFoodShisetsuLimitCost As Integer = 6

        ''' <summary>短期入所食費配列キー定数</summary>
        Friend Const KeyFoodTankiLimitCost As Integer = 7

        ''' <summary>多床室１配列キー定数</summary>
        Friend Const KeyLargeRoomLimitCost1 As Integer = 8
        ''' <summary>多床室２配列キー定数</summary>
        Friend Const KeyLargeRoomLimitCost2 As Integer = 9
        ''' <summary>多床室３配列キー定数</summary>
        Friend Const KeyLargeRoomLimitCost3 As Integer = 10


        ''' <summary>
        ''' Defaults to False; UserFoodResidenceCost seeds every category with False and 0.
        ''' </summary>
        Private target As Boolean   '対象フラグ
        ''' <summary>
        ''' Short, so amounts above 32767 cannot be stored; a larger value fails when it is
        ''' converted to Short before reaching this class.
        ''' </summary>
        Private cost As Short       '限度額

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="target">対象フラグ</param>
        ''' <param name="cost">限度額</param>
        Public Sub New(ByVal target As Boolean, ByVal cost As Short)
            ' Objects returned by UserFoodResidenceCost's getters are shared with that record, so
            ' SetTarget and SetCost on them change the record directly.
            Me.target = target
            Me.cost = cost
        End Sub

        ''' <summary>対象フラグを返します。</summary>
        ''' <returns>target 対象フラグ</returns>
        Public Function IsTarget() As Boolean
            Return target
        End Function

        ''' <summary>限度額を返します。</summary>
        ''' <returns>限度額</returns>
        Public Function GetCost() As Short
            Return cost
        End Function

        ''' <summary>
        ''' 対象フラグをセットします。
        ''' </summary>
        ''' <param name="target">対象フラグ</param>
        Public Sub SetTarget(ByVal target As Boolean)
            Me.target = target
        End Sub

        ''' <summary>
        ''' 限度額をセットします。
        ''' </summary>
        ''' <param name="cost">限度額</param>
        Public Sub SetCost(ByVal cost As Short)
            Me.cost = cost
        End Sub

    End Class

End Namespace
