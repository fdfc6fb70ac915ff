' Loads one invoice's total rows and three per-service detail lists into this control, and for the
' selected row shows the insurance and public-expense unit counts of up to three additions.
' SetData is the entry point. On a normal call it stores the invoice, builds or fetches the total
' rows, prepares per-row state, and then runs the display steps for the row selected in icmb_Code.
' When flgNext is set, it instead removes the detail amounts from the totals and returns.
' UpdateTotalInfoForSyoguksn adds or subtracts those detail amounts in each total row, and
' SetDataToControl3 fills the twelve addition unit fields from the same detail rows.
' flgScreenInitialize holds one flag per total row, is created on the first SetData call, and is
' cleared for a row only after that row has been displayed.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation


    '最大頁(1個しあう場合は1、2個しあう場合は2)

    '集計情報リスト
    '各サービス毎の明細情報リスト
    '集計金額リスト

    '次へボタンを押したかどうか

    '該当者のみ遷移メッセージを表示するかどうか

    ''画面が初期化しているか？の判断ためのフラグ


    Private Sub UpdateTotalInfoForSyoguksn(Optional ByVal addition As Boolean = True)
        ' Adds the unit counts of the three detail rows into each total row when addition is True,
        ' and subtracts them when it is False, matching rows by index. detailInfoList(1), (2) and
        ' (3) must each hold at least as many items as totalInfoList. Rows whose first detail is
        ' Nothing are left untouched, even when the second or third holds a value.
        Dim i As Integer = 0
        Dim x As Integer = 0
        For i = x To totalInfoList.Count - 1
            Dim detailInfo1 As DetailInfo = CType(detailInfoList(1).Item(i), DetailInfo)
            Dim detailInfo2 As DetailInfo = CType(detailInfoList(2).Item(i), DetailInfo)
            Dim detailInfo3 As DetailInfo = CType(detailInfoList(3).Item(i), DetailInfo)
            Dim totalKoumokuSub As Long = 0
            If Not IsNothing(detailInfo1) Then

                Dim toInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)
                If addition Then

                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetServiceUnitage
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetServiceUnitage
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetServiceUnitage
                    End If

                    ' The summed detail units are added to the off-limit unit count, and the total
                    ' below is rebuilt from that count.
                    toInfo.SetUnitsLimitAmountManagementOff(toInfo.GetUnitsLimitAmountManagementOff + totalKoumokuSub)

                    ' 実際に使用する限度額管理対象外単位数を計算する
                    totalKoumokuSub = toInfo.GetUnitsLimitAmountManagementOff
                    ' 管理対象単位数
                    If toInfo.GetPlanUnits() > toInfo.GetUnitsLimitAmountManagement() Then
                        ' Plan units are capped at the managed units, so total = off-limit +
                        ' min(plan, managed). For example, off-limit 100 plus details 20, 30 and
                        ' none gives 150; with plan 500 and managed 400, 400 is used and the total
                        ' becomes 550.
                        totalKoumokuSub += toInfo.GetUnitsLimitAmountManagement()
                    Else
                        ' 計画値をそのまま使用する
                        totalKoumokuSub += toInfo.GetPlanUnits()
                    End If

                    ' 単位数合計
                    toInfo.SetTotalUnitage(totalKoumokuSub)

                    ' 公1
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(1)
                    End If
                    ' Each public-expense slot k from 1 to 3 gets the sum of the three details'
                    ' unitage for k added to its running value, independently of the unit total
                    ' above.
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(1) + totalKoumokuSub, 1)

                    ' 公2
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(2)
                    End If
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(2) + totalKoumokuSub, 2)

                    ' 公3
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(3)
                    End If
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(3) + totalKoumokuSub, 3)
                Else
                    ' This branch mirrors the one above but subtracts the same sums. Continuing
                    ' the example, off-limit 150 minus 50 returns to 100, and the total is rebuilt
                    ' as 100 + 400 = 500.
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetServiceUnitage
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetServiceUnitage
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetServiceUnitage
                    End If

                    toInfo.SetUnitsLimitAmountManagementOff(toInfo.GetUnitsLimitAmountManagementOff - totalKoumokuSub)

                    ' 実際に使用する限度額管理対象外単位数を計算する
                    totalKoumokuSub = toInfo.GetUnitsLimitAmountManagementOff
                    ' 管理対象単位数
                    If toInfo.GetPlanUnits() > toInfo.GetUnitsLimitAmountManagement() Then
                        ' This is the same cap as in the addition branch, applied to the reduced
                        ' off-limit count.
                        totalKoumokuSub += toInfo.GetUnitsLimitAmountManagement()
                    Else
                        ' 計画値をそのまま使用する
                        totalKoumokuSub += toInfo.GetPlanUnits()
                    End If

                    ' 単位数合計
                    toInfo.SetTotalUnitage(totalKoumokuSub)

                    ' 公1
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(1)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(1)
                    End If
                    ' Each slot loses exactly what the matching addition step added, as long as
                    ' the detail rows have not changed in between.
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(1) - totalKoumokuSub, 1)

                    ' 公2
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(2)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(2)
                    End If
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(2) - totalKoumokuSub, 2)

                    ' 公3
                    totalKoumokuSub = 0
                    If Not IsNothing(detailInfo1) Then
                        totalKoumokuSub += detailInfo1.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detailInfo2) Then
                        totalKoumokuSub += detailInfo2.GetPublicExpenseServiceUnitage(3)
                    End If
                    If Not IsNothing(detailInfo3) Then
                        totalKoumokuSub += detailInfo3.GetPublicExpenseServiceUnitage(3)
                    End If
                    toInfo.SetPublicExpenseUnitPrice(toInfo.GetPublicExpenseUnitPrice(3) - totalKoumokuSub, 3)
                End If
            End If

        Next
    End Sub


#Region "IInvoiceDataOperation メンバ"

    ''' <summary>
    ''' Implements IInvoiceDataOperation.SetData. With flgNext set, outside Reference mode it only
    ''' subtracts the detail amounts from the totals; in every mode it then clears flgKinkyuMessage
    ''' and returns without reloading the display. Otherwise it reloads everything for the row
    ''' selected in icmb_Code. Unqualified StyleInvoice below refers to the parameter, which is the
    ''' same object just stored in the field.
    ''' </summary>
    Public Sub SetData(ByRef StyleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        If flgNext Then
            If currentMode <> PageMode.Reference Then
                UpdateTotalInfoForSyoguksn(False)
            End If
            flgKinkyuMessage = False
            Exit Sub
        End If
        Me.StyleInvoice = StyleInvoice
        Me.maxPage = maxPage

        ' An empty flgScreenInitialize marks the first load of this control, so the remembered
        ' selection starts over at row 0.
        If flgScreenInitialize.Count = 0 Then
            lastSelectedIndex = 0
        End If
        If currentMode = PageMode.Reference Then
            Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList
            Me.detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
            Me.detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Me.detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)
        Else
            ' On the first load in an editing mode, CreateTotalInfo builds fresh total rows. Later
            ' loads reuse the existing list, so amounts added to it earlier are kept.
            If flgScreenInitialize.Count = 0 Then
                Me.totalInfoList = Me.StyleInvoice.CreateTotalInfo()
            Else
                Me.totalInfoList = Me.StyleInvoice.GetTotalInfoList
            End If
            Me.detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
            Me.detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Me.detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)
        End If

        Dim i, j As Integer
        ' One True per total row means every row still needs its first-display work.
        ' SetDataToControl3 reads this flag by row index, so the list must be filled before that
        ' call.
        If flgScreenInitialize.Count = 0 Then
            For i = 0 To totalInfoList.Count - 1
                flgScreenInitialize.Add(True)
            Next
        End If

        ' tableProcessTotal is rebuilt on every load with one entry per total row. Every entry
        ' starts at process 0; in Reference mode all entries are marked terminated, and otherwise
        ' none are.
        ReDim tableProcessTotal(totalInfoList.Count - 1)
        For j = 0 To totalInfoList.Count - 1
            tableProcessTotal(j).process = 0
            If currentMode = PageMode.Reference Then
                tableProcessTotal(j).flgTerminate = True
            Else
                tableProcessTotal(j).flgTerminate = False
            End If
        Next

        ' 画面に表示されているデータをクリアする
        Call ClearDisplayData()

        ' 画面に初期状態を設定する
        Call SetInitialControl()

        ' 明細情報をもとにデータを画面に設定する
        SetDataToControl3(icmb_Code.SelectedIndex)

        ' 翌月香川した時出力するマスタデータをセットする
        SetSyoguksnMaster(icmb_Code.SelectedIndex)

        ' 基本情報をもとにデータを画面に設定する
        Call SetDataToControl1(icmb_Code.SelectedIndex)

        ' 入力状態を設定する
        Call SetControlsEnableValue(0, icmb_Code.SelectedIndex)


        'サービス（種類）より、各セルの読み取りモードかどうかをセットする
        SetSyahukuArea(icmb_Code.SelectedIndex)

        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        Call SetScreenSwitchControl()

        ' Styles 05, 16, 06 and 17 show btn_KinkyuTokutei but keep it disabled. In Reference mode
        ' it is enabled further down when the invoice has trading volume.
        If StyleInvoice.GetBasicInfo().GetStyleNo() = "05" _
            Or StyleInvoice.GetBasicInfo().GetStyleNo() = "16" _
            Or StyleInvoice.GetBasicInfo().GetStyleNo() = "06" _
            Or StyleInvoice.GetBasicInfo().GetStyleNo() = "17" Then
            Me.btn_KinkyuTokutei.Visible = True
            Me.btn_KinkyuTokutei.Enabled = False
        Else
            Me.btn_KinkyuTokutei.Visible = False
        End If
        ' btn_TokuteiNyusyo is shown for styles 04, 15, 05, 16, 06 and 17. It is enabled only when
        ' the user is not life insurance, a food and residence cost record exists for the service
        ' month, and that record marks at least one of its six limit costs as target. AndAlso
        ' stops the getters from being called when that record is Nothing.
        If StyleInvoice.GetBasicInfo().GetStyleNo() = "04" _
           Or StyleInvoice.GetBasicInfo().GetStyleNo() = "15" _
           Or StyleInvoice.GetBasicInfo().GetStyleNo() = "05" _
           Or StyleInvoice.GetBasicInfo().GetStyleNo() = "16" _
           Or StyleInvoice.GetBasicInfo().GetStyleNo() = "06" _
           Or StyleInvoice.GetBasicInfo().GetStyleNo() = "17" Then
            Me.btn_TokuteiNyusyo.Visible = True
            If StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() Then
                '生保単独様式の場合
                Me.btn_TokuteiNyusyo.Enabled = False
            Else
                '通常の様式の場合
                If Not StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()) Is Nothing _
                    AndAlso (StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetFoodLimitCost().IsTarget() _
                    OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitPrivateRoomLimitCost().IsTarget() _
                    OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetUnitSemiprivateRoomLimitCost().IsTarget() _
                    OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateTokuyouLimitCost().IsTarget() _
                    OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetPrivateRoukenLimitCost().IsTarget() _
                    OrElse StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm()).GetLargeRoomLimitCost().IsTarget()) Then
                    Me.btn_TokuteiNyusyo.Enabled = True
                Else
                    Me.btn_TokuteiNyusyo.Enabled = False
                End If
            End If

        Else
            Me.btn_TokuteiNyusyo.Visible = False
        End If

        ' Reference mode also fills the numeric area through SetDataToControl2. The CType below
        ' requires StyleInvoice to be an OptionStyleInvoice; any other type raises
        ' InvalidCastException.
        If currentMode = PageMode.Reference Then
            ' 数値情報をもとにデータを画面に設定する
            Call SetDataToControl2(icmb_Code.SelectedIndex)
            ' "参照"モードの場合、数値情報のデータをすべて表示する

            If CType(StyleInvoice, OptionStyleInvoice).ExistsTradingVolume Then
                btn_KinkyuTokutei.Enabled = True
            Else
                btn_KinkyuTokutei.Enabled = False
            End If

            ' Only the first total row's insurance trading-volume price decides whether the
            ' trading-volume group is shown, so totalInfoList must hold at least one row here.
            If CType(totalInfoList(0), TotalInfo).GetInsuranceTradingVolumeUnitPrice <> 0 Then
                ' 商品売上高
                flgTradingVolume = True
                grp_TradingVolume.Visible = True
                SetTradingVolume(Me.icmb_Code.SelectedIndex)
            End If

        End If

        SetFocasInputArea()

        '保険者未請求対象のサービスかどうか確認
        CheckSyoguksnService()

        ' The flag is cleared only now, after SetDataToControl3 has read it, so the first-display
        ' update there runs once per row. Clearing it any earlier would skip that update.
        flgScreenInitialize(icmb_Code.SelectedIndex) = False
    End Sub

    ''' <summary>
    ''' flgKinkyuMessage mirrors visibility: it is True while the control is shown and False once it
    ''' is hidden.
    ''' </summary>
    Private Sub ScreenControl_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        flgKinkyuMessage = Me.Visible
    End Sub

    ''' <summary>
    ''' Looks up the office's service entry for the selected row's service kind code and the
    ''' invoice's service month, and returns its IsSyogukaizen setting. When this is False,
    ''' SetDataToControl3 leaves every addition field blank.
    ''' </summary>
    Private Function IsOfficeSyoguksn() As Boolean

        Dim info As BasicInfo = StyleInvoice.GetBasicInfo()
        Dim totalInfo As TotalInfo = CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        Dim service As Business.Ledger.MOffice.TO.OfficeService

        service = info.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), info.GetServiceYmm())

        Return service.IsSyogukaizen
    End Function

    ''' <summary>
    ''' Fills the twelve addition unit fields for total row i: insurance and public expense 1 to 3,
    ''' each for three additions. It then enables the revise button when any detail row exists. The
    ''' fields are blanked first and stay blank when the office lacks the setting.
    ''' </summary>
    Private Sub SetDataToControl3(ByVal i As Integer)


        SetSyoguksnCombobox(i)

        Dim detailInfo1 As DetailInfo
        Dim detailInfo2 As DetailInfo
        Dim detailInfo3 As DetailInfo


        Dim p, q, r As Business.Master.TO.PublicExpenseService
        Dim list As IList


        '加算選択（初期状態表示）
        Dim idx1 As Integer = icmb_Kasan_m1.SelectedIndex
        Dim idx2 As Integer = icmb_Kasan_m2.SelectedIndex
        Dim idx3 As Integer = icmb_Kasan_m3.SelectedIndex

        ' The three combo indices were read after SetSyoguksnCombobox ran, so they reflect the
        ' combos as that call left them. An index of -1 means no addition is chosen, and that
        ' field is not preset to 0.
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

        ' The revise button stays disabled unless the detail check at the end turns it on,
        ' including when the method exits early.
        btn_SyGuReviseButton.Enabled = False ' 修正ボタンをデフォルト使用にする

        If IsOfficeSyoguksn() = False Then Exit Sub

        ' On the first display of this row in an editing mode, TradingVolumeForSyoguksn runs once,
        ' before the detail rows are read below.
        If CBool(flgScreenInitialize(i)) And currentMode <> PageMode.Reference Then

            '合計の情報のみアップデートする
            TradingVolumeForSyoguksn()
        End If

        Dim totalInfo As TotalInfo = CType(totalInfoList(i), TotalInfo)

        detailInfo1 = CType(detailInfoList(1).Item(i), DetailInfo)
        detailInfo2 = CType(detailInfoList(2).Item(i), DetailInfo)
        detailInfo3 = CType(detailInfoList(3).Item(i), DetailInfo)
        list = StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)


        ' list must contain at least three entries, with p, q and r pairing with public-expense
        ' slots 1, 2 and 3.
        p = CType(list(0), Business.Master.TO.PublicExpenseService)
        q = CType(list(1), Business.Master.TO.PublicExpenseService)
        r = CType(list(2), Business.Master.TO.PublicExpenseService)

        '明細欄「保険サービス分」
        If idx1 >= 0 Then
            inm_Hoken_KasanTani_m1.Text = "0"
        End If
        If idx2 >= 0 Then
            inm_Hoken_KasanTani_m2.Text = "0"
        End If
        If idx3 >= 0 Then
            inm_Hoken_KasanTani_m3.Text = "0"
        End If
        ' A chosen addition without a detail row shows 0, and a detail row replaces that with its
        ' unitage. An addition with no choice and no detail stays blank, while a detail row fills
        ' its field even when nothing is chosen.
        If Not IsNothing(detailInfo1) Then
            inm_Hoken_KasanTani_m1.Value = detailInfo1.GetServiceUnitage
        End If
        If Not IsNothing(detailInfo2) Then
            inm_Hoken_KasanTani_m2.Value = detailInfo2.GetServiceUnitage
        End If
        If Not IsNothing(detailInfo3) Then
            inm_Hoken_KasanTani_m3.Value = detailInfo3.GetServiceUnitage
        End If


        '明細欄「公１分」
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(1)) And p.IsDetails Then
            ' Public-expense columns follow the same 0-or-value pattern, but only when the invoice
            ' has basic public expense k and the matching entry p, q or r has IsDetails. VB's And
            ' evaluates both sides, so p, q and r must not be Nothing.
            If idx1 >= 0 Then
                inm_Kouhi1_KasanTani_m1.Text = "0"
            End If
            If idx2 >= 0 Then
                inm_Kouhi1_KasanTani_m2.Text = "0"
            End If
            If idx3 >= 0 Then
                inm_Kouhi1_KasanTani_m3.Text = "0"
            End If
            If Not IsNothing(detailInfo1) Then
                inm_Kouhi1_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(1)
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi1_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(1)
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi1_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(1)
            End If
        End If


        '明細欄「公２分」
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(2)) And q.IsDetails Then
            If idx1 >= 0 Then
                inm_Kouhi2_KasanTani_m1.Text = "0"
            End If
            If idx2 >= 0 Then
                inm_Kouhi2_KasanTani_m2.Text = "0"
            End If
            If idx3 >= 0 Then
                inm_Kouhi2_KasanTani_m3.Text = "0"
            End If
            If Not IsNothing(detailInfo1) Then
                inm_Kouhi2_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(2)
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi2_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(2)
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi2_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(2)
            End If
        End If


        ''明細欄「公３分」
        If Not IsNothing(StyleInvoice.GetBasicInfo().GetBasicPublicExpense(3)) And r.IsDetails Then
            If idx1 >= 0 Then
                inm_Kouhi3_KasanTani_m1.Text = "0"
            End If
            If idx2 >= 0 Then
                inm_Kouhi3_KasanTani_m2.Text = "0"
            End If
            If idx3 >= 0 Then
                inm_Kouhi3_KasanTani_m3.Text = "0"
            End If
            If Not IsNothing(detailInfo1) Then
                inm_Kouhi3_KasanTani_m1.Value = detailInfo1.GetPublicExpenseServiceUnitage(3)
            End If
            If Not IsNothing(detailInfo2) Then
                inm_Kouhi3_KasanTani_m2.Value = detailInfo2.GetPublicExpenseServiceUnitage(3)
            End If
            If Not IsNothing(detailInfo3) Then
                inm_Kouhi3_KasanTani_m3.Value = detailInfo3.GetPublicExpenseServiceUnitage(3)
            End If

        End If

        ' Any single detail row enables the revise button; the button stays disabled only when all
        ' three are Nothing.
        If Not IsNothing(detailInfo1) Or Not IsNothing(detailInfo2) Or Not IsNothing(detailInfo3) Then
            btn_SyGuReviseButton.Enabled = True ' 修正ボタンを変更可能にする
        Else
            btn_SyGuReviseButton.Enabled = False ' 修正ボタンをデフォルト使用にする
        End If
    End Sub

#End Region


End Class
End Namespace
