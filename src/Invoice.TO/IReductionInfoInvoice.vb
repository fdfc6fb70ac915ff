''' <summary>
''' 減免情報（社会福祉法人等による利用者負担軽減）の一覧を管理するインターフェース
''' </summary>
Public Interface IReductionInfoInvoice
    Sub AddReduction(ByVal reduction As ReductionInfo)
    Sub UpdateReduction(ByVal reduction As ReductionInfo)
    ''' <summary>
    ''' Removal takes only a service kind code, the same key that GetReduction uses to find one
    ''' entry.
    ''' </summary>
    Sub RemoveReduction(ByVal serviceKindCode As String)
    Sub RemoveAllReduction()
    Function GetReduction(ByVal serviceKindCode As String) As ReductionInfo
    Function GetReductionList() As IList
End Interface
