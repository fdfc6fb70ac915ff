' Orders UserPublicExpenseList keys, which must be PublicExpensSortKey instances, by priority and
' then by start month.
Imports System.Collections.Generic

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO

    ''' <summary>
    ''' 利用者公費の比較クラス
    ''' </summary>
    ''' <remarks></remarks>
    Friend Class UserPublicExpensComparer
        Implements IComparer

        '優先順位の昇順にソートされるように優先順位を比較して返す（同じ優先順位なら期間開始月の降順にソート）
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' A key of any other type makes CType throw InvalidCastException.
            Dim sortKey1 As UserPublicExpenseList.PublicExpensSortKey = CType(x, UserPublicExpenseList.PublicExpensSortKey)
            Dim sortKey2 As UserPublicExpenseList.PublicExpensSortKey = CType(y, UserPublicExpenseList.PublicExpensSortKey)

            Dim priority1 As Short = sortKey1.GetPriority
            Dim priority2 As Short = sortKey2.GetPriority

            Dim startMonth1 As String = sortKey1.GetStartMonth
            Dim startMonth2 As String = sortKey2.GetStartMonth

            If priority1.CompareTo(priority2) > 0 Then
                Return 1
            ElseIf priority1.CompareTo(priority2) < 0 Then
                Return -1
            Else
                ' On equal priority the start month order is reversed: (1,"202304"), (2,"202301")
                ' and (1,"202310") sort as (1,"202310"), (1,"202304"), (2,"202301"). Equal
                ' priority and month give 0, which SortedList treats as the same key.
                If startMonth1.CompareTo(startMonth2) > 0 Then
                    Return -1
                ElseIf startMonth1.CompareTo(startMonth2) < 0 Then
                    Return 1
                Else
                    Return 0
                End If
            End If

        End Function
    End Class

End Namespace
