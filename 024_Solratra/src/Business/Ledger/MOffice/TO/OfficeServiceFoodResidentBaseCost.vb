' Holds six food and residence cost amounts for an office, each a Short that starts at 0, behind
' paired Get/Set methods, and copies itself through ICloneable. The setters store whatever they
' are given, with no range or sign check. A caller must therefore keep amounts within Short's
' range of -32768 to 32767, since converting a larger value into a Short throws an
' OverflowException at the call site.
Namespace Business.Ledger.MOffice.TO
    Public Class OfficeServiceFoodResidentBaseCost
        Implements System.ICloneable

        ''' <summary>
        ''' Every cost starts at 0, so an instance whose setters were never called reads as zero for
        ''' every item. That cannot be told apart from an explicit 0.
        ''' </summary>
        Private foodCost As Short = 0
        Private unitPrivateRoomCost As Short = 0
        Private unitSemiPrivateRoomCost As Short = 0
        Private privateRoomCost As Short = 0
        Private largeRoomCost As Short = 0
        ''' <summary>
        ''' Kept apart from largeRoomCost, and the class never adds the two. A caller wanting the
        ''' full monthly multi-bed residence amount must sum both getters.
        ''' </summary>
        Private largeRoomDeductCost As Short = 0

        ''' <summary>
        ''' 食材料費を取得します
        ''' </summary>
        ''' <returns>食材料費</returns>
        ''' <remarks></remarks>
        Public Function GetFoodCost() As Short
            Return Me.foodCost
        End Function

        ''' <summary>
        ''' 個室・定員3人以下の１日の居住費を取得します
        ''' </summary>
        ''' <returns>個室・定員3人以下の１日の居住費</returns>
        ''' <remarks></remarks>
        Public Function GetUnitPrivateRoomCost() As Short
            Return Me.unitPrivateRoomCost
        End Function

        ''' <summary>
        ''' 個室・定員2人以下の１日の居住費を取得します
        ''' </summary>
        ''' <returns>個室・定員2人以下の１日の居住費</returns>
        ''' <remarks></remarks>
        Public Function GetUnitSemiPrivateRoomCost() As Short
            Return Me.unitSemiPrivateRoomCost
        End Function

        ''' <summary>
        ''' 個室の１月の居住費を取得します
        ''' </summary>
        ''' <returns>個室の１月の居住費</returns>
        ''' <remarks></remarks>
        Public Function GetPrivateRoomCost() As Short
            ' The two unit-room costs are daily figures by their summaries, while this one and the
            ' two multi-bed amounts are monthly figures. Mixing them needs a conversion first.
            Return Me.privateRoomCost
        End Function

        ''' <summary>
        ''' 多床室の１月の居住費（水光熱費）を取得します
        ''' </summary>
        ''' <returns>多床室の１月の居住費（水光熱費）</returns>
        ''' <remarks></remarks>
        Public Function GetLargeRoomCost() As Short
            Return Me.largeRoomCost
        End Function

        ''' <summary>
        ''' 多床室の１月の居住費（家賃等相当額）を取得します
        ''' </summary>
        ''' <returns>多床室の１月の居住費（家賃等相当額）</returns>
        ''' <remarks></remarks>
        Public Function GetLargeRoomDeductCost() As Short
            Return Me.largeRoomDeductCost
        End Function

        ''' <summary>
        ''' 食材料費を設定します
        ''' </summary>
        ''' <param name="foodCost">食材料費</param>
        ''' <remarks></remarks>
        Public Sub SetFoodCost(ByVal foodCost As Short)
            Me.foodCost = foodCost
        End Sub

        ''' <summary>
        ''' 個室・定員3人以下の１日の居住費を設定します
        ''' </summary>
        ''' <param name="unitPrivateRoomCost">個室・定員3人以下の１日の居住費</param>
        ''' <remarks></remarks>
        Public Sub SetUnitPrivateRoomCost(ByVal unitPrivateRoomCost As Short)
            Me.unitPrivateRoomCost = unitPrivateRoomCost
        End Sub

        ''' <summary>
        ''' 個室・定員2人以下の１日の居住費を設定します
        ''' </summary>
        ''' <param name="unitSemiPrivateRoomCost">個室・定員2人以下の１日の居住費</param>
        ''' <remarks></remarks>
        Public Sub SetUnitSemiPrivateRoomCost(ByVal unitSemiPrivateRoomCost As Short)
            Me.unitSemiPrivateRoomCost = unitSemiPrivateRoomCost
        End Sub

        ''' <summary>
        ''' 個室の１月の居住費を設定します
        ''' </summary>
        ''' <param name="privateRoomCost">個室の１月の居住費</param>
        ''' <remarks></remarks>
        Public Sub SetPrivateRoomCost(ByVal privateRoomCost As Short)
            Me.privateRoomCost = privateRoomCost
        End Sub

        ''' <summary>
        ''' 多床室の１月の居住費（水光熱費）を設定します
        ''' </summary>
        ''' <param name="largeRoomCost">多床室の１月の居住費（水光熱費）</param>
        ''' <remarks></remarks>
        Public Sub SetLargeRoomCost(ByVal largeRoomCost As Short)
            Me.largeRoomCost = largeRoomCost
        End Sub

        ''' <summary>
        ''' 多床室の１月の居住費（家賃等相当額）を設定します
        ''' </summary>
        ''' <param name="largeRoomDeductCost">多床室の１月の居住費（家賃等相当額）</param>
        ''' <remarks></remarks>
        Public Sub SetLargeRoomDeductCost(ByVal largeRoomDeductCost As Short)
            Me.largeRoomDeductCost = largeRoomDeductCost
        End Sub

        ''' <summary>
        ''' インスタンスの値と等しいコピーを返します
        ''' </summary>
        ''' <returns>コピー</returns>
        ''' <remarks>自身を複数の変数に代入する時などに使用します</remarks>
        Public Function Clone() As Object Implements System.ICloneable.Clone
            ' MemberwiseClone gives a fully independent copy because every field is a Short value
            ' type, so changing a cost on the clone never changes the original. Adding a
            ' reference-type field would make that field shared between copies.
            Return Me.MemberwiseClone()
        End Function
    End Class
End Namespace
