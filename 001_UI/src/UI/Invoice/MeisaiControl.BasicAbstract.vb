' Decides a service's addition state as a syogukaizennMode value, filters keystrokes in several
' masked inputs, lays out and enables the basic-summary (基本摘要) fields by invoice style and page
' mode, and validates those fields when the invoice is confirmed. Most branches depend on the
' style number from styleInvoice.GetBasicInfo. The shared grid spr_MeisaiList holds each row's
' DetailInfo in column 13, and that column decides whether the DPC code and user condition may be
' edited. Handlers that change a control in code detach the affected handler first and re-attach
' it afterwards, so the change does not re-enter them.
#Region "Imports句"
Imports UI
Imports Business
Imports Business.Invoice
Imports Business.Master
Imports Business.Ledger
Imports Util
Imports Business.Invoice.TO
Imports Business.Invoice.TO.DetailInfo
Imports Business.Invoice.TO.DetailInfo.syogukaizennMode
Imports Business.Invoice.TO.DetailInfo.SCode
#End Region

Namespace UI.Invoice
    Partial Public Class MeisaiControl
        Inherits System.Windows.Forms.UserControl

#Region "メンバー変数"

#End Region

#Region "関数"

        ''' <summary>
        ''' 機能:　サービスの加算を判断
        ''' </summary>
        ''' <param name="serviceKindCode"></param>
        ''' <param name="sSHokensyaCD"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Private Function haveSyoGu(ByVal serviceKindCode As String, ByVal sSHokensyaCD As String) As syogukaizennMode

            ' The result is computed only for style "27". Every other style returns INIT. For
            ' style "27", INIT is also returned when the master has rows for the fixed code
            ' "000000".
            Dim aWork As syogukaizennMode
            Dim masterDao As ServiceMaster = ServiceMaster.GetInstance()

            Dim strServiceYmm As String = styleInvoice.GetBasicInfo.GetServiceYmm()
            ' The office's service record for this kind code and service month supplies the three
            ' flags that select which master counts must be non-zero.
            Dim officeServiceInfo As Business.Ledger.MOffice.TO.OfficeService = styleInvoice.GetBasicInfo.GetOffice.GetOfficeService(serviceKindCode, strServiceYmm)

            Dim sSyogukaizen As String = officeServiceInfo.GetSyogukaizen()
            Dim sTokuteiSyogukaizen As String = officeServiceInfo.GetTokuteiSyogukaizen()
            Dim sBaseupSien As String = officeServiceInfo.GetBaseupSien()

            Dim iSyogukaizenCnt As Integer = 0
            Dim iTokuSyogukaizenCnt As Integer = 0
            Dim iBaseupSienCnt As Integer = 0

            Dim sInsuranceNo As String = styleInvoice.GetBasicInfo.GetInsuranceNo

            '20170208 和暦→西暦変換 start
            Dim strServiceideYmmday As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(strServiceYmm), True)
            '20170208 和暦→西暦変換 end

            If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
                'サービス事業所の場合
                '20150917 仕様変更対応 START
                'サービス事業所に事業所加算マスタを基本サービス事業所追加する
                If masterDao.GetEnterpriseSyoGuForSyoguksn(strServiceideYmmday, serviceKindCode, "000000", sSyogukaizen).Count > 0 Then
                    ' The master is checked first with the fixed code "000000" instead of
                    ' sSHokensyaCD. If it returns any row, the per-insurer counts are never
                    ' queried.
                    aWork = INIT
                    '20150917 仕様変更対応 END
                Else

                    ' All three counts are fetched before branching. Each query passes the
                    ' office's own flag value, so the counts reflect the office settings as well
                    ' as the insurer.
                    iSyogukaizenCnt = masterDao.GetEnterpriseSyoGuForSyoguksn(strServiceideYmmday, serviceKindCode, sSHokensyaCD, sSyogukaizen).Count
                    iTokuSyogukaizenCnt = masterDao.GetEnterpriseMasterForTokuSyoguksn(strServiceideYmmday, serviceKindCode, sSHokensyaCD, sInsuranceNo, sTokuteiSyogukaizen).Count

                    iBaseupSienCnt = masterDao.GetEnterpriseMasterForBaseupSienksn(strServiceideYmmday, serviceKindCode, sSHokensyaCD, sInsuranceNo, sBaseupSien).Count

                    ' An office flag of "1" removes the matching count from the test. With both
                    ' flags "1", only iSyogukaizenCnt matters. With one flag "1", the other count
                    ' is also required. With neither, all three counts are required.
                    If sTokuteiSyogukaizen = "1" Then
                        If sBaseupSien = "1" Then
                            ' Here only the base count decides the result: any row gives
                            ' VALID_EFFECT and none gives INVALID_NOTEFFECT. INVALID_USECLIENTFLG
                            ' cannot occur in this branch.
                            If iSyogukaizenCnt > 0 Then
                                aWork = VALID_EFFECT
                            Else
                                aWork = INVALID_NOTEFFECT
                            End If
                        Else
                            ' A base count above zero with a zero required count yields
                            ' INVALID_USECLIENTFLG. A zero base count always yields
                            ' INVALID_NOTEFFECT, whatever the other counts are.
                            If iSyogukaizenCnt > 0 AndAlso iBaseupSienCnt > 0 Then
                                aWork = VALID_EFFECT
                            ElseIf iSyogukaizenCnt > 0 AndAlso iBaseupSienCnt = 0 Then
                                aWork = INVALID_USECLIENTFLG
                            Else
                                aWork = INVALID_NOTEFFECT
                            End If
                        End If
                    Else
                        If sBaseupSien = "1" Then
                            If iSyogukaizenCnt > 0 AndAlso iTokuSyogukaizenCnt > 0 Then
                                aWork = VALID_EFFECT
                            ElseIf iSyogukaizenCnt > 0 AndAlso iTokuSyogukaizenCnt = 0 Then
                                aWork = INVALID_USECLIENTFLG
                            Else
                                aWork = INVALID_NOTEFFECT
                            End If
                        Else
                            ' Example: flags "0"/"0" with counts 2, 1, 0 fail here because
                            ' iBaseupSienCnt is 0. The next test then matches because the base
                            ' count is 2, so the result is INVALID_USECLIENTFLG.
                            If iSyogukaizenCnt > 0 AndAlso iTokuSyogukaizenCnt > 0 AndAlso iBaseupSienCnt > 0 Then
                                aWork = VALID_EFFECT
                            Else
                                If iSyogukaizenCnt > 0 AndAlso (iTokuSyogukaizenCnt = 0 OrElse iBaseupSienCnt = 0) Then
                                    aWork = INVALID_USECLIENTFLG
                                Else
                                    aWork = INVALID_NOTEFFECT
                                End If
                            End If
                        End If
                    End If

                End If

            Else
                'その他の場合
                aWork = INIT
            End If

            ' Every path assigns aWork before reaching this point, so the returned value is never
            ' left unset.
            Return aWork

        End Function

#End Region

#Region "イベント処理"

        ''' <summary>
        ''' 住所地特例チェックボタンチェックイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub chk_Jyushothi_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chk_Jyushothi.CheckedChanged
            'チェックが変わった際にindexも変わってしまうため
            RemoveHandler cmb_ShisetsuInsurance.SelectedIndexChanged, AddressOf cmb_ShisetsuInsurance_SelectedIndexChanged

            ' The handler for cmb_ShisetsuInsurance was detached above, so setting SelectedIndex
            ' here does not run its selection logic. Checking the box selects the first item,
            ' which requires the combo to hold at least one item. Unchecking clears the selection
            ' with -1.
            If chk_Jyushothi.Checked Then
                cmb_ShisetsuInsurance.Enabled = True
                cmb_ShisetsuInsurance.SelectedIndex = 0
            Else
                cmb_ShisetsuInsurance.Enabled = False
                cmb_ShisetsuInsurance.SelectedIndex = -1
            End If
            ' This runs after Enabled has changed, so a disabled combo gets the system control
            ' colour and not white.
            Me.SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)

            AddHandler cmb_ShisetsuInsurance.SelectedIndexChanged, AddressOf cmb_ShisetsuInsurance_SelectedIndexChanged

        End Sub

        ''' <summary>
        ''' サービス種類コード入力制御イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub imsk_ServiceCode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles imsk_ServiceCode.KeyPress

            '未入力を避けるため、Enterキー無効とする。
            If e.KeyChar = Chr(Keys.Enter) Then
                ' Marking the key handled drops Enter entirely, so it never reaches the masked
                ' input.
                e.Handled = True
                Exit Sub
            End If

            '英字入力時は"I","O","Q"以外入力可能とする。
            If e.KeyChar Like "[a-zA-Zａ-ｚＡ-Ｚ]" OrElse Char.IsDigit(e.KeyChar) Then
                'I、O、Q、[１、２（ファンクションキー判断のため入力無効）]
                If e.KeyChar Like "[IOQioqⅠＯＱｉｏｑ]" Then
                    ' Replacing the character with ChrW(0) suppresses it. I, O and Q are dropped
                    ' in half- or full-width and in either case, while other letters and digits
                    ' pass.
                    e.KeyChar = ChrW(0)
                End If
            End If

        End Sub

        ''' <summary>
        ''' 集計年月入力制御イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub imsk_RecapitulationDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles imsk_RecapitulationDate.KeyPress

            '「'」,「"」の入力は禁止する
            If e.KeyChar Like "[']" OrElse e.KeyChar.Equals(""""c) Then
                ' Single and double quotes are rejected before any other check.
                e.KeyChar = ChrW(0)
                Exit Sub
            End If

            'コントロールVが押下されているとき
            If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.V - CInt(Keys.A) + 1) Then
                'クリップボードにある文字列の中に「'」,「"」が含まれいてないかを調べる
                If Clipboard.GetText().Contains("'") OrElse Clipboard.GetText().Contains("""") Then
                    e.KeyChar = ChrW(0)
                End If
            End If
        End Sub

#End Region

#Region "プロパティ操作関連"

        ''' <summary>
        ''' スクロールバー設定処理
        ''' </summary>
        ''' <param name="datagrid"></param>
        ''' <remarks></remarks>
        Private Sub SprList_ScrollBar_Load(ByVal datagrid As DataGridView)

            ' The grid's child controls are searched, and only the first VScrollBar found is used.
            ' If there is none, spr_ListVsBar is left unchanged.
            For Each wc As Control In datagrid.Controls

                If TypeOf wc Is VScrollBar Then

                    spr_ListVsBar = CType(wc, VScrollBar)
                    ' Removing before adding keeps exactly one subscription even when this routine
                    ' runs more than once on the same bar.
                    RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Me.Spr_JigyosyoList_VsBar_VisibleChanged
                    AddHandler spr_ListVsBar.VisibleChanged, AddressOf Me.Spr_JigyosyoList_VsBar_VisibleChanged

                    spr_ListVsBar.Visible = True

                    Exit Sub

                End If

            Next

        End Sub

        ''' <summary>
        ''' スクロールバー表示制御イベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub Spr_JigyosyoList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)

            ' The handler detaches itself because Show() below raises VisibleChanged again, which
            ' would otherwise re-enter this method.
            RemoveHandler spr_ListVsBar.VisibleChanged, AddressOf Me.Spr_JigyosyoList_VsBar_VisibleChanged

            ' Only a hide is undone. The bar is pinned inside the grid's client area, 1 pixel from
            ' the right and top. Example: a client area 840 wide and 200 high with a bar 17 wide
            ' gives x = 840 - 17 - 1 = 822 and a height of 200 - 2 = 198.
            If Not spr_ListVsBar.Visible Then

                'スクロールバーの高さ補正
                Dim iHizunsaHosei As Integer = 2

                'スクロールバーの位置の設定
                spr_ListVsBar.Location = New Point(spr_MeisaiList.ClientRectangle.Width - spr_ListVsBar.Width - 1, 1)

                'スクロールバーの高さと幅の設定
                spr_ListVsBar.Size = New Size(spr_ListVsBar.Width, spr_MeisaiList.ClientRectangle.Height - iHizunsaHosei)

                spr_ListVsBar.Show()

            End If

            AddHandler spr_ListVsBar.VisibleChanged, AddressOf Me.Spr_JigyosyoList_VsBar_VisibleChanged

        End Sub

        ''' <summary>
        ''' サービス年月のサービス種類コード取得処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub GetOfficeService()
            Dim basicInfo As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
            Dim controller As New Controller.Invoice.DataController
            Dim busService As IList

            ' The yyyyMM strings compare character by character, so "201503" sorts before "201504"
            ' and takes the ordinary path. The special path also needs a facility insurer to be
            ' selected.
            If basicInfo.GetServiceYmm().CompareTo("201504") >= 0 AndAlso cmb_ShisetsuInsurance.SelectedItem IsNot Nothing Then
                '施設等報酬が複数の様式、現様式３としては特例
                If basicInfo.GetStyleNo() = "03" OrElse basicInfo.GetStyleNo() = "14" Then
                    ' For styles "03" and "14", the arguments go in the order style then month.
                    ' The other call takes month then style.
                    busService = controller.GetOfficeStyleTwoServices(basicInfo.GetStyleNo(), basicInfo.GetServiceYmm())
                Else
                    busService = controller.GetOfficeServices(basicInfo.GetServiceYmm(), basicInfo.GetStyleNo())
                End If
            Else
                busService = controller.GetOfficeServices(basicInfo.GetServiceYmm(), basicInfo.GetStyleNo())
            End If

            ' The list is stored for later use by other members of the control. Nothing else in
            ' this file reads it.
            Me.officeServices = busService

        End Sub

#End Region

#Region "一覧操作関連処理"

        ''' <summary>
        ''' 一覧クリックイベント
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub spr_MeisaiList_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_MeisaiList.CellClick

            ' Row index -1 is the column header, so header clicks are ignored.
            If e.RowIndex = -1 Then
                Exit Sub
            End If

            '先頭セルをアクティブセルとする
            spr_MeisaiList.Rows(e.RowIndex).Cells(0).Selected = True

        End Sub

#End Region

#Region "基本摘要の制御"
        ''' <summary>
        ''' 基本摘要を有効にする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetGrp_KihonTekiyoMode()

            ' Each style branch re-reads this from styleInvoice. When it is Nothing, the fields
            ' are cleared instead of loaded.
            Dim basicAbstractInfo As Business.Invoice.TO.BasicAbstractInfo = Nothing

            '基本摘要
            imsk_DpcCode.BackColor = Color.White
            imsk_UserCondition.BackColor = Color.White

            ' In Regist and Open modes the fields are made editable where the style allows. In any
            ' other mode the same layout is applied but the inputs are left disabled.
            If currentMode = PageMode.Regist OrElse currentMode = PageMode.Open Then
                Select Case styleInvoice.GetBasicInfo.GetStyleNo()
                    ' Styles "29" and "30" hide the DPC code and move the user condition into its
                    ' place at (152, 16), so only one field appears in the group.
                    Case "29", "30"
                        basicAbstractInfo = styleInvoice.GetBasicAbstractInfo
                        If Not IsNothing(basicAbstractInfo) Then
                            imsk_UserCondition.Text = basicAbstractInfo.GetUserCondition
                        Else
                            imsk_UserCondition.Text = String.Empty
                        End If

                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 201)
                        spr_MeisaiList.Size = New Size(857, 159)

                        grp_KihonTekiyo.Visible = True
                        grp_KihonTekiyo.Enabled = True
                        lbl_DpcCode.Visible = False
                        imsk_DpcCode.Visible = False

                        lbl_UserCondition.Location = New System.Drawing.Point(11, 16)
                        imsk_UserCondition.Location = New System.Drawing.Point(152, 16)
                        imsk_UserCondition.Enabled = True


                    Case "31"
                        basicAbstractInfo = styleInvoice.GetBasicAbstractInfo
                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 201)
                        spr_MeisaiList.Size = New Size(857, 159)

                        grp_KihonTekiyo.Visible = True
                        grp_KihonTekiyo.Enabled = True
                        If Not IsNothing(basicAbstractInfo) Then
                            imsk_DpcCode.Text = basicAbstractInfo.GetDPCCode
                            imsk_UserCondition.Text = basicAbstractInfo.GetUserCondition
                        Else
                            imsk_DpcCode.Text = String.Empty
                            imsk_UserCondition.Text = String.Empty
                        End If

                        ' With no detail rows there is nothing that can need a DPC code, so both
                        ' fields are cleared and disabled.
                        If spr_MeisaiList.RowCount = 0 Then
                            imsk_DpcCode.Text = String.Empty
                            imsk_DpcCode.Enabled = False
                            imsk_UserCondition.Text = String.Empty
                            imsk_UserCondition.Enabled = False
                        Else
                            'テーブル(M_SERVICE)フラグを参照して、入力項目を制御する。
                            For i As Integer = 0 To spr_MeisaiList.RowCount - 1

                                ' Column 13 is expected to hold the row's DetailInfo object.
                                ' DirectCast fails on any other non-Nothing type.
                                Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(spr_MeisaiList.Rows(i).Cells(13).Value, Business.Invoice.TO.DetailInfo)

                                'DPCコードとユーザー状態を入力可能とするか判断する
                                If Not IsNothing(detailInfo) AndAlso CType(detailInfo.GetCareService, Business.Master.TO.Service).GetDPCFlag.Equals("2") Then
                                    imsk_DpcCode.Enabled = True
                                    imsk_UserCondition.Enabled = True
                                    'ループを抜ける
                                    Exit For
                                Else
                                    imsk_DpcCode.Enabled = False
                                    imsk_UserCondition.Enabled = False
                                End If
                            Next
                        End If

                        ' Text loaded from basicAbstractInfo above is discarded whenever the field
                        ' ends up disabled, so a disabled field never carries a value.
                        If Not imsk_DpcCode.Enabled Then
                            imsk_DpcCode.Text = String.Empty
                        End If
                        If Not imsk_UserCondition.Enabled Then
                            imsk_UserCondition.Text = String.Empty
                        End If
                    Case Else
                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 246)
                        spr_MeisaiList.Size = New Size(857, 203)

                        grp_KihonTekiyo.Visible = False
                End Select
            Else
                Select Case styleInvoice.GetBasicInfo.GetStyleNo()
                    Case "29", "30"
                        basicAbstractInfo = styleInvoice.GetBasicAbstractInfo
                        If Not IsNothing(basicAbstractInfo) Then
                            imsk_UserCondition.Text = basicAbstractInfo.GetUserCondition
                        Else
                            imsk_UserCondition.Text = String.Empty
                        End If

                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 201)
                        spr_MeisaiList.Size = New Size(857, 159)

                        grp_KihonTekiyo.Visible = True
                        grp_KihonTekiyo.Enabled = True
                        lbl_DpcCode.Visible = False
                        imsk_DpcCode.Visible = False
                        ' Outside Regist and Open modes the group is shown but never editable,
                        ' whatever the detail rows contain.
                        imsk_UserCondition.Enabled = False

                        lbl_UserCondition.Location = New System.Drawing.Point(11, 16)
                        imsk_UserCondition.Location = New System.Drawing.Point(152, 16)

                    Case "31"
                        basicAbstractInfo = styleInvoice.GetBasicAbstractInfo
                        If Not IsNothing(basicAbstractInfo) Then
                            imsk_DpcCode.Text = basicAbstractInfo.GetDPCCode
                            imsk_UserCondition.Text = basicAbstractInfo.GetUserCondition
                        Else
                            imsk_DpcCode.Text = String.Empty
                            imsk_UserCondition.Text = String.Empty
                        End If
                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 201)
                        spr_MeisaiList.Size = New Size(857, 159)

                        grp_KihonTekiyo.Visible = True
                        grp_KihonTekiyo.Enabled = True
                        ' Here the DPC flags of the rows are not consulted, and both fields stay
                        ' disabled while still showing the stored values.
                        imsk_DpcCode.Enabled = False
                        imsk_UserCondition.Enabled = False

                    Case Else
                        'チェックのサイズの変更
                        grp_MeisaiInfoList.Size = New Size(879, 246)
                        spr_MeisaiList.Size = New Size(857, 203)

                        grp_KihonTekiyo.Visible = False
                End Select

            End If

        End Sub

        ''' <summary>
        ''' 基本摘要を無効にする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetGrp_KihonTekiyoDisplayMode()
            '基本摘要項目の制御
            '新規、詳細表示
            If currentMode = PageMode.Regist OrElse currentMode = PageMode.Open Then
                '基本情報の様式が31の場合、摘要の項目の入力可否を設定する
                Select Case styleInvoice.GetBasicInfo.GetStyleNo()
                    ' Only style "31" in Regist or Open mode is handled. The layout is left as it
                    ' is, and enablement is recomputed from the current rows, so this can run
                    ' after rows are added or removed.
                    Case "31"
                        '一覧に存在するの明細行の品目マスタのDPCフラグにでデータがある場合、摘要の基本項目をEnabledをTrueに設定する
                        If spr_MeisaiList.RowCount = 0 Then
                            imsk_DpcCode.Text = String.Empty
                            imsk_DpcCode.Enabled = False
                            imsk_UserCondition.Text = String.Empty
                            imsk_UserCondition.Enabled = False
                        Else
                            Dim aFlag As Boolean = False

                            'テーブル(M_SERVICE)フラグを参照して、入力項目を制御する。

                            For i As Integer = 0 To spr_MeisaiList.RowCount - 1

                                ' The same column 13 DetailInfo and DPC flag "2" rule as in
                                ' SetGrp_KihonTekiyoMode decides aFlag.
                                Dim detailInfo As Business.Invoice.TO.DetailInfo = DirectCast(spr_MeisaiList.Rows(i).Cells(13).Value, Business.Invoice.TO.DetailInfo)

                                'DPCコードとユーザー状態を入力可能とするか判断する
                                If Not IsNothing(detailInfo) AndAlso CType(detailInfo.GetCareService, Business.Master.TO.Service).GetDPCFlag.Equals("2") Then
                                    'Enabledを設定
                                    aFlag = True
                                    'ループを抜ける
                                    Exit For
                                Else
                                    aFlag = False
                                End If
                            Next

                            ' Unlike SetGrp_KihonTekiyoMode, existing text is kept when the fields
                            ' become enabled and cleared only when they are disabled.
                            If aFlag Then
                                imsk_DpcCode.Enabled = True
                                imsk_UserCondition.Enabled = True
                            Else
                                imsk_DpcCode.Text = String.Empty
                                imsk_DpcCode.Enabled = False
                                imsk_UserCondition.Text = String.Empty
                                imsk_UserCondition.Enabled = False
                            End If
                        End If
                End Select
            End If
        End Sub
#End Region

#Region "確定時、チェック処理"

        ''' <summary>
        ''' 基本摘要のチェックを行う
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckBasicAbstractInfo()
            '様式情報Noを取得する
            Dim styleNo As String = styleInvoice.GetBasicInfo.GetStyleNo
            ' Validation failures throw InvalidDataException with a message code and the offending
            ' control, after colouring that control pink. The white reset at the end is reached
            ' only when nothing was thrown.
            Select Case styleNo
                Case "31"
                    '品目コード
                    If imsk_DpcCode.Enabled Then
                        '必須チェック
                        UIDataValidator.CheckRequire(Me.imsk_DpcCode)
                        '長さチェック
                        If imsk_DpcCode.Text.Length < 6 Then
                            ' Example: "12345" has length 5, which is below 6, so WKN003 is
                            ' raised. A value of six characters or more turns the field white.
                            imsk_DpcCode.BackColor = Color.Pink
                            Throw New InvalidDataException("WKN003", imsk_DpcCode)
                        Else
                            imsk_DpcCode.BackColor = Color.White
                        End If
                    End If
            End Select
            '施錠状況
            Dim usercodition As String = Me.imsk_UserCondition.Text
            ' Lengths other than 1 and 2, including an empty field, fall into Case Else and pass
            ' without any check.
            Select Case usercodition.Length()
                Case 1
                    Select Case usercodition

                        ' A single character must be one of these ten half-width kana, excluding ﾊ
                        ' and ﾘ, which are valid only as the first of two characters. For example,
                        ' "ﾄ" passes and "ﾘ" fails.
                        Case "ﾄ", "ﾁ", "ﾘ", "ﾇ", "ｲ", "ﾛ", "ﾊ", "ﾆ", "ﾎ", "ﾍ"

                            '桁数は１つ場合に「ﾊ」または「ﾘ」のパターンを存在しない→エラー
                            Dim judgementChar As String
                            judgementChar = usercodition.Substring(0, 1)
                            If judgementChar = "ﾊ" OrElse judgementChar = "ﾘ" Then
                                imsk_UserCondition.BackColor = Color.Pink
                                'M0035="施錠等入力(1字)が不正です。"
                                Throw New InvalidDataException("WK0035", imsk_UserCondition)
                            End If
                        Case Else
                            'M0035="施錠等入力(1字)が不正です。"
                            imsk_UserCondition.BackColor = Color.Pink
                            Throw New InvalidDataException("WK0035", imsk_UserCondition)
                    End Select
                ' Two characters must be ﾊ or ﾘ followed by an uppercase half-width letter from A
                ' to H. For example, "ﾊC" passes, while "ﾄA" and "ﾘZ" fail.
                Case 2
                    '１字目の判定
                    Select Case (usercodition.Substring(0, 1))
                        Case "ﾄ", "ﾁ", "ﾘ", "ﾇ", "ｲ", "ﾛ", "ﾊ", "ﾆ", "ﾎ", "ﾍ"
                            '１字目が「ﾊ」または「ﾘ」の場合に２字目が「A」から「H」である
                            Dim judgementChar As String
                            judgementChar = usercodition.Substring(0, 1)
                            If judgementChar = "ﾊ" OrElse judgementChar = "ﾘ" Then
                                judgementChar = usercodition.Substring(1, 1)
                                ' The empty cases for A through H simply accept those letters.
                                ' Only Case Else throws.
                                Select Case judgementChar
                                    Case "A"
                                    Case "B"
                                    Case "C"
                                    Case "D"
                                    Case "E"
                                    Case "F"
                                    Case "G"
                                    Case "H"
                                    Case Else
                                        '２字目が「A」から「H」以外

                                        'M0035="施錠等入力(1字)が不正です。"
                                        imsk_UserCondition.BackColor = Color.Pink
                                        Throw New InvalidDataException("WK0035", imsk_UserCondition)
                                End Select
                            Else
                                '１字目が「ﾊ」または「ﾘ」以外

                                'M0035="施錠等入力(1字)が不正です。"
                                imsk_UserCondition.BackColor = Color.Pink
                                Throw New InvalidDataException("WK0035", imsk_UserCondition)
                            End If
                        Case Else
                            '１字目が対象の文字にない場合

                            'M0035="施錠等入力(1字)が不正です。"

                            imsk_UserCondition.BackColor = Color.Pink
                            Throw New InvalidDataException("WK0035", imsk_UserCondition)
                    End Select
                Case Else
            End Select

            ' This is reached only when no check above threw, and it clears any pink from an
            ' earlier failed attempt.
            imsk_UserCondition.BackColor = Color.White
        End Sub

#End Region

        Private Sub Imsk_UserCondition_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles imsk_UserCondition.KeyPress
            ' Digits are swallowed. Letters are kept because the two-character codes end in a
            ' letter.
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            End If
            If e.KeyChar Like "[a-zａ-ｚ]" Then
                ' Lowercase letters, half- or full-width, are narrowed and uppercased before
                ' insertion. For example, "ａ" becomes "A", matching the A to H check in
                ' CheckBasicAbstractInfo.
                e.KeyChar = CChar(UCase(StrConv((e.KeyChar), VbStrConv.Narrow)))
            End If
        End Sub

        ''' <summary>
        ''' 	単位数の入力規則設定
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub inm_UnitAge_KeyPress(sender As Object, e As KeyPressEventArgs) Handles inm_UnitAge.KeyPress

            ' ハイフンを入力した、かつ すでに入力されている文字数が2の場合
            If "-".Equals(CStr(e.KeyChar)) AndAlso inm_UnitAge.Text.Length = 2 Then
                ' ハイフンの後ろにカーソルを移動する
                inm_UnitAge.SelectionStart = 2
            End If

        End Sub

        ''' <summary>
        ''' コンボボックス背景色を設定する
        ''' </summary>
        ''' <param name="color">背景色</param>
        ''' <param name="ComboBox">変更を行うコンボボックス</param>
        ''' <remarks></remarks>
        Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)
            ' A disabled combo always gets SystemColors.Control, whatever colour is passed, so
            ' callers can pass their normal colour without checking Enabled first.
            If ComboBox.Enabled() Then
                ComboBox.BackColor = color
            Else
                ComboBox.BackColor = SystemColors.Control
            End If
        End Sub
    End Class
End Namespace
