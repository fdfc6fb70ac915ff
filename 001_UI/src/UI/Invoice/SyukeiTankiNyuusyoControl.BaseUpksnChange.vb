Option Strict Off
Imports System.Collections.Generic
Imports Microsoft.VisualBasic

Imports UI.Common.FormManager
Imports Business
Imports Business.Invoice.TO
Imports Business.Ledger.MInsurance.TO
Imports Microsoft.VisualBasic.CompilerServices
Imports Business.Invoice

Namespace UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl

        'ベース超過Changed
        Private Sub SyoguksnToBaseUpksnChanged(ByVal no As Integer, ByVal comboBox As CustomControl.CustomComboBox)

            Try
                ' index is the position in icmb_Code. It addresses totalInfoList, the three cached
                ' lists and every invoice list fetched below, so all of them must stay aligned
                ' with that combo's items.
                Dim index As Integer = icmb_Code.SelectedIndex
                ' basicInfo supplies both inputs of the gate below: the claim's service month and
                ' the office whose settings are checked. The method reads nothing else from it, so
                ' all the work that follows depends on those two values.
                Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo
                ' totalInfo is the summary row at the same position as the code combo. Its service
                ' kind code picks the office service below. The same object is handed to
                ' CalcBaseUpksn in each recalculation path, so every base-up amount built here is
                ' worked out against this row.
                Dim totalInfo As TotalInfo = totalInfoList.Item(index)
                ' This first holds the passed combo's selection. In the recalculation branch it is
                ' overwritten with the base-up combo's selection.
                Dim baseUpksyoguksn As Business.Master.TO.CareService = Nothing
                ' The office service is looked up for this code's service kind and the claim's
                ' service month. AndAlso above means it is dereferenced only when the month test
                ' passes.
                Dim officeService As Business.Ledger.MOffice.TO.OfficeService _
                    = basicInfo.GetOffice.GetOfficeService(totalInfo.GetServiceKindCode, basicInfo.GetServiceYmm)

                ' Everything below runs only for service months after the literal and for offices
                ' flagged for base-up support; otherwise the call changes nothing. The test relies
                ' on the six-digit year-month form, where a later month compares higher. The
                ' literal month itself does not pass.
                If basicInfo.GetServiceYmm > "202209" AndAlso officeService.IsBaseupSienkaizen = True Then
                    'subitem選択されない場合
                    If Not comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) Then
                        '1.３．加算　条件、計算　5.２）
                        Select Case no
                            ' The three months map to three parallel sets of controls, suffixed
                            ' _m1, _m2 and _m3. The cases here differ only in which set they
                            ' touch, and the later Select Case blocks on no repeat the same
                            ' layout.
                            Case 1
                                ' Each month has four unit fields, one Hoken field and three Kouhi
                                ' fields, and each is tested on its own. For example, with Hoken
                                ' at "120", Kouhi1 blank and Kouhi2 at "30", the result is Hoken
                                ' "0", Kouhi1 still blank and Kouhi2 "0".
                                If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m1.Text) Then
                                    ' In this branch, only fields that already hold a value are
                                    ' set to "0", and blank fields stay blank. No detail line is
                                    ' removed and the slot is left as it is; only the text
                                    ' changes.
                                    inm_Hoken_BaseKasanTani_m1.Text = "0"
                                End If
                                ' IsNullOrEmpty counts only an empty or Nothing text as blank. A
                                ' field holding a single space is therefore treated as filled and
                                ' is overwritten with "0".
                                If Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m1.Text) Then
                                    inm_Kouhi1_BaseKasanTani_m1.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m1.Text) Then
                                    inm_Kouhi2_BaseKasanTani_m1.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m1.Text) Then
                                    inm_Kouhi3_BaseKasanTani_m1.Text = "0"
                                End If
                            ' Month 2 zeroes the _m2 fields by the same rule. In this path the
                            ' base-up combo, the cached lists and the invoice are not touched at
                            ' all.
                            Case 2
                                If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m2.Text) Then
                                    inm_Hoken_BaseKasanTani_m2.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m2.Text) Then
                                    inm_Kouhi1_BaseKasanTani_m2.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m2.Text) Then
                                    inm_Kouhi2_BaseKasanTani_m2.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m2.Text) Then
                                    inm_Kouhi3_BaseKasanTani_m2.Text = "0"
                                End If
                            ' Month 3 does the same on the _m3 fields. For any other value of no
                            ' no case matches, and since this path has no further step, the call
                            ' returns with nothing changed.
                            Case 3
                                If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m3.Text) Then
                                    inm_Hoken_BaseKasanTani_m3.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m3.Text) Then
                                    inm_Kouhi1_BaseKasanTani_m3.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m3.Text) Then
                                    inm_Kouhi2_BaseKasanTani_m3.Text = "0"
                                End If
                                If Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m3.Text) Then
                                    inm_Kouhi3_BaseKasanTani_m3.Text = "0"
                                End If
                        End Select
                        'subitem選択される場合
                    Else
                        ' SubItems maps combo positions to care-service master records. The
                        ' ContainsKey test above ensures the key exists here.
                        baseUpksyoguksn = comboBox.SubItems.Item(comboBox.SelectedIndex)

                        ' The branch is chosen once, from the passed combo's selection. Codes "3"
                        ' and "4" cancel this month's base-up addition and lock its combo; any
                        ' other code restores or recalculates it. The codes are compared as
                        ' strings.
                        Select Case baseUpksyoguksn.GetSearchConfiguration.GetSyoguksn
                            ' Only the exact strings "3" and "4" match here. A code held with
                            ' padding or a leading zero, such as "03", falls through to Case Else,
                            ' so it is recalculated or restored instead of cancelled.
                            Case "3", "4"
                                ' A month value other than 1, 2 or 3 changes nothing here, but the
                                ' flag below is still set.
                                Select Case no
                                    ' Month 1 cancellation runs in a fixed order: lock the combo,
                                    ' make sure the placeholder is offered, take the stored line
                                    ' off the invoice and renumber the cached lines, clear the
                                    ' slot, then select position 1 and blank the unit fields.
                                    Case 1
                                        ' The combo is locked so no base-up addition can be picked
                                        ' while a code of "3" or "4" is selected.
                                        icmb_BaseKasan_m1.Enabled = False
                                        ' The placeholder is added only when the combo does not
                                        ' already show it. The restore branch removes the same
                                        ' literal, and Equals is an ordinal match, so the two
                                        ' strings must be identical.
                                        If Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                                            ' Items.Add appends, so the placeholder lands after
                                            ' whatever items the list already holds. The guard
                                            ' reads the displayed Text, not the item list, so
                                            ' whether a copy is added depends only on what the
                                            ' combo shows at this moment.
                                            icmb_BaseKasan_m1.Items.Add("加算なし")
                                        End If
                                        ' This is the base-up line the screen last put on the
                                        ' invoice for month no at this code position. When it is
                                        ' Nothing, only the combo and the unit fields change.
                                        Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                        ' With an empty slot the removal and all of the
                                        ' renumbering are skipped. The combo is still locked and
                                        ' the fields are still blanked below, so cancelling a
                                        ' month that never had a base-up line changes only the
                                        ' screen.
                                        If Not IsNothing(deleteItem) Then
                                            ' The slot's own object is what is passed for removal.
                                            ' In this method a slot is filled either with a
                                            ' restored line that was also added to the invoice, or
                                            ' with the object CalcBaseUpksn returned.
                                            StyleInvoice.RemoveDetailInfo(deleteItem)
                                            ' The lists are fetched only after RemoveDetailInfo,
                                            ' so they carry the sequence numbers the invoice holds
                                            ' once the line is gone. Reading them before the
                                            ' removal would copy the old numbering into the
                                            ' screen's lists.
                                            Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            ' The argument is the month number, so disiList,
                                            ' disiList2 and disiList3 are the invoice's current
                                            ' base-up entries for months 1, 2 and 3. Each is read
                                            ' only at index, so with icmb_Code at position 2,
                                            ' disiList.Item(2) is paired with
                                            ' baseUpDetailInfoList.Item(1).Item(2).
                                            Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            ' The screen keeps its own line per month and code
                                            ' position in baseUpDetailInfoList, detailInfoList and
                                            ' tktDetailInfoList. Each one takes the DetailSeq of
                                            ' the invoice entry at the same position. A position
                                            ' that is Nothing on either side is skipped, so a
                                            ' month without a line keeps an empty slot.
                                            If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                ' Only DetailSeq is copied. For example, if the
                                                ' invoice's month-1 entry at this position now
                                                ' reports DetailSeq 4, the cached month-1 line there
                                                ' is given 4, whatever number it held before.
                                                DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            ' Each month is checked on its own. A missing month-2
                                            ' entry on either side skips only this copy and does
                                            ' not stop months 1 and 3 from being renumbered.
                                            If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                ' For month 3, a cached line that has no matching
                                                ' invoice entry keeps its old DetailSeq, because the
                                                ' copy is skipped, not cleared.
                                                DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The second group renumbers detailInfoList from
                                            ' GetDetailInfoListForSyoguksn. It runs
                                            ' unconditionally after the removal, whatever group
                                            ' the removed line came from.
                                            Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                ' Same guard as the base-up group. For example, if
                                                ' the invoice's month-1 entry here reports DetailSeq
                                                ' 7 and the cached detailInfoList line had 9, the
                                                ' cached line becomes 7.
                                                DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The third group renumbers tktDetailInfoList from
                                            ' GetDetailInfoListForTktSyoguksn. With it, all nine
                                            ' pairs of group and month have been re-read; every
                                            ' removal in this method is followed by the same nine
                                            ' copies.
                                            Dim tktDISiList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            Dim tktDISiList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            Dim tktDISiList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            ' As in the other groups, a Nothing on either side
                                            ' leaves the cached month-1 entry untouched, so that
                                            ' empty position keeps an empty slot.
                                            If Not IsNothing(tktDISiList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The slot is cleared last. Slot no still held the
                                            ' removed line while the three passes above ran, so
                                            ' any sequence number it got there is dropped with it.
                                            ' Once cleared, a later change finds Nothing and does
                                            ' not try to remove this line again.
                                            baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                        End If

                                        ' Setting SelectedIndex raises SelectedIndexChanged on a
                                        ' standard combo, so any such handler runs before the unit
                                        ' fields below are blanked.
                                        icmb_BaseKasan_m1.SelectedIndex = 1
                                        ' The fields are blanked rather than set to "0" because no
                                        ' base-up line is left for this month.
                                        inm_Hoken_BaseKasanTani_m1.Text = ""
                                        ' The blanking covers all four fields whether or not they
                                        ' held a value, so after a cancellation none of them keeps
                                        ' an earlier unit count.
                                        inm_Kouhi1_BaseKasanTani_m1.Text = ""
                                        inm_Kouhi2_BaseKasanTani_m1.Text = ""
                                        inm_Kouhi3_BaseKasanTani_m1.Text = ""
                                    ' Month 2 follows the month-1 order on the _m2 combo and
                                    ' fields, with deleteItem2 as the stored line for this
                                    ' position.
                                    Case 2
                                        ' This method never sets Enabled back to True, including
                                        ' in the restore path under Case Else.
                                        icmb_BaseKasan_m2.Enabled = False
                                        If Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                                            icmb_BaseKasan_m2.Items.Add("加算なし")
                                        End If
                                        ' The slot read is baseUpDetailInfoList.Item(no), which
                                        ' here is month 2. The outer list is addressed by the
                                        ' month number itself, so it must have entries at
                                        ' positions 1 to 3.
                                        Dim deleteItem2 As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                        If Not IsNothing(deleteItem2) Then
                                            ' Only month 2's line is removed, yet the renumbering
                                            ' below re-reads all three months in every group.
                                            StyleInvoice.RemoveDetailInfo(deleteItem2)
                                            ' This is the same re-sync as for month 1. It runs
                                            ' only after the removal above and copies current
                                            ' invoice sequence numbers into all three cached lists
                                            ' for every month.
                                            Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            ' With no at 2, the month-1 slot is not touched except
                                            ' for its number: its line stays on the invoice and
                                            ' only takes the current DetailSeq.
                                            If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' detailInfoList is renumbered by the same position
                                            ' and month rules as in the month-1 cancellation,
                                            ' reading the invoice after the month-2 removal.
                                            Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The Tkt group closes the month-2 renumbering; slot 2
                                            ' of baseUpDetailInfoList is cleared only after all
                                            ' three groups have run.
                                            Dim tktDISiList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            Dim tktDISiList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            Dim tktDISiList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            If Not IsNothing(tktDISiList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' As for month 1, the slot is cleared after the
                                            ' re-sync so the removed line is not removed again.
                                            baseUpDetailInfoList.Item(no).Item(index) = Nothing

                                        End If

                                        ' Selecting position 1 is the state the Case Else branch
                                        ' later tests for month 2; while the combo stays there, a
                                        ' later non-cancelling code restores baseUpChangeInfo2.
                                        icmb_BaseKasan_m2.SelectedIndex = 1
                                        ' Because these fields are cleared after the selection
                                        ' change, any text a SelectedIndexChanged handler put into
                                        ' them is overwritten.
                                        inm_Hoken_BaseKasanTani_m2.Text = ""
                                        inm_Kouhi1_BaseKasanTani_m2.Text = ""
                                        inm_Kouhi2_BaseKasanTani_m2.Text = ""
                                        inm_Kouhi3_BaseKasanTani_m2.Text = ""
                                    ' Month 3 repeats the same order on the _m3 controls, with
                                    ' deleteItem3 as the stored line for this position.
                                    Case 3
                                        icmb_BaseKasan_m3.Enabled = False
                                        If Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                                            icmb_BaseKasan_m3.Items.Add("加算なし")
                                        End If
                                        ' deleteItem3 is the month-3 slot at this position. If it
                                        ' is Nothing, the step goes straight to selecting position
                                        ' 1 and blanking the fields.
                                        Dim deleteItem3 As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                        If Not IsNothing(deleteItem3) Then
                                            ' After this removal the three renumbering groups read
                                            ' the invoice's lists for months 1 to 3, exactly as in
                                            ' the month-1 and month-2 cancellations.
                                            StyleInvoice.RemoveDetailInfo(deleteItem3)
                                            ' This is the same re-sync as for month 1, run after
                                            ' the removal so the numbering is current.
                                            Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            ' The base-up group is re-read first, then the
                                            ' Syoguksn group, then the Tkt group. Each group
                                            ' writes only to its own cached list.
                                            Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            Dim tktDISiList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            Dim tktDISiList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            Dim tktDISiList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            If Not IsNothing(tktDISiList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList2.Item(index), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktDISiList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDISiList3.Item(index), DetailInfo).GetDetailSeq)
                                            End If

                                            ' As for month 1, the slot is cleared last.
                                            baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                        End If

                                        ' Position 1 marks the cancelled state that the Case Else
                                        ' branch later detects for month 3.
                                        icmb_BaseKasan_m3.SelectedIndex = 1
                                        ' The month-3 fields are cleared last, after any
                                        ' SelectedIndexChanged handling has run.
                                        inm_Hoken_BaseKasanTani_m3.Text = ""
                                        inm_Kouhi1_BaseKasanTani_m3.Text = ""
                                        inm_Kouhi2_BaseKasanTani_m3.Text = ""
                                        inm_Kouhi3_BaseKasanTani_m3.Text = ""
                                End Select
                                ' The flag is set True after a cancellation for any month value,
                                ' even when no line was removed.
                                checkSyoguksnFlag = True
                            ' Every code other than "3" and "4" lands here. Within each month one
                            ' of two paths runs: if the base-up combo sits at position 1, the
                            ' state the cancellation leaves, the earlier line is put back;
                            ' otherwise a new line is built from the base-up combo's own selection
                            ' and recalculated.
                            Case Else
                                ' A month value other than 1, 2 or 3 changes nothing here, but
                                ' SetBaseUpksnTani still runs.
                                Select Case no
                                    ' For month 1, position 1 is the index the cancellation
                                    ' selects, so a base-up combo still there is treated as
                                    ' cancelled and baseUpChangeInfo1 is put back. Any other
                                    ' position, including -1 when nothing is selected, goes to the
                                    ' recalculation path instead.
                                    Case 1
                                        '1.3.3 3）
                                        '１）subitem選択される場合で取消処理を行う　start
                                        If icmb_BaseKasan_m1.SelectedIndex = 1 Then
                                            ' When baseUpChangeInfo1 is Nothing, the invoice is
                                            ' not touched here: the current slot line stays, and
                                            ' only the placeholder item is removed and the flag
                                            ' cleared.
                                            If Not IsNothing(baseUpChangeInfo1) Then

                                                ' The slot may hold the result of the last
                                                ' recalculation or an earlier restored line. Either
                                                ' way it comes off the invoice before the restore.
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                If Not IsNothing(deleteItem) Then
                                                    ' If the slot already holds baseUpChangeInfo1
                                                    ' itself, that same object is removed here and added
                                                    ' back below.
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)

                                                    ' This is the same re-sync as in the cancel branch.
                                                    ' It must follow RemoveDetailInfo so the numbers
                                                    ' copied are the post-removal ones.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                                    ' With no at 1, slot 1 still holds deleteItem at
                                                    ' this point, so it may receive disiList's number.
                                                    ' That number is lost when the slot is cleared and
                                                    ' then pointed at baseUpChangeInfo1.
                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If


                                                    ' The Syoguksn group is renumbered after the
                                                    ' restore-path removal on the same terms as in the
                                                    ' cancellation.
                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If


                                                    ' The Tkt group is renumbered last, before the slot
                                                    ' is cleared and refilled.
                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If


                                                    ' The slot is cleared before it is pointed at the
                                                    ' restored line below.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If


                                                ' The slot points at the restored line, so the next
                                                ' change removes this line rather than the one just
                                                ' taken out. It is set before AddDetailInfo, so the
                                                ' slot already names the line while it is being
                                                ' added.
                                                baseUpDetailInfoList.Item(no).Item(index) = baseUpChangeInfo1
                                                ' True is the second argument on every AddDetailInfo
                                                ' call in this method. No CalcBaseUpksn or
                                                ' TurningExpenseCombination call follows a restore,
                                                ' so the restored line is not recalculated here.
                                                StyleInvoice.AddDetailInfo(baseUpChangeInfo1, True)

                                            End If
                                            '１）subitem選択される場合で取消処理を行う　end
                                            icmb_BaseKasan_m1.Items.Remove("加算なし")
                                            ' The flag is cleared after a restore, whether or not
                                            ' baseUpChangeInfo1 existed.
                                            checkSyoguksnFlag = False
                                        Else
                                            ' When the base-up combo's position has no sub-item,
                                            ' for example with nothing selected, this object is
                                            ' never used. Nothing is removed and nothing is added,
                                            ' the existing slot line stays on the invoice, and
                                            ' only the flag and SetBaseUpksnTani still run.
                                            Dim selectItem As New DetailInfo
                                            '2）subitem選択される場合で特定加算を行う　start
                                            If icmb_BaseKasan_m1.SubItems.ContainsKey(icmb_BaseKasan_m1.SelectedIndex) Then

                                                ' baseUpksyoguksn is now reused for the base-up
                                                ' combo's own selection. The branch was already
                                                ' chosen from the passed combo's selection, so this
                                                ' reassignment does not change which case runs.
                                                baseUpksyoguksn = icmb_BaseKasan_m1.SubItems.Item(icmb_BaseKasan_m1.SelectedIndex)

                                                If IsNothing(selectItem) Then
                                                    selectItem = New DetailInfo
                                                End If
                                                ' The new line is built entirely from the
                                                ' care-service record picked in the base-up combo.
                                                ' Nothing comes from the previous line.
                                                selectItem.SetCareService(baseUpksyoguksn)
                                                ' The kind and item codes come from the same master
                                                ' record as the care service itself, so all three
                                                ' match on the new line.
                                                selectItem.SetServiceKindCode(baseUpksyoguksn.GetServiceKindCode)
                                                selectItem.SetServiceItemCode(baseUpksyoguksn.GetServiceItemCode)
                                                ' Unitage is taken from the master unchanged. The
                                                ' object that ends up in the slot is whatever
                                                ' CalcBaseUpksn returns for totalInfo and this line.
                                                selectItem.SetUnitage(baseUpksyoguksn.GetUnitage)
                                                ' There is always one service, so ServiceUnitage
                                                ' equals the master unitage. For example, unitage 50
                                                ' gives count 1 and service unitage 50.
                                                selectItem.SetServiceCount(1)
                                                selectItem.SetServiceUnitage(baseUpksyoguksn.GetUnitage)

                                                ' The previous base-up line for this month is
                                                ' removed after selectItem is built but before it is
                                                ' added, so the new line goes in only once the old
                                                ' one is out.
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                ' When the slot is empty, as on the first pick for
                                                ' this month, the new line is added with no removal
                                                ' and no renumbering.
                                                If Not IsNothing(deleteItem) Then
                                                    ' Because removal comes before addition, the invoice
                                                    ' never holds the old and the new month-1 lines at
                                                    ' the same time.
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)
                                                    ' The re-sync runs after the removal; the new line
                                                    ' is added only after it.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        ' selectItem is not yet on the invoice here, so the
                                                        ' numbers copied come from the invoice as it stands
                                                        ' between the removal and the addition.
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If


                                                    ' The Syoguksn group is renumbered on the same
                                                    ' between-state of the invoice: old line gone, new
                                                    ' line not yet added.
                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The Tkt group finishes the renumbering before
                                                    ' selectItem is added.
                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is cleared here and refilled below from
                                                    ' the calculation result, or left Nothing if that
                                                    ' fails.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If

                                                ' selectItem goes onto the invoice before the
                                                ' calculation, so it stays there even when the
                                                ' calculation fails. The slot stores what
                                                ' CalcBaseUpksn returns, and a later change removes
                                                ' that object, not selectItem.
                                                StyleInvoice.AddDetailInfo(selectItem, True)


                                                ' Only the cast and CalcBaseUpksn are guarded here.
                                                ' An exception from AddDetailInfo above or from
                                                ' TurningExpenseCombination below goes to the outer
                                                ' Catch instead.
                                                Try
                                                    ' The cast is inside the Try, so an invoice that is
                                                    ' not an OptionStyleInvoice ends like a failed
                                                    ' calculation. The exception is discarded and the
                                                    ' slot stays Nothing, because it was cleared above
                                                    ' or was already empty.
                                                    baseUpDetailInfoList.Item(no).Item(index) = DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice).
                                                                                                                            CalcBaseUpksn(totalInfo, selectItem)

                                                Catch baseUpEx As Exception

                                                End Try

                                                ' This gets whatever the slot holds, which is
                                                ' Nothing when the calculation or the cast failed.
                                                TurningExpenseCombination(DirectCast(baseUpDetailInfoList.Item(no).Item(index), DetailInfo))    '3）

                                            End If
                                            ' The flag is set True even when the base-up combo's
                                            ' position has no sub-item and nothing was added.
                                            checkSyoguksnFlag = True
                                        End If
                                        '２）end
                                    Case 2
                                        '1.3.3 3）
                                        '１）subitem選択される場合で取消処理を行う　start
                                        If icmb_BaseKasan_m2.SelectedIndex = 1 Then
                                            ' As for month 1, nothing on the invoice changes when
                                            ' baseUpChangeInfo2 is Nothing.
                                            If Not IsNothing(baseUpChangeInfo2) Then
                                                ' Month 2 restore: the slot's current line, if any,
                                                ' is removed and the cached lines renumbered before
                                                ' baseUpChangeInfo2 goes back on the invoice.
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                If Not IsNothing(deleteItem) Then
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)

                                                    ' The re-sync runs after the removal so the copied
                                                    ' sequence numbers are current.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is cleared here and then pointed at
                                                    ' baseUpChangeInfo2.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If


                                                ' The slot points at the restored line so the next
                                                ' change removes it.
                                                baseUpDetailInfoList.Item(no).Item(index) = baseUpChangeInfo2
                                                ' As for month 1, no recalculation follows the
                                                ' restore. The next step after leaving the month
                                                ' Select is SetBaseUpksnTani.
                                                StyleInvoice.AddDetailInfo(baseUpChangeInfo2, True)


                                            End If
                                            '１）subitem選択される場合で取消処理を行う　end
                                            icmb_BaseKasan_m2.Items.Remove("加算なし")
                                            ' Month 2 clears the flag on the same terms as month
                                            ' 1, after the placeholder has been removed by value.
                                            checkSyoguksnFlag = False
                                        Else
                                            ' As for month 1, this object is used only when the
                                            ' month-2 base-up combo's position has a sub-item;
                                            ' otherwise the slot line is left alone.
                                            Dim selectItem As New DetailInfo
                                            '2）subitem選択される場合で特定加算を行う　start
                                            If icmb_BaseKasan_m2.SubItems.ContainsKey(icmb_BaseKasan_m2.SelectedIndex) Then
                                                ' The record now comes from the month-2 base-up
                                                ' combo. The outer Select Case value was read before
                                                ' this point, so the path does not change.
                                                baseUpksyoguksn = icmb_BaseKasan_m2.SubItems.Item(icmb_BaseKasan_m2.SelectedIndex)

                                                If IsNothing(selectItem) Then
                                                    selectItem = New DetailInfo
                                                End If
                                                ' The month-2 line takes its care service, kind
                                                ' code, item code and unitage from that one record.
                                                selectItem.SetCareService(baseUpksyoguksn)
                                                selectItem.SetServiceKindCode(baseUpksyoguksn.GetServiceKindCode)
                                                selectItem.SetServiceItemCode(baseUpksyoguksn.GetServiceItemCode)
                                                selectItem.SetUnitage(baseUpksyoguksn.GetUnitage)
                                                ' With a count of one, service unitage equals the
                                                ' master unitage, as for month 1.
                                                selectItem.SetServiceCount(1)
                                                selectItem.SetServiceUnitage(baseUpksyoguksn.GetUnitage)

                                                '4)
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                ' An empty month-2 slot skips the removal and
                                                ' renumbering, and selectItem is added straight
                                                ' away.
                                                If Not IsNothing(deleteItem) Then
                                                    ' The old month-2 line leaves the invoice before
                                                    ' selectItem is added.
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)

                                                    ' These numbers reflect the invoice without the old
                                                    ' month-2 line and before selectItem is added.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is cleared here. The Try below refills it
                                                    ' only if CalcBaseUpksn returns.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If


                                                ' selectItem is added before the calculation and
                                                ' stays on the invoice even if the calculation
                                                ' fails.
                                                StyleInvoice.AddDetailInfo(selectItem, True)

                                                ' As for month 1, AddDetailInfo sits outside this
                                                ' Try, so selectItem is already on the invoice
                                                ' whatever happens here.
                                                Try
                                                    ' Option Strict Off lets this narrowing assignment
                                                    ' compile. At run time it throws
                                                    ' InvalidCastException if StyleInvoice is not an
                                                    ' OptionStyleInvoice, and the Catch below discards
                                                    ' that like a calculation failure, leaving the slot
                                                    ' Nothing.
                                                    Dim optStyleInvoice As Business.Invoice.OptionStyleInvoice = StyleInvoice
                                                    ' On success the slot holds the object CalcBaseUpksn
                                                    ' returned. That object is what a later removal in
                                                    ' this method passes to RemoveDetailInfo.
                                                    baseUpDetailInfoList.Item(no).Item(index) = optStyleInvoice.CalcBaseUpksn(totalInfo, selectItem)

                                                Catch baseUpEx As Exception
                                                End Try

                                                ' This gets Nothing when the calculation or the
                                                ' conversion above failed.
                                                TurningExpenseCombination(DirectCast(baseUpDetailInfoList.Item(no).Item(index), DetailInfo))     '3)
                                            End If
                                            ' Every pass through the month-2 recalculation path
                                            ' sets the flag True, whether or not a line was built.
                                            checkSyoguksnFlag = True
                                        End If
                                        '２）end
                                    Case 3
                                        '1.3.3 3）
                                        '１）subitem選択される場合で取消処理を行う　start
                                        If icmb_BaseKasan_m3.SelectedIndex = 1 Then
                                            ' As for month 1, nothing on the invoice changes when
                                            ' baseUpChangeInfo3 is Nothing.
                                            If Not IsNothing(baseUpChangeInfo3) Then
                                                ' Month 3 restore mirrors months 1 and 2: the slot's
                                                ' line comes off first, then baseUpChangeInfo3 goes
                                                ' on.
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                If Not IsNothing(deleteItem) Then
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)

                                                    ' The re-sync runs after the removal so the copied
                                                    ' sequence numbers are current.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If


                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is cleared here and then pointed at
                                                    ' baseUpChangeInfo3.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If


                                                ' The slot points at the restored line so the next
                                                ' change removes it.
                                                baseUpDetailInfoList.Item(no).Item(index) = baseUpChangeInfo3
                                                ' baseUpChangeInfo3 is added as it stands. If it was
                                                ' the line just removed from the slot, it goes
                                                ' straight back.
                                                StyleInvoice.AddDetailInfo(baseUpChangeInfo3, True)


                                            End If
                                            '１）subitem選択される場合で取消処理を行う　end
                                            icmb_BaseKasan_m3.Items.Remove("加算なし")
                                            ' As for the other months, the placeholder has already
                                            ' been removed by value, and the flag is cleared
                                            ' whether or not a line was restored.
                                            checkSyoguksnFlag = False
                                        Else
                                            ' Month 3 recalculation follows the month-2 order:
                                            ' build the line, remove the old slot line, renumber,
                                            ' add, then calculate.
                                            Dim selectItem As New DetailInfo
                                            '2）subitem選択される場合で特定加算を行う　start
                                            If icmb_BaseKasan_m3.SubItems.ContainsKey(icmb_BaseKasan_m3.SelectedIndex) Then
                                                ' The record now comes from the month-3 base-up
                                                ' combo's own selection.
                                                baseUpksyoguksn = icmb_BaseKasan_m3.SubItems.Item(icmb_BaseKasan_m3.SelectedIndex)

                                                If IsNothing(selectItem) Then
                                                    selectItem = New DetailInfo
                                                End If
                                                selectItem.SetCareService(baseUpksyoguksn)
                                                selectItem.SetServiceKindCode(baseUpksyoguksn.GetServiceKindCode)
                                                selectItem.SetServiceItemCode(baseUpksyoguksn.GetServiceItemCode)
                                                selectItem.SetUnitage(baseUpksyoguksn.GetUnitage)
                                                ' With a count of one, service unitage equals the
                                                ' master unitage, as for month 1.
                                                selectItem.SetServiceCount(1)
                                                selectItem.SetServiceUnitage(baseUpksyoguksn.GetUnitage)


                                                ' This is the month-3 slot at this position. When it
                                                ' is Nothing, the new line is simply added.
                                                Dim deleteItem As DetailInfo = baseUpDetailInfoList.Item(no).Item(index)
                                                If Not IsNothing(deleteItem) Then
                                                    ' The old month-3 line leaves the invoice before
                                                    ' selectItem is added.
                                                    StyleInvoice.RemoveDetailInfo(deleteItem)

                                                    ' These numbers reflect the invoice without the old
                                                    ' month-3 line and before selectItem is added.
                                                    Dim disiList As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim disiList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim disiList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                                    If Not IsNothing(disiList.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList2.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(disiList3.Item(index)) AndAlso Not IsNothing(baseUpDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(baseUpDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(disiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim oiList As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim oiList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim oiList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(oiList.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList2.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(oiList3.Item(index)) AndAlso Not IsNothing(detailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(detailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(oiList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    Dim tktDIList As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktDIList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktDIList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktDIList.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(1).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(1).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList2.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(2).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(2).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList2.Item(index), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktDIList3.Item(index)) AndAlso Not IsNothing(tktDetailInfoList.Item(3).Item(index)) Then
                                                        DirectCast(tktDetailInfoList.Item(3).Item(index), DetailInfo).SetDetailSeq(DirectCast(tktDIList3.Item(index), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is cleared here. The Try below refills it
                                                    ' only if CalcBaseUpksn returns.
                                                    baseUpDetailInfoList.Item(no).Item(index) = Nothing
                                                End If


                                                ' selectItem is added before the calculation and
                                                ' stays on the invoice even if the calculation
                                                ' fails.
                                                StyleInvoice.AddDetailInfo(selectItem, True)

                                                Try
                                                    ' As for month 2, a failed conversion here is
                                                    ' discarded by the Catch below and the slot stays
                                                    ' Nothing.
                                                    Dim optStyleInvoice As Business.Invoice.OptionStyleInvoice = StyleInvoice
                                                    ' The slot takes CalcBaseUpksn's result, not
                                                    ' selectItem, for month 3 as well.
                                                    baseUpDetailInfoList.Item(no).Item(index) = optStyleInvoice.CalcBaseUpksn(totalInfo, selectItem)

                                                Catch baseUpEx As Exception
                                                End Try

                                                ' This gets Nothing when the calculation or the
                                                ' conversion above failed.
                                                TurningExpenseCombination(DirectCast(baseUpDetailInfoList.Item(no).Item(index), DetailInfo))      '3)
                                            End If
                                            ' As for months 1 and 2, this path ends with the flag
                                            ' True, and then SetBaseUpksnTani runs.
                                            checkSyoguksnFlag = True
                                        End If
                                        '２）end
                                End Select
                                ' SetBaseUpksnTani runs only in this branch. The "3"/"4" branch
                                ' blanks the unit fields itself and does not call it.
                                SetBaseUpksnTani(index)
                        End Select

                    End If

                End If


            Catch ex As Exception
                ' Every exception except those from the calculation Try blocks reaches the caller.
                ' Changes already made to the invoice before the failure are not undone.
                Throw ex
            End Try

        End Sub

    End Class
End Namespace
