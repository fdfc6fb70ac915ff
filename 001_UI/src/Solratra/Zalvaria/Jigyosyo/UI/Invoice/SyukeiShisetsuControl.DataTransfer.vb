' Moves the Syoguksn addition unit counts between this control's input boxes and the transfer
' objects it keeps for each service-kind row, and drives the screen load through SetData. Shared
' state is totalInfoList, with one TotalInfo per row chosen by icmb_Code, plus detailInfoList(1)
' to (3), whose lists use the same row index. Any of those detail entries may be Nothing, so every
' access is guarded. SetData loads the lists from StyleInvoice, resets per-row state, fills the
' controls and sets button states. SetInputSyoguDataToTO1 writes the three input rows back into
' the details, UpdateTotalInfoForSyoguksn adds or removes those units from the totals, and
' TradingVolumeForSyoguksn has StyleInvoice recalculate before reloading everything.
Imports Solratra.Zalvaria.Jigyosyo

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Util


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "■ローカルメソッド"

    ''' <summary>
    ''' 入力された処遇改善加算の単位数を明細情報TOにセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetInputSyoguDataToTO1(ByVal i As Integer)

        Dim totalInfo As TotalInfo = DirectCast(totalInfoList(i), TotalInfo)

        ' Entry i of each of the three detail lists belongs to the same service-kind row as
        ' totalInfoList(i). An entry is Nothing when that input row has no detail, and the
        ' matching controls are then ignored.
        Dim detailInfo1 As DetailInfo = DirectCast(detailInfoList(1)(i), DetailInfo)
        Dim detailInfo2 As DetailInfo = DirectCast(detailInfoList(2)(i), DetailInfo)
        Dim detailInfo3 As DetailInfo = DirectCast(detailInfoList(3)(i), DetailInfo)

        ' A blank box writes 0 instead of keeping the stored value, so clearing a box resets the
        ' detail. For example, an empty inm_Hoken_KasanTani_m1 gives SetServiceUnitage(0). The
        ' second argument of SetPublicExpenseServiceUnitage selects public-expense slot 1, 2 or 3,
        ' matching the Kouhi1 to Kouhi3 boxes.
        If IsNothing(detailInfo1) = False Then

            ' 保険サービス単位
            If String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) = True Then
                detailInfo1.SetServiceUnitage(0)
            Else
                detailInfo1.SetServiceUnitage(Convert.ToInt32(inm_Hoken_KasanTani_m1.Value))
            End If

            ' 公費1サービス単位
            If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m1.Text) = True Then
                detailInfo1.SetPublicExpenseServiceUnitage(0, 1)
            Else
                detailInfo1.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi1_KasanTani_m1.Value), 1)
            End If

            ' 公費2サービス単位
            If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m1.Text) = True Then
                detailInfo1.SetPublicExpenseServiceUnitage(0, 2)
            Else
                detailInfo1.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi2_KasanTani_m1.Value), 2)
            End If

            ' 公費3サービス単位
            If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m1.Text) = True Then
                detailInfo1.SetPublicExpenseServiceUnitage(0, 3)
            Else
                detailInfo1.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi3_KasanTani_m1.Value), 3)
            End If

        End If

        ' Same write-back as the first row, this time from the m2 controls into the second detail
        ' list's entry.
        If IsNothing(detailInfo2) = False Then

            ' 保険サービス単位
            If String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) = True Then
                detailInfo2.SetServiceUnitage(0)
            Else
                detailInfo2.SetServiceUnitage(Convert.ToInt32(inm_Hoken_KasanTani_m2.Value))
            End If

            ' 公費1サービス単位
            If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m2.Text) = True Then
                detailInfo2.SetPublicExpenseServiceUnitage(0, 1)
            Else
                detailInfo2.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi1_KasanTani_m2.Value), 1)
            End If

            ' 公費2サービス単位
            If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m2.Text) = True Then
                detailInfo2.SetPublicExpenseServiceUnitage(0, 2)
            Else
                detailInfo2.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi2_KasanTani_m2.Value), 2)
            End If

            ' 公費3サービス単位
            If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m2.Text) = True Then
                detailInfo2.SetPublicExpenseServiceUnitage(0, 3)
            Else
                detailInfo2.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi3_KasanTani_m2.Value), 3)
            End If

        End If

        ' Same write-back from the m3 controls into the third detail list's entry.
        If IsNothing(detailInfo3) = False Then

            ' 保険サービス単位
            If String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) = True Then
                detailInfo3.SetServiceUnitage(0)
            Else
                detailInfo3.SetServiceUnitage(Convert.ToInt32(inm_Hoken_KasanTani_m3.Value))
            End If

            ' 公費1サービス単位
            If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m3.Text) = True Then
                detailInfo3.SetPublicExpenseServiceUnitage(0, 1)
            Else
                detailInfo3.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi1_KasanTani_m3.Value), 1)
            End If

            ' 公費2サービス単位
            If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m3.Text) = True Then
                detailInfo3.SetPublicExpenseServiceUnitage(0, 2)
            Else
                detailInfo3.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi2_KasanTani_m3.Value), 2)
            End If

            ' 公費3サービス単位
            If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m3.Text) = True Then
                detailInfo3.SetPublicExpenseServiceUnitage(0, 3)
            Else
                detailInfo3.SetPublicExpenseServiceUnitage(Convert.ToInt32(inm_Kouhi3_KasanTani_m3.Value), 3)
            End If

        End If

    End Sub

    ''' <summary>
    ''' 処遇改善加算を計算し、明細情報と合計情報を取得し直す
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub TradingVolumeForSyoguksn()
        Dim i As Integer

        ' If StyleInvoice is not an OptionStyleInvoice, DirectCast throws. The empty Catch
        ' swallows that error and any error from CalcSyoguksn, so the reload below still runs with
        ' whatever lists StyleInvoice holds.
        Try
            Dim StyleInvoiceOption = DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice)
            StyleInvoiceOption.CalcSyoguksn(Me.totalInfoList)
        Catch ex As Exception
        End Try

        ' The lists are fetched again after the calculation, so this control's references match
        ' what StyleInvoice holds once CalcSyoguksn has run.
        detailInfoList(1) = StyleInvoice.GetDetailInfoListForSyoguksn(1)
        detailInfoList(2) = StyleInvoice.GetDetailInfoListForSyoguksn(2)
        detailInfoList(3) = StyleInvoice.GetDetailInfoListForSyoguksn(3)

        ' TurningExpenseCombination is applied only to the three details of the row selected in
        ' icmb_Code, not to every row. It assumes that row has an entry in each detail list.
        i = icmb_Code.SelectedIndex
        TurningExpenseCombination(DirectCast(detailInfoList(1)(i), DetailInfo))
        TurningExpenseCombination(DirectCast(detailInfoList(2)(i), DetailInfo))
        TurningExpenseCombination(DirectCast(detailInfoList(3)(i), DetailInfo))

        ' CalcTotalInfo runs for every row, so totals for rows not on screen are refreshed too.
        For i = 0 To totalInfoList.Count - 1

            CalcTotalInfo(i)

        Next

        ' 帳票印刷用に保持させる
        totalInfoList = StyleInvoice.GetTotalInfoList()

    End Sub

    ''' <summary>
    ''' 画面をリフレッシュする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ScreenRefresh()

        ' 参照モード以外なら開くモードにする
        If currentMode <> PageMode.Reference Then
            ' 開く
            currentMode = PageMode.Open
        End If

        ' The mode is forced to Open unless it is Reference, so SetData takes its editable branch.
        ' SetData still returns at once while flgNext is set, and then nothing is refreshed.
        SetData(StyleInvoice, maxPage)

    End Sub

    ''' <summary>
    ''' 入力した情報をTotalInfoにセットする (処遇改善加算用)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)
        ' When addition is True, the summed units of the row's three details are added to that
        ' row's totals; when it is False, they are subtracted. For example, insurance units of
        ' 100, 50 and Nothing give 150, so a total of 1000 becomes 1150 or 850. Running False
        ' after True with the same details restores the totals. SetData calls this with False on
        ' the flgNext pass.
        Dim i As Integer = 0

        For i = 0 To totalInfoList.Count - 1

            Dim detailInfo1 As DetailInfo = DirectCast(detailInfoList(1)(i), DetailInfo)
            Dim detailInfo2 As DetailInfo = DirectCast(detailInfoList(2)(i), DetailInfo)
            Dim detailInfo3 As DetailInfo = DirectCast(detailInfoList(3)(i), DetailInfo)
            ' The sum is a Long, so three Integer unit counts cannot overflow while they are
            ' added.
            Dim detailInfoUnitage As Long

            detailInfoUnitage = 0

            ' A row is skipped completely when its first detail is Nothing, even if the second or
            ' third detail exists.
            If IsNothing(detailInfo1) = False Then
                Dim totalInfo As TotalInfo = DirectCast(totalInfoList(i), TotalInfo)

                If addition = True Then

                    '保険サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetServiceUnitage
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetServiceUnitage
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetServiceUnitage
                    End If
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage + detailInfoUnitage)

                    '公費1サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(1)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(1)
                    End If
                    ' Public-expense totals are read and written through
                    ' Get/SetPublicExpenseUnitPrice, with the same slot number (1 to 3) as the
                    ' detail getter used for the sum.
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(1) + detailInfoUnitage, 1)

                    '公費2サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(2)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(2)
                    End If
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(2) + detailInfoUnitage, 2)

                    '公費3サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(3)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(3)
                    End If
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(3) + detailInfoUnitage, 3)
                Else

                    '保険サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetServiceUnitage
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetServiceUnitage
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetServiceUnitage
                    End If
                    ' Subtraction branch: the same three sums as the addition branch, removed from
                    ' the totals instead.
                    totalInfo.SetTotalUnitage(totalInfo.GetTotalUnitage - detailInfoUnitage)

                    '公費1サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(1)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(1)
                    End If
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(1) - detailInfoUnitage, 1)

                    '公費2サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(2)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(2)
                    End If
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(2) - detailInfoUnitage, 2)

                    '公費3サービス単位
                    detailInfoUnitage = 0
                    If IsNothing(detailInfo1) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo1.GetPublicExpenseServiceUnitage(3)
                    End If
                    If IsNothing(detailInfo2) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If IsNothing(detailInfo3) = False Then
                        detailInfoUnitage = detailInfoUnitage + detailInfo3.GetPublicExpenseServiceUnitage(3)
                    End If
                    totalInfo.SetPublicExpenseUnitPrice(totalInfo.GetPublicExpenseUnitPrice(3) - detailInfoUnitage, 3)
                End If

            End If

        Next

    End Sub

#End Region

#Region "■デリゲート実装"

    ''' <summary>
    ''' This is the screen load. It has two paths: an early-return path when flgNext is set, and a
    ''' full reload that fetches lists, resets per-row state, fills controls and sets buttons, in
    ''' that order.
    ''' </summary>
    Public Sub SetData(ByRef StyleInvoice As Business.Invoice.IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        ' 次へボタンで画面遷移を行った場合は、ここは通過しない。
        If flgNext Then
            ' 参照モードでない場合、合計欄の更新処理を行う（入力したデータはすでに内部に持っているTOに保持されている）
            If currentMode <> PageMode.Reference Then
                ' On the flgNext pass the inputs already live in the held transfer objects, so
                ' only the totals are adjusted here.
                UpdateTotalInfoForSyoguksn(False)

            End If

            ' Clearing the flag here means the emergency message is not shown on a pass that
            ' returns early.
            flgKinkyuMessage = False

            Return
        End If

        ' メンバー変数に保持
        Me.StyleInvoice = StyleInvoice
        Me.maxPage = maxPage
        ' An empty flgScreenInitialize means this is the first load, so the remembered combo
        ' position goes back to row 0.
        If flgScreenInitialize.Count = 0 Then
            lastSelectedIndex = 0
        End If

        ' 合計情報リスト、明細情報リストをStyleInvoiceから取得し保持しておく。
        ' （基本情報TOは外部参照として保有している）
        If currentMode = PageMode.Reference Then
            ' Both branches fetch the same lists. The Reference branch differs only in that no
            ' calculation follows later.
            Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
            ' 参照モードの場合は計算は行わない
            detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
            detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
            detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)

        Else
            Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList()
            detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
            detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
            detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)
        End If

        Dim i As Integer

        ' 生成済みフラグリストの初期化
        If flgScreenInitialize.Count = 0 Then
            ' Each row is flagged True once, on first load. At the end of SetData the shown row's
            ' flag is set to False.
            For i = 0 To totalInfoList.Count - 1
                flgScreenInitialize.Add(True)
            Next
        End If


        ' 処理状況を格納する構造体を再確保
        ReDim tableProcessTotal(totalInfoList.Count - 1)
        ' tableProcessTotal is reallocated with one entry per row on every full load. process
        ' starts at 0, and flgTerminate is True only in Reference mode.
        For i = 0 To totalInfoList.Count - 1
            tableProcessTotal(i).process = 0
            If currentMode = PageMode.Reference Then
                tableProcessTotal(i).flgTerminate = True
            Else
                tableProcessTotal(i).flgTerminate = False
            End If
        Next

        ' 画面クリア
        ClearDisplayData()

        ' Clearing and initial setup run before any row data is written, so values set below are
        ' not overwritten.
        SetInitialControl()

        ' In editable modes the unit boxes are filled first, then the master data, and then the
        ' process check for the selected row.
        If currentMode <> PageMode.Reference Then
            '明細のコンボボックスにデータを設定する
            SetDataToControl3(icmb_Code.SelectedIndex)
            SetSyoguksnMaster(icmb_Code.SelectedIndex)
            CheckProcess1(icmb_Code.SelectedIndex)
        End If

        SetSyahukuArea(icmb_Code.SelectedIndex)

        ' 画面遷移コントロールを表示する
        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        SetScreenSwitchControl()

        ' Whether the emergency button is shown and enabled depends only on IsTradingVolume for
        ' the style number. Both branches below may enable it again.
        btn_KinkyuTokutei.Visible = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
        btn_KinkyuTokutei.Enabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
        ' The TokuteiNyusyo button is shown only for style numbers "08", "09" and "10".
        If StyleInvoice.GetBasicInfo.GetStyleNo = "08" Or StyleInvoice.GetBasicInfo.GetStyleNo = "09" Or StyleInvoice.GetBasicInfo.GetStyleNo = "10" Then
            btn_TokuteiNyusyo.Visible = True

            If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then
                '生命保険者の場合は使用可能
                btn_TokuteiNyusyo.Enabled = True
            Else
                ' Otherwise the button is enabled only if the user has a food and residence cost
                ' record for the service month and at least one of its six limit costs IsTarget.
                ' AndAlso skips those calls when no record exists.
                If StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()) IsNot Nothing AndAlso _
                                    (StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetFoodLimitCost().IsTarget() _
                                     OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitPrivateRoomLimitCost().IsTarget() _
                                     OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitSemiprivateRoomLimitCost().IsTarget() _
                                     OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateTokuyouLimitCost().IsTarget() _
                                     OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateRoukenLimitCost().IsTarget() _
                                     OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost().IsTarget()) Then
                    btn_TokuteiNyusyo.Enabled = True
                Else
                    btn_TokuteiNyusyo.Enabled = False
                End If
            End If
        Else
            btn_TokuteiNyusyo.Visible = False
        End If

        ' Reference mode shows the stored data read-only, with all three revise buttons disabled.
        If currentMode = PageMode.Reference Then
            SetDataToControl3(icmb_Code.SelectedIndex)
            SetSyoguksnMaster(icmb_Code.SelectedIndex)
            ' 合計情報をセット
            SetDataToControl2(icmb_Code.SelectedIndex)

            btn_KReviseButton.Enabled = False
            btn_FReviseButton.Enabled = False
            btn_SyGuReviseButton.Enabled = False

            ' 実績データ
            If DirectCast(StyleInvoice, Business.Invoice.OptionStyleInvoice).ExistsTradingVolume Then
                btn_KinkyuTokutei.Enabled = True
            Else
                btn_KinkyuTokutei.Enabled = False
            End If

            ' Only the first row's insurance trading-volume unit price decides whether the
            ' trading-volume group is shown. This assumes at least one total row exists.
            If DirectCast(totalInfoList(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice <> 0 Then
                flgTradingVolume = True

                ' 実績データのグループを表示する
                grp_TradingVolume.Visible = True
                Call SetTradingVolume(icmb_Code.SelectedIndex)
            End If

        Else
            SetTradingVolumeControl()

            ' In editable modes the button follows the style check, and is then forced on when the
            ' first row already has a trading-volume unit price.
            btn_KinkyuTokutei.Enabled = IsTradingVolume(StyleInvoice.GetBasicInfo.GetStyleNo)
            If DirectCast(totalInfoList(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice <> 0 Then
                btn_KinkyuTokutei.Enabled = True
            End If

        End If

        ' 参照モードの場合は緊急時の項目は処理しない
        If currentMode <> PageMode.Reference Then
            ' flgKinkyuMessage is set from Visible by the VisibleChanged handler. Clearing it
            ' before the dialog shows the message at most once each time the control becomes
            ' visible.
            If flgKinkyuMessage = True Then

                flgKinkyuMessage = False
                ' 緊急加算データが有る場合は、メッセージを表示する
                If StyleInvoice.ExistsEmergencyDetail = True Then

                    ' The service month plus "01" gives that month's first day. Style "09" on or
                    ' after the cutoff date in the code gets message C049; every other case gets
                    ' C033.
                    If StyleInvoice.GetBasicInfo().GetStyleNo() = "09" And DateUtil.ToDate("20120401") <= DateUtil.ToDate(Me.StyleInvoice.GetBasicInfo.GetServiceYmm & "01") Then
                        MessageBoxViewer.ShowDialog("C049")
                    Else
                        MessageBoxViewer.ShowDialog("C033")
                    End If

                End If

            End If
        End If

        ' フォーカスの設定
        SetFocasInputArea()


        ' 処遇改善加算サービスの判定
        CheckSyoguksnService()

        ' Marks the shown row as no longer needing first-time setup.
        flgScreenInitialize.Item(icmb_Code.SelectedIndex) = False
    End Sub

#End Region

    ''' <summary>
    ''' Cancelling the event keeps a double-click from starting any action on spr_List cells.
    ''' </summary>
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        ' スプレッドでのダブルクリック操作は無効にする
        e.Cancel = True
    End Sub

    Private Sub ScreenControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' The emergency message is only wanted while the control is shown, so the flag tracks
        ' visibility.
        flgKinkyuMessage = Me.Visible     ' 画面表示がONの時だけ緊急メッセージを表示する
    End Sub

    ''' <summary>
    ''' 事業所別情報から処遇改善加算の対象かどうかを判断する
    ''' </summary>
    ''' <remarks></remarks>
    Private Function IsOfficeSyoguksn() As Boolean
        ' The office service is looked up by the selected row's service kind code and the service
        ' month, and its IsSyogukaizen value is the result. This assumes the lookup returns an
        ' object for that pair.
        Dim basicInfo As BasicInfo = StyleInvoice.GetBasicInfo()

        Dim totalInfo As TotalInfo = DirectCast(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        Dim officeService As Business.Ledger.MOffice.TO.OfficeService = basicInfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode, basicInfo.GetServiceYmm())

        Return officeService.IsSyogukaizen

    End Function

    ''' <summary>
    ''' 処遇改善加算の単位数を画面にセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetDataToControl3(ByVal i As Integer)

        ' The addition combo boxes are filled first, and their selected indexes are read
        ' afterwards, so the checks below use whatever selection SetSyoguksnCombobox left.
        SetSyoguksnCombobox(i)

        Dim detailInfo1, detailInfo2, detailInfo3 As DetailInfo
        Dim Kouhi1, Kouhi2, Kouhi3 As PublicExpenseService

        Dim usePublicExpenseList As IList
        Dim selKasan_m1, selKasan_m2, selKasan_m3 As Integer

        selKasan_m1 = icmb_Kasan_m1.SelectedIndex
        selKasan_m2 = icmb_Kasan_m2.SelectedIndex
        selKasan_m3 = icmb_Kasan_m3.SelectedIndex

        ' All twelve boxes are blanked and the revise button is disabled before the office check.
        ' A row whose office is not a target is left empty and unrevisable.
        inm_Hoken_KasanTani_m1.Text = ""
        inm_Hoken_KasanTani_m2.Text = ""
        inm_Hoken_KasanTani_m3.Text = ""

        inm_Kouhi1_KasanTani_m1.Text = ""
        inm_Kouhi1_KasanTani_m2.Text = ""
        inm_Kouhi1_KasanTani_m3.Text = ""

        inm_Kouhi2_KasanTani_m1.Text = ""
        inm_Kouhi2_KasanTani_m2.Text = ""
        inm_Kouhi2_KasanTani_m3.Text = ""

        inm_Kouhi3_KasanTani_m1.Text = ""
        inm_Kouhi3_KasanTani_m2.Text = ""
        inm_Kouhi3_KasanTani_m3.Text = ""


        btn_SyGuReviseButton.Enabled = False

        '処遇改善加算の対象ではない場合処理を終了
        If IsOfficeSyoguksn() = False Then Exit Sub


        Dim basicInfoSyagen As BasicInfo = StyleInvoice.GetBasicInfo()

        Dim totalInfo As TotalInfo = DirectCast(totalInfoList(i), TotalInfo)
        detailInfo1 = DirectCast(detailInfoList(1)(i), DetailInfo)
        detailInfo2 = DirectCast(detailInfoList(2)(i), DetailInfo)
        detailInfo3 = DirectCast(detailInfoList(3)(i), DetailInfo)

        ' Positions 0, 1 and 2 of the used public-expense list stand for slots 1, 2 and 3. The
        ' list must hold three entries, because the conditions below use And, which evaluates
        ' IsDetails even when the basic public expense is Nothing.
        usePublicExpenseList = Me.StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)
        Kouhi1 = DirectCast(usePublicExpenseList(0), PublicExpenseService)
        Kouhi2 = DirectCast(usePublicExpenseList(1), PublicExpenseService)
        Kouhi3 = DirectCast(usePublicExpenseList(2), PublicExpenseService)

        ' A box shows "0" only when its row's combo has a selection. A detail's own value then
        ' overwrites it. With no selection and no detail, the box stays blank, which
        ' SetInputSyoguDataToTO1 would write back as 0.
        If selKasan_m1 >= 0 Then inm_Hoken_KasanTani_m1.Text = "0"
        If selKasan_m2 >= 0 Then inm_Hoken_KasanTani_m2.Text = "0"
        If selKasan_m3 >= 0 Then inm_Hoken_KasanTani_m3.Text = "0"

        If IsNothing(detailInfo1) = False Then
            inm_Hoken_KasanTani_m1.Value = detailInfo1.GetServiceUnitage
        End If
        If IsNothing(detailInfo2) = False Then
            inm_Hoken_KasanTani_m2.Value = detailInfo2.GetServiceUnitage
        End If
        If IsNothing(detailInfo3) = False Then
            inm_Hoken_KasanTani_m3.Value = detailInfo3.GetServiceUnitage
        End If

        '公費１
        If IsNothing(basicInfoSyagen.GetBasicPublicExpense(1)) = False And Kouhi1.IsDetails Then

            If selKasan_m1 >= 0 Then inm_Kouhi1_KasanTani_m1.Text = "0"
            If selKasan_m2 >= 0 Then inm_Kouhi1_KasanTani_m2.Text = "0"
            If selKasan_m3 >= 0 Then inm_Kouhi1_KasanTani_m3.Text = "0"

            If IsNothing(detailInfo1) = False Then
                inm_Kouhi1_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(1)
            End If
            If IsNothing(detailInfo2) = False Then
                inm_Kouhi1_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(1)
            End If
            If IsNothing(detailInfo3) = False Then
                inm_Kouhi1_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(1)
            End If
        End If

        '公費２
        If IsNothing(basicInfoSyagen.GetBasicPublicExpense(2)) = False And Kouhi2.IsDetails Then

            If selKasan_m1 >= 0 Then inm_Kouhi2_KasanTani_m1.Text = "0"
            If selKasan_m2 >= 0 Then inm_Kouhi2_KasanTani_m2.Text = "0"
            If selKasan_m3 >= 0 Then inm_Kouhi2_KasanTani_m3.Text = "0"

            If IsNothing(detailInfo1) = False Then
                inm_Kouhi2_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(2)
            End If
            If IsNothing(detailInfo2) = False Then
                inm_Kouhi2_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(2)
            End If
            If IsNothing(detailInfo3) = False Then
                inm_Kouhi2_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(2)
            End If
        End If

        '公費３
        If IsNothing(basicInfoSyagen.GetBasicPublicExpense(3)) = False And Kouhi3.IsDetails Then
            If selKasan_m1 >= 0 Then inm_Kouhi3_KasanTani_m1.Text = "0"
            If selKasan_m2 >= 0 Then inm_Kouhi3_KasanTani_m2.Text = "0"
            If selKasan_m3 >= 0 Then inm_Kouhi3_KasanTani_m3.Text = "0"

            If IsNothing(detailInfo1) = False Then
                inm_Kouhi3_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(3)
            End If
            If IsNothing(detailInfo2) = False Then
                inm_Kouhi3_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(3)
            End If
            If IsNothing(detailInfo3) = False Then
                inm_Kouhi3_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(3)
            End If
        End If


        ' The revise button is enabled when any of the three rows has a detail to revise.
        If IsNothing(detailInfo1) = False Or IsNothing(detailInfo2) = False Or IsNothing(detailInfo3) = False Then
            btn_SyGuReviseButton.Enabled = True
        Else
            btn_SyGuReviseButton.Enabled = False
        End If

    End Sub

End Class

End Namespace
