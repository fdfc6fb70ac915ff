Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
''' <summary>
''' One dated set of food and lodging cost limits. They are held as nine UserLimitCost slots in a
''' Hashtable under Integer keys 0 to 8: 0 is food, 1 to 5 are room types, and 6 to 8 are the three
''' stages.
''' </summary>
Public Class UserFoodResidenceCost
    ''' <summary>
    ''' Both months start empty. The month lookup in UserFoodResidenceCostList compares against them
    ''' as strings, so an entry left with an empty end month is never found for a non-empty month.
    ''' </summary>
    Private startMonth As String = String.Empty '適用開始年月
    Private endMonth As String = String.Empty '適用終了年月
    Public Sub New()
        ' Fills every slot before any getter can run, so a fresh object never returns Nothing from
        ' a limit getter.
        Me.limitCosts.Add(CInt(0), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(1), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(2), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(3), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(4), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(5), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(6), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(7), New UserLimitCost(False, 0))
        Me.limitCosts.Add(CInt(8), New UserLimitCost(False, 0))
    End Sub
    ''' <summary>
    ''' Declared below the constructor, but VB runs field initializers before the constructor body,
    ''' so the table exists when the slots are added.
    ''' </summary>
    Private limitCosts As Hashtable = New Hashtable

    ''' <summary>
    ''' 適用開始年月
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetStartMonth() As String
        Return startMonth
    End Function
    ''' <summary>
    ''' 適用終了年月
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetEndMonth() As String
        Return endMonth
    End Function
    ''' <summary>
    ''' 食費負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetFoodLimitCost() As UserLimitCost
        ' The key is an Integer literal. Keys must stay Int32, since a boxed Short or Long with
        ' the same value is a different Hashtable key and the lookup would return Nothing.
        Return CType(limitCosts.Item(0), UserLimitCost)
    End Function
    ''' <summary>
    ''' 単独ユニット防災以外負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUnitPrivateRoomLimitCost() As UserLimitCost
        Return CType(limitCosts.Item(1), UserLimitCost)
    End Function
    ''' <summary>
    ''' 準ユニット防災以外負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUnitSemiprivateRoomLimitCost() As UserLimitCost
        Return CType(limitCosts.Item(2), UserLimitCost)
    End Function
    ''' <summary>
    ''' 個室多床(特養)負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrivateTokuyouLimitCost() As UserLimitCost
        Return CType(limitCosts.Item(3), UserLimitCost)
    End Function
    ''' <summary>
    ''' 個室多床(老健他)負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetPrivateRoukenLimitCost() As UserLimitCost
        Return CType(limitCosts.Item(4), UserLimitCost)
    End Function
    ''' <summary>
    ''' 従来型大部屋負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetLargeRoomLimitCost() As UserLimitCost
        Return CType(limitCosts.Item(5), UserLimitCost)
    End Function
    ''' <summary>
    ''' 新第１段階利用者負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetShin1LimitCost() As UserLimitCost
        Return CType(limitCosts.Item(6), UserLimitCost)
    End Function
    ''' <summary>
    ''' 新第２段階利用者負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetShin2LimitCost() As UserLimitCost
        Return CType(limitCosts.Item(7), UserLimitCost)
    End Function
    ''' <summary>
    ''' 新第３段階利用者負担限度額
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetShin3LimitCost() As UserLimitCost
        Return CType(limitCosts.Item(8), UserLimitCost)
    End Function
    ''' <summary>
    ''' 適用開始年月
    ''' </summary>
    ''' <param name="startMonth">適用開始年月</param>
    ''' <remarks></remarks>
    Public Sub SetStartMonth(ByVal startMonth As String)
        Me.startMonth = startMonth
    End Sub
    ''' <summary>
    ''' 適用終了年月
    ''' </summary>
    ''' <param name="endMonth">適用終了年月</param>
    ''' <remarks></remarks>
    Public Sub SetEndMonth(ByVal endMonth As String)
        Me.endMonth = endMonth
    End Sub
    ''' <summary>
    ''' 食費負担限度額
    ''' </summary>
    ''' <param name="limitCost">食費負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetFoodLimitCost(ByVal limitCost As UserLimitCost)
        ' Remove then Add replaces the slot, and Remove ignores a missing key. Passing Nothing
        ' stores Nothing, and the matching getter then returns Nothing.
        Me.limitCosts.Remove(CInt(0))
        Me.limitCosts.Add(CInt(0), limitCost)
    End Sub
    ''' <summary>
    ''' 単独ユニット防災以外負担限度額
    ''' </summary>
    ''' <param name="limitCost">単独ユニット防災以外負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetUnitPrivateRoomLimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(1))
        Me.limitCosts.Add(CInt(1), limitCost)
    End Sub
    ''' <summary>
    ''' 準ユニット防災以外負担限度額
    ''' </summary>
    ''' <param name="limitCost">準ユニット防災以外負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetUnitSemiprivateRoomLimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(2))
        Me.limitCosts.Add(CInt(2), limitCost)
    End Sub
    ''' <summary>
    ''' 個室多床(特養)負担限度額
    ''' </summary>
    ''' <param name="limitCost">個室多床(特養)負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetPrivateTokuyouLimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(3))
        Me.limitCosts.Add(CInt(3), limitCost)
    End Sub
    ''' <summary>
    ''' 個室多床(老健他)負担限度額
    ''' </summary>
    ''' <param name="limitCost">個室多床(老健他)負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetPrivateRoukenLimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(4))
        Me.limitCosts.Add(CInt(4), limitCost)
    End Sub
    ''' <summary>
    ''' 従来型大部屋負担限度額
    ''' </summary>
    ''' <param name="limitCost">従来型大部屋負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetLargeRoomLimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(5))
        Me.limitCosts.Add(CInt(5), limitCost)
    End Sub
    ''' <summary>
    ''' 新第１段階利用者負担限度額 
    ''' </summary>
    ''' <param name="limitCost">新第１段階利用者負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetShin1LimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(6))
        Me.limitCosts.Add(CInt(6), limitCost)
    End Sub
    ''' <summary>
    ''' 新第２段階利用者負担限度額
    ''' </summary>
    ''' <param name="limitCost">新第２段階利用者負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetShin2LimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(7))
        Me.limitCosts.Add(CInt(7), limitCost)
    End Sub
    ''' <summary>
    ''' 新第３段階利用者負担限度額 
    ''' </summary>
    ''' <param name="limitCost">新第３段階利用者負担限度額</param>
    ''' <remarks></remarks>
    Public Sub SetShin3LimitCost(ByVal limitCost As UserLimitCost)
        Me.limitCosts.Remove(CInt(8))
        Me.limitCosts.Add(CInt(8), limitCost)
    End Sub
End Class
End Namespace
