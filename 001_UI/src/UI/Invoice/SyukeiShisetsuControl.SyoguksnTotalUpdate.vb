' Adjusts the running totals of each row in this control's total list by the amounts of the detail
' records held at the same row index. For each row it reads nine detail lists at the same index:
' the primary detail, tkt and baseUp lists, each under keys 1 to 3. A tkt or baseUp entry counts
' only when the primary detail with the same key is present. The combined service unit amount and
' the public expense unit amounts for categories 1 to 3 are then added to, or subtracted from,
' that row's TotalInfo, depending on the flag. Both branches sum exactly the same entries, so a
' subtract call and a later add call with unchanged details cancel out and leave the totals where
' they started.
Imports UI.Invoice.Utility
Imports UI.Common.BaseEvents
Imports UI.Common.DataAccess
Imports Business.Invoice.TO
Imports Business.Invoice.DAO
Imports Business.Invoice.Utility
Imports Common.Constants
Imports Common.Logger
Imports Business.Common.Const
Imports Common.Resource
Imports System.Windows.Forms.TextBoxBase
Imports Common.Utility
Imports Common.Const.Messages
Imports UI.Common.Settings
Imports UI.Common.DataConverter
Imports Business.Invoice
Imports Business.Common
Imports UI.Common
Imports Business.Invoice.Logic
Imports UI.Master
Imports Business.Common.Util

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "メンバー変数宣言"

#End Region

    ''' <summary>
    ''' 明細情報の金額を合計情報に加算または減算する
    ''' </summary>
    ''' <param name="addition">True:加算、False:減算</param>
    ''' <remarks></remarks>
    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)

        '行データの更新
        For rowIndex As Integer = 0 To Me.totalInfoList.Count - 1 Step 1
            ' All nine lists are read at every index from 0 to totalInfoList.Count - 1, so each
            ' must hold at least as many entries as totalInfoList. Keys 1, 2 and 3 pair the lists
            ' by number: detail goes with tktDetail and baseUpDetail, detail2 with tktDetail2 and
            ' baseUpDetail2, and detail3 with tktDetail3 and baseUpDetail3. Any entry may be
            ' Nothing, and every use below is guarded by IsNothing.
            Dim detail As DetailInfo = Me.detailInfoList(1)(rowIndex),
                detail2 As DetailInfo = Me.detailInfoList(2)(rowIndex),
                detail3 As DetailInfo = Me.detailInfoList(3)(rowIndex),
                tktDetail As DetailInfo = Me.tktDetailInfoList(1)(rowIndex),
                tktDetail2 As DetailInfo = Me.tktDetailInfoList(2)(rowIndex),
                tktDetail3 As DetailInfo = Me.tktDetailInfoList(3)(rowIndex),
                baseUpDetail As DetailInfo = Me.baseUpDetailInfoList(1)(rowIndex),
                baseUpDetail2 As DetailInfo = Me.baseUpDetailInfoList(2)(rowIndex),
                baseUpDetail3 As DetailInfo = Me.baseUpDetailInfoList(3)(rowIndex)

            ' Assigned only for rows that pass the presence check below; rows that fail it are not
            ' read or changed.
            Dim rowTotal As TotalInfo
            ' Long accumulator reused for all four sums of a row (service, then public expense
            ' categories 1, 2 and 3). It is reset to zero before each sum so that one amount never
            ' carries into the next.
            Dim totalUnitage As Long = 0

            ' Passes when at least one of the three primary details exists. If all three are
            ' Nothing, the row is skipped entirely, even when tkt or baseUp entries are present at
            ' this index, because those entries only count alongside their matching primary
            ' detail.
            If Not (IsNothing(detail) AndAlso IsNothing(detail2) AndAlso IsNothing(detail3)) Then
                ' The row's TotalInfo, which receives all four adjustments below; it is read from
                ' totalInfoList at the same index as the details.
                rowTotal = CType(Me.totalInfoList(rowIndex), TotalInfo)

                ' The True branch adds and the Else branch subtracts the same sums. Keep the two
                ' branches in step: any entry or pairing rule changed in one must be changed in
                ' the other, or a subtract followed by an add would no longer cancel.
                If addition = True Then

                    ' サービス単価
                    totalUnitage = 0
                    ' Primary details count on their own: each one that is not Nothing contributes
                    ' its service unit amount.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetServiceUnitage
                    End If
                    ' tkt entries count only beside their primary partner: tktDetail needs detail,
                    ' tktDetail2 needs detail2, and tktDetail3 needs detail3. A tkt entry whose
                    ' primary detail is Nothing adds nothing.
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetServiceUnitage
                    End If
                    ' baseUp entries follow the same pairing as the tkt entries, each gated on the
                    ' primary detail with the same key.
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetServiceUnitage
                    End If
                    ' Worked example: detail 100, detail2 Nothing, detail3 50, tktDetail 20,
                    ' tktDetail2 30, baseUpDetail3 10. tktDetail2 is ignored because detail2 is
                    ' Nothing, so the sum is 100 + 50 + 20 + 10 = 180. A row total of 1000 becomes
                    ' 1180 here, and 820 in the subtract branch.
                    rowTotal.SetTotalUnitage(rowTotal.GetTotalUnitage + totalUnitage)

                    ' 公費単価（区分1）
                    totalUnitage = 0
                    ' Same nine checks and pairing as the service sum, but each entry is asked for
                    ' its public expense amount in category 1.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    ' The category number appears twice, as the getter's argument and as the
                    ' setter's second argument. Both must match, or one category's total would be
                    ' written into another.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(1) + totalUnitage, 1)

                    ' 公費単価（区分2）
                    totalUnitage = 0
                    ' Category 2 repeats the pattern with argument 2 for every entry; the
                    ' accumulator was just cleared, so category 1 amounts are not included.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    ' Writes back only category 2; the service total and the other categories are
                    ' not changed by this call.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(2) + totalUnitage, 2)

                    ' 公費単価（区分3）
                    totalUnitage = 0

                    ' Category 3 is the last of the four sums in the add branch, again with the
                    ' same nine entries and pairing.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(3)
                    End If

                    ' After this line, the service total and all three public expense categories
                    ' of the row have been raised by this row's detail sums.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(3) + totalUnitage, 3)

                Else

                    ' サービス単価
                    totalUnitage = 0
                    ' Subtract branch: the sums are built from the same entries with the same
                    ' pairing as in the add branch, so taking them away reverses an earlier add
                    ' with unchanged details.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetServiceUnitage
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetServiceUnitage
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetServiceUnitage
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetServiceUnitage
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetServiceUnitage
                    End If
                    ' The new total is the old total minus the sum, with no lower bound here; if
                    ' the row held less than the sum, the result goes negative.
                    rowTotal.SetTotalUnitage(rowTotal.GetTotalUnitage - totalUnitage)

                    ' 公費単価（区分1）
                    totalUnitage = 0
                    ' Category 1 for subtraction, with the same gating of tkt and baseUp entries
                    ' on their primary partners.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(1)
                    End If
                    ' Mirrors the category 1 update in the add branch; the getter's argument and
                    ' the setter's second argument must again match.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(1) - totalUnitage, 1)

                    ' 公費単価（区分2）
                    totalUnitage = 0
                    ' Category 2 for subtraction; the accumulator was reset just above, so only
                    ' category 2 amounts are summed.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(2)
                    End If
                    ' Lowers only category 2, using the same sum that the add branch would raise
                    ' it by.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(2) - totalUnitage, 2)

                    ' 公費単価（区分3）
                    totalUnitage = 0

                    ' Category 3 is the last sum in the subtract branch, built with the same nine
                    ' checks as before.
                    If Not IsNothing(detail) Then
                        totalUnitage += detail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) Then
                        totalUnitage += detail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) Then
                        totalUnitage += detail3.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(tktDetail) Then
                        totalUnitage += tktDetail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(tktDetail2) Then
                        totalUnitage += tktDetail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(tktDetail3) Then
                        totalUnitage += tktDetail3.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail) AndAlso Not IsNothing(baseUpDetail) Then
                        totalUnitage += baseUpDetail.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail2) AndAlso Not IsNothing(baseUpDetail2) Then
                        totalUnitage += baseUpDetail2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detail3) AndAlso Not IsNothing(baseUpDetail3) Then
                        totalUnitage += baseUpDetail3.GetPublicExpenseServiceUnitage(3)
                    End If

                    ' After this line, all four totals of the row have been lowered by exactly
                    ' what an add call with the same details would have raised them by.
                    rowTotal.SetPublicExpenseUnitPrice(rowTotal.GetPublicExpenseUnitPrice(3) - totalUnitage, 3)

                End If

            End If
        Next

    End Sub

End Class
End Namespace
