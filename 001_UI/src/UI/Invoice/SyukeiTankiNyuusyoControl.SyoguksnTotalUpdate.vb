' Keeps the per-row totals in totalInfoList in step with the entries stored under keys 1, 2 and 3
' of detailInfoList, tktDetailInfoList and baseUpDetailInfoList. UpdateTotalInfoForSyoguksn visits
' every row and sums the service units of the entries present for that row. It folds that sum into
' the row's UnitsLimitAmountManagementOff value and then rebuilds the row's total unitage from the
' stored result. It also sums each entry's GetPublicExpenseServiceUnitage for slots 1, 2 and 3 and
' folds each sum into the matching PublicExpenseUnitPrice slot. The addition flag chooses between
' adding and subtracting, so a call with True followed by one with False over unchanged entries
' returns those stored values to what they were.
Imports jp.co.mivefen.note.common.logging
Imports jp.co.mivefen.note.common.util
Imports jp.co.mivefen.note.common.info
Imports jp.co.mivefen.note.common.resource
Imports Business.Invoice

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "定数・列挙体"

#End Region

#Region "公費単位数更新処理"
    ''' <summary>
    ''' 公費単位数・費用額更新処理
    ''' </summary>
    ''' <param name="addition">加算フラグ</param>
    ''' <remarks>
    ''' <para>作成日 : 2014/05/29</para>
    ''' </remarks>
    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)
        ' The same three numbers serve two purposes: they are keys that pick a list out of each of
        ' the three detail collections, and they are the slot argument passed to
        ' GetPublicExpenseServiceUnitage, GetPublicExpenseUnitPrice and SetPublicExpenseUnitPrice.
        Const DETAIL_KOUHI1 As Short = 1
        Const DETAIL_KOUHI2 As Short = 2
        Const DETAIL_KOUHI3 As Short = 3

        ' One index is shared by every lookup below, so entries at the same rowIndex in all nine
        ' lists are treated as belonging to the same row of totalInfoList.
        Dim rowIndex As Integer = 0

        ' The row count comes from totalInfoList alone, so each of the nine lists read below must
        ' supply an entry at every row index under totalInfoList.Count.
        For rowIndex = 0 To totalInfoList.Count - 1

            ' Any of these entries may be Nothing, and each one is checked before it is used.
            Dim kouhi1 As Business.Invoice.TO.DetailInfo = Me.detailInfoList(DETAIL_KOUHI1)(rowIndex)
            Dim kouhi2 As Business.Invoice.TO.DetailInfo = Me.detailInfoList(DETAIL_KOUHI2)(rowIndex)
            Dim kouhi3 As Business.Invoice.TO.DetailInfo = Me.detailInfoList(DETAIL_KOUHI3)(rowIndex)
            ' A tkt entry is counted only when the detailInfoList entry under the same key is also
            ' present for this row. A tkt entry on its own adds nothing.
            Dim kouhiTkt1 As Business.Invoice.TO.DetailInfo = Me.tktDetailInfoList(DETAIL_KOUHI1)(rowIndex)
            Dim kouhiTkt2 As Business.Invoice.TO.DetailInfo = Me.tktDetailInfoList(DETAIL_KOUHI2)(rowIndex)
            Dim kouhiTkt3 As Business.Invoice.TO.DetailInfo = Me.tktDetailInfoList(DETAIL_KOUHI3)(rowIndex)
            ' The same pairing applies to baseUp entries: each one is counted only beside the
            ' detailInfoList entry that has the same key.
            Dim kouhiBase1 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(DETAIL_KOUHI1)(rowIndex)
            Dim kouhiBase2 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(DETAIL_KOUHI2)(rowIndex)
            Dim kouhiBase3 As Business.Invoice.TO.DetailInfo = Me.baseUpDetailInfoList(DETAIL_KOUHI3)(rowIndex)

            ' This variable is reused as the running sum for every block below. Each block resets
            ' it to zero first, so one block's figure cannot carry over into the next sum.
            Dim totalUnits As Long = 0

            ' A row with no detailInfoList entry under any of the three keys is left untouched,
            ' whatever its tkt and baseUp entries hold, because those only count beside a matching
            ' detailInfoList entry.
            If Not IsNothing(kouhi1) OrElse Not IsNothing(kouhi2) OrElse Not IsNothing(kouhi3) Then

                Dim totalInfo As Business.Invoice.TO.TotalInfo = Me.totalInfoList(rowIndex)

                ' True, which is the default, adds this row's sums to the stored totals, and False
                ' subtracts them. Both branches read the same entries in the same order and under
                ' the same guards, so each branch mirrors the other.
                If addition Then

                    totalUnits = 0

                    ' Each of the three base entries counts whenever it is present. Their service
                    ' units, plus any paired tkt and baseUp units, make up this call's delta for
                    ' the row.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetServiceUnitage
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetServiceUnitage
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetServiceUnitage
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetServiceUnitage
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetServiceUnitage
                    End If

                    ' The delta is added to the value already stored rather than written over it,
                    ' so repeated calls accumulate. For example, a stored 100 plus entries of 30
                    ' and 20 and a paired tkt1 entry of 5 gives a delta of 55 and stores 155.
                    totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff + totalUnits)
                    ' Reading the stored figure back means the total below is built on the whole
                    ' accumulated value, including amounts folded in by earlier calls, not only on
                    ' this call's delta.
                    totalUnits = totalInfo.GetUnitsLimitAmountManagementOff

                    ' Adds the smaller of GetPlanUnits and GetUnitsLimitAmountManagement. When the
                    ' two are equal, the Else branch adds GetPlanUnits, which is the same number.
                    ' Continuing the example, 155 with plan 400 and limit 350 gives 505, and with
                    ' plan 300 it gives 455.
                    If totalInfo.GetPlanUnits > totalInfo.GetUnitsLimitAmountManagement Then
                        totalUnits = totalUnits + totalInfo.GetUnitsLimitAmountManagement
                    Else
                        totalUnits = totalUnits + totalInfo.GetPlanUnits
                    End If

                    ' The total unitage is overwritten rather than accumulated, so it always
                    ' reflects the current stored value together with the current plan and limit
                    ' figures.
                    totalInfo.SetTotalUnitage(totalUnits)

                    '①公費単位数
                    totalUnits = 0

                    ' Slot 1 sum: adds each present entry's GetPublicExpenseServiceUnitage for
                    ' slot 1 across the same nine entries and under the same pairing rules as the
                    ' service-unit sum above.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    ' Adds the slot 1 sum onto the value already stored for slot 1. Both the
                    ' getter and the setter take the slot number as an argument, so only slot 1
                    ' changes here.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI1) + totalUnits, DETAIL_KOUHI1)

                    '②公費単位数
                    totalUnits = 0

                    ' Slot 2 repeats the slot 1 pattern with DETAIL_KOUHI2 as the slot argument.
                    ' The entries read are the same nine; only the slot differs.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    ' Accumulates into slot 2 only, leaving slots 1 and 3 as they are.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI2) + totalUnits, DETAIL_KOUHI2)

                    '③公費単位数
                    totalUnits = 0

                    ' Slot 3 follows the same pattern once more, with DETAIL_KOUHI3 as the slot
                    ' argument.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    ' At this point the row's UnitsLimitAmountManagementOff value and its three
                    ' slot values have all moved upward by this call's sums.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI3) + totalUnits, DETAIL_KOUHI3)
                Else

                    ' Subtract branch: the sums are recomputed from the current entries instead of
                    ' being reused. The subtraction therefore cancels an earlier addition only if
                    ' the entries still report the same units.
                    totalUnits = 0

                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetServiceUnitage
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetServiceUnitage
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetServiceUnitage
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetServiceUnitage
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetServiceUnitage
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetServiceUnitage
                    End If

                    ' Subtracts the delta; in the example above, 155 minus 55 restores 100. The
                    ' result is stored as it is, with no lower bound applied.
                    totalInfo.SetUnitsLimitAmountManagementOff(totalInfo.GetUnitsLimitAmountManagementOff - totalUnits)
                    ' As in the add branch, the total is rebuilt from the stored figure after the
                    ' change.
                    totalUnits = totalInfo.GetUnitsLimitAmountManagementOff

                    ' Makes the same choice of the smaller of plan and limit as the add branch.
                    ' With a stored 100, plan 400 and limit 350, the total becomes 450.
                    If totalInfo.GetPlanUnits > totalInfo.GetUnitsLimitAmountManagement Then
                        totalUnits = totalUnits + totalInfo.GetUnitsLimitAmountManagement
                    Else
                        totalUnits = totalUnits + totalInfo.GetPlanUnits
                    End If

                    ' Overwrites the total. After an add followed by a remove, with unchanged
                    ' entries and unchanged plan and limit values, the total returns to its
                    ' earlier value.
                    totalInfo.SetTotalUnitage(totalUnits)

                    '①公費単位数
                    totalUnits = 0

                    ' Slot 1 sum for removal, read exactly as in the add branch.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI1)
                    End If

                    ' Subtracts from slot 1, which undoes the matching addition when the entries
                    ' report the same units as before.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI1) - totalUnits, DETAIL_KOUHI1)

                    '②公費単位数
                    totalUnits = 0

                    ' Slot 2 sum for removal, using DETAIL_KOUHI2 as the slot argument.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI2)
                    End If

                    ' Subtracts the slot 2 sum from slot 2 only.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI2) - totalUnits, DETAIL_KOUHI2)

                    '③公費単位数
                    totalUnits = 0

                    ' Slot 3 sum for removal, using DETAIL_KOUHI3 as the slot argument.
                    If Not IsNothing(kouhi1) Then
                        totalUnits = totalUnits + kouhi1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If
                    If Not IsNothing(kouhi2) Then
                        totalUnits = totalUnits + kouhi2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If
                    If Not IsNothing(kouhi3) Then
                        totalUnits = totalUnits + kouhi3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    'おむつ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiTkt1) Then
                        totalUnits = totalUnits + kouhiTkt1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiTkt2) Then
                        totalUnits = totalUnits + kouhiTkt2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiTkt3) Then
                        totalUnits = totalUnits + kouhiTkt3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    'ベースアップ
                    If Not IsNothing(kouhi1) AndAlso Not IsNothing(kouhiBase1) Then
                        totalUnits = totalUnits + kouhiBase1.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi2) AndAlso Not IsNothing(kouhiBase2) Then
                        totalUnits = totalUnits + kouhiBase2.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    If Not IsNothing(kouhi3) AndAlso Not IsNothing(kouhiBase3) Then
                        totalUnits = totalUnits + kouhiBase3.GetPublicExpenseServiceUnitage(DETAIL_KOUHI3)
                    End If

                    ' This is the last of the three slot subtractions; the loop then moves on to
                    ' the next row.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(DETAIL_KOUHI3) - totalUnits, DETAIL_KOUHI3)
                End If
            End If
        Next

    End Sub
#End Region

End Class
End Namespace
