''' <summary>
''' 緊急時施設療養・所定疾患施設療養費情報（合計と明細）を管理するクラス
''' </summary>
''' <remarks>明細の明細レコード順番号は1からの連番（画面のページ番号）とする。</remarks>
Public Class RecuperationEmergencySyoteiInvoice
    Implements IRecuperationEmergencySyoteiInvoice

    ''' <summary>合計情報</summary>
    Private recuperation As RecuperationEmergencySyotei = New RecuperationEmergencySyotei
    ''' <summary>明細一覧</summary>
    Private detailList As ArrayList = New ArrayList

    ''' <summary>
    ''' Replaces the whole totals object. Nothing is checked here, and SetRecuperationToTotalInfo
    ''' calls its getters directly, so the value given must be usable there.
    ''' </summary>
    Public Sub SetRecuperationSyoteiEmergency(ByVal recuperation As RecuperationEmergencySyotei) Implements IRecuperationEmergencySyoteiInvoice.SetRecuperationSyoteiEmergency
        Me.recuperation = recuperation
    End Sub

    ''' <summary>
    ''' Returns the held field itself. After RemoveRecuperationEmergencySyotei or Remove it is a new
    ''' default instance, not the one returned earlier.
    ''' </summary>
    Public Function GetRecuperationEmergencySyotei() As RecuperationEmergencySyotei Implements IRecuperationEmergencySyoteiInvoice.GetRecuperationEmergencySyotei
        Return recuperation
    End Function

    ''' <summary>
    ''' Resets only the totals. detailList is left as it is, unlike Remove, which resets both.
    ''' </summary>
    Public Sub RemoveRecuperationEmergencySyotei() Implements IRecuperationEmergencySyoteiInvoice.RemoveRecuperationEmergencySyotei
        recuperation = New RecuperationEmergencySyotei
    End Sub

    ''' <summary>
    ''' 明細を末尾に追加し、その明細レコード順番号を返す
    ''' </summary>
    Public Function AddDetail(ByVal detail As RecuperationEmergencySyoteiDetail) As Short Implements IRecuperationEmergencySyoteiInvoice.AddDetail
        ' The new sequence number is the list count after adding, so with pages 1 and 2 stored the
        ' new detail becomes 3. This stays unique only because RemoveDetail renumbers to 1..n. Any
        ' number the caller set on detail is overwritten, and CShort throws OverflowException past
        ' 32767 items.
        detailList.Add(detail)
        detail.SetSeqNo(CShort(detailList.Count))
        Return detail.GetSeqNo()
    End Function

    ''' <summary>
    ''' 同じ明細レコード順番号の明細を置き換える
    ''' </summary>
    Public Sub UpdateDetail(ByVal detail As RecuperationEmergencySyoteiDetail) Implements IRecuperationEmergencySyoteiInvoice.UpdateDetail
        ' Matching is by sequence number, so the incoming detail must already carry the number of
        ' the page it replaces. An unknown number, such as one never handed out by AddDetail, is
        ' silently ignored.
        Dim current As RecuperationEmergencySyoteiDetail = GetDetail(detail.GetSeqNo())
        If current IsNot Nothing Then
            ' Writes into the same slot, so list order and numbering stay unchanged.
            detailList(detailList.IndexOf(current)) = detail
        End If
    End Sub

    ''' <summary>
    ''' 明細を削除し、後ろの明細の明細レコード順番号を詰める
    ''' </summary>
    Public Sub RemoveDetail(ByVal detail As RecuperationEmergencySyoteiDetail) Implements IRecuperationEmergencySyoteiInvoice.RemoveDetail
        ' Removal also matches by sequence number, not by reference, so any object carrying number
        ' 2 removes the stored page 2.
        Dim current As RecuperationEmergencySyoteiDetail = GetDetail(detail.GetSeqNo())
        If current IsNot Nothing Then
            detailList.Remove(current)
        End If
        ' Renumbering runs even when nothing matched. Removing page 2 of 1,2,3 turns the old page
        ' 3 into 2, which keeps AddDetail's count-based numbers free of duplicates.
        For index As Integer = 0 To detailList.Count - 1
            DirectCast(detailList(index), RecuperationEmergencySyoteiDetail).SetSeqNo(CShort(index + 1))
        Next
    End Sub

    ''' <summary>
    ''' Linear scan that returns the first match, or Nothing when no page has that number.
    ''' </summary>
    Public Function GetDetail(ByVal pageNo As Short) As RecuperationEmergencySyoteiDetail Implements IRecuperationEmergencySyoteiInvoice.GetDetail
        For Each detail As RecuperationEmergencySyoteiDetail In detailList
            If detail.GetSeqNo() = pageNo Then
                Return detail
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Hands out the internal list, so adding or removing through it skips the numbering done by
    ''' AddDetail and RemoveDetail.
    ''' </summary>
    Public Function GetDetailList() As IList Implements IRecuperationEmergencySyoteiInvoice.GetDetailList
        Return detailList
    End Function

    ''' <summary>
    ''' Sums every detail; an empty list gives 0.
    ''' </summary>
    Public Function GetTotalHouseCallDays() As Integer Implements IRecuperationEmergencySyoteiInvoice.GetTotalHouseCallDays
        Dim days As Integer = 0
        For Each detail As RecuperationEmergencySyoteiDetail In detailList
            days += detail.GetHouseCallDays()
        Next
        Return days
    End Function

    ''' <summary>
    ''' Same summing pattern as the house-call days; an empty list gives 0.
    ''' </summary>
    Public Function GetTotalHospitalDays() As Integer Implements IRecuperationEmergencySyoteiInvoice.GetTotalHospitalDays
        Dim days As Integer = 0
        For Each detail As RecuperationEmergencySyoteiDetail In detailList
            days += detail.GetHospitalDays()
        Next
        Return days
    End Function

    ''' <summary>
    ''' 合計情報と明細を全て削除する
    ''' </summary>
    Public Sub Remove() Implements IRecuperationEmergencySyoteiInvoice.Remove
        ' Assigns a new list instead of clearing, so a list obtained earlier from GetDetailList
        ' keeps its old contents.
        detailList = New ArrayList
        recuperation = New RecuperationEmergencySyotei
    End Sub

    ''' <summary>
    ''' 合計の単位数を集計情報の出来高欄（保険・公費1～3）に設定し、請求額・負担額は0にする
    ''' </summary>
    ''' <remarks>請求額・負担額は集計情報の計算（CalcTotal）で求める</remarks>
    Public Sub SetRecuperationToTotalInfo(ByVal total As TotalInfo) Implements IRecuperationEmergencySyoteiInvoice.SetRecuperationToTotalInfo
        total.SetInsuranceTradingVolumeUnitPrice(recuperation.GetTreatmentEmergencyTotal())
        total.SetInsuranceTradingVolumeAmountClaimed(0)
        total.SetInsuranceTradingVolumeUserWeightedAmount(0)
        ' Public-expense slots are 1-based, matching the slot index that the totals getters and
        ' the TotalInfo setters take.
        For no As Short = 1 To DetailInfo.PublicExpenseMaxCount
            total.SetPublicExpenseTradingVolumeUnitPrice(recuperation.GetPublicExpenseServiceUnits(no), no)
            total.SetPublicExpenseTradingVolumeAmountClaimed(0, no)
            total.SetPublicExpenseTradingVolumeUserWeightedAmount(0, no)
        Next
    End Sub

End Class
