Imports Solratra.Zalvaria.Jigyosyo.Business

''' <summary>
''' 特定入所者介護サービス費情報（明細と合計）を管理するクラス
''' </summary>
''' <remarks>明細のレコード順番号は1からの連番とする。</remarks>
Public Class SpecificImprisonedPersonInvoice
    Implements ISpecificImprisonedPersonInvoice

    ''' <summary>合計</summary>
    Private imprisonedPerson As SpecificImprisonedPerson = New SpecificImprisonedPerson
    ''' <summary>明細一覧</summary>
    Private detailList As ArrayList = New ArrayList

    ''' <summary>
    ''' 日数が上限を超えていないかチェックして明細を末尾に追加する
    ''' </summary>
    Public Sub AddImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail, ByVal maxDays As Short) Implements ISpecificImprisonedPersonInvoice.AddImprisonedPersonDetail
        ' The day check runs before the append, so a detail whose days exceed maxDays raises
        ' BusinessException and is neither added nor numbered.
        CheckDays(detail, maxDays)
        AddNoCheckImprisonedPersonDetail(detail)
    End Sub

    ''' <summary>
    ''' 明細を末尾に追加する
    ''' </summary>
    Public Sub AddNoCheckImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail) Implements ISpecificImprisonedPersonInvoice.AddNoCheckImprisonedPersonDetail
        detailList.Add(detail)
        ' The number is the list count after the add. Appending to a list of two details gives the
        ' new one number 3. Numbers stay 1-based and gap-free as long as removals go through
        ' RemoveImprisonedPersonDetail, which renumbers.
        detail.SetRecordSeqNo(CShort(detailList.Count))
    End Sub

    ''' <summary>
    ''' 日数が上限を超えていないかチェックして、同じレコード順番号の明細を置き換える
    ''' </summary>
    Public Sub UpdateImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail, ByVal maxDays As Short) Implements ISpecificImprisonedPersonInvoice.UpdateImprisonedPersonDetail
        CheckDays(detail, maxDays)
        ' The detail to replace is found by the incoming detail's own sequence number. The caller
        ' must therefore pass a detail that already carries the number of the one it replaces, and
        ' the new detail keeps that number.
        Dim current As SpecificImprisonedPersonDetail = GetImprisonedPersonDetail(detail.GetRecordSeqNo())
        ' If no detail has that number, nothing is replaced and no error is raised. The day check
        ' above has still run and may have thrown.
        If current IsNot Nothing Then
            detailList(detailList.IndexOf(current)) = detail
        End If
    End Sub

    ''' <summary>
    ''' 明細を削除し、後ろの明細のレコード順番号を詰める
    ''' </summary>
    Public Sub RemoveImprisonedPersonDetail(ByVal detail As SpecificImprisonedPersonDetail) Implements ISpecificImprisonedPersonInvoice.RemoveImprisonedPersonDetail
        ' Removal is by sequence number, not by reference, so whichever listed detail holds that
        ' number is the one taken out.
        Dim current As SpecificImprisonedPersonDetail = GetImprisonedPersonDetail(detail.GetRecordSeqNo())
        If current IsNot Nothing Then
            detailList.Remove(current)
        End If
        ' Renumbering runs even when nothing was removed. Removing number 2 from details 1, 2 and
        ' 3 leaves two details, renumbered 1 and 2.
        For index As Integer = 0 To detailList.Count - 1
            DirectCast(detailList(index), SpecificImprisonedPersonDetail).SetRecordSeqNo(CShort(index + 1))
        Next
    End Sub

    ''' <summary>
    ''' 明細と合計を全て削除する
    ''' </summary>
    Public Sub RemoveAllImprisonedPerson() Implements ISpecificImprisonedPersonInvoice.RemoveAllImprisonedPerson
        ' New instances replace the old ones instead of being cleared, so a totals object a caller
        ' got earlier from GetImprisonedPerson keeps its old values.
        detailList = New ArrayList
        imprisonedPerson = New SpecificImprisonedPerson
    End Sub

    ''' <summary>
    ''' This is a linear search that returns the first detail with the given number, or Nothing.
    ''' Update and Remove both depend on it to find their target.
    ''' </summary>
    Public Function GetImprisonedPersonDetail(ByVal recordSeqNo As Short) As SpecificImprisonedPersonDetail Implements ISpecificImprisonedPersonInvoice.GetImprisonedPersonDetail
        For Each detail As SpecificImprisonedPersonDetail In detailList
            If detail.GetRecordSeqNo() = recordSeqNo Then
                Return detail
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' 明細一覧の写しを返す（後の追加・置換・削除は返した一覧に及ばない）
    ''' </summary>
    Public Function GetImprisonedPersonDetailList() As IList Implements ISpecificImprisonedPersonInvoice.GetImprisonedPersonDetailList
        ' The ArrayList constructor copies only the element references. The details themselves are
        ' shared, so changing a detail taken from the copy changes this invoice's detail too.
        Return New ArrayList(detailList)
    End Function

    ''' <summary>
    ''' 明細の日数が上限を超えていないかチェックする
    ''' </summary>
    ''' <param name="foodDays">食費の明細（居室区分のないサービス）の上限日数</param>
    ''' <param name="roomDays">居住費の明細（居室区分のあるサービス）の上限日数</param>
    Public Sub CheckImprisonedPersonDetail(ByVal foodDays As Short, ByVal roomDays As Short) Implements ISpecificImprisonedPersonInvoice.CheckImprisonedPersonDetail
        For Each detail As SpecificImprisonedPersonDetail In detailList
            ' A detail whose care service has a non-empty room type in its control configuration
            ' is checked against roomDays. A detail with no care service, or with an empty room
            ' type, is checked against foodDays. The first detail that fails throws and ends the
            ' loop.
            If detail.GetCareService() IsNot Nothing AndAlso _
               Not detail.GetCareService().GetControlConfiguration().GetServiceRoomType().Equals(String.Empty) Then
                CheckDays(detail, roomDays)
            Else
                CheckDays(detail, foodDays)
            End If
        Next
    End Sub

    ''' <summary>
    ''' 明細を足し上げて合計（費用額・保険請求額・利用者負担額・公費負担額）を計算して返す
    ''' </summary>
    ''' <remarks>合計は新しいインスタンスに計算し、それまでの合計は変えない。公費の本人負担月額は画面の入力値を保ち、公費請求額は公費負担額から本人負担月額を引いた額とする</remarks>
    Public Function CalcImprisonedPerson() As SpecificImprisonedPerson Implements ISpecificImprisonedPersonInvoice.CalcImprisonedPerson
        Dim cost As Long = 0
        Dim claimed As Long = 0
        Dim userWeighted As Long = 0
        ' The array has PublicExpenseMaxCount + 1 slots. Slot 0 is left at zero so that public
        ' expense number 1 onward can index it directly.
        Dim publicLoad(DetailInfo.PublicExpenseMaxCount) As Long
        For Each detail As SpecificImprisonedPersonDetail In detailList
            cost += detail.GetAmountCost()
            claimed += detail.GetInsuranceAmountClaimed()
            userWeighted += detail.GetUserWeightedAmount()
            For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
                publicLoad(no) += detail.GetPublicExpenseWeightedAmount(no)
            Next
        Next
        ' The previous totals are kept only to carry over each personal monthly sum. Every other
        ' total is rebuilt from the details.
        Dim previous As SpecificImprisonedPerson = imprisonedPerson
        ' From here on GetImprisonedPerson returns the new object. An object stored earlier by
        ' SetImprisonedPerson is not modified.
        imprisonedPerson = New SpecificImprisonedPerson
        imprisonedPerson.SetCostAmountTotal(cost)
        imprisonedPerson.SetInsuranceAmountClaimedTotal(claimed)
        imprisonedPerson.SetUserWeightedAmountTotal(userWeighted)
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            imprisonedPerson.SetPersonLoadMonthlySum(previous.GetPersonLoadMonthlySum(no), no)
            imprisonedPerson.SetPublicExpenseLoadAmountTotal(publicLoad(no), no)
            ' Example: a public load of 30000 with a monthly sum of 10000 gives a claim of 20000.
            ' The subtraction has no floor, so a monthly sum above the load gives a negative
            ' claim.
            imprisonedPerson.SetPublicExpenseAmountClaimed(publicLoad(no) - imprisonedPerson.GetPersonLoadMonthlySum(no), no)
        Next
        Return imprisonedPerson
    End Function

    Public Function GetImprisonedPerson() As SpecificImprisonedPerson Implements ISpecificImprisonedPersonInvoice.GetImprisonedPerson
        Return imprisonedPerson
    End Function

    Public Sub SetImprisonedPerson(ByVal imprisonedPerson As SpecificImprisonedPerson) Implements ISpecificImprisonedPersonInvoice.SetImprisonedPerson
        ' The reference is stored as given. The next CalcImprisonedPerson reads its monthly sums
        ' and then replaces it.
        Me.imprisonedPerson = imprisonedPerson
    End Sub

    ''' <summary>
    ''' 明細の日数が上限日数を超えていればBusinessExceptionを投げる
    ''' </summary>
    Private Sub CheckDays(ByVal detail As SpecificImprisonedPersonDetail, ByVal maxDays As Short)
        ' Equal to the limit passes. With maxDays 31, a detail of 31 days is accepted and one of
        ' 32 throws, with the limit in the message.
        If detail.GetDays() > maxDays Then
            Throw New BusinessException("特定入所者介護サービス費の日数は" & maxDays & "日以内で入力してください。", New Exception)
        End If
    End Sub

End Class
