' Drives the service-editing area of an office ledger control. It fills several pick lists with
' code and name pairs from a new ledger data controller, switches each label and input between a
' highlighted usable look and a plain disabled look depending on the service kind and the selected
' grid row, and rebuilds the service grid from a list of office-service objects. The grid also
' acts as storage: each row holds display text in fixed columns 0–16 and the service object itself
' in column 17, and SetOfficeServiceData reads the cost columns back from the current row.
' SetUpdateMode reads the first selected row, so a row must be selected before it runs.
Namespace UI.Ledger
Partial Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Rebuilds the 処遇改善 pick list for one service kind and start month, and for the seven listed
    ''' kinds also decides whether the list is usable at all. Months are compared as strings, so the
    ''' ordering only holds while both sides share the same length and digit layout.
    ''' </summary>
    Private Sub SetSyogukaizen(ByVal serviceKind As Business.Master.TO.ServiceKind, ByVal serviceStartMonth As String)

        ' Clearing and resetting the index keeps an entry chosen for a previous kind or month from
        ' staying selected.
        Me.icmb_Syogukaizen.Clear()

        Me.icmb_Syogukaizen.SelectedIndex = -1

        '変更する場合、一覧の項目名（頻繁に変わるため）を変更する必要がある（OfficeServiceInfoControl.vbに記載）
        Select Case serviceKind.GetServiceKindCode()
            ' For these kinds, a start month below the fixed threshold disables the list and
            ' returns early, so the list stays empty. Kinds not listed here keep whatever Enabled
            ' state they already had and go straight to filling.
            Case "13", "14", "43", "46", "63", "64", "AF" '老健、訪問系、通所系、福祉用具貸与
                If serviceStartMonth >= "202606" Then
                    Me.lbl_Syogukaizen.Enabled = True
                    Me.icmb_Syogukaizen.Enabled = True
                    SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
                    Me.lbl_Syogukaizen.BackColor = Color.Lime
                    Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    Me.lbl_Syogukaizen.Enabled = False
                    Me.icmb_Syogukaizen.Enabled = False
                    SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
                    Me.lbl_Syogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                    Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
                    ' Returning here skips the fill loop, so the list stays empty after the Clear
                    ' above.
                    Exit Sub
                End If
        End Select

        Dim OfficeLedgerDataController As New Controller.Ledger.OfficeLedgerDataController

        ' Each item is a CodeName with a code, a display name and an inclusive start and end range
        ' that is matched against the service start month.
        Dim syogukaizenCodes As IList = OfficeLedgerDataController.GetSyogukaizenCode()
        For i As Integer = 0 To syogukaizenCodes.Count - 1
            Dim syogukaizenCode As Business.ControlMaster.TO.CodeName = CType(syogukaizenCodes(i), Business.ControlMaster.TO.CodeName)
            ' A code is offered only when the start month falls inside its range. At or after the
            ' threshold the per-kind filter below applies; the ElseIf branch adds every in-range
            ' code unfiltered. The seven listed kinds never reach the ElseIf, because they already
            ' returned below the threshold.
            If serviceStartMonth >= syogukaizenCode.GetStartDate() AndAlso serviceStartMonth <= syogukaizenCode.GetEndDate() AndAlso serviceStartMonth >= "202606" Then
                Select Case serviceKind.GetServiceKindCode()
                    Case "13", "14", "43", "46", "63", "64", "AF" '老健、訪問系、通所系、福祉用具貸与

                        ' The code is tested for Nothing first; in the branches that read Length,
                        ' this keeps the call from throwing.
                        If Not IsNothing(syogukaizenCode.GetCode()) Then
                            If (syogukaizenCode.GetCode() = "1") Or (syogukaizenCode.GetCode() = "2") Then
                                ' Items.Add returns the new entry's index, and the code is stored
                                ' in SubItems under that same index, so a selected index can be
                                ' mapped back to its code.
                                Dim index As Integer = Me.icmb_Syogukaizen.Items.Add(syogukaizenCode.GetName())
                                Me.icmb_Syogukaizen.SubItems.Add(index, syogukaizenCode.GetCode())
                            End If
                        End If

                    Case "A6" '訪問系基準
                        If Not IsNothing(syogukaizenCode.GetCode()) Then
                            ' Kind A6 takes three-character codes plus "1". For the codes "1", "2"
                            ' and "101", only "1" and "101" are added.
                            If (syogukaizenCode.GetCode().Length = 3) Or (syogukaizenCode.GetCode() = "1") Then
                                Dim index As Integer = Me.icmb_Syogukaizen.Items.Add(syogukaizenCode.GetName())
                                Me.icmb_Syogukaizen.SubItems.Add(index, syogukaizenCode.GetCode())
                            End If
                        End If

                    Case Else
                        If Not IsNothing(syogukaizenCode.GetCode()) Then
                            ' Every other kind takes single-character codes except "2". For the
                            ' codes "1", "2" and "101", only "1" is added.
                            If syogukaizenCode.GetCode().Length = 1 AndAlso Not (syogukaizenCode.GetCode() = "2") Then
                                Dim index As Integer = Me.icmb_Syogukaizen.Items.Add(syogukaizenCode.GetName())
                                Me.icmb_Syogukaizen.SubItems.Add(index, syogukaizenCode.GetCode())
                            End If
                        End If

                End Select

            ElseIf serviceStartMonth >= syogukaizenCode.GetStartDate() AndAlso serviceStartMonth <= syogukaizenCode.GetEndDate() Then

                ' Below the threshold, any code whose range covers the month is listed, whatever
                ' its length.
                Dim index As Integer = Me.icmb_Syogukaizen.Items.Add(syogukaizenCode.GetName())
                Me.icmb_Syogukaizen.SubItems.Add(index, syogukaizenCode.GetCode())
            End If
        Next

    End Sub

    ''' <summary>
    ''' Fills the 特定処遇改善 list with every code the controller returns, in the order returned, with no
    ''' month or kind filter. Names and codes are paired by index in the same way as in
    ''' SetSyogukaizen.
    ''' </summary>
    Private Sub SetTokuteiSyogukaizen()

        Me.icmb_Tokuteisyogukaizen.Clear()

        Me.icmb_Tokuteisyogukaizen.SelectedIndex = -1

        Dim OfficeLedgerDataController As New Controller.Ledger.OfficeLedgerDataController

        Dim syogukaizenCodes As IList = OfficeLedgerDataController.GetTokuteiSyogukaizenCode()
        For i As Integer = 0 To syogukaizenCodes.Count - 1
            Dim syogukaizenCode As Business.ControlMaster.TO.CodeName = CType(syogukaizenCodes(i), Business.ControlMaster.TO.CodeName)
            Dim index As Integer = Me.icmb_Tokuteisyogukaizen.Items.Add(syogukaizenCode.GetName())
            Me.icmb_Tokuteisyogukaizen.SubItems.Add(index, syogukaizenCode.GetCode())
        Next

    End Sub

    ''' <summary>
    ''' Same unfiltered fill as SetTokuteiSyogukaizen, this time for the ベースアップ支援 list; the local
    ''' names carried over from that routine refer to base-up codes here.
    ''' </summary>
    Private Sub SetBaseupSien()

        Me.icmb_BaseupSien.Clear()

        Me.icmb_BaseupSien.SelectedIndex = -1
        Dim OfficeLedgerDataController As New Controller.Ledger.OfficeLedgerDataController

        Dim syogukaizenCodes As IList = OfficeLedgerDataController.GetBaseupSienCode()
        For i As Integer = 0 To syogukaizenCodes.Count - 1
            Dim syogukaizenCode As Business.ControlMaster.TO.CodeName = CType(syogukaizenCodes(i), Business.ControlMaster.TO.CodeName)
            Dim index As Integer = Me.icmb_BaseupSien.Items.Add(syogukaizenCode.GetName())
            Me.icmb_BaseupSien.SubItems.Add(index, syogukaizenCode.GetCode())
        Next

    End Sub

    Private Sub SetUpdateMode()

        'すべてのコントロールの背景色を初期化する
        SetAllControlBackColor(Color.White)

        ' SelectedRows(0) needs at least one selected row. IsRecentService decides from the row
        ' index whether the row can be edited.
        Dim recentIndex As Integer = Me.spr_ServiceList.SelectedRows(0).Index
        If IsRecentService(recentIndex) Then
            ' In edit mode the service type and kind are locked and Delete is off, so only the
            ' row's attributes can change, not which service it is.
            Me.state = EdittingState.Editting '修正モードに設定
            Me.grp_Touroku.Enabled = True
            Me.btn_Down.Enabled = True
            Me.icmb_ServiceType.Enabled = False
            Me.icmb_ServiceKind.Enabled = False
            Me.btn_Delete.Enabled = False
        Else '過去の場合
            ' In reference mode the whole registration group is disabled, and the area-division
            ' controls are set again from the selected row's kind through SetChiikiKubunMode.
            Me.state = EdittingState.Reference '参照モードに設定
            Me.grp_Touroku.Enabled = False
            Dim serviceKind As Business.Master.TO.ServiceKind = GetSelectedServiceKind()
            Me.SetChiikiKubunMode(serviceKind)
            Me.btn_Down.Enabled = False
        End If

        'サービス
        If icmb_ServiceKind.Enabled Then
            ' Each label pair below mirrors its input's Enabled value: bold on Lime when usable,
            ' plain on the light background otherwise. Control.Enabled also reads False when a
            ' containing control is disabled, so inputs inside a disabled container get the plain
            ' look.
            lbl_Service.BackColor = Color.Lime
            lbl_Service.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_Service.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_Service.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        If idt_StartNengetsu.Enabled Then
            lbl_ServiceStartMonth.BackColor = Color.Lime
            lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_ServiceStartMonth.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If idt_EndNengetsu.Enabled Then
            lbl_ServiceEndMonth.BackColor = Color.Lime
            lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            lbl_ServiceEndMonth.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        'サービス情報
        If Me.icmb_ChiikiKubun.Enabled Then
            Me.lbl_ChiikiKubun.BackColor = Color.Lime
            Me.lbl_ChiikiKubun.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_ChiikiKubun.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_ChiikiKubun.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If Me.icmb_TokuteiJigyousyo.Enabled Then
            Me.lbl_TokuteiJigyousyo.BackColor = Color.Lime
            Me.lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_TokuteiJigyousyo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        If Me.icmb_Syogukaizen.Enabled Then
            Me.lbl_Syogukaizen.BackColor = Color.Lime
            Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_Syogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        If Me.icmb_Tokuteisyogukaizen.Enabled Then
            Me.lbl_Tokuteisyogukaizen.BackColor = Color.Lime
            Me.lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        If Me.icmb_BaseupSien.Enabled Then
            Me.lbl_BaseupSien.BackColor = Color.Lime
            Me.lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_BaseupSien.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        'Lostfocusしたコンボボックスの背景色を白にする
        SetComboBoxBackColor(Color.White, icmb_ServiceType)
        SetComboBoxBackColor(Color.White, icmb_ServiceKind)
        SetComboBoxBackColor(Color.White, icmb_ChiikiKubun)
        SetComboBoxBackColor(Color.White, icmb_TokuteiJigyousyo)
        SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
        SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
        SetComboBoxBackColor(Color.White, icmb_BaseupSien)

    End Sub

    ''' <summary>
    ''' 事業所情報サービスの編集時の初期化処理
    ''' </summary>
    ''' <param name="serviceKind">サービス種類</param>
    Private Sub SetServiceMode(ByVal serviceKind As Business.Master.TO.ServiceKind)

        '判定：割引率の入力
        If serviceKind.CanInputDiscount() Then
            ' An enabled discount box starts at "0" and a disabled one is blanked, so a value from
            ' a previous kind is not kept.
            Me.lbl_Waribikiritsu.Enabled = True
            Me.inm_Waribiki.Enabled = True
            Me.inm_Waribiki.Text = "0"
        Else
            Me.lbl_Waribikiritsu.Enabled = False
            Me.inm_Waribiki.Enabled = False
            Me.inm_Waribiki.Text = ""
        End If

        '地域区分
        '判定：単位数積算区分
        If serviceKind.GetAreaUnitPriceType() = "1" Then
            '1：地域区分（または、訪問系については、登録事業所の地域区分）の単価用い算定
            If serviceKind.GetServiceKindCode().Equals("AF") Then
                ' Kind AF with area price type "1": the plain label is hidden and the able_hatena
                ' label takes its place and carries the tooltip. The combo and list button stay
                ' usable.
                Me.lbl_ChiikiKubun.Visible = False
                Me.lbl_ChiikiKubun_disable_hatena.Visible = False
                Me.lbl_ChiikiKubun_able_hatena.Visible = True
                Me.icmb_ChiikiKubun.Visible = True
                Me.icmb_ChiikiKubun.Enabled = True
                Me.btn_ChiikiList.Enabled = True
                Me.icmb_ChiikiKubunSougou.Visible = False
                SetChiikiKubunToolTip(Me.lbl_ChiikiKubun_able_hatena)
            Else
                ' Any other kind with area price type "1" shows the plain label, highlighted,
                ' together with the usable area combo and list button.
                Me.lbl_ChiikiKubun.Visible = True
                Me.lbl_ChiikiKubun_disable_hatena.Visible = False
                Me.lbl_ChiikiKubun_able_hatena.Visible = False
                Me.icmb_ChiikiKubun.Visible = True
                Me.icmb_ChiikiKubunSougou.Visible = False
                Me.lbl_ChiikiKubun.Enabled = True
                Me.icmb_ChiikiKubun.Enabled = True
                Me.btn_ChiikiList.Enabled = True
                Me.lbl_ChiikiKubun.BackColor = Color.Lime
                Me.lbl_ChiikiKubun.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
            End If
        Else
            'おそらく5が保険者の地域区分
            Me.lbl_ChiikiKubun.Visible = False
            ' For any other area price type, the selectable area combo is hidden and the Sougou
            ' combo is shown, locked on its first entry. The list button is disabled, and the
            ' tooltip moves to the disable_hatena label.
            Me.lbl_ChiikiKubun_disable_hatena.Visible = True
            Me.lbl_ChiikiKubun_able_hatena.Visible = False
            Me.icmb_ChiikiKubun.Visible = False
            Me.icmb_ChiikiKubunSougou.Visible = True
            Me.icmb_ChiikiKubunSougou.Enabled = False
            Me.icmb_ChiikiKubunSougou.SelectedIndex = 0
            Me.btn_ChiikiList.Enabled = False
            SetChiikiKubunToolTip(Me.lbl_ChiikiKubun_disable_hatena)
        End If
        ' The radio is reset before the group's enabled state is decided, so a previous service's
        ' social-welfare choice never carries over, even into a disabled group.
        Me.rdo_SyahukuNasi.Checked = True
        '判定：社会福祉法人軽減 を使用するサービス
        If serviceKind.IsSocialWelfareReduction() Then
            Me.lbl_Syahuku.Enabled = True
            Me.grp_SyahukuKeigen.Enabled = True
        Else
            Me.lbl_Syahuku.Enabled = False
            Me.grp_SyahukuKeigen.Enabled = False
        End If
        '判定：特定サービスコード　使用するサービス
        If serviceKind.IsTokuteiJigyousyo() Then
            Me.lbl_TokuteiJigyousyo.Enabled = True
            Me.icmb_TokuteiJigyousyo.Enabled = True
            Me.lbl_TokuteiJigyousyo.BackColor = Color.Lime
            Me.lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_TokuteiJigyousyo.Enabled = False
            Me.icmb_TokuteiJigyousyo.Enabled = False
            Me.lbl_TokuteiJigyousyo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75)
        End If
        '判定：処遇改善　使用するサービス
        If serviceKind.IsSyogukaizen() Then
            ' SetSyogukaizen also sets these same controls for its seven listed kinds, so
            ' whichever of the two runs last decides the final state.
            Me.lbl_Syogukaizen.Enabled = True
            Me.icmb_Syogukaizen.Enabled = True
            Me.lbl_Syogukaizen.BackColor = Color.Lime
            Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
        Else
            Me.lbl_Syogukaizen.Enabled = False
            Me.icmb_Syogukaizen.Enabled = False
            Me.lbl_Syogukaizen.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
            Me.lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
        End If

        '判定：食費・居住費基準額・現行
        If serviceKind.CanSetFoodResidentCost() Then
            ' The food and residence cost button is usable only for kinds that accept those costs.
            Me.btn_Kijyunhoyiogaku.Enabled = True
        Else
            Me.btn_Kijyunhoyiogaku.Enabled = False
        End If

        'Lostfocusしたコンボボックスの背景色を白にする
        SetComboBoxBackColor(Color.White, icmb_ChiikiKubun)
        SetComboBoxBackColor(Color.White, icmb_TokuteiJigyousyo)
        SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
        SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
        SetComboBoxBackColor(Color.White, icmb_BaseupSien)

    End Sub

    Private Sub SetOfficeServiceListData(ByVal officeServices As IList)
        ' The handler is detached while rows are rebuilt and row 0 is selected, so
        ' SelectionChanged does not fire for these intermediate selections. It is reattached at
        ' the end.
        RemoveHandler Me.spr_ServiceList.SelectionChanged, AddressOf Me.spr_ServiceList_SelectionChanged
        ' Setting RowCount to 0 first drops every old row; the grid is then sized to exactly one
        ' row per service.
        Me.spr_ServiceList.RowCount = 0
        Me.spr_ServiceList.RowCount = officeServices.Count
        ' The care manager button starts off and is turned on below by any single row whose kind
        ' is in the listed set.
        Me.btn_CareManager.Enabled = False
        ' Collects the distinct kind codes across all rows for the message check after the loop.
        Dim serviceKindCodeList As New ArrayList

        'サービスの数だけ繰り返し
        For i As Integer = 0 To officeServices.Count - 1
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService = CType(officeServices(i), Business.Ledger.MOffice.TO.OfficeService)
            ' Columns 0–3 hold the type label, the "code:name" text, and the start and end months
            ' in Japanese month form.
            Me.spr_ServiceList.Rows(i).Cells(0).Value = GetServiceTypeName(officeService.GetServiceKind().GetServiceType())
            Me.spr_ServiceList.Rows(i).Cells(1).Value = officeService.GetServiceKindCode() & ":" & officeService.GetServiceKindName()
            Me.spr_ServiceList.Rows(i).Cells(2).Value = Util.DateUtil.ToJapaneseMonth(officeService.GetStartMonth())
            Me.spr_ServiceList.Rows(i).Cells(3).Value = Util.DateUtil.ToJapaneseMonth(officeService.GetEndMonth())
            Dim serviceKind As Business.Master.TO.ServiceKind = officeService.GetServiceKind()
            '単位
            If serviceKind.GetAreaUnitPriceType().Equals("1") Then
                ' Column 4 shows the registered area name only for area price type "1"; any other
                ' type shows the insurer-area text.
                Me.spr_ServiceList.Rows(i).Cells(4).Value = officeService.GetAreaTypeName()
            Else
                Me.spr_ServiceList.Rows(i).Cells(4).Value = "保険者の地域区分"
            End If
            If serviceKind.CanInputDiscount() Then
                ' The "%" format multiplies by 100, so a stored rate of 15 becomes 0.15 and then
                ' "15%".
                Me.spr_ServiceList.Rows(i).Cells(8).Value = Format(officeService.GetDiscountRate() / 100, "##0%")
            Else
                ' "－" marks a column that does not apply to this kind; SetOfficeServiceData checks
                ' column 16 for this exact text.
                Me.spr_ServiceList.Rows(i).Cells(8).Value = "－"
            End If
            If serviceKind.IsTokuteiJigyousyo() Then
                Me.spr_ServiceList.Rows(i).Cells(10).Value = officeService.GetTokuteiJigyousyoName()
            Else
                Me.spr_ServiceList.Rows(i).Cells(10).Value = "－"
            End If
            If serviceKind.IsSocialWelfareReduction() Then
                If officeService.IsSocialWelfareReduction() Then
                    Me.spr_ServiceList.Rows(i).Cells(9).Value = "有"
                Else
                    Me.spr_ServiceList.Rows(i).Cells(9).Value = "無"
                End If
            Else
                Me.spr_ServiceList.Rows(i).Cells(9).Value = "－"
            End If
            If serviceKind.IsSyogukaizen() Then
                ' Column 5 shows the 処遇改善 name valid for the row's own start month.
                Me.spr_ServiceList.Rows(i).Cells(5).Value = officeService.GetSyogukaizenNameByPeriod(officeService.GetStartMonth())
            Else
                Me.spr_ServiceList.Rows(i).Cells(5).Value = "－"
            End If
            ' Columns 6 and 7 show names only when the kind supports them and the start month
            ' sorts below a second fixed threshold string.
            If serviceKind.IsTokuteiSyogukaizen() AndAlso officeService.GetStartMonth() < "202406" Then
                Me.spr_ServiceList.Rows(i).Cells(6).Value = officeService.GetTokuteiSyogukaizenName()
            Else
                Me.spr_ServiceList.Rows(i).Cells(6).Value = "－"
            End If
            If serviceKind.IsBaseupSien() AndAlso officeService.GetStartMonth() < "202406" Then
                Me.spr_ServiceList.Rows(i).Cells(7).Value = officeService.GetBaseupSienName()
            Else
                Me.spr_ServiceList.Rows(i).Cells(7).Value = "－"
            End If

            '食費・居住費基準額・現行項目
            If serviceKind.CanSetFoodResidentCost() Then
                ' Columns 11–15 hold the food and residence costs. Column 16, the large-scale
                ' deduction, is filled only for the six kinds listed below.
                Me.spr_ServiceList.Rows(i).Cells(11).Value = officeService.GetFoodResidentCost().GetFoodCost()
                Me.spr_ServiceList.Rows(i).Cells(12).Value = officeService.GetFoodResidentCost().GetUnitPrivateRoomCost()
                Me.spr_ServiceList.Rows(i).Cells(13).Value = officeService.GetFoodResidentCost().GetUnitSemiPrivateRoomCost()
                Me.spr_ServiceList.Rows(i).Cells(14).Value = officeService.GetFoodResidentCost().GetPrivateRoomCost()
                Me.spr_ServiceList.Rows(i).Cells(15).Value = officeService.GetFoodResidentCost().GetLargeRoomCost()
                '大規模減算
                Select Case officeService.GetServiceKindCode
                    Case "22", "25", "2A", "2B", "52", "55"
                        Me.spr_ServiceList.Rows(i).Cells(16).Value = officeService.GetFoodResidentCost().GetLargeRoomDeductCost()
                    Case Else
                        Me.spr_ServiceList.Rows(i).Cells(16).Value = "－"

                End Select
            Else
                Me.spr_ServiceList.Rows(i).Cells(11).Value = "－"
                Me.spr_ServiceList.Rows(i).Cells(12).Value = "－"
                Me.spr_ServiceList.Rows(i).Cells(13).Value = "－"
                Me.spr_ServiceList.Rows(i).Cells(14).Value = "－"
                Me.spr_ServiceList.Rows(i).Cells(15).Value = "－"
                Me.spr_ServiceList.Rows(i).Cells(16).Value = "－"
            End If
            ' Column 17 stores the OfficeService object itself, so each row carries its source
            ' data along with the display text.
            Me.spr_ServiceList.Rows(i).Cells(17).Value = officeService

            ' One matching row is enough to enable the care manager button.
            If serviceKind.GetServiceKindCode().Equals("43") _
                OrElse serviceKind.GetServiceKindCode().Equals("46") _
                OrElse serviceKind.GetServiceKindCode().Equals("73") _
                OrElse serviceKind.GetServiceKindCode().Equals("75") _
                OrElse serviceKind.GetServiceKindCode().Equals("77") _
                OrElse serviceKind.GetServiceKindCode().Equals("AF") Then
                Me.btn_CareManager.Enabled = True
            End If
            ' Each kind code is added once; for example, two rows of kind 43 add a single entry.
            If (Not serviceKindCodeList.Contains(serviceKind.GetServiceKindCode())) Then
                serviceKindCodeList.Add(serviceKind.GetServiceKindCode())
            End If
        Next
        ' Adjusts the horizontal scroll bar after every row and column value is in place.
        Me.Set_spr_ServiceList_HorizontalScrollBar()

        '43、46、73、75、77が存在しない且つAFが存在する場合文言表示
        If (Not serviceKindCodeList.Contains("43") AndAlso Not serviceKindCodeList.Contains("46") _
            AndAlso Not serviceKindCodeList.Contains("73") AndAlso Not serviceKindCodeList.Contains("75") _
            AndAlso Not serviceKindCodeList.Contains("77") AndAlso serviceKindCodeList.Contains("AF")) Then

            ' The message appears only when AF is present and none of 43, 46, 73, 75 or 77 is.
            ' Kinds {AF, 13} show it; kinds {AF, 43} leave it blank.
            Me.lbl_CareManager.Text = "ケアマネジャーの設定は不要です"
            Me.lbl_CareManager.Enabled = True
        Else
            Me.lbl_CareManager.Text = ""
            Me.lbl_CareManager.Enabled = False
        End If

        ' A non-empty grid gets row 0 selected and Up and Delete enabled; an empty grid disables
        ' both.
        If Me.spr_ServiceList.RowCount > 0 Then
            Me.SelectServiceInfoRow(0)
            Me.btn_Up.Enabled = True
            Me.btn_Delete.Enabled = True
        Else
            Me.btn_Up.Enabled = False
            Me.btn_Delete.Enabled = False
        End If
        AddHandler Me.spr_ServiceList.SelectionChanged, AddressOf Me.spr_ServiceList_SelectionChanged
    End Sub

    ''' <summary>
    ''' Maps the service type to its short label; any value outside the four cases gives "".
    ''' </summary>
    Private Function GetServiceTypeName(ByVal serviceType As Business.Master.TO.ServiceType) As String
        Select Case serviceType
            Case Business.Master.TO.ServiceType.Kaigo
                Return "介護"
            Case Business.Master.TO.ServiceType.Yobo
                Return "予防"
            Case Business.Master.TO.ServiceType.Chiiki
                Return "地域"
            Case Business.Master.TO.ServiceType.Sougou
                Return "総合"

            Case Else
                Return ""
        End Select

    End Function

    ''' <summary>
    ''' 事業所情報の編集時の画面項目からオブジェクトを生成する
    ''' </summary>
    Private Sub SetOfficeServiceData()
        ' 設定された値を収集して、InDoteiに渡す
        Dim os As Business.Ledger.MOffice.TO.OfficeService = Me.GetSelectedOfficeService()

        '食費・居住費基準額・現行
        If os.GetHasFoodResidentCost() Then
            ' The cost object is built from columns 11–16 of the current row. Each cell must hold
            ' a number that fits in Short for CType to succeed.
            Dim foodResidentCost As New Business.Ledger.MOffice.TO.OfficeServiceFoodResidentBaseCost
            foodResidentCost.SetFoodCost(CType(Me.spr_ServiceList.CurrentRow.Cells(11).Value, Short))
            foodResidentCost.SetUnitPrivateRoomCost(CType(Me.spr_ServiceList.CurrentRow.Cells(12).Value, Short))
            foodResidentCost.SetUnitSemiPrivateRoomCost(CType(Me.spr_ServiceList.CurrentRow.Cells(13).Value, Short))
            foodResidentCost.SetPrivateRoomCost(CType(Me.spr_ServiceList.CurrentRow.Cells(14).Value, Short))
            foodResidentCost.SetLargeRoomCost(CType(Me.spr_ServiceList.CurrentRow.Cells(15).Value, Short))
            ' A "－" in column 16 means the kind has no large-scale deduction, so that setter is
            ' skipped.
            If Not Me.spr_ServiceList.CurrentRow.Cells(16).Value.Equals("－") Then
                foodResidentCost.SetLargeRoomDeductCost(CType(Me.spr_ServiceList.CurrentRow.Cells(16).Value, Short))
            End If
            os.SetFoodResidentCost(foodResidentCost)
        End If

        Dim serviceKindCode = os.GetServiceKindCode()

        ' The DeepCopy result is passed to the one-argument overload, and the officeServices field
        ' then receives a Clone of that same object. Despite its name, the field holds a single
        ' OfficeService here.
        Dim returnOfficeService As Business.Ledger.MOffice.TO.OfficeService = os.DeepCopy()
        Me.SetOfficeServiceData(returnOfficeService)        ' 設定された値を収集して、InDoteiに渡す
        Me.officeServices = CType(returnOfficeService.Clone(), Business.Ledger.MOffice.TO.OfficeService)

    End Sub

End Class
End Namespace
