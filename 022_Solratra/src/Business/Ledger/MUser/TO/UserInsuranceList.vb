' Collects a user's insurance periods in a SortedList keyed by each UserInsurance's start month
' and ordered by Util.DescendingComparer. Add, modify and remove derive the key from the record's
' current start month, so each month holds at most one record, and that month must stay unchanged
' while the record is listed. The month query scans every record and copies those whose range
' covers the month into a new list.
Namespace Business.Ledger.MUser.TO
    '
    ' 概要              保険者情報情報の一覧クラス
    ' 機能説明          利用者の保険情報を一覧にして持ち運ぶ時に使用するクラス
    ' 備考              該当なし。
    '
    Public Class UserInsuranceList
        Implements IUserInsuranceList

        '----------------------------------------------------------------------------------------------------		
        ' 宣言部 
        '----------------------------------------------------------------------------------------------------
#Region "宣言部 "
        '***************************************************************************************************		
        '* メンバー変数
        '***************************************************************************************************	
        Private userInsurances As SortedList        '保険者情報情報
#End Region

        '----------------------------------------------------------------------------------------------------		
        ' 公開メソッド 
        '----------------------------------------------------------------------------------------------------
#Region "公開メソッド "

        '***************************************************************************************************		
        '* コンストラクタメソッド
        '***************************************************************************************************	
        Public Sub New()
            ' The comparer decides both which keys count as duplicates and the order of the values
            ' returned by GetAllUserInsurances and GetUserInsurances.
            userInsurances = New SortedList(New Util.DescendingComparer)
        End Sub

        '####################################################################################################
        '# 機能      保険者情報の追加	
        '# 
        '# @param    保険者情報情報  userInsurance
        '# @return　  なし
        '####################################################################################################
        Public Sub AddUserInsurance(ByVal userInsurance As UserInsurance) Implements IUserInsuranceList.AddUserInsurance
            Dim key As String = userInsurance.GetStartMonth()
            ' Throws ArgumentException when a record with the same start month exists; two records
            ' left at the default start month of "200004" collide this way.
            userInsurances.Add(key, userInsurance)
        End Sub

        '####################################################################################################
        '# 機能      保険者情報の更新	
        '# 
        '# @param    保険者情報情報  userInsurance
        '# @return　  なし
        '####################################################################################################
        Public Sub ModifyUserInsurance(ByVal userInsurance As UserInsurance) Implements IUserInsuranceList.ModifyUserInsurance
            Dim key As String = userInsurance.GetStartMonth()
            ' Remove then Add replaces the record stored under this start month, or inserts it if
            ' none was there.
            userInsurances.Remove(key)
            userInsurances.Add(key, userInsurance)
        End Sub

        '####################################################################################################
        '# 機能      保険者情報の削除	
        '# 
        '# @param    保険者情報情報  userInsurance
        '# @return　  なし
        '####################################################################################################
        Public Sub RemoveUserInsurance(ByVal userInsurance As UserInsurance) Implements IUserInsuranceList.RemoveUserInsurance
            Dim key As String = userInsurance.GetStartMonth()
            ' Removes whatever record sits under this start month, even a different object; a
            ' month not in the list is ignored.
            userInsurances.Remove(key)
        End Sub

        '####################################################################################################
        '# 機能      保険者情報の取得	
        '# 
        '# @param    なし
        '# @return　  保険者情報情報一覧
        '####################################################################################################
        Public Function GetAllUserInsurances() As IList Implements IUserInsuranceList.GetAllUserInsurances
            ' A read-only live view of the values in key order, not a snapshot.
            Return userInsurances.GetValueList()
        End Function

        '####################################################################################################
        '# 機能      指定年月の保険者情報の取得	
        '# 
        '# @param    yyyymm          年月
        '# @return　  保険者情報情報一覧
        '####################################################################################################
        Public Function GetUserInsurances(ByVal yyyymm As String) As IList Implements IUserInsuranceList.GetUserInsurances
            ' A fresh ArrayList, so callers may alter the result without touching this collection;
            ' an empty list, not Nothing, comes back when nothing matches.
            Dim insuranceList As IList = New ArrayList
            For Each insurance As UserInsurance In userInsurances.GetValueList
                Dim startMonth As String = insurance.GetStartMonth()
                Dim endMonth As String = insurance.GetEndMonth()
                ' Inclusive at both ends and compared as text: "201504" matches a record running
                ' "200004" to "999999" and one running "201504" to "201504", so overlapping
                ' records are all returned, in key order.
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then
                    insuranceList.Add(insurance)
                End If
            Next
            Return insuranceList
        End Function

#End Region
    End Class

End Namespace
