' Handles selection changes on the numbered addition combo boxes of this invoice control, keeping
' the invoice's detail lines and the control's cached per-row lists in step. For rows 1 to 3, a
' change first takes any stored detail line for that row and the current code index out of
' StyleInvoice. It then copies the sequence numbers StyleInvoice now returns into the cached
' entries and clears the slot. The Tkt handler adds a line built from the chosen item's master
' record, stores the CalcTktSyoguksn result and refreshes the screen. Every lookup uses
' icmb_Code.SelectedIndex, so that index must be valid in totalInfoList and all per-row lists.
Option Strict On
Option Explicit On

Imports Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl

#Region "Variable"

#End Region

#Region "加算・減算用コンボボックス"

#Region "初期表示"

#Region "基本サービス(加算・減算)"

    ''' <summary>
    ''' Reacts to a change on the combo passed in for row no (1 to 3) by locking or unlocking
    ''' icmb_BaseKasan for the same row. When the selection is "加算Ⅳ" or "加算Ⅴ", the matching base-up
    ''' line is dropped and its units cleared; otherwise the unit boxes are zeroed,
    ''' checkSyoguksnFlag is set and "加算なし" is removed. A value of no outside 1 to 3 changes no
    ''' control.
    ''' </summary>
    Private Sub NoSyoguksnToBaseUpksnChanged(ByVal no As Integer, ByVal comboBox As CustomControl.CustomComboBox)

        Try
            'インデックス
            Dim idx As Integer = icmb_Code.SelectedIndex

            '基本情報
            Dim basicInf As BasicInfo = StyleInvoice.GetBasicInfo

            '合計情報
            Dim totalInf As TotalInfo = DirectCast(totalInfoList.Item(idx), TotalInfo)

            ' Left empty unless the year-month and office checks below pass, and only read inside
            ' that branch.
            Dim kasan As String = String.Empty

            ' The office service is looked up by the service kind of the current total row and the
            ' invoice's service year-month, so it can differ from one code index to another.
            Dim ofcSrvTo As Business.Ledger.MOffice.TO.OfficeService = basicInf.GetOffice().GetOfficeService(totalInf.GetServiceKindCode(), basicInf.GetServiceYmm())

            ' The year-month is compared as a string, not a number. If either test fails, the
            ' routine leaves controls, lists and checkSyoguksnFlag untouched.
            If basicInf.GetServiceYmm() > "202209" AndAlso ofcSrvTo.IsBaseupSienkaizen() Then
                ' With no selection, SelectedIndex is -1 and Items.Item throws; the Catch below
                ' passes that on.
                kasan = CStr(comboBox.Items.Item(comboBox.SelectedIndex))
                ' Only these two literal texts take the locking branch; any other text, including
                ' "加算なし", goes to the Else branch that reopens the combo.
                If kasan = "加算Ⅳ" OrElse
                    kasan = "加算Ⅴ" Then

                    ' The three cases repeat the same steps for the _m1, _m2 and _m3 controls;
                    ' only the control names differ.
                    Select Case no
                        Case 1
                            'コンボボックス
                            icmb_BaseKasan_m1.Enabled = False
                            ' The test reads the combo's current Text, not its item list, so the
                            ' item is added only while something other than "加算なし" is shown.
                            If Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                                icmb_BaseKasan_m1.Items.Add("加算なし")
                            End If

                            '詳細情報パーキングエリアに値があった場合は削除
                            Dim SisetuBaseupKasnDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no).Item(idx), DetailInfo)
                            ' An empty slot means no base-up line for this row and index was ever
                            ' added, so nothing needs removing or renumbering.
                            If Not IsNothing(SisetuBaseupKasnDetailInfo) Then
                                StyleInvoice.RemoveDetailInfo(SisetuBaseupKasnDetailInfo)

                                '詳細連番を再設定する
                                Dim KasanIV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                Dim KasanV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                Dim KasanVI As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                ' After the removal, each of the three base-up slots that still
                                ' holds an entry gets the sequence number of the line at the same
                                ' index in the list StyleInvoice returns. If either side is
                                ' Nothing, that slot is skipped.
                                If Not IsNothing(KasanIV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(1).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanIV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(2).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanVI.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(3).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanVI.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                ' The same sequence copy is repeated for the three
                                ' improvement-addition lists, because they share the invoice's
                                ' numbering with the base-up lines.
                                Dim sGyousei1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                Dim sGyousei2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                Dim sGyousei3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                If Not IsNothing(sGyousei1.Item(idx)) AndAlso Not IsNothing(detailInfoList(1).Item(idx)) Then
                                    DirectCast(detailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei1.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei2.Item(idx)) AndAlso Not IsNothing(detailInfoList(2).Item(idx)) Then
                                    DirectCast(detailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei2.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei3.Item(idx)) AndAlso Not IsNothing(detailInfoList(3).Item(idx)) Then
                                    DirectCast(detailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei3.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                ' The slot is cleared last, after the renumbering has read it for
                                ' rows other than no.
                                baseUpDetailInfoList(no).Item(idx) = Nothing
                            End If
                            ' Index 1 is selected and the four unit boxes are blanked, so row 1
                            ' shows no base-up units while its combo is disabled.
                            icmb_BaseKasan_m1.SelectedIndex = 1
                            inm_Hoken_BaseKasanTani_m1.Text = ""
                            inm_Kouhi1_BaseKasanTani_m1.Text = ""
                            inm_Kouhi2_BaseKasanTani_m1.Text = ""
                            inm_Kouhi3_BaseKasanTani_m1.Text = ""
                        ' Same steps as row 1, applied to the _m2 combo, slot and unit boxes.
                        Case 2
                            'コンボボックス
                            icmb_BaseKasan_m2.Enabled = False
                            If Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                                icmb_BaseKasan_m2.Items.Add("加算なし")
                            End If

                            '詳細情報パーキングエリアに値があった場合は削除
                            Dim SisetuBaseupKasnDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no).Item(idx), DetailInfo)
                            If Not IsNothing(SisetuBaseupKasnDetailInfo) Then
                                StyleInvoice.RemoveDetailInfo(SisetuBaseupKasnDetailInfo)

                                '詳細連番を再設定する
                                Dim KasanIV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                Dim KasanV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                Dim KasanVI As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                If Not IsNothing(KasanIV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(1).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanIV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(2).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanVI.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(3).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanVI.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                Dim sGyousei1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                Dim sGyousei2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                Dim sGyousei3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                If Not IsNothing(sGyousei1.Item(idx)) AndAlso Not IsNothing(detailInfoList(1).Item(idx)) Then
                                    DirectCast(detailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei1.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei2.Item(idx)) AndAlso Not IsNothing(detailInfoList(2).Item(idx)) Then
                                    DirectCast(detailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei2.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei3.Item(idx)) AndAlso Not IsNothing(detailInfoList(3).Item(idx)) Then
                                    DirectCast(detailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei3.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                baseUpDetailInfoList(no).Item(idx) = Nothing
                            End If
                            icmb_BaseKasan_m2.SelectedIndex = 1
                            inm_Hoken_BaseKasanTani_m2.Text = ""
                            inm_Kouhi1_BaseKasanTani_m2.Text = ""
                            inm_Kouhi2_BaseKasanTani_m2.Text = ""
                            inm_Kouhi3_BaseKasanTani_m2.Text = ""
                        ' Same steps as row 1, applied to the _m3 combo, slot and unit boxes.
                        Case 3
                            'コンボボックス
                            icmb_BaseKasan_m3.Enabled = False
                            If Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                                icmb_BaseKasan_m3.Items.Add("加算なし")
                            End If

                            '詳細情報パーキングエリアに値があった場合は削除
                            Dim SisetuBaseupKasnDetailInfo As DetailInfo = DirectCast(baseUpDetailInfoList(no).Item(idx), DetailInfo)
                            If Not IsNothing(SisetuBaseupKasnDetailInfo) Then
                                StyleInvoice.RemoveDetailInfo(SisetuBaseupKasnDetailInfo)

                                '詳細連番を再設定する
                                Dim KasanIV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
                                Dim KasanV As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
                                Dim KasanVI As IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
                                If Not IsNothing(KasanIV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(1).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanIV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanV.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(2).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanV.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(KasanVI.Item(idx)) AndAlso Not IsNothing(baseUpDetailInfoList(3).Item(idx)) Then
                                    DirectCast(baseUpDetailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(KasanVI.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                Dim sGyousei1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
                                Dim sGyousei2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
                                Dim sGyousei3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
                                If Not IsNothing(sGyousei1.Item(idx)) AndAlso Not IsNothing(detailInfoList(1).Item(idx)) Then
                                    DirectCast(detailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei1.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei2.Item(idx)) AndAlso Not IsNothing(detailInfoList(2).Item(idx)) Then
                                    DirectCast(detailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei2.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                If Not IsNothing(sGyousei3.Item(idx)) AndAlso Not IsNothing(detailInfoList(3).Item(idx)) Then
                                    DirectCast(detailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(sGyousei3.Item(idx), DetailInfo).GetDetailSeq())
                                End If
                                baseUpDetailInfoList(no).Item(idx) = Nothing
                            End If
                            icmb_BaseKasan_m3.SelectedIndex = 1
                            inm_Hoken_BaseKasanTani_m3.Text = ""
                            inm_Kouhi1_BaseKasanTani_m3.Text = ""
                            inm_Kouhi2_BaseKasanTani_m3.Text = ""
                            inm_Kouhi3_BaseKasanTani_m3.Text = ""
                    End Select
                    ' Set after any of the three cases, and also when no is outside 1 to 3.
                    checkSyoguksnFlag = True
                Else
                    ' In this branch the base-up combo stays as it is; only its unit boxes and the
                    ' "加算なし" item change.
                    Select Case no
                        Case 1
                            inm_Hoken_BaseKasanTani_m1.Text = "0"
                            ' A public-expense unit box is set to "0" only when its matching
                            ' lbl_KouhiN_Kasan label has text; otherwise it keeps its value.
                            If Not String.IsNullOrEmpty(lbl_Kouhi1_Kasan.Text) Then
                                inm_Kouhi1_BaseKasanTani_m1.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi2_Kasan.Text) Then
                                inm_Kouhi2_BaseKasanTani_m1.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi3_Kasan.Text) Then
                                inm_Kouhi3_BaseKasanTani_m1.Text = "0"
                            End If

                            ' The flag follows what the base-up combo shows before "加算なし" is
                            ' removed, so it is False only if that item was the displayed one.
                            If icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                                '加算なしの場合
                                checkSyoguksnFlag = False
                            Else
                                checkSyoguksnFlag = True
                            End If

                            ' Removing an item that is not in the list has no effect, so repeated
                            ' calls are harmless.
                            icmb_BaseKasan_m1.Items.Remove("加算なし")
                        Case 2
                            inm_Hoken_BaseKasanTani_m2.Text = "0"
                            If Not String.IsNullOrEmpty(lbl_Kouhi1_Kasan.Text) Then
                                inm_Kouhi1_BaseKasanTani_m2.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi2_Kasan.Text) Then
                                inm_Kouhi2_BaseKasanTani_m2.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi3_Kasan.Text) Then
                                inm_Kouhi3_BaseKasanTani_m2.Text = "0"
                            End If

                            If icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                                '加算なしの場合
                                checkSyoguksnFlag = False
                            Else
                                checkSyoguksnFlag = True
                            End If

                            icmb_BaseKasan_m2.Items.Remove("加算なし")
                        Case 3
                            inm_Hoken_BaseKasanTani_m3.Text = "0"
                            If Not String.IsNullOrEmpty(lbl_Kouhi1_Kasan.Text) Then
                                inm_Kouhi1_BaseKasanTani_m3.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi2_Kasan.Text) Then
                                inm_Kouhi2_BaseKasanTani_m3.Text = "0"
                            End If
                            If Not String.IsNullOrEmpty(lbl_Kouhi3_Kasan.Text) Then
                                inm_Kouhi3_BaseKasanTani_m3.Text = "0"
                            End If

                            If icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                                '加算なしの場合
                                checkSyoguksnFlag = False
                            Else
                                checkSyoguksnFlag = True
                            End If

                            icmb_BaseKasan_m3.Items.Remove("加算なし")
                    End Select
                End If
            End If

        Catch ex As Exception
            ' Any failure above, including a bad index or cast, reaches the caller of this
            ' routine.
            Throw ex
        End Try

    End Sub

#End Region

#Region "特定入所者介護サービス利用加算"

    ''' <summary>
    ''' Each of the three Tkt combos passes its own row number and itself to the shared routine.
    ''' Rows 2 and 3 below do the same.
    ''' </summary>
    Private Sub icmb_TktKasan_m1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_TktKasan_m1.SelectedIndexChanged

        TktSyoguksnChanged(1, icmb_TktKasan_m1)

    End Sub

    Private Sub icmb_TktKasan_m2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_TktKasan_m2.SelectedIndexChanged

        TktSyoguksnChanged(2, icmb_TktKasan_m2)

    End Sub

    Private Sub icmb_TktKasan_m3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_TktKasan_m3.SelectedIndexChanged

        TktSyoguksnChanged(3, icmb_TktKasan_m3)

    End Sub

    ''' <summary>
    ''' Rebuilds the Tkt detail line for row no at the current code index from the combo's new
    ''' selection, then refreshes the screen. The order is validate, remove the old line, add and
    ''' calculate the new one, refresh, then check the improvement additions. A later step relies on
    ''' the slot already holding the new result.
    ''' </summary>
    Private Sub TktSyoguksnChanged(ByVal no As Integer, ByVal comboBox As CustomControl.CustomComboBox)

        'インデックス
        Dim idx As Integer = icmb_Code.SelectedIndex

        '基本情報
        Dim basicInf As BasicInfo = StyleInvoice.GetBasicInfo

        '合計情報
        Dim totalInf As TotalInfo = DirectCast(totalInfoList.Item(idx), TotalInfo)

        ' Together with the next test, this rejects any case where planned units differ from the
        ' limit and planned units plus the "off" units are negative. Example: plan 100, limit 200,
        ' off -150 gives 100 < 200 and -50 < 0, so it throws. With plan equal to limit, neither
        ' test fires whatever the off value.
        If totalInf.GetPlanUnits() < totalInf.GetUnitsLimitAmountManagement() AndAlso totalInf.GetPlanUnits() + totalInf.GetUnitsLimitAmountManagementOff() < 0 Then
            Throw New InvalidDataException("WK0039")
        End If
        ' Mirror of the test above for planned units above the limit. Because it throws before
        ' anything is changed, the invoice and slots stay as they were.
        If totalInf.GetPlanUnits() > totalInf.GetUnitsLimitAmountManagement() AndAlso totalInf.GetPlanUnits() + totalInf.GetUnitsLimitAmountManagementOff() < 0 Then
            Throw New InvalidDataException("WK0039")
        End If

        '詳細情報
        Dim tktDetailInfo As DetailInfo = DirectCast(tktDetailInfoList(no).Item(idx), DetailInfo)       '特定入所者介護サービス利用加算情報

        ' The old line is taken out even when the same item is chosen again, so the add below
        ' never leaves two Tkt lines for one row.
        If Not IsNothing(tktDetailInfo) Then
            'パーキングエリアにあった場合、削除
            StyleInvoice.RemoveDetailInfo(tktDetailInfo)

            '特定入所者介護サービス利用加算の詳細連番再設定
            Dim tktSyoguksn1 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
            Dim tktSyoguksn2 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
            Dim tktSyoguksn3 As IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
            ' Copies the sequence numbers StyleInvoice now reports into each cached Tkt slot that
            ' is still filled, including slots of the other two rows.
            If Not IsNothing(tktSyoguksn1.Item(idx)) AndAlso Not IsNothing(tktDetailInfoList(1).Item(idx)) Then
                DirectCast(tktDetailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(tktSyoguksn1.Item(idx), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(tktSyoguksn2.Item(idx)) AndAlso Not IsNothing(tktDetailInfoList(2).Item(idx)) Then
                DirectCast(tktDetailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(tktSyoguksn2.Item(idx), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(tktSyoguksn3.Item(idx)) AndAlso Not IsNothing(tktDetailInfoList(3).Item(idx)) Then
                DirectCast(tktDetailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(tktSyoguksn3.Item(idx), DetailInfo).GetDetailSeq())
            End If

            '詳細連番再設定
            Dim syoguksn1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
            Dim syoguksn2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Dim syoguksn3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
            If Not IsNothing(syoguksn1.Item(idx)) AndAlso Not IsNothing(detailInfoList(1).Item(idx)) Then
                DirectCast(detailInfoList(1).Item(idx), DetailInfo).SetDetailSeq(DirectCast(syoguksn1.Item(idx), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(syoguksn2.Item(idx)) AndAlso Not IsNothing(detailInfoList(2).Item(idx)) Then
                DirectCast(detailInfoList(2).Item(idx), DetailInfo).SetDetailSeq(DirectCast(syoguksn2.Item(idx), DetailInfo).GetDetailSeq())
            End If
            If Not IsNothing(syoguksn3.Item(idx)) AndAlso Not IsNothing(detailInfoList(3).Item(idx)) Then
                DirectCast(detailInfoList(3).Item(idx), DetailInfo).SetDetailSeq(DirectCast(syoguksn3.Item(idx), DetailInfo).GetDetailSeq())
            End If

            ' From here the slot is Nothing until a new result is stored, so an unmatched
            ' selection leaves the row empty.
            tktDetailInfoList(no).Item(idx) = Nothing

        End If

        '介護の情報
        Dim careServiceMst As Business.Master.TO.CareService = Nothing
        'コンボボックスのサブ項目にある場合、詳細を追加して計算する
        If comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) Then
            ' SubItems is keyed by item index; only items that carry a master record reach this
            ' branch.
            careServiceMst = DirectCast(comboBox.SubItems(comboBox.SelectedIndex), Business.Master.TO.CareService)

            '介護マスタTOを設定
            If IsNothing(tktDetailInfo) Then
                ' When an old line existed, the same object that was just removed is refilled and
                ' added again rather than a new one being made.
                tktDetailInfo = New DetailInfo
            End If

            tktDetailInfo.SetCareService(careServiceMst)
            tktDetailInfo.SetServiceKindCode(careServiceMst.GetServiceKindCode)
            tktDetailInfo.SetServiceItemCode(careServiceMst.GetServiceItemCode)
            tktDetailInfo.SetUnitage(careServiceMst.GetUnitage)
            ' One service at the master's unit value, so service units equal unit value. For
            ' example, a master value of 50 gives 50 × 1 = 50.
            tktDetailInfo.SetServiceCount(1)
            tktDetailInfo.SetServiceUnitage(careServiceMst.GetUnitage)

            '詳細追加
            StyleInvoice.AddDetailInfo(tktDetailInfo, True)
            ' If the cast or the calculation throws, the line just added is taken out again, the
            ' slot keeps the Nothing set earlier, and the exception is passed on.
            Try
                tktDetailInfoList(no).Item(idx) = DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice).CalcTktSyoguksn(totalInf, tktDetailInfo)
            Catch ex As Exception
                StyleInvoice.RemoveDetailInfo(tktDetailInfo)
                Throw
            End Try

        ElseIf comboBox.Text.Equals("加算なし") Then
            ' With no line, CalcTktSyoguksn is asked for the "no addition" result; a failure is
            ' ignored and the slot stays Nothing.
            tktDetailInfo = Nothing
            Try
                tktDetailInfoList(no).Item(idx) = DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice).CalcTktSyoguksn(totalInf, tktDetailInfo)
            Catch ex As Exception
                'Do Nothing
            End Try
        End If

        ' Read back from the slot rather than from tktDetailInfo, so it is the calculated result,
        ' or Nothing when no line applies.
        Dim tktSyoguksnDetailInfo As DetailInfo = DirectCast(tktDetailInfoList(no).Item(idx), DetailInfo)	'特定入所者介護サービス利用加算情報

        ' These three calls come after the slot is final, so they are passed the new Tkt result
        ' and the current index.
        TurningExpenseCombination(tktSyoguksnDetailInfo)
        SetDataToControl3(idx)
        SetTktSyoguksnMaster(idx)

        '処遇改善加算情報
        Dim syoguksnDetailInfo As DetailInfo = DirectCast(detailInfoList(no).Item(idx), DetailInfo)

        'フラグ
        Dim checkFlg As Boolean = True

        '事業所サービス
        Dim ofcsrvTo As Business.Ledger.MOffice.TO.OfficeService = basicInf.GetOffice().GetOfficeService(totalInf.GetServiceKindCode(), basicInf.GetServiceYmm())
        ' Each term tests the Tkt combo of the row being handled, so the check runs only when that
        ' row has an addition other than "加算なし".
        If (Not icmb_TktKasan_m1.Text.Equals("加算なし") AndAlso
            no = 1) OrElse
           (Not icmb_TktKasan_m2.Text.Equals("加算なし") AndAlso
            no = 2) OrElse
           (Not icmb_TktKasan_m3.Text.Equals("加算なし") AndAlso
            no = 3) Then

            ' Uses the same year-month and office test as NoSyoguksnToBaseUpksnChanged to choose
            ' between the base-up check and the improvement-addition check for the same row and
            ' index.
            If basicInf.GetServiceYmm() > "202209" AndAlso ofcsrvTo.IsBaseupSienkaizen() Then
                checkFlg = CheckChangedBaseUpkaizenData(syoguksnDetailInfo, no, idx)        '老健基本単位数が変更されたのをチェック
            Else
                checkFlg = CheckChangedSyogukaizenData(syoguksnDetailInfo, no, idx)        '老健基本単位数が変更されたのをチェック
            End If
        End If

        ' The dialog is considered only when a master item was chosen, not for "加算なし" or an item
        ' without a sub item.
        If Not IsNothing(careServiceMst) Then
            If checkFlg Then
                ' A combo holding exactly three items never shows the dialog, even when the check
                ' returns True.
                If comboBox.Items.Count <> 3 Then
                    'メッセージ表示
                    MessageBoxViewer.ShowDialog("IK0004")
                End If
            End If

        End If

        '画面更新
        SetDataToControl1(idx)

        '期間変更ラベルの設定
        SetLabelColor()

    End Sub

#End Region

#End Region

#End Region

End Class
End Namespace
