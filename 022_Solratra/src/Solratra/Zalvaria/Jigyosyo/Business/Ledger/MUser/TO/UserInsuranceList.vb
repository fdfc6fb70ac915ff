' Stores a user's insurance periods in a SortedList keyed by start month and ordered by
' DescendingComparer, and returns the periods that apply to a month. The start month identifies an
' entry: Add throws on a repeat, Modify replaces, and Remove deletes by key. A period left at
' UserInsurance's defaults is keyed on 200004 and ends at 999999.
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Public Class UserInsuranceList : Implements IUserInsuranceList

    '利用者保険情報リスト
    Private userInsurances As New SortedList(New DescendingComparer())

    Sub New()

    End Sub

    ''' <summary>
    ''' 利用者保険情報の追加
    ''' </summary>
    ''' <param name="userInsurance">利用者保険情報</param>
    ''' <remarks></remarks>
    Public Sub AddUserInsurance(ByVal userInsurance As UserInsurance) _
           Implements IUserInsuranceList.AddUserInsurance
        Dim key As String = userInsurance.GetStartMonth
        userInsurances.Add(key, userInsurance)
    End Sub

    ''' <summary>
    ''' 利用者保険情報の変更
    ''' </summary>
    ''' <param name="userInsurance">利用者保険情報</param>
    ''' <remarks></remarks>
    Public Sub ModifyUserInsurance(ByVal userInsurance As UserInsurance) _
           Implements IUserInsuranceList.ModifyUserInsurance
        Dim key As String = userInsurance.GetStartMonth
        userInsurances.Remove(key)
        userInsurances.Add(key, userInsurance)
    End Sub

    ''' <summary>
    ''' 利用者保険情報の削除
    ''' </summary>
    ''' <param name="userInsurance">利用者保険情報</param>
    ''' <remarks></remarks>
    Public Sub RemoveUserInsurance(ByVal userInsurance As UserInsurance) _
           Implements IUserInsuranceList.RemoveUserInsurance
        Dim key As String = userInsurance.GetStartMonth
        userInsurances.Remove(key)
    End Sub


    ''' <summary>
    ''' 利用者保険情報リスト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetAllUserInsurances() As IList _
           Implements IUserInsuranceList.GetAllUserInsurances
        ' A read-only live view of the sorted values, not a copy.
        Return userInsurances.GetValueList
    End Function

    ''' <summary>
    ''' 被保険者リスト
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetUserInsurances(ByVal yyyymm As String) As IList Implements IUserInsuranceList.GetUserInsurances
        ' Built new on each call; every covering period is returned, not only the first.
        Dim userInsuranceList As IList = New ArrayList
        Dim endYyyymm As String
        For Each userInsurance As UserInsurance In userInsurances.GetValueList()
            Dim startYyyymm As String = userInsurance.GetStartMonth()
            endYyyymm = userInsurance.GetEndMonth()
            ' Inclusive string comparison: for 201504, a period still at the defaults 200004 to
            ' 999999 is included.
            If yyyymm.CompareTo(startYyyymm) >= 0 _
                AndAlso yyyymm.CompareTo(endYyyymm) <= 0 Then
                userInsuranceList.Add(userInsurance)
            End If
        Next
        Return userInsuranceList
    End Function
End Class
End Namespace
