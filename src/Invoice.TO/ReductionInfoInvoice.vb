''' <summary>
''' 減免情報（社会福祉法人等による利用者負担軽減）の一覧を管理するクラス
''' </summary>
''' <remarks>減免情報はサービス種類ごとに１件とする。</remarks>
Public Class ReductionInfoInvoice
    Implements IReductionInfoInvoice

    ''' <summary>減免情報一覧</summary>
    Private reductionList As ArrayList = New ArrayList

    ''' <summary>
    ''' 減免情報を追加する（同じサービス種類があれば置き換える）
    ''' </summary>
    Public Sub AddReduction(ByVal reduction As ReductionInfo) Implements IReductionInfoInvoice.AddReduction
        ' Delegates to UpdateReduction, so the list holds at most one entry per service kind code.
        ' A second add with the same code replaces the first in place.
        UpdateReduction(reduction)
    End Sub

    ''' <summary>
    ''' 同じサービス種類の減免情報を置き換える。ない場合は追加する
    ''' </summary>
    Public Sub UpdateReduction(ByVal reduction As ReductionInfo) Implements IReductionInfoInvoice.UpdateReduction
        Dim current As ReductionInfo = GetReduction(reduction.GetServiceKindCode())
        If current Is Nothing Then
            reductionList.Add(reduction)
        Else
            ' Replacement keeps the old position; new codes are appended at the end.
            reductionList(reductionList.IndexOf(current)) = reduction
        End If
    End Sub

    ''' <summary>
    ''' サービス種類の減免情報を削除する
    ''' </summary>
    Public Sub RemoveReduction(ByVal serviceKindCode As String) Implements IReductionInfoInvoice.RemoveReduction
        Dim current As ReductionInfo = GetReduction(serviceKindCode)
        If current IsNot Nothing Then
            ' An unknown code is ignored silently.
            reductionList.Remove(current)
        End If
    End Sub

    ''' <summary>
    ''' 減免情報を全て削除する
    ''' </summary>
    Public Sub RemoveAllReduction() Implements IReductionInfoInvoice.RemoveAllReduction
        ' Clears the same list instance, so a list obtained earlier from GetReductionList empties
        ' too.
        reductionList.Clear()
    End Sub

    ''' <summary>
    ''' サービス種類の減免情報を返す（ない場合Nothing）
    ''' </summary>
    Public Function GetReduction(ByVal serviceKindCode As String) As ReductionInfo Implements IReductionInfoInvoice.GetReduction
        For Each reduction As ReductionInfo In reductionList
            ' String.Equals on Object compares ordinally and case-sensitively. A Nothing argument
            ' never matches, but a stored Nothing code throws here.
            If reduction.GetServiceKindCode().Equals(serviceKindCode) Then
                Return reduction
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 減免情報一覧を返す
    ''' </summary>
    Public Function GetReductionList() As IList Implements IReductionInfoInvoice.GetReductionList
        ' Returns the live list; edits through it bypass the one-per-kind rule.
        Return reductionList
    End Function

End Class
