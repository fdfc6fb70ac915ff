Imports Utility = Business.Utility

Imports Business
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Invoice.DAO

Imports Business.Ledger.MUser
Imports Business.Ledger.MUser.DAO
Imports Business.Ledger.MUser.TO

Imports Business.Ledger.MInsurance
Imports Business.Ledger.MInsurance.DAO
Imports Business.Ledger.MInsurance.TO

Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.DAO
Imports Business.Ledger.MOffice.TO

Imports Business.Master
Imports Business.Master.DAO
Imports Business.Master.TO

Imports CustomControl
Imports Business.Sender
Imports Business.Shr.TO

Imports Business.ControlMaster.TO
Imports Business.ControlMaster.DAO
Imports Business.ControlMaster.MDC.TO
Imports Business.ControlMaster.MDC.DAO

Imports Business.Logic.Invoice
Imports Business.Shr

Imports UI.Invoice.Shr
Imports Business.Print

Namespace UI.Invoice

    ''' <summary>
    ''' 集計施設用 UserControl クラス
    ''' </summary>
    ''' <remarks></remarks>
    Partial Public Class SyukeiShisetsuControl
        Inherits UserControl
        Implements Invoice.IInvoiceDataOperation

#Region "SetList関連メソッド"

        ''' <summary>
        ''' 特定処遇改善加算（Ⅰ）の加算率関連処理
        ''' </summary>
        ''' <param name="no"></param>
        ''' <param name="comboBox"></param>
        ''' <remarks></remarks>
        Private Sub SyoguksnToTktSyoguksnChanged(no As Integer, ByVal comboBox As CustomControl.CustomComboBox)
            ' Handles a change of the basic improvement tier for bonus row no, which must be 1, 2
            ' or 3. Depending on the new tier it zeroes the row's unit fields, forces the row to
            ' no bonus, restores the saved bonus line, or builds and recalculates a new one. Any
            ' exception goes back to the caller.
            Try
                ' icmb_Code must have a selection. idx picks the entry in totalInfoList and in
                ' every per-row detail list, so -1 or an index past the end of any list throws,
                ' and the exception is rethrown below.
                Dim idx As Integer = icmb_Code.SelectedIndex

                '★☆現在開いているOfficeのビジネス情報を取得
                Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()
                '★☆現在の選択indexに応じたtotalInfoListを取得
                Dim totalInfo As TotalInfo = DirectCast(Me.totalInfoList(idx), TotalInfo)
                ' CareServiceChabged is reused. It first holds the basic tier read from comboBox.
                ' In the recalculation branch it is overwritten with the bonus service chosen in
                ' the row's own combo. Once the syoguksn code has been read, the method uses the
                ' basic tier object for nothing else.
                Dim CareServiceChabged As CareService = Nothing
                'デフォルトの加算率ロジック対応
                Dim detailTktInfo1 As DetailInfo = DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo)
                ' These casts, with row 1's just above, run before anything changes. An idx
                ' outside a row list, or a slot holding something that is not a DetailInfo, raises
                ' here, so the invoice and the combos are still untouched when the exception
                ' reaches the caller. A slot that is Nothing casts to Nothing without error.
                Dim detailTktInfo2 As DetailInfo = DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo)
                ' Rows are looked up at outer positions 1, 2 and 3, the same numbers passed as no.
                ' Position 0 of tktDetailInfoList is never read by this method, yet the outer list
                ' must reach position 3.
                Dim detailTktInfo3 As DetailInfo = DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo)

                '★☆サービス種類名称変更施設を格納(変数 ofs AS OfficeService)
                Dim ofs As OfficeService = basicInfo.GetOffice.GetOfficeService(totalInfo.GetServiceKindCode, basicInfo.GetServiceYmm)
                '★☆0.サービス種類名称変更施設「事業所」サービス情報マスタ情報．支給対象年月:servieYmm<=201909の場合は、下処理を行わない

                If basicInfo.GetServiceYmm > "201909" Then
                    ' Only office services flagged IsTokuteiSyogukaizen take part. For any other
                    ' office the bonus rows are left as they are.
                    If ofs.IsTokuteiSyogukaizen Then

                        ' A selection with no CareService in SubItems counts as having no basic
                        ' tier. This path removes no bonus line; it only zeroes the row's unit
                        ' fields.
                        If comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) = False Then
                            '削除処理
                            Select Case no

                                ' In this no-tier path nothing else changes. The row's combo keeps
                                ' its lock state and selection, its slot in tktDetailInfoList
                                ' keeps its line, checkSyoguksnFlag keeps its value and
                                ' SetTktSyoguksnTani is not called. A no outside 1 to 3 matches no
                                ' case and changes nothing.
                                Case 1
                                    ' Only fields that already hold text become "0". Blank fields
                                    ' stay blank, so a funding column that was never filled does
                                    ' not start showing zero units.
                                    If Not String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani_m1.Text) Then
                                        ' A field showing "30" becomes "0", and a field showing ""
                                        ' stays "". The text is replaced, not parsed, so any
                                        ' non-empty content, even a single space, is overwritten
                                        ' with "0".
                                        Me.inm_Hoken_TktKasanTani_m1.Text = "0"
                                    End If
                                    ' Each funding column is tested on its own. A row with
                                    ' insurance "30" and first public funding "" ends with "0" and
                                    ' "".
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi1_TktKasanTani_m1.Text) Then
                                        Me.inm_Kouhi1_TktKasanTani_m1.Text = "0"
                                    End If
                                    ' The second public funding column follows the same per-field
                                    ' rule, and its result does not depend on what the insurance
                                    ' or first column held.
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi2_TktKasanTani_m1.Text) Then
                                        Me.inm_Kouhi2_TktKasanTani_m1.Text = "0"
                                    End If
                                    ' The third public funding column is the last of row 1's four
                                    ' fields. After it the Select ends, and no other row or combo
                                    ' is touched on this path.
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi3_TktKasanTani_m1.Text) Then
                                        Me.inm_Kouhi3_TktKasanTani_m1.Text = "0"
                                    End If


                                ' Row 2 follows the same rule as row 1: only non-blank unit fields
                                ' are set to "0".
                                Case 2
                                    ' Only the _m2 controls are touched here. Rows 1 and 3 keep
                                    ' whatever they show.
                                    If Not String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani_m2.Text) Then
                                        Me.inm_Hoken_TktKasanTani_m2.Text = "0"
                                    End If
                                    ' A first public funding field on row 2 showing "12" becomes
                                    ' "0" whether or not the insurance field beside it was blank.
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi1_TktKasanTani_m2.Text) Then
                                        Me.inm_Kouhi1_TktKasanTani_m2.Text = "0"
                                    End If
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi2_TktKasanTani_m2.Text) Then
                                        Me.inm_Kouhi2_TktKasanTani_m2.Text = "0"
                                    End If
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi3_TktKasanTani_m2.Text) Then
                                        Me.inm_Kouhi3_TktKasanTani_m2.Text = "0"
                                    End If

                                ' Row 3 follows the same rule as row 1: only non-blank unit fields
                                ' are set to "0".
                                Case 3
                                    ' Only the _m3 controls are touched. The four fields go in the
                                    ' same order as the other rows, insurance first, but no
                                    ' field's result depends on another.
                                    If Not String.IsNullOrEmpty(Me.inm_Hoken_TktKasanTani_m3.Text) Then
                                        Me.inm_Hoken_TktKasanTani_m3.Text = "0"
                                    End If
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi1_TktKasanTani_m3.Text) Then
                                        Me.inm_Kouhi1_TktKasanTani_m3.Text = "0"
                                    End If
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi2_TktKasanTani_m3.Text) Then
                                        Me.inm_Kouhi2_TktKasanTani_m3.Text = "0"
                                    End If
                                    If Not String.IsNullOrEmpty(Me.inm_Kouhi3_TktKasanTani_m3.Text) Then
                                        Me.inm_Kouhi3_TktKasanTani_m3.Text = "0"
                                    End If

                            End Select

                        Else

                            ' The selected basic tier's CareService decides the branch through the
                            ' syoguksn code of its search configuration.
                            CareServiceChabged = DirectCast(comboBox.SubItems(comboBox.SelectedIndex), CareService)
                            ' GetSearchConfiguration must return an object here, because
                            ' GetSyoguksn is called on it without a check. The code is compared as
                            ' text, so only the exact strings "3" and "4" take the force branch.
                            ' "2", "" or "03" all go to the restore or recalculate branch.
                            Dim syoguksn As String = CareServiceChabged.GetSearchConfiguration.GetSyoguksn

                            ' A syoguksn of "3" or "4" forces the bonus row to no bonus and locks
                            ' its combo. Any other code goes to the Else branch, which restores or
                            ' recalculates the row.
                            If syoguksn = "3" OrElse syoguksn = "4" Then
                                '①.サービス種類名称変更後 処遇改善加算の選択対象の場合
                                '抽出キー値．処遇改善段階 <> {（２）または（３）}の場合

                                Select Case no

                                    '処遇改善区分１が選択された場合
                                    Case 1
                                        '新加算ロジック対応
                                        Me.icmb_TktKasan_m1.Enabled = False
                                        ' Index 2 is the position this method treats as 加算なし. It
                                        ' forces the row there below, and the restore branch tests
                                        ' for it. The 加算なし entry is added only when the row is not
                                        ' already at index 2.
                                        If Me.icmb_TktKasan_m1.SelectedIndex <> 2 Then
                                            ' When the combo's list is not sorted, Add puts the
                                            ' entry at the end, so it sits at index 2 only if the
                                            ' combo held exactly two entries beforehand. The
                                            ' SelectedIndex = 2 below relies on that position.
                                            ' Skipping the add when the row is already at index 2
                                            ' keeps a repeated forced call from appending another
                                            ' copy.
                                            Me.icmb_TktKasan_m1.Items.Add("加算なし")
                                        End If
                                        ' The slot holds the row's current bonus line, if it has
                                        ' one. When the slot is empty nothing is withdrawn, and
                                        ' only the combo and the unit fields are reset.
                                        Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                        ' A row that never had a bonus line, or that an earlier
                                        ' call already forced, has Nothing here and skips the
                                        ' withdrawal.
                                        If Not IsNothing(tktInfo) Then
                                            ' Removing a line renumbers the remaining lines, so
                                            ' the sequence lookups below must come after this
                                            ' call. Reading the lists before it would copy the
                                            ' numbers from before the removal into the cached
                                            ' entries.
                                            StyleInvoice.RemoveDetailInfo(tktInfo)

                                            ' The three row lists are read again from StyleInvoice
                                            ' after the removal. Each cached entry in
                                            ' tktDetailInfoList at idx takes the detail seq of the
                                            ' StyleInvoice entry at the same position, for rows 1
                                            ' to 3, so the control's entries carry the new
                                            ' numbering. A pair is skipped when either side is
                                            ' Nothing, and every list must hold at least idx + 1
                                            ' entries.
                                            Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            ' Each call asks StyleInvoice for the current list of
                                            ' one row, by row number 1 to 3. Each list is indexed
                                            ' with the same idx used for totalInfoList.
                                            Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            ' The row being forced still holds tktInfo in its slot
                                            ' at this point, so the removed line can itself take a
                                            ' seq here. The slot drops that line right after. Only
                                            ' the seq is copied, and the cached objects stay the
                                            ' ones the control already holds.
                                            If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                ' DirectCast needs the StyleInvoice entry at idx to
                                                ' be a DetailInfo. An entry of any other type raises
                                                ' InvalidCastException.
                                                DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            ' For example, if StyleInvoice's row 2 list now holds
                                            ' a line with seq 5 at idx, the control's cached row 2
                                            ' line at idx is set to seq 5, whatever seq it held
                                            ' before.
                                            If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            ' Row 3's pair is checked on its own, so a Nothing in
                                            ' row 2's pair does not stop this one.
                                            If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            '加算情報を取得（処遇率）
                                            Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            ' The rate lines kept in detailInfoList are realigned
                                            ' by the same position-for-position copy, even though
                                            ' the withdrawn line came from tktDetailInfoList. All
                                            ' three families are realigned after every withdrawal
                                            ' in this method.
                                            Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            ' A rate line is realigned only when StyleInvoice and
                                            ' detailInfoList both hold an entry for that row at
                                            ' idx.
                                            If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                ' Realigning a rate line changes only its seq. Its
                                                ' unitage and other values stay as the cache held
                                                ' them.
                                                DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            '加算情報を取得（処遇単位/回）
                                            Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            ' The per-unit lines in baseUpDetailInfoList form the
                                            ' third family. These reads complete the nine list
                                            ' lookups made after each withdrawal.
                                            Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            ' With nine independent pairs, any mix of filled and
                                            ' empty slots is allowed, and only pairs where both
                                            ' sides exist are changed.
                                            If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                ' Each per-unit pair reads its own row's list, row 1
                                                ' from list 1 and so on, so no pair copies a seq
                                                ' across rows.
                                                DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The slot is cleared so the row no longer points at
                                            ' the removed line. Later calls test this slot to
                                            ' decide whether there is a line to withdraw.
                                            Me.tktDetailInfoList(no)(idx) = Nothing
                                        End If
                                        ' The unit fields are emptied, not zeroed, because a row
                                        ' forced to no bonus has no units to show.
                                        Me.icmb_TktKasan_m1.SelectedIndex = 2
                                        ' All four fields end empty, including ones that were
                                        ' already blank. The no-tier path differs, writing "0"
                                        ' only into fields that were not blank.
                                        Me.inm_Hoken_TktKasanTani_m1.Text = ""
                                        Me.inm_Kouhi1_TktKasanTani_m1.Text = ""
                                        Me.inm_Kouhi2_TktKasanTani_m1.Text = ""
                                        Me.inm_Kouhi3_TktKasanTani_m1.Text = ""

                                    '処遇改善区分２が選択された場合
                                    Case 2
                                        '新加算ロジック対応
                                        Me.icmb_TktKasan_m2.Enabled = False
                                        ' Row 2 gets the 加算なし entry only when it is not already at
                                        ' index 2, as row 1 does.
                                        If Me.icmb_TktKasan_m2.SelectedIndex <> 2 Then
                                            ' Row 2's combo takes the same conditional extra
                                            ' entry, and its index 2 rests on the same
                                            ' two-entries-beforehand condition.
                                            Me.icmb_TktKasan_m2.Items.Add("加算なし")
                                        End If
                                        ' Row 2 reads its slot through tktDetailInfoList(no),
                                        ' which is position 2 here, the slot detailTktInfo2 was
                                        ' read from at the start.
                                        Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                        ' Unlike rows 1 and 3, these three list variables are
                                        ' declared outside the If. They are only assigned and read
                                        ' inside it.
                                        Dim tktInfoList1 As IList
                                        Dim tktInfoList2 As IList
                                        Dim tktInfoList3 As IList
                                        ' When row 2 has a bonus line, it is withdrawn and every
                                        ' cached entry is renumbered, in the same order as for row
                                        ' 1.
                                        If Not IsNothing(tktInfo) Then
                                            ' Row 2's line leaves the invoice through the same
                                            ' call used for rows 1 and 3, before any list is read
                                            ' again.
                                            StyleInvoice.RemoveDetailInfo(tktInfo)

                                            ' These assignments fill the variables declared above
                                            ' rather than new locals, and the lists they receive
                                            ' are the ones read after the removal.
                                            tktInfoList1 = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            tktInfoList2 = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            tktInfoList3 = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            '加算情報を取得（処遇率）
                                            Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            ' Rate lines for all three rows are realigned, even
                                            ' though only row 2's bonus line was withdrawn.
                                            Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            '加算情報を取得（処遇単位/回）
                                            Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            ' The per-unit family is realigned last, in the same
                                            ' order used by every withdrawal in this method.
                                            Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The slot is cleared after the renumbering so row 2
                                            ' no longer points at the removed line.
                                            Me.tktDetailInfoList(no)(idx) = Nothing
                                        End If

                                        '選択内容を加算なしに戻す
                                        Me.icmb_TktKasan_m2.SelectedIndex = 2
                                        ' With row 2 forced to no bonus, its unit fields are
                                        ' emptied rather than zeroed.
                                        Me.inm_Hoken_TktKasanTani_m2.Text = ""
                                        ' Row 2's fields are emptied after the combo moves to
                                        ' index 2, in the same order as rows 1 and 3.
                                        Me.inm_Kouhi1_TktKasanTani_m2.Text = ""
                                        Me.inm_Kouhi2_TktKasanTani_m2.Text = ""
                                        Me.inm_Kouhi3_TktKasanTani_m2.Text = ""

                                    '処遇改善区分３が選択された場合
                                    Case 3
                                        '新加算ロジック対応
                                        Me.icmb_TktKasan_m3.Enabled = False
                                        ' Row 3 gets the 加算なし entry only when it is not already at
                                        ' index 2, as row 1 does.
                                        If Me.icmb_TktKasan_m3.SelectedIndex <> 2 Then
                                            ' Row 3's combo takes the same conditional extra
                                            ' entry, and its index 2 rests on the same
                                            ' two-entries-beforehand condition.
                                            Me.icmb_TktKasan_m3.Items.Add("加算なし")
                                        End If
                                        ' Row 3's slot is read after the combo has been locked but
                                        ' before any line leaves the invoice.
                                        Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                        ' When row 3 has a bonus line, it is withdrawn and every
                                        ' cached entry is renumbered, in the same order as for row
                                        ' 1.
                                        If Not IsNothing(tktInfo) Then
                                            ' Row 3's line is withdrawn through the same call, and
                                            ' the caches are then realigned in the same order:
                                            ' special bonus, then rate, then per-unit.
                                            StyleInvoice.RemoveDetailInfo(tktInfo)

                                            Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                            Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                            Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                            If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            '加算情報を取得（処遇率）
                                            Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                            Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                            Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                            If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            '加算情報を取得（処遇単位/回）
                                            Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                            Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                            Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                            If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                            End If
                                            If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                            End If

                                            ' The slot is cleared after the renumbering so row 3
                                            ' no longer points at the removed line.
                                            Me.tktDetailInfoList(no)(idx) = Nothing
                                        End If
                                        ' With row 3 forced to no bonus, its unit fields are
                                        ' emptied rather than zeroed.
                                        Me.icmb_TktKasan_m3.SelectedIndex = 2
                                        ' Row 3 ends with an empty slot, index 2 selected, a
                                        ' locked combo and four empty fields. The restore branch
                                        ' later recognises this state through SelectedIndex = 2.
                                        Me.inm_Hoken_TktKasanTani_m3.Text = ""
                                        Me.inm_Kouhi1_TktKasanTani_m3.Text = ""
                                        Me.inm_Kouhi2_TktKasanTani_m3.Text = ""
                                        Me.inm_Kouhi3_TktKasanTani_m3.Text = ""
                                End Select

                                ' The flag is set True whenever a row is forced to no bonus or
                                ' recalculated. It is set False only on the restore path, where
                                ' the row was at index 2.
                                checkSyoguksnFlag = True

                            Else
                                '加算情報を更新する
                                '処遇改善区分が選択されたデータになった場合
                                Select Case no
                                    ' In this branch a no outside 1 to 3 changes no row and leaves
                                    ' checkSyoguksnFlag as it was, yet SetTktSyoguksnTani(idx)
                                    ' still runs after the Select. The force branch differs,
                                    ' setting the flag True even for such a no.
                                    Case 1
                                        '処遇改善区分１が選択された場合
                                        If Me.icmb_TktKasan_m1.SelectedIndex = 2 Then
                                            ' Here index 2 means the row was forced to 加算なし. The
                                            ' row is unlocked, its earlier bonus line and
                                            ' selection are brought back, and the 加算なし entry is
                                            ' dropped again.
                                            Me.icmb_TktKasan_m1.Enabled = True

                                            ' tktChangeInfo1 holds the line to bring back. Without
                                            ' one, the row's current line stays on the invoice and
                                            ' only the combo is restored.
                                            If Not IsNothing(Me.tktChangeInfo1) Then
                                                ' Right after the force branch has run for this row
                                                ' the slot is Nothing. In that case the withdrawal
                                                ' below is skipped, and only the saved line goes
                                                ' back.
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)

                                                If Not IsNothing(tktInfo) Then
                                                    ' The current line is withdrawn and the cached
                                                    ' entries renumbered before the saved line goes
                                                    ' back, so the row does not end up with two bonus
                                                    ' lines.
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' The lists are read after the removal and before
                                                    ' the saved line is added, so none of the seqs
                                                    ' copied here come from the saved line.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    ' The row being restored still holds tktInfo here,
                                                    ' so it can take a seq from its position before the
                                                    ' slot is emptied below.
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    ' Rate and per-unit caches are realigned here as
                                                    ' well, so after a restore that withdrew a line, all
                                                    ' three families carry seqs copied from StyleInvoice
                                                    ' at idx.
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is emptied and then refilled at once with
                                                    ' tktChangeInfo1, so after this block it never
                                                    ' refers to the withdrawn line.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If

                                                ' The saved line takes the row's slot and goes back
                                                ' onto the invoice, replacing the line just
                                                ' withdrawn.
                                                Me.tktDetailInfoList(no)(idx) = Me.tktChangeInfo1
                                                ' tktChangeInfo1 is not cleared after it goes back,
                                                ' so it is still set for any later restore of row 1.
                                                ' It is added after the caches were realigned, so no
                                                ' seq is copied from it in this call.
                                                StyleInvoice.AddDetailInfo(Me.tktChangeInfo1, True)
                                            End If

                                            '選択内容を変更前に戻す
                                            If Me.tktChangeIdx1 <> -1 AndAlso Me.icmb_TktKasan_m1.Text.Equals("加算なし") Then
                                                ' A tktChangeIdx1 of -1 means no selection was
                                                ' saved. The combo then stays on 加算なし until that
                                                ' entry is removed below. Text is compared exactly
                                                ' with "加算なし", so the selection is restored only
                                                ' while that entry is the one shown.
                                                Me.icmb_TktKasan_m1.SelectedIndex = Me.tktChangeIdx1
                                            End If

                                            '加算なしを選択肢から削除
                                            Me.icmb_TktKasan_m1.Items.Remove("加算なし")
                                            ' False marks row 1 as restored. The recalculation
                                            ' path and every forced path set True instead.
                                            checkSyoguksnFlag = False
                                            '処遇改善区分１が選択されなかった場合
                                        Else
                                            ' Any selection other than index 2 recalculates the
                                            ' row. A new line is built from the chosen bonus
                                            ' CareService with a count of 1, so its service units
                                            ' equal its unit value: a unitage of 30 gives 30.
                                            Dim detailSyo As New DetailInfo
                                            ' When the chosen entry has no CareService, nothing is
                                            ' added or removed, but the flag below is still set
                                            ' True.
                                            If Me.icmb_TktKasan_m1.SubItems.ContainsKey(Me.icmb_TktKasan_m1.SelectedIndex) = True Then
                                                ' This overwrites the basic tier held since the
                                                ' start with the bonus service chosen in row 1's
                                                ' combo, found by its selected index.
                                                CareServiceChabged = DirectCast(Me.icmb_TktKasan_m1.SubItems(Me.icmb_TktKasan_m1.SelectedIndex), CareService)

                                                If IsNothing(detailSyo) Then
                                                    detailSyo = New DetailInfo
                                                End If
                                                detailSyo.SetCareService(CareServiceChabged)
                                                ' The kind and item codes come from the chosen bonus
                                                ' service, not from totalInfo, so the new line
                                                ' carries the bonus service's own codes.
                                                detailSyo.SetServiceKindCode(CareServiceChabged.GetServiceKindCode)
                                                detailSyo.SetServiceItemCode(CareServiceChabged.GetServiceItemCode)
                                                detailSyo.SetUnitage(CareServiceChabged.GetUnitage)
                                                detailSyo.SetServiceCount(1)
                                                detailSyo.SetServiceUnitage(CareServiceChabged.GetUnitage)

                                                ' The row's previous bonus line is withdrawn before
                                                ' the new one is added, so the old and new lines are
                                                ' never both on the invoice.
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                                ' The old line is looked up only after detailSyo is
                                                ' fully built. It is withdrawn before detailSyo is
                                                ' added.
                                                If Not IsNothing(tktInfo) Then
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' These lists reflect the invoice after the old line
                                                    ' left and before detailSyo joins, so no cache takes
                                                    ' its seq from detailSyo here.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    ' The row being recalculated still holds its old
                                                    ' line here. Any seq that line takes is dropped when
                                                    ' the slot is cleared below.
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    ' The rate family is realigned on this path too,
                                                    ' because every withdrawal in the method is followed
                                                    ' by all nine realignments.
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' From here until CalcTktSyoguksn returns, the slot
                                                    ' is Nothing. If AddDetailInfo raises, the slot
                                                    ' stays empty while the old line is already off the
                                                    ' invoice.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If

                                                ' The new line is already on the invoice when
                                                ' CalcTktSyoguksn runs on it together with
                                                ' totalInfo.
                                                StyleInvoice.AddDetailInfo(detailSyo, True)

                                                ' 処遇改善加算詳細情報を取得する
                                                Try
                                                    '抽出キー値．処遇改善段階 <> {（２）または（３）}の場合加算金の抑え込みの計算も行う
                                                    Me.tktDetailInfoList(no)(idx) = DirectCast(StyleInvoice, OptionStyleInvoice).CalcTktSyoguksn(totalInfo, detailSyo)
                                                Catch ex As Exception
                                                    ' Throw without an operand passes the same exception
                                                    ' on with its stack trace intact, and the outer
                                                    ' handler then rethrows it.
                                                    Me.tktDetailInfoList(no)(idx) = detailSyo
                                                    Throw
                                                End Try
                                                ' Any exception from CalcTktSyoguksn, or from the
                                                ' cast to OptionStyleInvoice, leaves the slot on
                                                ' detailSyo, which is already on the invoice, and is
                                                ' passed on to the caller.
                                                ' On success the slot holds whatever CalcTktSyoguksn
                                                ' returns, which is not necessarily detailSyo
                                                ' itself.
                                                TurningExpenseCombination(DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo))
                                            End If
                                            ' True is set even when the chosen entry had no
                                            ' CareService and nothing was added. Only the restore
                                            ' path sets False.
                                            checkSyoguksnFlag = True
                                        End If
                                    ' Row 2 follows row 1's two branches. Index 2 restores from
                                    ' tktChangeInfo2 and tktChangeIdx2, and any other index
                                    ' recalculates from icmb_TktKasan_m2.
                                    Case 2
                                        '処遇改善区分２が選択された場合
                                        If Me.icmb_TktKasan_m2.SelectedIndex = 2 Then
                                            ' Row 2 at index 2 is treated as forced to 加算なし. It is
                                            ' unlocked and its saved line and selection are
                                            ' brought back.
                                            Me.icmb_TktKasan_m2.Enabled = True

                                            ' tktChangeInfo2 holds row 2's line to bring back.
                                            ' Without one, the current line stays on the invoice.
                                            If Not IsNothing(Me.tktChangeInfo2) Then
                                                ' After a forced call on row 2 this slot is Nothing,
                                                ' so normally only tktChangeInfo2 is added back.
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)

                                                If Not IsNothing(tktInfo) Then
                                                    ' Row 2's current line is withdrawn and the cached
                                                    ' entries renumbered before the saved line goes
                                                    ' back.
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' Read after row 2's removal and before the saved
                                                    ' line is added.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    ' Row 1's cached line is realigned too, though only
                                                    ' row 2 is being restored.
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' The slot is emptied here and refilled with
                                                    ' tktChangeInfo2 just below.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If
                                                ' The saved line takes row 2's slot and goes back
                                                ' onto the invoice.
                                                Me.tktDetailInfoList(no)(idx) = Me.tktChangeInfo2
                                                ' tktChangeInfo2 stays set after this, so the same
                                                ' object can be added back on a later restore of row
                                                ' 2.
                                                StyleInvoice.AddDetailInfo(Me.tktChangeInfo2, True)
                                            End If
                                            '選択内容を変更前に戻す
                                            If Me.tktChangeIdx2 <> -1 AndAlso Me.icmb_TktKasan_m2.Text.Equals("加算なし") Then
                                                ' This runs only when an index was saved and the
                                                ' combo still shows 加算なし. It must come before the
                                                ' entry is removed, because the Text check needs
                                                ' that entry.
                                                Me.icmb_TktKasan_m2.SelectedIndex = Me.tktChangeIdx2
                                            End If

                                            '加算なしを選択肢から削除
                                            Me.icmb_TktKasan_m2.Items.Remove("加算なし")
                                            ' Row 2 was restored, so the flag goes back to False.
                                            checkSyoguksnFlag = False
                                            '処遇改善区分２が選択されなかった場合
                                        Else

                                            ' Row 2 is recalculated from its chosen bonus
                                            ' CareService with a count of 1, so its service units
                                            ' equal the unit value.
                                            Dim detailSyo2 As New DetailInfo
                                            ' When the chosen entry has no CareService, row 2 is
                                            ' left unchanged and the flag is still set True.
                                            If Me.icmb_TktKasan_m2.SubItems.ContainsKey(Me.icmb_TktKasan_m2.SelectedIndex) = True Then
                                                ' The basic tier held since the start is replaced
                                                ' here by row 2's chosen bonus service.
                                                CareServiceChabged = DirectCast(Me.icmb_TktKasan_m2.SubItems(Me.icmb_TktKasan_m2.SelectedIndex), CareService)

                                                If IsNothing(detailSyo2) Then
                                                    detailSyo2 = New DetailInfo
                                                End If
                                                detailSyo2.SetCareService(CareServiceChabged)
                                                ' As for row 1, the codes come from the bonus
                                                ' service, not from totalInfo.
                                                detailSyo2.SetServiceKindCode(CareServiceChabged.GetServiceKindCode)
                                                detailSyo2.SetServiceItemCode(CareServiceChabged.GetServiceItemCode)
                                                detailSyo2.SetUnitage(CareServiceChabged.GetUnitage)
                                                detailSyo2.SetServiceCount(1)
                                                detailSyo2.SetServiceUnitage(CareServiceChabged.GetUnitage)

                                                '削除処理
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                                ' Row 2's old line is withdrawn after detailSyo2 is
                                                ' built and before detailSyo2 is added.
                                                If Not IsNothing(tktInfo) Then
                                                    ' Row 2's old line is withdrawn and the entries
                                                    ' renumbered before the new line is added.
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' These lists are read before detailSyo2 is added,
                                                    ' so no cache takes its seq from detailSyo2 in this
                                                    ' block.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' From here until CalcTktSyoguksn returns, row 2's
                                                    ' slot is Nothing, and a failure in AddDetailInfo
                                                    ' leaves it empty.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If
                                                ' The new row 2 line is on the invoice before
                                                ' CalcTktSyoguksn runs on it.
                                                StyleInvoice.AddDetailInfo(detailSyo2, True)

                                                ' A failure in the calculation leaves row 2's slot on
                                                ' detailSyo2 and is passed on to the caller.
                                                Try
                                                    '抽出キー値．処遇改善段階 <> {（２）または（３）}の場合加算金の抑え込みの計算も行う
                                                    Me.tktDetailInfoList(no)(idx) = DirectCast(StyleInvoice, OptionStyleInvoice).CalcTktSyoguksn(totalInfo, detailSyo2)
                                                Catch ex As Exception
                                                    ' detailSyo2 is already on the invoice here, so
                                                    ' after a failure both the slot and the invoice hold
                                                    ' it.
                                                    Me.tktDetailInfoList(no)(idx) = detailSyo2
                                                    Throw
                                                End Try
                                                ' The slot holds the line CalcTktSyoguksn returned,
                                                ' not necessarily detailSyo2.
                                                TurningExpenseCombination(DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo))
                                            End If
                                            ' After this the Select ends and
                                            ' SetTktSyoguksnTani(idx) runs, as it does for every
                                            ' branch reached with a basic tier that has a
                                            ' CareService.
                                            checkSyoguksnFlag = True

                                        End If
                                    ' Row 3 mirrors rows 1 and 2, using tktChangeInfo3,
                                    ' tktChangeIdx3 and icmb_TktKasan_m3.
                                    Case 3
                                        '処遇改善区分３が選択された場合
                                        If Me.icmb_TktKasan_m3.SelectedIndex = 2 Then
                                            ' Row 3 at index 2 is treated as forced to 加算なし. It is
                                            ' unlocked and its saved line and selection are
                                            ' brought back.
                                            Me.icmb_TktKasan_m3.Enabled = True

                                            ' tktChangeInfo3 holds row 3's line to bring back.
                                            ' Without one, the current line stays on the invoice.
                                            If Not IsNothing(Me.tktChangeInfo3) Then
                                                ' After a forced call on row 3 this slot is Nothing,
                                                ' so the withdrawal below is normally skipped.
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)

                                                If Not IsNothing(tktInfo) Then
                                                    ' Row 3's current line is withdrawn and the cached
                                                    ' entries renumbered before the saved line goes
                                                    ' back.
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' Read after row 3's removal and before
                                                    ' tktChangeInfo3 is added.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' Emptied here and refilled with tktChangeInfo3 just
                                                    ' below.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If
                                                ' The saved line takes row 3's slot and goes back
                                                ' onto the invoice.
                                                Me.tktDetailInfoList(no)(idx) = Me.tktChangeInfo3
                                                ' tktChangeInfo3 is not cleared after it is added
                                                ' back, so it is still available to a later restore
                                                ' of row 3.
                                                StyleInvoice.AddDetailInfo(Me.tktChangeInfo3, True)
                                            End If
                                            '選択内容を変更前に戻す
                                            If Me.tktChangeIdx3 <> -1 AndAlso Me.icmb_TktKasan_m3.Text.Equals("加算なし") Then
                                                ' This runs only when an index was saved and the
                                                ' combo still shows 加算なし. It must come before the
                                                ' entry is removed, because the Text check needs
                                                ' that entry.
                                                Me.icmb_TktKasan_m3.SelectedIndex = Me.tktChangeIdx3
                                            End If

                                            '加算なしを選択肢から削除
                                            Me.icmb_TktKasan_m3.Items.Remove("加算なし")
                                            ' Row 3 was restored, so the flag goes back to False.
                                            checkSyoguksnFlag = False
                                            '処遇改善区分３が選択されなかった場合
                                        Else

                                            ' Row 3 is recalculated from its chosen bonus
                                            ' CareService with a count of 1, so its service units
                                            ' equal the unit value.
                                            Dim detailSyo3 As New DetailInfo

                                            ' When the chosen entry has no CareService, row 3 is
                                            ' left unchanged and the flag is still set True.
                                            If Me.icmb_TktKasan_m3.SubItems.ContainsKey(Me.icmb_TktKasan_m3.SelectedIndex) = True Then
                                                ' Row 3's chosen bonus service replaces the basic
                                                ' tier in CareServiceChabged.
                                                CareServiceChabged = DirectCast(Me.icmb_TktKasan_m3.SubItems(Me.icmb_TktKasan_m3.SelectedIndex), CareService)

                                                If IsNothing(detailSyo3) Then
                                                    detailSyo3 = New DetailInfo
                                                End If
                                                detailSyo3.SetCareService(CareServiceChabged)
                                                ' The codes come from row 3's bonus service. Its
                                                ' unitage is copied into both unit fields, with a
                                                ' count of 1.
                                                detailSyo3.SetServiceKindCode(CareServiceChabged.GetServiceKindCode)
                                                detailSyo3.SetServiceItemCode(CareServiceChabged.GetServiceItemCode)
                                                detailSyo3.SetUnitage(CareServiceChabged.GetUnitage)
                                                detailSyo3.SetServiceCount(1)
                                                detailSyo3.SetServiceUnitage(CareServiceChabged.GetUnitage)

                                                '削除処理
                                                Dim tktInfo As DetailInfo = DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo)
                                                ' Row 3's old line leaves only after detailSyo3 is
                                                ' built, and detailSyo3 is added only after the
                                                ' caches are realigned.
                                                If Not IsNothing(tktInfo) Then
                                                    ' Row 3's old line is withdrawn and the entries
                                                    ' renumbered before the new line is added.
                                                    StyleInvoice.RemoveDetailInfo(tktInfo)

                                                    ' The lists read here do not yet include detailSyo3,
                                                    ' so no cache takes its seq from it in this block.
                                                    Dim tktInfoList1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
                                                    Dim tktInfoList2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
                                                    Dim tktInfoList3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
                                                    If Not IsNothing(tktInfoList1(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList2(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(tktInfoList3(idx)) AndAlso Not IsNothing(Me.tktDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.tktDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(tktInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    '加算情報を取得（処遇率）
                                                    Dim spInfoList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                                    Dim spInfoList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                                    Dim spInfoList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                                    If Not IsNothing(spInfoList1(idx)) AndAlso Not IsNothing(Me.detailInfoList(1)(idx)) Then
                                                        DirectCast(Me.detailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList2(idx)) AndAlso Not IsNothing(Me.detailInfoList(2)(idx)) Then
                                                        DirectCast(Me.detailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(spInfoList3(idx)) AndAlso Not IsNothing(Me.detailInfoList(3)(idx)) Then
                                                        DirectCast(Me.detailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(spInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    '加算情報を取得（処遇単位/回）
                                                    Dim baseUpSpInfoList1 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                                    Dim baseUpSpInfoList2 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                                    Dim baseUpSpInfoList3 As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)

                                                    If Not IsNothing(baseUpSpInfoList1(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(1)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(1)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList1(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList2(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(2)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(2)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList2(idx), DetailInfo).GetDetailSeq)
                                                    End If
                                                    If Not IsNothing(baseUpSpInfoList3(idx)) AndAlso Not IsNothing(Me.baseUpDetailInfoList(3)(idx)) Then
                                                        DirectCast(Me.baseUpDetailInfoList(3)(idx), DetailInfo).SetDetailSeq(DirectCast(baseUpSpInfoList3(idx), DetailInfo).GetDetailSeq)
                                                    End If

                                                    ' Row 3's slot stays Nothing until CalcTktSyoguksn
                                                    ' returns or the Catch sets it to detailSyo3.
                                                    Me.tktDetailInfoList(no)(idx) = Nothing
                                                End If
                                                ' The new row 3 line is on the invoice before
                                                ' CalcTktSyoguksn runs on it.
                                                StyleInvoice.AddDetailInfo(detailSyo3, True)

                                                ' A failure in the calculation leaves row 3's slot on
                                                ' detailSyo3 and is passed on to the caller.
                                                Try
                                                    '抽出キー値．処遇改善段階 <> {（２）または（３）}の場合加算金の抑え込みの計算も行う
                                                    Me.tktDetailInfoList(no)(idx) = DirectCast(StyleInvoice, OptionStyleInvoice).CalcTktSyoguksn(totalInfo, detailSyo3)
                                                Catch ex As Exception
                                                    ' detailSyo3 is already on the invoice here, so
                                                    ' after a failure both the slot and the invoice hold
                                                    ' it.
                                                    Me.tktDetailInfoList(no)(idx) = detailSyo3
                                                    Throw
                                                End Try
                                                ' The slot holds the line CalcTktSyoguksn returned,
                                                ' not necessarily detailSyo3.
                                                TurningExpenseCombination(DirectCast(Me.tktDetailInfoList(no)(idx), DetailInfo))
                                            End If
                                            ' If the chosen entry had no CareService, this still
                                            ' sets True, and SetTktSyoguksnTani(idx) still runs
                                            ' after the Select, although the row's line is
                                            ' unchanged.
                                            checkSyoguksnFlag = True

                                        End If
                                End Select

                                '処遇率を画面にセットする
                                SetTktSyoguksnTani(idx)
                            End If

                        End If
                    End If

                End If


            Catch ex As Exception
                ' Every exception from the Try block leaves the method here, including those
                ' rethrown by the inner handlers, and nothing is undone on the way out. A line
                ' already withdrawn, a slot already cleared or a combo already locked stays that
                ' way.
                Throw ex
            End Try

        End Sub


#End Region

    End Class
End Namespace
