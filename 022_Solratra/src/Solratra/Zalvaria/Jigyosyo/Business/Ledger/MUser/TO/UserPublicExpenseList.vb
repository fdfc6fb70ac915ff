' Keeps a user's public expense entries in a SortedList keyed by PublicExpensSortKey pairs of
' master priority and start month. UserPublicExpensComparer orders them so lower priority values
' come first and, within one priority, later start months come first. Each mutator rebuilds the
' key from the entry's current master record and start month, while lookups either probe that key
' directly or scan the values in key order. The month query also re-resolves each matching entry's
' master record for that month, so reading changes the stored objects.
Imports System.Collections.Generic
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者公費リストクラス
    ''' </summary>
    ''' <remarks></remarks>
    Public Class UserPublicExpenseList
        Implements IUserPublicExpenseList
        Private userPublicExpenses As SortedList

        Public Sub New()
            ' SortedList matches keys through this comparer, not by reference, so a freshly built
            ' key with the same priority and month finds an existing entry.
            userPublicExpenses = New SortedList(New UserPublicExpensComparer)
        End Sub

        Public Sub AddUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.AddUserPublicExpense
            Dim publicExpense As PublicExpense = userPublicExpense.GetPublicExpense
            Dim priority As Short = publicExpense.GetPriority
            Dim startMonth As String = userPublicExpense.GetStartMonth
            Dim key As New PublicExpensSortKey(priority, startMonth)
            ' A second entry with the same priority and start month compares equal to the first
            ' and makes Add throw ArgumentException, even if the law numbers differ.
            userPublicExpenses.Add(key, userPublicExpense)
        End Sub

        Public Sub ModifyUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.ModifyUserPublicExpense
            Dim publicExpense As PublicExpense = userPublicExpense.GetPublicExpense
            Dim priority As Short = publicExpense.GetPriority
            Dim startMonth As String = userPublicExpense.GetStartMonth
            Dim key As New PublicExpensSortKey(priority, startMonth)
            ' The object itself is looked up first, so an entry stored under a key built from an
            ' older priority is still found and removed. Only when the object is absent is the
            ' entry under the current key removed, and Remove ignores a missing key.
            Dim index As Integer = userPublicExpenses.IndexOfValue(userPublicExpense)
            If index >= 0 Then
                userPublicExpenses.RemoveAt(index)
            Else
                userPublicExpenses.Remove(key)
            End If
            ' Re-adding with the fresh key makes this an upsert and realigns the key with the
            ' entry's current priority.
            userPublicExpenses.Add(key, userPublicExpense)
        End Sub

        Public Sub RemoveUserPublicExpense(ByVal userPublicExpense As UserPublicExpense) Implements IUserPublicExpenseList.RemoveUserPublicExpense
            Dim publicExpense As PublicExpense = userPublicExpense.GetPublicExpense
            Dim priority As Short = publicExpense.GetPriority
            Dim startMonth As String = userPublicExpense.GetStartMonth
            Dim key As New PublicExpensSortKey(priority, startMonth)
            ' Same two-step removal as ModifyUserPublicExpense, without the re-add.
            Dim index As Integer = userPublicExpenses.IndexOfValue(userPublicExpense)
            If index >= 0 Then
                userPublicExpenses.RemoveAt(index)
            Else
                userPublicExpenses.Remove(key)
            End If
        End Sub

        Public Function GetAllUserPublicExpenses() As System.Collections.IList Implements IUserPublicExpenseList.GetAllUserPublicExpenses
            Return userPublicExpenses.GetValueList
        End Function

        ''' <summary>
        ''' 引数の法別番号かつ開始月の利用者公費を返します。
        ''' </summary>
        ''' <param name="lawNo">法別番号</param>
        ''' <param name="startMonth">開始月</param>
        ''' <returns>引数の法別番号かつ開始月の利用者公費</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpense(ByVal lawNo As String, ByVal startMonth As String) As UserPublicExpense Implements IUserPublicExpenseList.GetUserPublicExpense
            Dim publicExpenseMaster As PublicExpenseMaster = PublicExpenseMaster.GetInstance
            ' The priority comes from the master record for lawNo in startMonth. If the master now
            ' gives a different priority than when the entry was added, the probe misses, and a
            ' missing key makes the SortedList indexer return Nothing.
            Dim priority As Short = publicExpenseMaster.GetPublicExpense(lawNo, startMonth).GetPriority()
            Dim key As New PublicExpensSortKey(priority, startMonth)
            Return CType(userPublicExpenses(key), UserPublicExpense)
        End Function

        ''' <summary>
        ''' 利用者公費リストに公費が指定の法別番号かつ、
        ''' 公費の期間とかぶっているものが存在するかチェックする。
        ''' </summary>
        ''' <param name="inLawNo">入力した法別番号</param>
        ''' <param name="inStartMonth">入力した開始月</param>
        ''' <param name="inEndMonth">入力した終了月</param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function CheckUserPublicExpenses(ByVal inLawNo As String, ByVal inStartMonth As String, ByVal inEndMonth As String) As Boolean Implements IUserPublicExpenseList.CheckUserPublicExpenses
            Dim checkList As IList = New ArrayList
            Dim result As Boolean = False
            For Each userPublicExpense As UserPublicExpense In userPublicExpenses.GetValueList

                Dim startMonth As String = userPublicExpense.GetStartMonth
                Dim endMonth As String = userPublicExpense.GetEndMonth
                Dim lawNo As String = userPublicExpense.GetPublicExpense.GetLawNo

                If inLawNo.Equals(lawNo) Then
                    ' Inclusive overlap test on string months. An existing 202304 to 202309
                    ' against input 202309 to 202312 gives "202309" <= "202309" and "202312" >=
                    ' "202304", so True. Every entry is checked, and a later non-overlap never
                    ' resets the result.
                    If inStartMonth.CompareTo(endMonth) <= 0 AndAlso inEndMonth.CompareTo(startMonth) >= 0 Then
                        result = True
                    End If
                End If

            Next
            Return result
        End Function

        ''' <summary>
        ''' 利用者公費リストから引数の月の利用者公費を返します。
        ''' </summary>
        ''' <param name="yyyymm">月</param>
        ''' <returns>引数の月の利用者公費</returns>
        ''' <remarks></remarks>
        Public Function GetUserPublicExpenses(ByVal yyyymm As String) As System.Collections.IList Implements IUserPublicExpenseList.GetUserPublicExpenses
            Dim resultList As IList = New ArrayList
            For Each userPublicExpense As UserPublicExpense In userPublicExpenses.GetValueList

                Dim startMonth As String = userPublicExpense.GetStartMonth
                Dim endMonth As String = userPublicExpense.GetEndMonth
                If yyyymm.CompareTo(startMonth) >= 0 AndAlso yyyymm.CompareTo(endMonth) <= 0 Then

                    Dim lawNo As String = userPublicExpense.GetPublicExpense.GetLawNo
                    ' Mutates the stored entry so its master record reflects yyyymm; the returned
                    ' list holds those same objects in key order.
                    userPublicExpense.SetPublicExpense(lawNo, yyyymm)
                    resultList.Add(userPublicExpense)
                End If
            Next
            Return resultList
        End Function

        ''' <summary>
        ''' 利用者公費リストのキークラス
        ''' </summary>
        ''' <remarks></remarks>
        Friend Class PublicExpensSortKey
            ''' <summary>
            ''' Plain holder with no Equals override, so only the comparer decides key identity.
            ''' </summary>
            Private priority As Short = 0
            Private startMonth As String = String.Empty

            Public Sub New(ByVal priority As Short, ByVal startMonth As String)
                Me.priority = priority
                Me.startMonth = startMonth
            End Sub

            Public Function GetPriority() As Short
                Return priority
            End Function

            Public Function GetStartMonth() As String
                Return startMonth
            End Function

        End Class

    End Class

End Namespace
