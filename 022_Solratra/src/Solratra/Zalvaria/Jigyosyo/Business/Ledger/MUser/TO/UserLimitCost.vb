Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
    ''' <summary>
    ''' 利用者の限度額超過をチェックするクラス。
    ''' 
    ''' 要介護認定情報実績レコードの長期入院中
    ''' かつ介護保険負担限度額認定関連マスタを
    ''' 選択したときに作成される
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserLimitCost

        '--- 食費限度額 ---
        Friend Const KeyFoodLimitCost As Integer = 0
        '--- 居住費_個室単位限度額 ---
        Friend Const KeyUnitPrivateRoomLimitCost As Integer = 1
        '--- 居住費_準個室単位限度額 ---
        Friend Const KeyUnitSemiprivateRoomLimitCost As Integer = 2
        '--- 居住費_個室特養利用限度額 ---
        Friend Const KeyPrivateTokuyouLimitCost As Integer = 3
        '--- 居住費_個室老健利用限度額 ---
        Friend Const KeyPrivateRoukenLimitCost As Integer = 4
        '--- 介護療養医療_大部屋限度額 ---
        Friend Const KeyLargeRoomLimitCost As Integer = 5
        '--- 新1号_上限額 ---
        Friend Const KeyShin1GakuLimitCost As Integer = 6
        '--- 新2号_上限額 ---
        Friend Const KeyShin2GakuLimitCost As Integer = 7
        '--- 新3号_上限額 ---
        Friend Const KeyShin3GakuLimitCost As Integer = 8
        ''' <summary>
        ''' この限度額をチェックする/しない
        ''' </summary>
        ''' <remarks></remarks>
        Private target As Boolean

        ''' <summary>
        ''' 限度額
        ''' </summary>
        ''' <remarks></remarks>
        Private cost As Short

        ''' <summary>
        ''' コンストラクタ
        ''' </summary>
        ''' <param name="target">この限度額をチェックする/しない</param>
        ''' <param name="cost">限度額</param>
        ''' <remarks></remarks>
        Public Sub New(ByVal target As Boolean, ByVal cost As Short)
            ' The target flag and the cost are kept independently, so a cost is still held when
            ' the flag is False.
            Me.target = target
            ' The cost is a Short, so limits above 32767 cannot be stored. Converting a larger
            ' Integer with CShort throws OverflowException.
            Me.cost = cost
        End Sub

        ''' <summary>
        ''' この限度額をチェックする/しないを返します。
        ''' </summary>
        ''' <returns>この限度額をチェックする/しないを返します。</returns>
        ''' <remarks></remarks>
        Public Function IsTarget() As Boolean
            Return target
        End Function

        ''' <summary>
        ''' 限度額を返します。
        ''' </summary>
        ''' <returns>限度額を返します。</returns>
        ''' <remarks></remarks>
        Public Function GetCost() As Short
            Return cost
        End Function

        ''' <summary>
        ''' この限度額をチェックする/しないを設定します。
        ''' </summary>
        ''' <param name="target">この限度額をチェックする/しない</param>
        ''' <remarks></remarks>
        Public Sub SetTarget(ByVal target As Boolean)
            Me.target = target
        End Sub

        ''' <summary>
        ''' 限度額を設定します。
        ''' </summary>
        ''' <param name="cost">限度額</param>
        ''' <remarks></remarks>
        Public Sub SetCost(ByVal cost As Short)
            ' The value is stored as given, with no range check, and zero or negative values are
            ' accepted.
            Me.cost = cost
        End Sub
    End Class
End Namespace
