''' <summary>
''' 緊急時施設療養情報（合計と明細）を管理するクラス
''' </summary>
''' <remarks>明細の明細レコード順番号は1からの連番（画面のページ番号）とする。</remarks>
Public Class RecuperationEmergencyInvoice
    Implements IRecuperationEmergencyInvoice

    ''' <summary>合計情報</summary>
    Private recuperation As RecuperationEmergency = New RecuperationEmergency
    ''' <summary>明細一覧</summary>
    Private detailList As ArrayList = New ArrayList

    ''' <summary>
    ''' Keeps the passed object itself, so later changes made through the caller's reference show up
    ''' here.
    ''' </summary>
    Public Sub SetRecuperationEmergency(ByVal recuperation As RecuperationEmergency) Implements IRecuperationEmergencyInvoice.SetRecuperationEmergency
        Me.recuperation = recuperation
    End Sub

    Public Function GetRecuperationEmergency() As RecuperationEmergency Implements IRecuperationEmergencyInvoice.GetRecuperationEmergency
        Return recuperation
    End Function

    ''' <summary>
    ''' Resets only the totals; unlike Remove, it leaves the detail list as it is.
    ''' </summary>
    Public Sub RemoveRecuperationEmergency() Implements IRecuperationEmergencyInvoice.RemoveRecuperationEmergency
        recuperation = New RecuperationEmergency
    End Sub

    ''' <summary>
    ''' 明細を末尾に追加し、その明細レコード順番号を返す
    ''' </summary>
    Public Function AddDetail(ByVal detail As RecuperationEmergencyDetail) As Short Implements IRecuperationEmergencyInvoice.AddDetail
        ' The number comes from the list count after the add. It stays contiguous only while
        ' RemoveDetail is the sole way items leave the list; with details 1 and 2 present, a new
        ' one becomes 3. Any number the detail carried before is overwritten.
        detailList.Add(detail)
        detail.SetSeqNo(CShort(detailList.Count))
        Return detail.GetSeqNo()
    End Function

    ''' <summary>
    ''' 同じ明細レコード順番号の明細を置き換える
    ''' </summary>
    Public Sub UpdateDetail(ByVal detail As RecuperationEmergencyDetail) Implements IRecuperationEmergencyInvoice.UpdateDetail
        ' Looks up by the incoming detail's sequence number, not by reference. If no detail has
        ' that number, the call does nothing and raises no error.
        Dim current As RecuperationEmergencyDetail = GetDetail(detail.GetSeqNo())
        If current IsNot Nothing Then
            detailList(detailList.IndexOf(current)) = detail
        End If
    End Sub

    ''' <summary>
    ''' 明細を削除し、後ろの明細の明細レコード順番号を詰める
    ''' </summary>
    Public Sub RemoveDetail(ByVal detail As RecuperationEmergencyDetail) Implements IRecuperationEmergencyInvoice.RemoveDetail
        ' Removes whichever detail carries the same number, even when it is a different object
        ' from the argument.
        Dim current As RecuperationEmergencyDetail = GetDetail(detail.GetSeqNo())
        If current IsNot Nothing Then
            detailList.Remove(current)
        End If
        ' Renumbers from 1 on every call, even when nothing was removed. For example, numbers 1,
        ' 2, 3 with 2 removed become 1, 2.
        For index As Integer = 0 To detailList.Count - 1
            DirectCast(detailList(index), RecuperationEmergencyDetail).SetSeqNo(CShort(index + 1))
        Next
    End Sub

    Public Function GetDetail(ByVal pageNo As Short) As RecuperationEmergencyDetail Implements IRecuperationEmergencyInvoice.GetDetail
        For Each detail As RecuperationEmergencyDetail In detailList
            If detail.GetSeqNo() = pageNo Then
                Return detail
            End If
        Next
        Return Nothing
    End Function

    Public Function GetDetailList() As IList Implements IRecuperationEmergencyInvoice.GetDetailList
        ' Returns the live internal list. Additions or removals made through it skip the numbering
        ' done by AddDetail and RemoveDetail.
        Return detailList
    End Function

    Public Function GetTotalHouseCallDays() As Integer Implements IRecuperationEmergencyInvoice.GetTotalHouseCallDays
        ' Adds Short day counts into an Integer, so the sum is not limited to the Short range; an
        ' empty list gives 0.
        Dim days As Integer = 0
        For Each detail As RecuperationEmergencyDetail In detailList
            days += detail.GetHouseCallDays()
        Next
        Return days
    End Function

    Public Function GetTotalHospitalDays() As Integer Implements IRecuperationEmergencyInvoice.GetTotalHospitalDays
        Dim days As Integer = 0
        For Each detail As RecuperationEmergencyDetail In detailList
            days += detail.GetHospitalDays()
        Next
        Return days
    End Function

    ''' <summary>
    ''' 合計情報と明細を全て削除する
    ''' </summary>
    Public Sub Remove() Implements IRecuperationEmergencyInvoice.Remove
        ' Replaces both with new objects, so a list obtained earlier from GetDetailList still
        ' holds the old details.
        detailList = New ArrayList
        recuperation = New RecuperationEmergency
    End Sub

    ''' <summary>
    ''' 合計の単位数を集計情報の出来高欄（保険・公費1～3）に設定し、請求額・負担額は0にする
    ''' </summary>
    ''' <remarks>請求額・負担額は集計情報の計算（CalcTotal）で求める</remarks>
    Public Sub SetRecuperationToTotalInfo(ByVal total As TotalInfo) Implements IRecuperationEmergencyInvoice.SetRecuperationToTotalInfo
        ' Overwrites the insurance field and each public expense trading-volume field in total,
        ' whatever they held before.
        total.SetInsuranceTradingVolumeUnitPrice(recuperation.GetTreatmentEmergencyTotal())
        total.SetInsuranceTradingVolumeAmountClaimed(0)
        total.SetInsuranceTradingVolumeUserWeightedAmount(0)
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total.SetPublicExpenseTradingVolumeUnitPrice(recuperation.GetPublicExpenseServiceUnits(no), no)
            total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
        Next
    End Sub

End Class
