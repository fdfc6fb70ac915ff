' Handles a change of the base unit-count selection in one numbered combo slot for the row picked
' in icmb_Code. SyoguksnChanged validates the row's totals and removes the slot's old detail line
' from StyleInvoice. It then realigns the detail sequence numbers held in detailInfoList,
' tktDetailInfoList and baseUpDetailInfoList with the lists StyleInvoice now returns. Next it
' rebuilds the line from the chosen care service, adds it back, and has
' OptionStyleInvoice.CalcSyoguksn compute the units. After refreshing the controls it picks a
' check by service month and office flags, CheckChangedSyogukaizenData or the base-up check, but
' only while checkSyoguksnFlag is True. Before 202406 it also recalculates the linked
' specific-treatment and base-up lines.
Imports BI = Business.Invoice
Imports Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

    '所定単位数を変更したときの処理
    Private Sub SyoguksnChanged(ByVal no As Integer, ByVal comboBox As CustomControl.CustomComboBox)

        ' The selected row of icmb_Code picks the entry in totalInfoList and the column used in
        ' every detail list below.
        Dim index As Integer = Me.icmb_Code.SelectedIndex

        'InvoiceBasicInfoの取得
        Dim basicInfo As BI.TO.BasicInfo = StyleInvoice.GetBasicInfo

        '利用者集計情報の取得
        Dim totalInfo As BI.TO.TotalInfo = Me.totalInfoList(index)

        ' Both checks throw WK0039 when planned units plus the off-management units go below zero,
        ' as long as planned units differ from the management limit. For example, plan 100, limit
        ' 200 and off -150 gives 100 < 200 and -50 < 0, so it throws. When plan equals the limit,
        ' neither check fires.
        If totalInfo.GetPlanUnits < totalInfo.GetUnitsLimitAmountManagement AndAlso _
           totalInfo.GetPlanUnits + totalInfo.GetUnitsLimitAmountManagementOff < 0 Then
            ' Thrown before anything is removed, so the layout and the held lists are left as they
            ' were.
            Throw New InvalidDataException("WK0039")
        End If

        ' Mirror of the check above for plans over the limit: plan 300, limit 200 and off -400
        ' gives -100 < 0 and throws.
        If totalInfo.GetPlanUnits > totalInfo.GetUnitsLimitAmountManagement AndAlso _
            totalInfo.GetPlanUnits + totalInfo.GetUnitsLimitAmountManagementOff < 0 Then
            Throw New InvalidDataException("WK0039")
        End If

        'サービスコード等以外の所定単位数、単位、対象Unitは保持したいのでできるだけ既存のものを利用する
        Dim detailInfo As BI.TO.DetailInfo = Me.detailInfoList(no)(index)

        '所定単位数が存在すれば削除
        '-----down-------20120424 update start
        If Not IsNothing(detailInfo) Then
            ' 明細情報を削除すると、紐づいているbaseUp、特定処遇改善、処遇改善も削除される
            StyleInvoice.RemoveDetailInfo(detailInfo)

            '-----add-------20120424 update start
            Dim seikyuDetailSeq1 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
            Dim seikyuDetailSeq2 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Dim seikyuDetailSeq3 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)
            ' After the removal, each held base-unit DetailInfo at this row takes the detail
            ' sequence number from the list StyleInvoice now returns, so both sides stay in step.
            ' A slot is skipped when either side is Nothing.
            If Not IsNothing(seikyuDetailSeq1(index)) Then
                If Not IsNothing(Me.detailInfoList(1)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.detailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(seikyuDetailSeq1(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(seikyuDetailSeq2(index)) Then
                If Not IsNothing(Me.detailInfoList(2)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.detailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(seikyuDetailSeq2(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(seikyuDetailSeq3(index)) Then
                If Not IsNothing(Me.detailInfoList(3)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.detailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(seikyuDetailSeq3(index), DetailInfo).GetDetailSeq())
                End If
            End If
            ' The same sequence realignment for the specific-treatment lines of slots 1 to 3.
            Dim tktSeikyuDetailSeq1 As System.Collections.IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(1)
            Dim tktSeikyuDetailSeq2 As System.Collections.IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(2)
            Dim tktSeikyuDetailSeq3 As System.Collections.IList = StyleInvoice.GetDetailInfoListForTktSyoguksn(3)
            If Not IsNothing(tktSeikyuDetailSeq1(index)) Then
                If Not IsNothing(Me.tktDetailInfoList(1)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.tktDetailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(tktSeikyuDetailSeq1(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(tktSeikyuDetailSeq2(index)) Then
                If Not IsNothing(Me.tktDetailInfoList(2)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.tktDetailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(tktSeikyuDetailSeq2(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(tktSeikyuDetailSeq3(index)) Then
                If Not IsNothing(Me.tktDetailInfoList(3)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.tktDetailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(tktSeikyuDetailSeq3(index), DetailInfo).GetDetailSeq())
                End If
            End If
            ' The same realignment for the base-up lines. Like the two blocks above, it covers all
            ' three slots whatever value no has, not only the slot being changed.
            Dim baseUpSeikyuDetailSeq1 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(1)
            Dim baseUpSeikyuDetailSeq2 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(2)
            Dim baseUpSeikyuDetailSeq3 As System.Collections.IList = StyleInvoice.GetDetailInfoListForSisetuBaseUpksn(3)
            If Not IsNothing(baseUpSeikyuDetailSeq1(index)) Then
                If Not IsNothing(Me.baseUpDetailInfoList(1)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.baseUpDetailInfoList(1)(index), DetailInfo).SetDetailSeq(CType(baseUpSeikyuDetailSeq1(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(baseUpSeikyuDetailSeq2(index)) Then
                If Not IsNothing(Me.baseUpDetailInfoList(2)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.baseUpDetailInfoList(2)(index), DetailInfo).SetDetailSeq(CType(baseUpSeikyuDetailSeq2(index), DetailInfo).GetDetailSeq())
                End If
            End If
            If Not IsNothing(baseUpSeikyuDetailSeq3(index)) Then
                If Not IsNothing(Me.baseUpDetailInfoList(3)(index)) Then
                    ' 「提供終了日」の変更に伴い、請求明細SEQを再度設定
                    CType(Me.baseUpDetailInfoList(3)(index), DetailInfo).SetDetailSeq(CType(baseUpSeikyuDetailSeq3(index), DetailInfo).GetDetailSeq())
                End If
            End If
            '-----add-------20120424 update end

            '削除した場合は保持しているデータも削除しておく
            Me.detailInfoList(no)(index) = Nothing
        End If
        '-----up-------20120424 update end

        'サービスコード/サービス名をキーに所定単位数を取得する
        Dim careServoce As Business.Master.TO.CareService = Nothing
        ' A service is found only when the combo's selected index has an entry in SubItems.
        ' Otherwise careServoce stays Nothing, this slot stays Nothing after the removal above,
        ' and the later steps take their "no service" paths.
        If comboBox.SubItems.ContainsKey(comboBox.SelectedIndex) Then
            careServoce = CType(comboBox.SubItems(comboBox.SelectedIndex), Business.Master.TO.CareService)
            '-----up-------20120424 update start
            If IsNothing(detailInfo) Then
                ' A new DetailInfo is made only when the slot held none; otherwise the removed
                ' object is reused and refilled.
                detailInfo = New DetailInfo()
            End If
            ' ServiceCount is fixed at 1, so ServiceUnitage always equals Unitage: a service of
            ' 750 units gives 750 × 1 = 750.
            detailInfo.SetCareService(careServoce)
            ' サービス種類コードを設定
            detailInfo.SetServiceKindCode(careServoce.GetServiceKindCode())
            ' サービス項目コードを設定
            detailInfo.SetServiceItemCode(careServoce.GetServiceItemCode())
            ' 単位数
            detailInfo.SetUnitage(careServoce.GetUnitage())
            ' サービス数
            detailInfo.SetServiceCount(1)
            ' サービス単位数
            detailInfo.SetServiceUnitage(careServoce.GetUnitage())
            '-----up-------20120424 update end
            ' 明細をレイアウトに追加する
            StyleInvoice.AddDetailInfo(detailInfo, True)

            '-----up-------20120424 update start
            '所定単位数を計算し、詳細にセット(単位数限度額管理対象外OFFの所定単位数も計算される)
            Try
                ' Any failure here, including a StyleInvoice that is not an OptionStyleInvoice,
                ' takes the line back out of the layout and is passed on to the caller.
                detailInfoList(no)(index) = CType(StyleInvoice, Business.Invoice.OptionStyleInvoice).CalcSyoguksn(totalInfo, detailInfo)
            Catch ex As Exception
                '明細情報を取得できない場合は、レイアウトから外して呼び出し元へ返す
                StyleInvoice.RemoveDetailInfo(detailInfo)
                ' Rethrows the original exception unchanged. The slot in detailInfoList stays
                ' Nothing because the assignment above never completed.
                Throw
            End Try
            '-----up-------20120424 update end
        End If

        '-----up-------20120424 update start
        '理論的には、ここのcheckSyoguksnFlagの判定は不要だが、
        '明細番号の切り替え時に、前明細に残っている情報を元に所定単位数の取得を行わないようにするため、今回念のため見ることとした
        'したがって、このフラグの制御は、すべて、所定単位数がらみであること。
        '夜間配食加算、短期利用単位数関連は、この制御をかけてはいけない
        Dim detailInfoItemData As BI.TO.DetailInfo = Me.detailInfoList(no)(index)

        ' 所定単位数１と所定単位数２の順序を入替え（TableLayout段々計算処理　先に所定単位数１を計算する。）
        TurningExpenseCombination(detailInfoItemData)

        ' 明細情報の項目にデータを設定
        SetDataToControl3(index)

        '-----up-------20120424 update end
        ' 所定単位数コード１割合、所定単位数コード２割合の表示モードを設定
        SetSyoguksnMaster(index)

        ' 特定処遇　現在修正している明細情報をデータに保持する。
        Dim checkData As BI.TO.DetailInfo = Me.detailInfoList(no)(index)

        '事業所サービス種類取得
        Dim serviceTo As Business.Ledger.MOffice.TO.OfficeService = basicInfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), basicInfo.GetServiceYmm())

        '-----up-------20120801
        If basicInfo.GetServiceYmm() > "201909" _
        AndAlso basicInfo.GetServiceYmm() < "202406" _
        AndAlso serviceTo.IsTokuteiSyogukaizen AndAlso Not serviceTo.IsBaseupSienkaizen Then
            ' サービス年月が201909より後、かつ、202406より前の場合

            If Me.checkSyoguksnFlag = True Then
                '所定単位数最適化する処理の場合
                CheckChangedSyogukaizenData(checkData, no, index)
            End If
        ElseIf basicInfo.GetServiceYmm() > "202209" _
        AndAlso basicInfo.GetServiceYmm() < "202406" _
        AndAlso serviceTo.IsBaseupSienkaizen Then
            ' サービス年月が202209より後、かつ、202406より前の場合

            ' 2022年9月サービス提供分より、基本報酬改定
            If Me.checkSyoguksnFlag = True Then
                '所定単位数最適化する処理の場合
                CheckChangedBaseUpkaizenData(checkData, no, index)
            End If
        Else
            '基本的に所定単位数最適化しない処理の場合
            If IsNothing(careServoce) Then
                'サービスが該当から、サービスなしになったとき
                MessageBoxViewer.ShowDialog("WKN158") ' 該当する所定単位数がみつかりません。
            End If
        End If

        ' Service months are six-digit year-month strings, so ordinary string comparison follows
        ' calendar order: "202405" < "202406" but "202406" is not. Before 202406 the linked lines
        ' follow the new selection. With no service they go through the NoSyoguksn routines;
        ' otherwise the Syoguksn routines recalculate them and IKI017 is shown. From 202406 on,
        ' only the message is shown, and only when a service was selected.
        If StyleInvoice.GetBasicInfo().GetServiceYmm() < "202406" Then
            If IsNothing(careServoce) Then
                'サービスが該当から、サービスなしになったとき
                NoSyoguksnToTktSyoguksnChanged(no, comboBox)
                ' Both branches handle the specific-treatment line before the base-up line.
                NoSyoguksnToBaseUpksnChanged(no, comboBox)
            Else
                SyoguksnToTktSyoguksnChanged(no, comboBox)
                SyoguksnToBaseUpksnChanged(no, comboBox)
                MessageBoxViewer.ShowDialog("IKI017") '特定処遇改善加算、処遇改善加算基本報酬分の所定単位数を再計算しました。
            End If
        Else
            If Not IsNothing(careServoce) Then
                MessageBoxViewer.ShowDialog("IKI017") '特定処遇改善加算、処遇改善加算基本報酬分の所定単位数を再計算しました。
            End If
        End If

        ' 単位数、所定日数、給付率の設定後の処理
        SetDataToControl1(index)

        ' 入力必須項目の色を設定する
        SetLabelColor()
    End Sub

    ''' <summary>
    ''' 所定単位数が変更された時、毎回のチェック処理
    ''' </summary>
    Private Function CheckChangedSyogukaizenData(ByVal detail As BI.TO.DetailInfo, ByVal no As Integer, ByVal i As Integer) As Boolean

        ' Returns False after showing a dialog when an enabled addition combo for this slot has no
        ' line behind it, and True otherwise. SyoguksnChanged ignores the result, so there the
        ' dialog is the only effect.
        Dim cmbSelectedIndex As Integer = Me.icmb_Code.SelectedIndex

        ' The office service is looked up with the icmb_Code sub-item of the currently selected
        ' row, not with anything taken from detail; the parameter i only selects the
        ' specific-treatment line.
        Dim careServiceCode As String = Me.icmb_Code.SubItems(cmbSelectedIndex)

        ' InvoiceBasicInfoの取得
        Dim basicInfo As BI.TO.BasicInfo = StyleInvoice.GetBasicInfo()
        ' サービス年月を取得する
        Dim serviceYmm As String = basicInfo.GetServiceYmm()
        Dim serviceTo As Business.Ledger.MOffice.TO.OfficeService = basicInfo.GetOffice().GetOfficeService(careServiceCode, serviceYmm)

        ' Offices without the specific-treatment flag pass at once with True and no dialog.
        If serviceTo.IsTokuteiSyogukaizen = False Then
            Return True
        End If

        ' detail is the base-unit line for this slot and detailNew the specific-treatment line at
        ' the same slot and row. A missing line counts only when the combo that belongs to it for
        ' this slot is Enabled.
        Dim detailNew As BI.TO.DetailInfo = Me.tktDetailInfoList(no)(i)

        '所定単位数（結果を返す）
        Dim chkDetailNull As Boolean = False
        '加算１～３マスタの明細情報保持フラグ
        Dim chkKasanNull As Boolean = False
        '処遇改善加算１～３マスタの明細情報保持フラグ
        Dim chkTktKasanNull As Boolean = False
        ' Slot numbers other than 1, 2 and 3 match no case, leave every flag False, and so return
        ' True.
        Select Case no
            Case 1
                ' 加算名１：所定単位数に該当なし、かつ、加算１マスタに複数分類明細情報なし
                If IsNothing(detail) AndAlso icmb_Kasan_m1.Enabled _
                AndAlso IsNothing(detailNew) AndAlso icmb_TktKasan_m1.Enabled Then
                    ' Both lines are missing while both combos are enabled, which gets the
                    ' broadest message below.
                    chkDetailNull = True
                Else
                    ' 処遇改善加算１：処遇改善加算１マスタに複数分類明細情報なし、かつ、応分負担ありで、所定単位数に該当
                    If IsNothing(detailNew) AndAlso icmb_TktKasan_m1.Enabled Then
                        chkTktKasanNull = True
                    End If
                    ' 加算１：加算１マスタに複数分類明細情報なし、かつ、応分負担なしで、所定単位数に該当
                    If IsNothing(detail) AndAlso icmb_Kasan_m1.Enabled Then
                        ' Example: slot 1 with detail Nothing and icmb_Kasan_m1 enabled, but
                        ' detailNew present, sets only chkKasanNull and leads to WK0056.
                        chkKasanNull = True
                    End If
                End If
            Case 2
                ' 加算名２：所定単位数に該当なし、かつ、加算２マスタに複数分類明細情報なし
                If IsNothing(detail) AndAlso icmb_Kasan_m2.Enabled _
                AndAlso IsNothing(detailNew) AndAlso icmb_TktKasan_m2.Enabled Then
                    ' Slot 2 follows the same rules as slot 1, using the _m2 combos.
                    chkDetailNull = True
                Else
                    ' 処遇改善加算２：処遇改善加算２マスタに複数分類明細情報なし、かつ、応分負担ありで、所定単位数に該当
                    If IsNothing(detailNew) AndAlso icmb_TktKasan_m2.Enabled Then
                        chkTktKasanNull = True
                    End If
                    ' 加算２：加算２マスタに複数分類明細情報なし、かつ、応分負担なしで、所定単位数に該当
                    If IsNothing(detail) AndAlso icmb_Kasan_m2.Enabled Then
                        chkKasanNull = True
                    End If
                End If
            Case 3
                ' 加算名３：所定単位数に該当なし、かつ、加算３マスタに複数分類明細情報なし
                If IsNothing(detail) AndAlso icmb_Kasan_m3.Enabled _
                AndAlso IsNothing(detailNew) AndAlso icmb_TktKasan_m3.Enabled Then
                    ' Slot 3 follows the same rules, using the _m3 combos.
                    chkDetailNull = True
                Else
                    ' 処遇改善加算３：処遇改善加算３マスタに複数分類明細情報なし、かつ、応分負担ありで、所定単位数に該当
                    If IsNothing(detailNew) AndAlso icmb_TktKasan_m3.Enabled Then
                        chkTktKasanNull = True
                    End If
                    ' 加算３：加算３マスタに複数分類明細情報なし、かつ、応分負担なしで、所定単位数に該当
                    If IsNothing(detail) AndAlso icmb_Kasan_m3.Enabled Then
                        chkKasanNull = True
                    End If
                End If
        End Select

        ' Checked in priority order: first WK0054 for everything missing, then WK0056 for a
        ' missing base-unit line, then WK0055 for a missing specific-treatment line. Each returns
        ' False once its dialog is closed.
        If chkDetailNull OrElse (chkKasanNull AndAlso chkTktKasanNull) Then
            MessageBoxViewer.ShowDialog("WK0054") ' 所定単位数１、所定単位数２、特定処遇改善加算、処遇改善加算基本報酬分が存在しないため、計算できません。
            Return False
        ElseIf chkKasanNull Then
            MessageBoxViewer.ShowDialog("WK0056") ' 所定単位数１、所定単位数２が存在しないため、計算できません。
            Return False
        ElseIf chkTktKasanNull Then
            MessageBoxViewer.ShowDialog("WK0055")
            Return False
        End If

        ' Reached when every enabled combo for this slot has its line, or when the slot needs no
        ' check.
        Return True
    End Function
End Class
End Namespace
