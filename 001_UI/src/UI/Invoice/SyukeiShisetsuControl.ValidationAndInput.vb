' Copies the amount fields of this invoice control into the TotalInfo objects held in
' totalInfoList, computes the insurance user-weighted amount from the unit price and the totals,
' moves focus to the first enabled amount field, and warns when add-on detail rows are missing.
' Nearly every per-service-kind list (totalInfoList, detailInfoList, tktDetailInfoList,
' flgScreenInitialize, flgSyoguksnNothing) is indexed by icmb_Code.SelectedIndex, or by the index
' passed in, so they must stay aligned with the combo's items. Each amount block comes in two
' sets, regular and trading volume, and the second set is only used when flgTradingVolume is True.
' ValidateDataAll runs CheckAmount on a set before SetInputDataToTO1 or SetInputDataToTO2 stores
' that set. CheckSyoguksnService rebuilds flgSyoguksnNothing before CheckSyogukaizenData reads it,
' so each warning appears once per service kind until the screen is initialized again.
Imports System.Drawing
Imports System.Windows.Forms
Imports UI.Invoice.InvoiceDataValidator
Imports Import = Business.Invoice
Imports [TO] = Business.Invoice.TO
Imports DAO = Business.Invoice.DAO
Imports Business.Invoice.MeisaiInterFace
Imports Business.Sender
Imports Business.Ledger.User
Imports Business.Ledger.MOffice
Imports Business.Ledger.MLInsurance
Imports Business.Master
Imports Business.ControlMaster
Imports Business
Imports UI.Common
Imports bsh = Business.Common.Helper
Imports Master = Business.Master
Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation


#Region "データバリデーション(実行)"

    ''' <summary>Validate(実行)</summary>
    ''' <param name="i">推計No</param>
    Private Sub ValidateDataAll(ByVal i As Integer)
        '■データエラーチェック

        '金額チェック(一行目エラーが発生した場合後続処理キャンセル)
        CheckAmount(inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount,
                    inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1,
                    inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2,
                    inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3,
                    lbl_totalUnitage.Text,
                    lbl_UnitPrice.Text, 0L, "")

        '入力内容を内部情報として蓄積
        SetInputDataToTO1(i)

        '取扱量なし
        If Not flgTradingVolume Then
            ' Without trading volume, the second CheckAmount call and SetInputDataToTO2 are
            ' skipped, so the trading-volume setters on TotalInfo are never called for this index.
            Exit Sub
        End If

        '金額チェック(一行目エラーが発生した場合後続処理キャンセル)
        CheckAmount(inm_insuranceTradingVolumeAmountClaimed, inm_insuranceTradingVolumeUserWeightedAmount,
                    inm_publicExpenseTradingVolumeAmountClaimed1, inm_publicExpenseTradingVolumeUserWeightedAmount1,
                    inm_publicExpenseTradingVolumeAmountClaimed2, inm_publicExpenseTradingVolumeUserWeightedAmount2,
                    inm_publicExpenseTradingVolumeAmountClaimed3, inm_publicExpenseTradingVolumeUserWeightedAmount3,
                    lbl_insuranceTradingVolumeUnitPrice.Text,
                    tradingVolumeUnitPrice, 0L, "")

        '入力内容を内部情報として蓄積
        SetInputDataToTO2(i)

    End Sub

#End Region
#Region "入力情報を再設定"

    ''' <summary>
    ''' 入力情報を再設定
    ''' </summary>
    ''' <param name="i">推計No</param>
    Private Sub SetInputDataToTO1(ByVal i As Integer)

        '内部情報に取り込む
        ''介護保険請求額
        If inm_InsuranceAmountClaimed.Enabled = True Then
            ' Only enabled fields are written, so a disabled field leaves whatever value TotalInfo
            ' already held. A blank field stores Nothing rather than the control's Value, which
            ' lets the TO tell "not entered" apart from an entered zero.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetInsuranceAmountClaimed(IIf(Me.inm_InsuranceAmountClaimed.Text = "", Nothing, Me.inm_InsuranceAmountClaimed.Value))
        End If
        ''介護保険利用者負担額(のうち料金対象額)
        If inm_InsuranceUserWeightedAmount.Enabled = True Then
            ' Same pattern as the claimed amount: skipped when disabled, Nothing when the text is
            ' empty.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetInsuranceUserWeightedAmount(IIf(Me.inm_InsuranceUserWeightedAmount.Text = "", Nothing, Me.inm_InsuranceUserWeightedAmount.Value))
        End If

        ''公費1請求額
        If inm_PublicExpenseAmountClaimed1.Enabled = True Then
            ' The trailing 1 selects which of the three public expense slots the setter fills. The
            ' calls below pass 2 and 3 in the same way.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed1.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed1.Value), 1)
        End If
        ''公費1利用者負担額(のうち料金対象額)
        If inm_PublicExpenseUserWeightedAmount1.Enabled = True Then
            ' User-weighted amount for public expense slot 1, stored on the same rules as above.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount1.Value), 1)
        End If

        ''公費2請求額
        If inm_PublicExpenseAmountClaimed2.Enabled = True Then
            ' Public expense slot 2 claimed amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed2.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed2.Value), 2)
        End If
        ''公費2利用者負担額(のうち料金対象額)
        If inm_PublicExpenseUserWeightedAmount2.Enabled = True Then
            ' Public expense slot 2 user-weighted amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount2.Value), 2)
        End If

        ''公費3請求額
        If inm_PublicExpenseAmountClaimed3.Enabled = True Then
            ' Public expense slot 3 claimed amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseAmountClaimed(IIf(Me.inm_PublicExpenseAmountClaimed3.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed3.Value), 3)
        End If
        ''公費3利用者負担額(のうち料金対象額)
        If inm_PublicExpenseUserWeightedAmount3.Enabled = True Then
            ' Public expense slot 3 user-weighted amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseUserWeightedAmount(IIf(Me.inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount3.Value), 3)
        End If

        ''食材料費利用者負担額合計
        If inm_foodCostUserWeightedTotal.Enabled = True Then
            ' The food cost total is stored here but is not among the fields passed to CheckAmount
            ' in ValidateDataAll.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetFoodCostUserWeightedTotal(IIf(Me.inm_foodCostUserWeightedTotal.Text = "", Nothing, Me.inm_foodCostUserWeightedTotal.Value))
        End If

    End Sub

    ''' <summary>
    ''' 取扱量・部数・単価入力情報を再設定
    ''' </summary>
    ''' <param name="i">推計No</param>
    Private Sub SetInputDataToTO2(ByVal i As Integer)

        '内部情報に取り込む
        ''介護保険請求額
        If inm_insuranceTradingVolumeAmountClaimed.Enabled = True Then
            ' Mirrors SetInputDataToTO1 with the trading-volume controls and setters. It has no
            ' food cost field, and callers only reach it when flgTradingVolume is True.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetInsuranceTradingVolumeAmountClaimed(IIf(Me.inm_insuranceTradingVolumeAmountClaimed.Text = "", Nothing, Me.inm_insuranceTradingVolumeAmountClaimed.Value))
        End If
        ''介護保険利用者負担額(のうち料金対象額)
        If inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True Then
            ' Trading-volume insurance user-weighted amount: skipped when disabled, Nothing when
            ' blank.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetInsuranceTradingVolumeUserWeightedAmount(IIf(Me.inm_insuranceTradingVolumeUserWeightedAmount.Text = "", Nothing, Me.inm_insuranceTradingVolumeUserWeightedAmount.Value))
        End If

        ''公費1請求額
        If inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True Then
            ' The slot number 1 to 3 is passed on to the setter, as in SetInputDataToTO1.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed1.Value), 1)
        End If
        ''公費1利用者負担額(のうち料金対象額)
        If inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True Then
            ' Trading-volume public expense slot 1 user-weighted amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Value), 1)
        End If

        ''公費2請求額
        If inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True Then
            ' Trading-volume public expense slot 2 claimed amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed2.Value), 2)
        End If
        ''公費2利用者負担額(のうち料金対象額)
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True Then
            ' Trading-volume public expense slot 2 user-weighted amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Value), 2)
        End If

        ''公費3請求額
        If inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True Then
            ' Trading-volume public expense slot 3 claimed amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed3.Value), 3)
        End If
        ''公費3利用者負担額(のうち料金対象額)
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True Then
            ' Trading-volume public expense slot 3 user-weighted amount.
            CType(Me.totalInfoList(i), Import.TO.TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Value), 3)
        End If

    End Sub
#End Region
#Region "フォーカス設定処理"
    ''' <summary>
    ''' FOCASを使用項目に設定する
    ''' </summary>
    Private Sub SetFocasInputArea()
        ''優先順に項目をチェック。見つかった項目にFOCASをセット

        '保険1-1
        If Me.inm_InsuranceAmountClaimed.Enabled = True Then
            ' The checks run in screen order: insurance, then public expense 1 to 3 (claimed, then
            ' user-weighted), then the same order for trading volume. The first enabled field gets
            ' focus and the method returns. If none is enabled, focus does not change.
            Me.inm_InsuranceAmountClaimed.Focus()
            Exit Sub
        End If
        ''保険1-2
        If Me.inm_InsuranceUserWeightedAmount.Enabled = True Then
            Me.inm_InsuranceUserWeightedAmount.Focus()
            Exit Sub
        End If
        ''公費1-1
        If Me.inm_PublicExpenseAmountClaimed1.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed1.Focus()
            Exit Sub
        End If
        ''公費1-2
        If Me.inm_PublicExpenseUserWeightedAmount1.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount1.Focus()
            Exit Sub
        End If
        ''公費2-1
        If Me.inm_PublicExpenseAmountClaimed2.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed2.Focus()
            Exit Sub
        End If
        ''公費2-2
        If Me.inm_PublicExpenseUserWeightedAmount2.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount2.Focus()
            Exit Sub
        End If
        ''公費3-1
        If Me.inm_PublicExpenseAmountClaimed3.Enabled = True Then
            Me.inm_PublicExpenseAmountClaimed3.Focus()
            Exit Sub
        End If
        ''公費3-2
        If Me.inm_PublicExpenseUserWeightedAmount3.Enabled = True Then
            Me.inm_PublicExpenseUserWeightedAmount3.Focus()
            Exit Sub
        End If
        ''取扱量-保険1-1
        If Me.inm_insuranceTradingVolumeAmountClaimed.Enabled = True Then
            ' Trading-volume fields are only reached when every regular amount field is disabled.
            Me.inm_insuranceTradingVolumeAmountClaimed.Focus()
            Exit Sub
        End If
        ''取扱量-保険1-2
        If Me.inm_insuranceTradingVolumeUserWeightedAmount.Enabled = True Then
            Me.inm_insuranceTradingVolumeUserWeightedAmount.Focus()
            Exit Sub
        End If
        ''取扱量-公費1-1
        If Me.inm_publicExpenseTradingVolumeAmountClaimed1.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed1.Focus()
            Exit Sub
        End If
        ''取扱量-公費1-2
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Focus()
            Exit Sub
        End If
        ''取扱量-公費2-1
        If Me.inm_publicExpenseTradingVolumeAmountClaimed2.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed2.Focus()
            Exit Sub
        End If
        ''取扱量-公費2-2
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Focus()
            Exit Sub
        End If
        ''取扱量-公費3-1
        If Me.inm_publicExpenseTradingVolumeAmountClaimed3.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed3.Focus()
            Exit Sub
        End If
        ''取扱量-公費3-2
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled = True Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Focus()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' 保険利用者負担金額算出処理
    ''' </summary>
    Private Sub CalcInsuranceUserWeightedAmount()

        '保険利用者負担金額算出処理
        '金額計算
        Dim Syoryu As Integer = CDbl(Me.lbl_UnitPrice.Text) * 100
        ' The unit price is scaled by 100 into an Integer so the product with the units stays
        ' whole before flooring. For example, price 10.72 and 1234 units give 1072 * 1234 / 100 =
        ' 13228.48, floored to 13228. Every claimed amount and every public user-weighted amount
        ' is then subtracted. Blank fields pass Nothing, which CLng turns into 0. With an
        ' insurance claim of 11905 and the rest blank, the field shows 1323. The trading-volume
        ' total below multiplies its two prices directly, with no scaling.
        Me.inm_InsuranceUserWeightedAmount.Text =
            CDec(Math.Floor((Syoryu * CLng(Me.lbl_totalUnitage.Text)) / 100) -
            CLng(IIf(Me.inm_InsuranceAmountClaimed.Text = "", Nothing, Me.inm_InsuranceAmountClaimed.Value)) -
            CLng(IIf(Me.inm_PublicExpenseAmountClaimed1.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed1.Value)) -
            CLng(IIf(Me.inm_PublicExpenseAmountClaimed2.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed2.Value)) -
            CLng(IIf(Me.inm_PublicExpenseAmountClaimed3.Text = "", Nothing, Me.inm_PublicExpenseAmountClaimed3.Value)) -
            CLng(IIf(Me.inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount1.Value)) -
            CLng(IIf(Me.inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount2.Value)) -
            CLng(IIf(Me.inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, Me.inm_PublicExpenseUserWeightedAmount3.Value))).ToString

        '取扱量あり時
        If flgTradingVolume Then
            ''取扱量金額保険利用者負担金額
            inm_insuranceTradingVolumeUserWeightedAmount.Text =
                            (Math.Floor(New Decimal(tradingVolumeUnitPrice * CLng(lbl_insuranceTradingVolumeUnitPrice.Text))) -
                            CLng(IIf(Me.inm_insuranceTradingVolumeAmountClaimed.Text = "", Nothing, Me.inm_insuranceTradingVolumeAmountClaimed.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed1.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed2.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed3.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Value)) -
                            CLng(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Value))).ToString
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Decides from a style code and an index whether trading-volume amounts apply. For example,
    ''' ("09", 0) and ("31", 1) give True, ("10", 1) gives False, and ("05", 0) gives False.
    ''' </summary>
    Private Function IsTradingVolume(ByVal style As String, index As Integer) As Boolean
        If style = "09" OrElse style = "10" OrElse style = "31" Then
            ' Style "10" is the only listed style that has an index exception.
            If style = "10" AndAlso index = 1 Then
                Return False
            Else
                Return True
            End If
        End If
        ' Any style other than "09", "10" or "31" never uses trading volume.
        Return False
    End Function

    ''' <summary>
    ''' Warns about missing add-on detail entries for the selected service kind. The checks are
    ''' skipped entirely in reference mode.
    ''' </summary>
    Private Sub CheckSyoguksnService()
        If currentMode = PageMode.Reference Then
            Exit Sub
        End If

        Dim offService As Ledger.MOffice.TO.OfficeService

        ' The total and the three detail rows are fetched at the combo's selected index, so
        ' detailInfoList(1) to (3) must hold one entry per service kind, just as totalInfoList
        ' does.
        Dim basic As Import.TO.BasicInfo = StyleInvoice.GetBasicInfo()
        Dim total As Import.TO.TotalInfo = CType(Me.totalInfoList(Me.icmb_Code.SelectedIndex), Import.TO.TotalInfo)
        Dim detail1 As Import.TO.DetailInfo = CType(Me.detailInfoList(1)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
        Dim detail2 As Import.TO.DetailInfo = CType(Me.detailInfoList(2)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
        Dim detail3 As Import.TO.DetailInfo = CType(Me.detailInfoList(3)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
        'サービス別事業所情報を取得
        offService = basic.GetOffice.GetOfficeService(total.GetServiceKindCode(), basic.GetServiceYmm())

        ' While the selected kind is flagged as initializing, the per-kind warning flags are
        ' rebuilt as all True, one for each entry in totalInfoList. This re-arms every warning
        ' that an earlier dialog had turned off.
        If Me.flgScreenInitialize(Me.icmb_Code.SelectedIndex) Then
            flgSyoguksnNothing.Clear()
            For i As Integer = 0 To totalInfoList.Count - 1 Step 1
                flgSyoguksnNothing.Add(True)
            Next
        End If

        ' The warnings only run when the office service has the Syogukaizen add-on and the screen
        ' is still initializing for this kind.
        If offService.IsSyogukaizen AndAlso Me.flgScreenInitialize(Me.icmb_Code.SelectedIndex) Then
            ' A detail row counts as missing only when it is Nothing while its matching Kasan
            ' combo is enabled. A disabled combo never triggers a warning.
            If (IsNothing(detail1) And Me.icmb_Kasan_m1.Enabled) OrElse (IsNothing(detail2) And Me.icmb_Kasan_m2.Enabled) OrElse (IsNothing(detail3) And Me.icmb_Kasan_m3.Enabled) Then

                ' WKN158 is limited to offices with neither the Tokutei nor the Baseup add-on, and
                ' only while the flag for this kind is still True.
                If offService.IsTokuteiSyogukaizen = False _
                    AndAlso offService.IsBaseupSienkaizen() = False _
                    AndAlso Me.flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) Then
                    MessageBoxViewer.ShowDialog("WKN158")
                    ' Clearing the flag stops this kind from being warned again until
                    ' flgScreenInitialize causes it to be reset.
                    Me.flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                End If
            End If
            ' Service year-months are six-digit yyyymm strings, so ordinal string comparison
            ' matches date order. Months from "202406" onward skip both checks below.
            If StyleInvoice.GetBasicInfo.GetServiceYmm < "202406" Then

                '■特定処遇改善加算（201910～）
                If basic.GetServiceYmm > "201909" AndAlso offService.IsTokuteiSyogukaizen AndAlso offService.IsBaseupSienkaizen() = False Then

                    ' This branch requires Baseup to be absent and the next one requires it to be
                    ' present, so at most one of the two checks runs.
                    CheckSyogukaizenData(detail1, detail2, detail3)
                End If
                '■Ｒ４ベースアップ等支援加算（202210～）
                If basic.GetServiceYmm > "202209" AndAlso offService.IsBaseupSienkaizen Then

                    CheckBaseUpkaizenData(detail1, detail2, detail3)
                End If


            End If
        End If
    End Sub

    ''' <summary>
    ''' 特定処遇改善加算の入力確認
    ''' </summary>
    Private Sub CheckSyogukaizenData(ByVal detail1 As Import.TO.DetailInfo, ByVal detail2 As Import.TO.DetailInfo, ByVal detail3 As Import.TO.DetailInfo)
        ' The service kind code is taken from the combo's SubItems at the selected index, not from
        ' TotalInfo.
        Dim serviceKindCode As String = Me.icmb_Code.SubItems(Me.icmb_Code.SelectedIndex)
        Dim basic As Import.TO.BasicInfo = StyleInvoice.GetBasicInfo()

        If basic.GetOffice.GetOfficeService(serviceKindCode, basic.GetServiceYmm).IsTokuteiSyogukaizen Then

            ' The Tokutei detail rows come from tktDetailInfoList, which is indexed the same way
            ' as detailInfoList.
            Dim detailTkt1 As Import.TO.DetailInfo = CType(Me.tktDetailInfoList(1)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
            Dim detailTkt2 As Import.TO.DetailInfo = CType(Me.tktDetailInfoList(2)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
            Dim detailTkt3 As Import.TO.DetailInfo = CType(Me.tktDetailInfoList(3)(Me.icmb_Code.SelectedIndex), Import.TO.DetailInfo)
            Dim tkt_2Or3Nothing As Boolean = False
            Dim tkt_2Nothing As Boolean = False
            Dim tkt_3Nothing As Boolean = False
            ' All three flags stay False when this kind has already been warned, so no dialog is
            ' shown.
            If flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) Then
                If (IsNothing(detail1) AndAlso Me.icmb_Kasan_m1.Enabled) OrElse (IsNothing(detail2) AndAlso Me.icmb_Kasan_m2.Enabled) OrElse (IsNothing(detail3) AndAlso Me.icmb_Kasan_m3.Enabled) Then
                    If (IsNothing(detailTkt1) AndAlso Me.icmb_TktKasan_m1.Enabled) OrElse
                       (IsNothing(detailTkt2) AndAlso Me.icmb_TktKasan_m2.Enabled) OrElse
                       (IsNothing(detailTkt3) AndAlso Me.icmb_TktKasan_m3.Enabled) Then
                        ' When both a base Kasan row and a Tokutei row are missing, the jump skips
                        ' the two separate checks and goes straight to the combined message.
                        tkt_2Or3Nothing = True
                        GoTo jumpHere
                    End If
                End If
                If (IsNothing(detailTkt1) AndAlso Me.icmb_TktKasan_m1.Enabled) OrElse
                   (IsNothing(detailTkt2) AndAlso Me.icmb_TktKasan_m2.Enabled) OrElse
                   (IsNothing(detailTkt3) AndAlso Me.icmb_TktKasan_m3.Enabled) Then
                    ' Set when any Tokutei row is missing while its TktKasan combo is enabled.
                    tkt_2Nothing = True
                End If
                If (IsNothing(detail1) AndAlso Me.icmb_Kasan_m1.Enabled) OrElse
                   (IsNothing(detail2) AndAlso Me.icmb_Kasan_m2.Enabled) OrElse
                   (IsNothing(detail3) AndAlso Me.icmb_Kasan_m3.Enabled) Then
                    ' Set when any base detail row is missing while its Kasan combo is enabled.
                    tkt_3Nothing = True
                End If
            End If
jumpHere:
            ' WK0054 covers the case where both kinds are missing, WK0055 where only Tokutei rows
            ' are missing, and WK0056 where only base rows are missing. Each branch clears the
            ' flag for this kind, so at most one of these dialogs appears per initialization.
            If tkt_2Or3Nothing OrElse (tkt_3Nothing AndAlso tkt_2Nothing) Then
                MessageBoxViewer.ShowDialog("WK0054")
                Me.flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
            ElseIf tkt_2Nothing Then
                MessageBoxViewer.ShowDialog("WK0055")
                Me.flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
            ElseIf tkt_3Nothing Then
                MessageBoxViewer.ShowDialog("WK0056")
                Me.flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
            End If
        End If

    End Sub
End Class
End Namespace
