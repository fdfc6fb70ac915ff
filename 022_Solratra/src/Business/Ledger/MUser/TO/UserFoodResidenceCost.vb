' Holds one period of a user's burden limits: a start and end month plus eleven UserLimitCost
' entries, each a target flag and a Short amount for one food or room category. The entries live
' in a Hashtable keyed by the Integer constants declared on UserLimitCost. The constructor seeds
' every key, each getter reads one key, and each setter swaps the stored object for that key.
' UserFoodResidenceCostList reads the start month as its key when a record is added, and uses both
' months in its range lookup, so the months are set before the record goes into a list.
Namespace Business.Ledger.MUser.TO

    ''' <summary>
    '''  負担限度額情報情報クラス
    ''' </summary>
    Public Class UserFoodResidenceCost

        ''' <summary>
        ''' Empty until SetStartMonth is called; any non-empty month compares greater than an empty
        ''' string, so an empty start month passes the lower bound of every range check in the list
        ''' classes.
        ''' </summary>
        Private startMonth As String = String.Empty
        ''' <summary>
        ''' While empty, this fails the upper bound of UserFoodResidenceCostList's range check for
        ''' every non-empty month, so such a record is never returned by that lookup.
        ''' </summary>
        Private endMonth As String = String.Empty
        ''' <summary>
        ''' Maps each UserLimitCost key constant to the UserLimitCost object for that category;
        ''' values come back as Object and are converted to UserLimitCost on return by the getters.
        ''' </summary>
        Private limitCosts As Hashtable
        ''' <summary>
        ''' Seeds all eleven categories with a fresh UserLimitCost(False, 0), so every getter finds
        ''' an entry on a new record and no two categories share one object.
        ''' </summary>
        Public Sub New()
            limitCosts = New Hashtable
            ' Hashtable.Add throws on a repeated key, so the key constants must stay distinct; in
            ' UserLimitCost they are 0 through 10.
            limitCosts.Add(UserLimitCost.KeyFoodLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyUnitPrivateRoomLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyUnitSemiprivateRoomLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyPrivateTokuyouLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyPrivateRoukenLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyFoodShisetsuLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyFoodTankiLimitCost, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost1, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost2, New UserLimitCost(False, 0))
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost3, New UserLimitCost(False, 0))
        End Sub

        ''' <summary>
        ''' 開始月を返します。 
        ''' </summary>
        ''' <returns> 開始月 </returns>
        Public Function GetStartMonth() As String
            Return startMonth
        End Function

        ''' <summary>
        ''' 終了月を返します。
        ''' </summary>
        ''' <returns> 終了月 </returns>
        Public Function GetEndMonth() As String
            Return endMonth
        End Function

        ''' <summary>
        ''' 食費限度額を返します。
        ''' </summary>
        ''' <returns> 食費限度額 </returns>
        Public Function GetFoodLimitCost() As UserLimitCost
            ' Returns the stored object itself, so calling SetTarget or SetCost on the result
            ' changes this record without going through a setter; every getter below behaves the
            ' same way.
            Return limitCosts(UserLimitCost.KeyFoodLimitCost)
        End Function

        ''' <summary>
        ''' 施設入所（食費）限度額を返します。
        ''' </summary>
        ''' <returns> 施設入所（食費）限度額 </returns>
        Public Function GetFoodShisetsuLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyFoodShisetsuLimitCost)
        End Function

        ''' <summary>
        ''' 短期入所（食費）限度額を返します。
        ''' </summary>
        ''' <returns> 短期入所（食費）限度額 </returns>
        Public Function GetFoodTankiLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyFoodTankiLimitCost)
        End Function

        ''' <summary>
        ''' ユニット型個室(特養等居住費相当額)限度額を返します。（短期以外）
        ''' </summary>
        ''' <returns> ユニット型個室(特養等居住費相当額)限度額 </returns>
        Public Function GetUnitPrivateRoomLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyUnitPrivateRoomLimitCost)
        End Function

        ''' <summary>
        ''' ユニット型準個室(地域包括居住費相当額)限度額を返します。（短期以外）
        ''' </summary>
        ''' <returns> ユニット型準個室(地域包括居住費相当額)限度額 </returns>
        Public Function GetUnitSemiprivateRoomLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyUnitSemiprivateRoomLimitCost)
        End Function

        ''' <summary>
        ''' 特養(従来型)個室居住費限度額を返します。
        ''' </summary>
        ''' <returns> 特養(従来型)個室居住費限度額 </returns>
        Public Function GetPrivateTokuyouLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyPrivateTokuyouLimitCost)
        End Function

        ''' <summary>
        ''' 老健・療養・老人短期個室居住費限度額を返します。
        ''' </summary>
        ''' <returns> 老健・療養・老人短期個室居住費限度額 </returns>
        Public Function GetPrivateRoukenLimitCost() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyPrivateRoukenLimitCost)
        End Function

        ''' <summary>
        ''' 施設入所（居住費）限度額を返します。
        ''' </summary>
        ''' <returns> 居住費限度額 </returns>
        Public Function GetLargeRoomLimitCost() As UserLimitCost
            ' The combined large-room entry, kept apart from the three numbered large-room entries
            ' below, each of which has its own key and object.
            Return limitCosts(UserLimitCost.KeyLargeRoomLimitCost)
        End Function

        ''' <summary>
        ''' 多床室１負担限度額を返します。
        ''' </summary>
        ''' <returns> 多床室（居住費）限度額 </returns>
        Public Function GetLargeRoomLimitCost1() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyLargeRoomLimitCost1)
        End Function


        ''' <summary>
        ''' 多床室２負担限度額を返します。
        ''' </summary>
        ''' <returns> 多床室（居住費）限度額 </returns>
        Public Function GetLargeRoomLimitCost2() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyLargeRoomLimitCost2)
        End Function

        ''' <summary>
        ''' 多床室３負担限度額を返します。
        ''' </summary>
        ''' <returns> 多床室（居住費）限度額 </returns>
        Public Function GetLargeRoomLimitCost3() As UserLimitCost
            Return limitCosts(UserLimitCost.KeyLargeRoomLimitCost3)
        End Function

        ''' <summary>
        ''' 開始月を設定します。
        ''' </summary>
        ''' <param name="startMonth"> 開始月 </param>
        Public Sub SetStartMonth(ByVal startMonth As String)
            ' Stored as given with no format check; the lists compare it as text, so it needs the
            ' same six-digit YYYYMM width as the months it meets, e.g. "201504", for the
            ' comparisons to follow month order.
            Me.startMonth = startMonth
        End Sub

        ''' <summary>
        ''' 終了月を設定します。
        ''' </summary>
        ''' <param name="endMonth"> 終了月 </param>
        Public Sub SetEndMonth(ByVal endMonth As String)
            Me.endMonth = endMonth
        End Sub

        ''' <summary>
        ''' 食費限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 食費限度額 </param>
        Public Sub SetFoodLimitCost(ByVal limitCost As UserLimitCost)
            ' Remove comes first because Hashtable.Add throws ArgumentException when the key
            ' already exists; removing an absent key does nothing. Every setter below uses the
            ' same pair.
            limitCosts.Remove(UserLimitCost.KeyFoodLimitCost)
            ' Stores the caller's object, not a copy; passing Nothing stores Nothing, and the
            ' matching getter then returns Nothing.
            limitCosts.Add(UserLimitCost.KeyFoodLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 施設入所（食費）限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 施設入所（食費）限度額 </param>
        Public Sub SetFoodShisetsuLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyFoodShisetsuLimitCost)
            limitCosts.Add(UserLimitCost.KeyFoodShisetsuLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 短期入所（食費）限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 短期入所（食費）限度額 </param>
        Public Sub SetFoodTankiLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyFoodTankiLimitCost)
            limitCosts.Add(UserLimitCost.KeyFoodTankiLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' ユニット型個室(特養等居住費相当額)限度額を設定します。（短期以外）
        ''' </summary>
        ''' <param name="limitCost"> ユニット型個室(特養等居住費相当額)限度額 </param>
        Public Sub SetUnitPrivateRoomLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyUnitPrivateRoomLimitCost)
            limitCosts.Add(UserLimitCost.KeyUnitPrivateRoomLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' ユニット型準個室(地域包括居住費相当額)限度額を設定します。（短期以外）
        ''' </summary>
        ''' <param name="limitCost"> ユニット型準個室(地域包括居住費相当額)限度額 </param>
        Public Sub SetUnitSemiprivateRoomLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyUnitSemiprivateRoomLimitCost)
            limitCosts.Add(UserLimitCost.KeyUnitSemiprivateRoomLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 介護老人福祉施設(従来型)個室居住費限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 特養(従来型)個室居住費限度額 </param>
        Public Sub SetPrivateTokuyouLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyPrivateTokuyouLimitCost)
            limitCosts.Add(UserLimitCost.KeyPrivateTokuyouLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 老健・病院(療養病床を除く。)・短期(月小計)限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 老健・病院(療養病床を除く。)・短期(月小計)限度額 </param>
        Public Sub SetPrivateRoukenLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyPrivateRoukenLimitCost)
            limitCosts.Add(UserLimitCost.KeyPrivateRoukenLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 施設入所・病院（療養病床以外）・短期（多床室限度額）を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 居住費限度額 </param>
        Public Sub SetLargeRoomLimitCost(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyLargeRoomLimitCost)
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost, limitCost)
        End Sub

        ''' <summary>
        ''' 多床室１（滞在費）限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 居住費限度額 </param>
        Public Sub SetLargeRoomLimitCost1(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyLargeRoomLimitCost1)
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost1, limitCost)
        End Sub

        ''' <summary>
        ''' 多床室２（滞在費）限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 居住費限度額 </param>
        Public Sub SetLargeRoomLimitCost2(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyLargeRoomLimitCost2)
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost2, limitCost)
        End Sub

        ''' <summary>
        ''' 多床室３（滞在費）限度額を設定します。
        ''' </summary>
        ''' <param name="limitCost"> 居住費限度額 </param>
        Public Sub SetLargeRoomLimitCost3(ByVal limitCost As UserLimitCost)
            limitCosts.Remove(UserLimitCost.KeyLargeRoomLimitCost3)
            limitCosts.Add(UserLimitCost.KeyLargeRoomLimitCost3, limitCost)
        End Sub

    End Class

End Namespace
