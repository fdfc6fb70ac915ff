Imports Utility

Imports CustomControl
Imports Business.Common.TO
Imports Business.Invoice.TO
Imports Business.Invoice
Imports Business.Master.TO
Imports Business.Master.TO.ServiceMeisaiCommon
Imports Business.Master
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.Office
Imports UI
Imports UI.Common
Imports UI.Invoice

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region " Privateメソッド "
    ''' <summary>
    ''' 食事費8/17対応
    ''' 基本単位/食事区分チェンジ時に処遇改善加算の値が入っていたら0にする
    ''' </summary>
    Private Sub SyoguksnToBaseUpksnChanged(ByVal no As Integer, ByVal comboBox As CustomComboBox)
        ' This handles a basic unit or meal category change for one of the three surcharge rows.
        ' no picks the row (1 = m1, 2 = m2, 3 = m3), and comboBox is the control whose selection
        ' changed. Any other value of no matches no Case. The row controls are then left alone,
        ' but the reduced path still sets checkSyoguksnFlag and the restore path still calls
        ' SetBaseUpksnTani.
        Try
            ' index is the selected position in icmb_Code. It is used unchanged as the position in
            ' totalInfoList, in baseUpDetailInfoList, detailInfoList and tktDetailInfoList, and in
            ' the lists StyleInvoice returns. All of these must stay parallel to the icmb_Code
            ' entries.
            Dim index As Integer = icmb_Code.SelectedIndex
            Dim curBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo
            ' curTotalInfo is read at the icmb_Code position before any branch runs, and it is
            ' used twice. Its service kind code selects the office service below, and it is the
            ' TotalInfo passed to CalcBaseUpksn whenever a row builds a new line. If the slot
            ' holds some other type, this DirectCast raises an InvalidCastException. If the slot
            ' holds Nothing, the cast passes, but the next statement fails when GetServiceKindCode
            ' is called on it. Either exception reaches the outer Catch before any control or list
            ' is touched.
            Dim curTotalInfo As TotalInfo = DirectCast(totalInfoList(index), TotalInfo)
            ' subCareService has two uses. First it receives the CareService behind the changed
            ' combo's selection, and only its meal category is read from it. On the build branch
            ' it is then overwritten with the CareService behind the row's own surcharge combo.
            ' That second value is the one stored on the new detail line. Starting it at Nothing
            ' means neither use carries over a value from an earlier call.
            Dim subCareService As CareService = Nothing
            ' The office service is looked up by the selected service's kind code and the service
            ' month. The gate below therefore depends on the service picked in icmb_Code, not on
            ' the row being changed.
            Dim curOfficeService As OfficeService = curBasicInfo.GetOffice.GetOfficeService(curTotalInfo.GetServiceKindCode, curBasicInfo.GetServiceYmm)
            ' Nothing happens unless the service month is past the threshold and the office
            ' service has IsBaseupSienkaizen set. The month test is a plain string comparison,
            ' which orders correctly only because both sides are six-digit year-month strings. The
            ' threshold month itself does not pass.
            If curBasicInfo.GetServiceYmm > "202209" AndAlso curOfficeService.IsBaseupSienkaizen Then

                ' If the selected entry has no CareService in SubItems, the method takes a short
                ' path. It sets to "0" only the unit fields of row no that already hold text, and
                ' blank fields stay blank. It then returns without touching detail lines, the
                ' surcharge combo, checkSyoguksnFlag or SetBaseUpksnTani.
                If Not comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) Then
                    ' Each row owns four unit fields, Hoken and Kouhi1 to Kouhi3, and each field
                    ' is tested and written on its own. For example, suppose row m1 has Hoken
                    ' "120", Kouhi1 empty and Kouhi2 "45". It ends with "0", "" and "0" in those
                    ' fields, and Kouhi3 follows the same rule. No field of another row is read or
                    ' changed.
                    Select Case no
                        ' String.IsNullOrEmpty returns False for text made only of spaces. So a
                        ' row m1 field holding " " counts as filled and is overwritten with "0",
                        ' exactly like a field holding a number.
                        Case 1
                            'm1：加速処遇改善
                            If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m1.Text) Then
                                ' Writing "0" rather than clearing leaves the field non-empty. A
                                ' second short-path call therefore finds text again and writes "0"
                                ' again, so repeating the call does not change the result.
                                inm_Hoken_BaseKasanTani_m1.Text = "0"
                            End If
                            ' The four tests have no Else and no early exit. All of them run on
                            ' each pass through this Case, whichever fields happened to be filled.
                            If Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m1.Text) Then
                                inm_Kouhi1_BaseKasanTani_m1.Text = "0"
                            End If
                            ' The Kouhi2 field of row m1 is handled exactly like Hoken and Kouhi1.
                            ' Any non-empty value, including "0" itself, is overwritten with "0".
                            If Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m1.Text) Then
                                inm_Kouhi2_BaseKasanTani_m1.Text = "0"
                            End If
                            ' These four fields are the only controls this Case writes.
                            ' icmb_BaseKasan_m1, its Items and its Enabled state are left exactly
                            ' as they were.
                            If Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m1.Text) Then
                                inm_Kouhi3_BaseKasanTani_m1.Text = "0"
                            End If
                        ' Row m2 follows the same four-field rule with its _m2 controls. When no
                        ' is 2, rows m1 and m3 keep their text unchanged.
                        Case 2
                            'm2：ベースアップ等加算Ⅰ
                            If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m2.Text) Then
                                ' For row m2, as for row m1, an empty field stays empty. A field
                                ' blanked by the reduced path on an earlier call is therefore not
                                ' turned into "0" here.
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
                        ' Row m3 follows the same rule with its _m3 controls, and only those four
                        ' fields are written.
                        Case 3
                            'm3：ベースアップ等加算Ⅱ
                            If Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m3.Text) Then
                                ' Only Text is tested here. A value that is not a number is
                                ' treated like any other filled value and replaced with "0".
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
                    Exit Sub
                End If

                ' SubItems is keyed by the combo's SelectedIndex and must hold a CareService here.
                ' Any other type makes the DirectCast throw, and the outer Catch passes that on.
                subCareService = DirectCast(comboBox.SubItems(comboBox.SelectedIndex), CareService)
                ' The meal category is compared as a string. Only "3" and "4" take the reduced
                ' path; every other value takes the restore path.
                Dim syoguksn As String = subCareService.GetSearchConfiguration.GetSyoguksn

                'コンボボックスの選択された要素の食事区分が４（または3）の場合で加算欄が空欄の時
                '減算された事を表すためのアイテムをコンボボックス内に作成する。
                If syoguksn = "3" OrElse syoguksn = "4" Then

                    ' Reduced path for the chosen row: disable its surcharge combo, drop the
                    ' detail line held for it from the invoice, renumber the remaining held lines
                    ' and blank its unit fields.
                    Select Case no
                        ' Enabled is set to False here, and no statement in this method sets it
                        ' back to True. The row m1 combo therefore stays disabled through later
                        ' restore-path calls. Disabling comes before the forced selection below,
                        ' so the combo no longer takes user input by the time its index is
                        ' changed.
                        Case 1
                            'm1：加速処遇改善
                            '加算なし入力不可
                            Me.icmb_BaseKasan_m1.Enabled = False
                            '加算なしをicmb_BaseKasan_m1へ追加（なければ）
                            If Not Me.icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                                ' Presence is judged only from the combo's displayed Text, and
                                ' Items itself is not searched. An entry already in the list but
                                ' not shown as the current Text does not prevent this Add.
                                Me.icmb_BaseKasan_m1.Items.Add("加算なし")
                            End If
                            ' This slot holds the detail line this control last put into
                            ' StyleInvoice for this row and the selected service. Nothing means no
                            ' line is held, so the removal and renumbering are skipped.
                            Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                            ' The removal below receives the very object stored in this slot, so
                            ' whatever the slot names is what leaves StyleInvoice. When the slot
                            ' is empty, the whole block is skipped and the invoice keeps every
                            ' line it had.
                            If Not IsNothing(befDetailInfo) Then
                                '保持していた加算項目オブジェクトの削除
                                StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                ' These lists are fetched only after RemoveDetailInfo, so the SEQ
                                ' values copied below are read after the removal. Each held entry
                                ' takes the SEQ of the entry at the same index, and only when both
                                ' are non-null; otherwise its SEQ is left unchanged.
                                Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                ' Each list is indexed with the icmb_Code position, exactly as the
                                ' held lists are. For the SEQ copy to pair the right lines, the
                                ' lists returned for positions 1, 2 and 3 must keep the same
                                ' ordering as totalInfoList and the three held-list families.
                                Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                ' Row no's own slot still points at the line just removed, so it
                                ' is renumbered here as well. It is cleared only at the end of
                                ' this block.
                                If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                    ' Worked example: suppose that after the removal
                                    ' befDetailInfoList1(index) holds a line with detail SEQ 4.
                                    ' The line held in baseUpDetailInfoList(1)(index) is then
                                    ' given SEQ 4, whatever it carried before. AndAlso stops at
                                    ' the first Nothing, so SetDetailSeq is never called on an
                                    ' empty slot, which would raise a NullReferenceException.
                                    DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                End If
                                ' Position 2 is renumbered even though the change came from row
                                ' m1. The held line of another row can therefore take a new SEQ on
                                ' any call that removes a line.
                                If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                    DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                End If
                                ' Position 3 follows the same pairing. If the list returned for
                                ' position 3 has Nothing at this index, row m3's held line keeps
                                ' its current SEQ.
                                If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                    DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                End If

                                '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                ' The same SEQ copy is made for detailInfoList, read from
                                ' GetDetailInfoListForSyoguksn for each of the three positions.
                                Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                ' GetDetailInfoListForSyoguksn is queried once per position, also
                                ' after the removal. Its entries therefore reflect the invoice
                                ' without the row's old line.
                                Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                ' detailInfoList is indexed like baseUpDetailInfoList: the outer
                                ' level by position 1 to 3 and the inner level by the icmb_Code
                                ' position. Outer position 0 is never read or written anywhere in
                                ' this method.
                                If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                    DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                ' Position 2 of detailInfoList takes its SEQ only from the
                                ' position 2 list. Positions are never crossed, so no held line
                                ' receives a SEQ from another position's list.
                                If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                    DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                    DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If
                                '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                ' The copy is made again for tktDetailInfoList from
                                ' GetDetailInfoListForTktSyoguksn. All three held-list families
                                ' are renumbered on every removal, whichever row triggered it.
                                Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                ' Example: suppose tktBefDetailInfoList1_2(index) holds a line but
                                ' tktDetailInfoList(1)(index) is Nothing. Nothing is written and
                                ' no entry is created, because this method only renumbers entries
                                ' that already exist.
                                If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                    DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                ' Worked example: tktDetailInfoList(2)(index) holds a line with
                                ' SEQ 7, and the position 2 list now shows SEQ 6 at this index.
                                ' The held line becomes SEQ 6.
                                If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                    DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                    DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If
                                ' After this, Nothing in the slot tells the restore path and the
                                ' next call that no line is held. So the same line is not removed
                                ' or renumbered from a second time.
                                baseUpDetailInfoList(no)(index) = Nothing
                            End If

                            '選択された加算内容に空欄を設定する。
                            Me.icmb_BaseKasan_m1.SelectedIndex = 1
                            ' The reduced path sets the unit fields to "", while the short path
                            ' above writes "0".
                            Me.inm_Hoken_BaseKasanTani_m1.Text = ""
                            ' These fields become empty strings. A later short-path call on row m1
                            ' then sees String.IsNullOrEmpty as True and leaves them blank instead
                            ' of writing "0".
                            Me.inm_Kouhi1_BaseKasanTani_m1.Text = ""
                            Me.inm_Kouhi2_BaseKasanTani_m1.Text = ""
                            Me.inm_Kouhi3_BaseKasanTani_m1.Text = ""

                        ' Row m2 repeats the row m1 steps with its own combo and unit fields. The
                        ' renumbering still covers all three rows.
                        Case 2
                            'm2：ベースアップ等加算Ⅰ
                            '加算なし入力不可
                            Me.icmb_BaseKasan_m2.Enabled = False
                            '加算なしをicmb_BaseKasan_m2へ追加（なければ）
                            If Not Me.icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                                ' As for row m1, only the displayed Text of icmb_BaseKasan_m2 is
                                ' compared. The Enabled = False set just above is likewise never
                                ' undone within this method.
                                Me.icmb_BaseKasan_m2.Items.Add("加算なし")
                            End If
                            ' Only row m2's slot is removed and cleared. Rows m1 and m3 keep their
                            ' lines and only receive new SEQ values.
                            Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                            ' The row m2 slot is read with the same icmb_Code position. If row m1
                            ' was reduced earlier for that position, its slot is already Nothing,
                            ' so the position 1 renumbering below is skipped for it.
                            If Not IsNothing(befDetailInfo) Then
                                '保持していた加算項目オブジェクトの削除
                                StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                ' These lists are fresh reads, taken after the row m2 line left
                                ' the invoice. No list from an earlier call is kept or reused.
                                Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                    ' Worked case: rows m1 and m3 hold lines, and row m2's line is
                                    ' removed. Each surviving holder takes the SEQ found at the
                                    ' icmb_Code position of its own position list after the
                                    ' removal. Row m2's own holder is renumbered too and is then
                                    ' emptied below.
                                    DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                    DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                    DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                End If

                                '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                    ' This is the same detailInfoList copy made on a row m1
                                    ' reduction. The only difference is which slot was removed
                                    ' before it.
                                    DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                    DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                    DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If
                                '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                ' The tkt family is refreshed last. Its three lists are read with
                                ' the same positions 1 to 3 as the other two families.
                                Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                    DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                    DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                    DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If
                                ' Only position 2 of baseUpDetailInfoList is emptied.
                                ' detailInfoList and tktDetailInfoList keep their entries at every
                                ' position and only received new SEQ values.
                                baseUpDetailInfoList(no)(index) = Nothing
                            End If

                            '選択された加算内容に空欄を設定する。
                            Me.icmb_BaseKasan_m2.SelectedIndex = 1
                            ' Index 1, selected just above, is the index the restore path tests to
                            ' choose its saved-line branch. A later restore-path call for row m2
                            ' therefore takes that branch unless the selection has changed in
                            ' between.
                            Me.inm_Hoken_BaseKasanTani_m2.Text = ""
                            Me.inm_Kouhi1_BaseKasanTani_m2.Text = ""
                            Me.inm_Kouhi2_BaseKasanTani_m2.Text = ""
                            Me.inm_Kouhi3_BaseKasanTani_m2.Text = ""

                        ' Row m3 repeats the same steps with its own combo and unit fields.
                        Case 3
                            'ベースアップ等加算Ⅱ
                            '加算なし入力不可
                            Me.icmb_BaseKasan_m3.Enabled = False
                            '加算なしをicmb_BaseKasan_m3へ追加（なければ）
                            If Not Me.icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                                ' The m3 combo gets the same Text-only check before the Add, and
                                ' its Items are not searched.
                                Me.icmb_BaseKasan_m3.Items.Add("加算なし")
                            End If
                            ' Only row m3's slot is removed and cleared. Rows m1 and m2 keep their
                            ' lines and only receive new SEQ values.
                            Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                            ' Here no is 3, so this reads position 3. The other rows' slots are
                            ' touched only through the SEQ copies below.
                            If Not IsNothing(befDetailInfo) Then
                                '保持していた加算項目オブジェクトの削除
                                StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                    DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                    DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                    DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                End If

                                '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                    DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                    DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                    DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If
                                '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                    DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                    DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                End If
                                If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                    DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                End If

                                ' After this, the three positions can be in different states for
                                ' the same icmb_Code entry. For example, row m1 may still hold a
                                ' line, row m2 may have been emptied by an earlier reduction and
                                ' row m3 is emptied now.
                                baseUpDetailInfoList(no)(index) = Nothing
                            End If

                            '選択された加算内容に空欄を設定する。
                            Me.icmb_BaseKasan_m3.SelectedIndex = 1
                            ' Row m3 ends the same way as rows m1 and m2: index 1 selected, combo
                            ' disabled and four empty unit fields.
                            Me.inm_Hoken_BaseKasanTani_m3.Text = ""
                            Me.inm_Kouhi1_BaseKasanTani_m3.Text = ""
                            Me.inm_Kouhi2_BaseKasanTani_m3.Text = ""
                            Me.inm_Kouhi3_BaseKasanTani_m3.Text = ""
                    End Select
                    '食事費減算時に「ベース・処遇改善」の減算チェックをＯＮ
                    Me.checkSyoguksnFlag = True
                Else
                    ' Restore path, used for any meal category other than "3" or "4".
                    ' SelectedIndex 1 on the row's combo sends it to the saved-line branch. Any
                    ' other index builds a new line from the selected sub item.
                    Select Case no
                        ' Restore path for row m1. The branch is chosen from icmb_BaseKasan_m1's
                        ' own SelectedIndex, not from the changed combo. The same meal-category
                        ' change can therefore restore a saved line for one row and build a new
                        ' line for another.
                        Case 1
                            'm1：加速処遇改善
                            If Me.icmb_BaseKasan_m1.SelectedIndex = 1 Then
                                ' baseUpChangeInfo1 is the saved line put back for row m1. When it
                                ' is Nothing, the held line stays in the invoice, but "加算なし" is
                                ' still removed and the flag is still cleared.
                                If Not IsNothing(baseUpChangeInfo1) Then
                                    ' Repeated calls on this branch do not stack lines. On the
                                    ' first call the slot holds the old line, which is removed
                                    ' before baseUpChangeInfo1 is stored and added. On the next
                                    ' call the slot holds baseUpChangeInfo1 itself, which is
                                    ' removed and then added again, so the invoice keeps one copy.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    ' Any held line is removed and renumbered first, so this row
                                    ' does not leave both the old line and the restored line
                                    ' added.
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        ' This renumbering runs before baseUpChangeInfo1 is added.
                                        ' The SEQ values copied in this block are therefore read
                                        ' from lists that do not yet contain it.
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If

                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        ' Even on the saved-line branch, all three tkt positions
                                        ' are renumbered. The saved line itself is not renumbered
                                        ' here, since it is added only afterwards.
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If
                                    '選択された加算内容を設定する。
                                    baseUpDetailInfoList(no)(index) = baseUpChangeInfo1
                                    ' The slot is filled before AddDetailInfo, and both receive
                                    ' the same reference.
                                    StyleInvoice.AddDetailInfo(baseUpChangeInfo1, True)
                                End If
                                ' The build branch below never removes "加算なし". After a restore
                                ' that builds a new line, the entry stays in icmb_BaseKasan_m1's
                                ' list until a later index-1 restore reaches this statement.
                                Me.icmb_BaseKasan_m1.Items.Remove("加算なし")
                                ' Within this method, only the index-1 branch of each row sets
                                ' checkSyoguksnFlag back to False. The branch that builds a new
                                ' line sets it to True even though the meal category is not
                                ' reduced.
                                Me.checkSyoguksnFlag = False
                            Else
                                'サブコンボボックスから選択されている項目を設定する。
                                Dim newDetailInfo As New DetailInfo
                                ' If the row combo's selected entry has no CareService, no line is
                                ' added or removed, yet the flag is still set to True.
                                If icmb_BaseKasan_m1.SubItems.ContainsKey(Me.icmb_BaseKasan_m1.SelectedIndex) Then
                                    ' The CareService is read before any line is removed. If this
                                    ' DirectCast fails, the invoice and all held lists are
                                    ' unchanged, and the outer Catch passes the exception on.
                                    subCareService = DirectCast(icmb_BaseKasan_m1.SubItems(Me.icmb_BaseKasan_m1.SelectedIndex), CareService)
                                    If IsNothing(newDetailInfo) Then newDetailInfo = New DetailInfo
                                    ' The CareService object itself is stored on the line, and its
                                    ' kind code, item code and unitage are also copied out of it.
                                    ' The new line therefore carries the codes of the row combo's
                                    ' selection rather than those of the service chosen in
                                    ' icmb_Code.
                                    newDetailInfo.SetCareService(subCareService)
                                    newDetailInfo.SetServiceKindCode(subCareService.GetServiceKindCode)
                                    newDetailInfo.SetServiceItemCode(subCareService.GetServiceItemCode)
                                    newDetailInfo.SetUnitage(subCareService.GetUnitage)
                                    ' The new line always counts one unit of service, with service
                                    ' unitage equal to the unitage. For example, a CareService
                                    ' unitage of 30 gives count 1 and service unitage 30.
                                    newDetailInfo.SetServiceCount(1)
                                    newDetailInfo.SetServiceUnitage(subCareService.GetUnitage)

                                    ' The old held line is removed and renumbered before the new
                                    ' line is added. The SEQ values copied below are therefore
                                    ' read while the new line is not yet in the invoice.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    ' Worked order for a second build on row m1. The slot holds
                                    ' the object kept from the previous build, which is removed,
                                    ' and the holders are renumbered. The slot is cleared and
                                    ' newDetailInfo is added. The slot is then filled again only
                                    ' by the CalcBaseUpksn result.
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If


                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If

                                    '選択された加算内容を設定する。
                                    StyleInvoice.AddDetailInfo(newDetailInfo, True)
                                    ' The line added to the invoice is newDetailInfo, but the slot
                                    ' receives what CalcBaseUpksn returns. If StyleInvoice is not
                                    ' an OptionStyleInvoice (the DirectCast throws) or the
                                    ' calculation throws, the exception is dropped. In that case
                                    ' the slot stays Nothing while newDetailInfo stays in the
                                    ' invoice.
                                    Try
                                        ' Only this branch casts StyleInvoice. The reduced path
                                        ' and the index-1 restore use nothing but the list, add
                                        ' and remove calls. So only the build branch depends on
                                        ' StyleInvoice being an OptionStyleInvoice.
                                        Dim optStyleInvoice As OptionStyleInvoice = DirectCast(Me.StyleInvoice, OptionStyleInvoice)
                                        '保持していた加算項目を算定するインスタンス
                                        baseUpDetailInfoList(no)(index) = optStyleInvoice.CalcBaseUpksn(curTotalInfo, newDetailInfo)
                                    Catch ex As Exception
                                    End Try
                                    ' This receives the slot's value, which is Nothing whenever
                                    ' the calculation above failed.
                                    TurningExpenseCombination(DirectCast(baseUpDetailInfoList(no)(index), DetailInfo))
                                End If
                                '食事費減算時に「ベース・処遇改善」の減算チェックをＯＮ
                                Me.checkSyoguksnFlag = True
                            End If

                        ' Row m2 restore mirrors row m1, using icmb_BaseKasan_m2 and
                        ' baseUpChangeInfo2. The branch choice, the order of removal and addition,
                        ' and the flag values are the same.
                        Case 2
                            'm2：ベースアップ等加算Ⅰ
                            If Me.icmb_BaseKasan_m2.SelectedIndex = 1 Then
                                ' baseUpChangeInfo2 is the saved line for row m2. If it is
                                ' Nothing, only the item removal and the flag reset below take
                                ' effect.
                                If Not IsNothing(baseUpChangeInfo2) Then
                                    ' When the slot already holds baseUpChangeInfo2 from an
                                    ' earlier call, that same object is removed here and added
                                    ' back below. The invoice therefore ends with one copy of it.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If


                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If

                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If

                                    '選択された加算内容を設定する。
                                    baseUpDetailInfoList(no)(index) = baseUpChangeInfo2
                                    ' The slot is filled before this call. If AddDetailInfo
                                    ' throws, the slot already names baseUpChangeInfo2 while the
                                    ' outer Catch throws the exception on.
                                    StyleInvoice.AddDetailInfo(baseUpChangeInfo2, True)
                                End If

                                ' Neither branch of the row m2 restore sets
                                ' icmb_BaseKasan_m2.Enabled. A combo disabled by an earlier
                                ' reduction stays disabled after this.
                                Me.icmb_BaseKasan_m2.Items.Remove("加算なし")
                                ' checkSyoguksnFlag is one flag shared by all three rows. Clearing
                                ' it here for row m2 also clears a True left by an earlier
                                ' reduced-path call for row m1 or row m3.
                                Me.checkSyoguksnFlag = False
                            Else
                                'サブコンボボックスから選択されている項目を設定する。
                                Dim newDetailInfo As New DetailInfo
                                ' The same build, removal and calculation steps as row m1 apply,
                                ' using icmb_BaseKasan_m2's selection.
                                If icmb_BaseKasan_m2.SubItems.ContainsKey(Me.icmb_BaseKasan_m2.SelectedIndex) Then
                                    ' From here on, subCareService holds the row m2 combo's
                                    ' CareService. The meal-category CareService read at the start
                                    ' is no longer referenced.
                                    subCareService = DirectCast(icmb_BaseKasan_m2.SubItems(Me.icmb_BaseKasan_m2.SelectedIndex), CareService)
                                    If IsNothing(newDetailInfo) Then newDetailInfo = New DetailInfo
                                    newDetailInfo.SetCareService(subCareService)
                                    newDetailInfo.SetServiceKindCode(subCareService.GetServiceKindCode)
                                    newDetailInfo.SetServiceItemCode(subCareService.GetServiceItemCode)
                                    newDetailInfo.SetUnitage(subCareService.GetUnitage)
                                    ' No value from the unit fields on screen enters the line.
                                    ' Count, unitage and service unitage come only from the
                                    ' CareService and the constant 1.
                                    newDetailInfo.SetServiceCount(1)
                                    newDetailInfo.SetServiceUnitage(subCareService.GetUnitage)

                                    ' If the slot was emptied by an earlier reduction, this block
                                    ' is skipped. newDetailInfo is then simply added next to
                                    ' whatever the invoice already holds.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If


                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        ' Clearing here means that if the calculation below fails,
                                        ' the slot stays Nothing. It does not go on naming the
                                        ' line just removed from the invoice.
                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If

                                    '選択された加算内容を設定する。
                                    StyleInvoice.AddDetailInfo(newDetailInfo, True)
                                    Try
                                        ' If this cast fails, newDetailInfo is already in the
                                        ' invoice, and the old held line has already been removed
                                        ' and renumbered. Only the slot assignment is lost.
                                        Dim optStyleInvoice As OptionStyleInvoice = DirectCast(Me.StyleInvoice, OptionStyleInvoice)
                                        '保持していた加算項目を算定するインスタンス
                                        baseUpDetailInfoList(no)(index) = optStyleInvoice.CalcBaseUpksn(curTotalInfo, newDetailInfo)
                                    Catch ex As Exception
                                    End Try
                                    ' The call follows the slot assignment. It receives the
                                    ' CalcBaseUpksn result rather than newDetailInfo, unless the
                                    ' calculation returned that same object.
                                    TurningExpenseCombination(DirectCast(baseUpDetailInfoList(no)(index), DetailInfo))
                                End If
                                '食事費減算時に「ベース・処遇改善」の減算チェックをＯＮ
                                Me.checkSyoguksnFlag = True
                            End If

                        ' Row m3 restore mirrors rows m1 and m2, using icmb_BaseKasan_m3 and
                        ' baseUpChangeInfo3.
                        Case 3
                            'm3：ベースアップ等加算Ⅱ
                            If Me.icmb_BaseKasan_m3.SelectedIndex = 1 Then
                                ' baseUpChangeInfo3 is the saved line for row m3. If it is
                                ' Nothing, only the item removal and the flag reset below take
                                ' effect.
                                If Not IsNothing(baseUpChangeInfo3) Then
                                    ' Repeated index-1 restores for row m3 remove and re-add
                                    ' baseUpChangeInfo3 each time. For example, three calls in a
                                    ' row still leave one copy in the invoice, with the slot
                                    ' pointing at it.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If


                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If

                                    '選択された加算内容を設定する。
                                    baseUpDetailInfoList(no)(index) = baseUpChangeInfo3
                                    ' As for rows m1 and m2, the saved line is the same reference
                                    ' in the slot and in the invoice. A later removal through the
                                    ' slot therefore takes out exactly this object.
                                    StyleInvoice.AddDetailInfo(baseUpChangeInfo3, True)
                                End If

                                ' The string removed here is the same literal that the reduced
                                ' path adds. The two must be spelled identically for this removal
                                ' to find the entry.
                                Me.icmb_BaseKasan_m3.Items.Remove("加算なし")
                                ' All three rows share this flag. Its value after a call depends
                                ' only on the branch that call took, whichever row it concerns.
                                Me.checkSyoguksnFlag = False
                            Else
                                'サブコンボボックスから選択されている項目を設定する。
                                Dim newDetailInfo As New DetailInfo
                                ' The same build, removal and calculation steps as row m1 apply,
                                ' using icmb_BaseKasan_m3's selection.
                                If icmb_BaseKasan_m3.SubItems.ContainsKey(Me.icmb_BaseKasan_m3.SelectedIndex) Then
                                    ' This DirectCast needs a CareService in icmb_BaseKasan_m3's
                                    ' SubItems at its SelectedIndex. Any other type throws before
                                    ' the held line is touched.
                                    subCareService = DirectCast(icmb_BaseKasan_m3.SubItems(Me.icmb_BaseKasan_m3.SelectedIndex), CareService)
                                    If IsNothing(newDetailInfo) Then newDetailInfo = New DetailInfo
                                    newDetailInfo.SetCareService(subCareService)
                                    newDetailInfo.SetServiceKindCode(subCareService.GetServiceKindCode)
                                    newDetailInfo.SetServiceItemCode(subCareService.GetServiceItemCode)
                                    newDetailInfo.SetUnitage(subCareService.GetUnitage)
                                    ' A CareService unitage of 0 still produces a line, with
                                    ' unitage 0, count 1 and service unitage 0. Nothing in this
                                    ' branch skips a zero-unit selection.
                                    newDetailInfo.SetServiceCount(1)
                                    newDetailInfo.SetServiceUnitage(subCareService.GetUnitage)

                                    ' Here no is 3, so only position 3 is removed and cleared.
                                    ' Rows m1 and m2 only receive new SEQ values.
                                    Dim befDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no)(index), DetailInfo)
                                    If Not IsNothing(befDetailInfo) Then
                                        '保持していた加算項目オブジェクトの削除
                                        StyleInvoice.RemoveDetailInfo(befDetailInfo)
                                        '削除した加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に現在選択されている加算項目に設定する。
                                        Dim befDetailInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                        Dim befDetailInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                        Dim befDetailInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                        If Not IsNothing(befDetailInfoList1(index)) AndAlso Not IsNothing(baseUpDetailInfoList(1)(index)) Then
                                            DirectCast(baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2(index)) AndAlso Not IsNothing(baseUpDetailInfoList(2)(index)) Then
                                            DirectCast(baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3(index)) AndAlso Not IsNothing(baseUpDetailInfoList(3)(index)) Then
                                            DirectCast(baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3(index), DetailInfo).GetDetailSeq)
                                        End If


                                        '保持していた加算項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim befDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                        Dim befDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                        Dim befDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                        If Not IsNothing(befDetailInfoList1_2(index)) AndAlso Not IsNothing(detailInfoList(1)(index)) Then
                                            DirectCast(detailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList2_2(index)) AndAlso Not IsNothing(detailInfoList(2)(index)) Then
                                            DirectCast(detailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(befDetailInfoList3_2(index)) AndAlso Not IsNothing(detailInfoList(3)(index)) Then
                                            DirectCast(detailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(befDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        '保持していたサービス項目より一つ順番の若い加算項目の詳細SEQを処遇改善に設定する。
                                        Dim tktBefDetailInfoList1_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                        Dim tktBefDetailInfoList2_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                        Dim tktBefDetailInfoList3_2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                        If Not IsNothing(tktBefDetailInfoList1_2(index)) AndAlso Not IsNothing(tktDetailInfoList(1)(index)) Then
                                            DirectCast(tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList1_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList2_2(index)) AndAlso Not IsNothing(tktDetailInfoList(2)(index)) Then
                                            DirectCast(tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList2_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        If Not IsNothing(tktBefDetailInfoList3_2(index)) AndAlso Not IsNothing(tktDetailInfoList(3)(index)) Then
                                            DirectCast(tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(DirectCast(tktBefDetailInfoList3_2(index), DetailInfo).GetDetailSeq)
                                        End If
                                        baseUpDetailInfoList(no)(index) = Nothing
                                    End If

                                    '選択された加算内容を設定する。
                                    StyleInvoice.AddDetailInfo(newDetailInfo, True)
                                    Try
                                        ' The inner Try covers only the cast and the calculation.
                                        ' Exceptions from the removal and from AddDetailInfo above
                                        ' are outside it and reach the outer Catch.
                                        Dim optStyleInvoice As OptionStyleInvoice = DirectCast(Me.StyleInvoice, OptionStyleInvoice)
                                        '保持していた加算項目を算定するインスタンス
                                        baseUpDetailInfoList(no)(index) = optStyleInvoice.CalcBaseUpksn(curTotalInfo, newDetailInfo)
                                    Catch ex As Exception
                                    End Try
                                    ' SetBaseUpksnTani is called only after the Select ends. It
                                    ' therefore runs after the slot has been written here, or left
                                    ' Nothing by a failed calculation.
                                    TurningExpenseCombination(DirectCast(baseUpDetailInfoList(no)(index), DetailInfo))
                                End If
                                '食事費減算時に「ベース・処遇改善」の減算チェックをＯＮ
                                Me.checkSyoguksnFlag = True
                            End If
                    End Select
                    ' This runs on the restore path only, for every value of no, even when no line
                    ' was changed. The reduced path and the early return do not call it.
                    Me.SetBaseUpksnTani(index)
                End If
            End If
        Catch ex As Exception
            ' Throw ex rethrows the same exception object, but in .NET it restarts the stack trace
            ' at this statement. Callers therefore see this method as the origin, not the call
            ' inside the Try that failed.
            Throw ex
        End Try
    End Sub
#End Region

End Class
End Namespace
