' Runs the office ledger screen, a WinForms form that lists offices from OfficeLedgerController,
' shows the chosen one and lets the user create, edit, delete and print offices. When
' CommonInfo.IsReference is set, the user can only view them. Mode methods (SetDefaultMode,
' SetInsertMode, SetUpdateMode, SetReferenceMode, SetReferenceMode2) switch controls on and off
' and set the shared flags editting and isNew. currentOffice is the one office object the screen
' reads and writes: SetOfficeData fills the inputs from it, the classification handler and
' AssembleOffice write back into it, and CheckData and RegistOffice validate and save it.
' listViewData holds one row per office in the same order as the icmb_Jigyosyo items, so a combo
' index is also a row index.
Imports Business.Ledger.MOffice
Imports Business.Ledger.MOffice.TO
Imports Business.Ledger.MOffice.DA
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.ControlMaster.TO.attribute
Imports Business.ControlMaster.DA
Imports Business.ControlMaster.DA.attribute
Imports Business.ControlMaster.IdentificationNoMaster
Imports Business.Sender.TO
Imports Controller.Ledger
Imports CustomControl
Imports UI.Hlp
Imports Util
Imports Business.Master.TO
Imports Business

Namespace UI.Ledger
Public Class OfficeLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler


#Region "定数・変数"
    ''' <summary>タイトルバー制御用コード（移動）</summary>
    ''' <remarks></remarks>
    Public Const HTCAPTION As Integer = 2

#End Region

#Region "オブジェクト"
    ''' <summary>
    ''' Holds the observers registered by the Show overload; NotifyMenu is raised when the form
    ''' closes back to the menu, and NotifyLoginOffice after the login office is modified.
    ''' </summary>
    Private observable As New UIObservable
#End Region
#Region "フラグ"
    ''' <summary>
    ''' True while insert or update mode is active; every prompt before discarding input (QKC002,
    ''' QKC004) depends on it, and SetDefaultMode and both reference modes reset it.
    ''' </summary>
    Private editting As Boolean = False
    ''' <summary>
    ''' Decides between RegistOffice and ModifyOffice when saving and turns on the duplicate-number
    ''' check in CheckData; only SetInsertMode sets it.
    ''' </summary>
    Private isNew As Boolean = False
#End Region

#Region "フォーム"
    ''' <summary>
    ''' Created anew on each address-button click and kept so ClearOfficeInfo can clear its address;
    ''' Nothing until the first click.
    ''' </summary>
    Private addressForm As OfficeLedgerAddressForm
    ''' <summary>
    ''' The office being shown or edited, replaced by a blank Office for new entries and by the
    ''' fetched record on selection; screen input reaches it only through AssembleOffice and the
    ''' classification handler.
    ''' </summary>
    Private currentOffice As Business.Ledger.MOffice.TO.Office
    ''' <summary>
    ''' Created once with the form and reused for every print request.
    ''' </summary>
    Private printForm As OfficePrintForm = New OfficePrintForm
    ''' <summary>
    ''' Rebuilt by SetOfficeList with columns 0 number, 1 name and 2 type name; row j matches combo
    ''' item j.
    ''' </summary>
    Private listViewData As DataTable
    Private strCommInfo As New CommonInfo
    Private grid_StyleListVsBar As VScrollBar
    ''' <summary>
    ''' Last accepted icmb_Jigyosyo index, used to roll the selection back when the user refuses to
    ''' discard edits; -1 means nothing is selected.
    ''' </summary>
    Private oldSelectedIndex As Integer = -1
    ''' <summary>
    ''' The form that opened this one; it is restored to normal state and brought to front when a
    ''' reference-mode session closes.
    ''' </summary>
    Private perForm As Form

#End Region

#Region "初期処理"
    ''' <summary>
    ''' Load reads strCommInfo, which the Show overload has already replaced, so the mode chosen
    ''' here depends on the CommonInfo the caller passed. The office list and type list are loaded
    ''' before any office is selected, because selecting an office looks up both.
    ''' </summary>
    Private Sub OfficeLedgerControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            strCommInfo.GamenName = FormName.FormName_JGS
            Me.Text = SetFormTitle.SetTitle(strCommInfo)

            ''事業所一覧
            Call SetOfficeList()

            ''事業所区分
            '' 基準該当・特区　マスタの読込
            Call SetOfficeTypes()

            ' In reference mode the office number passed in CommonInfo is matched against column 0
            ' of listViewData, and the matching row is selected and shown; with no match the
            ' screen opens in reference mode with no office.
            If strCommInfo.IsReference Then
                If strCommInfo.JigyoshoNo IsNot Nothing AndAlso Not String.Empty.Equals(strCommInfo.JigyoshoNo) Then
                    For j As Integer = 0 To listViewData.Rows.Count - 1
                        ' 引数で渡された事業所番号
                        If strCommInfo.JigyoshoNo.Equals(listViewData.Rows(j).Item(0).ToString) Then
                            ' 事業所を選択する
                            icmb_Jigyosyo.SelectedIndex = j
                            Dim officeCtrl As New OfficeLedgerController
                            Dim unTransmissionCount As Integer = officeCtrl.HasUntransmissions(GetSelectedOffice()).Count

                            ' Service data is cleared and the classification list rebuilt before
                            ' SetOfficeData, because SetOfficeData selects the classification
                            ' entry whose code matches the office.
                            ctrl_OfficeServiceControl.ClearData()
                            ctrl_OfficeServiceControl.SetInsertMode()
                            SetIcmb_JigyosyoBunrui()

                            SetOfficeData()
                            oldSelectedIndex = icmb_Jigyosyo.SelectedIndex
                            Exit For
                        End If
                    Next
                End If

                ' SetReferenceMode runs after the matching step so that it can enable the address
                ' and cancel buttons only when a row was found.
                SetReferenceMode()
                '参照モードで起動された場合は、参照モード時の画面位置に表示する。
                Dim posX As Integer = CInt((SystemInformation.WorkingArea.Width - Me.Size.Width) / 2) + 50
                Dim posY As Integer = CInt((SystemInformation.WorkingArea.Height - Me.Size.Height) / 2) + 50
                ' The position computed above centres the form in the working area and shifts it
                ' 50 pixels right and down; for a 1920-pixel-wide area and an 800-pixel form, X =
                ' 1120 / 2 + 50 = 610. CInt rounds halves to even, so a difference of 1121 gives
                ' 560 before the offset.
                Me.StartPosition = FormStartPosition.Manual
                Me.Location = New System.Drawing.Point(posX, posY)
            Else
                ' Outside reference mode nothing can be edited at start; editing is enabled only
                ' by selecting an office (SetUpdateMode) or pressing New (SetInsertMode).
                ctrl_OfficeServiceControl.Enabled = False
                btn_Save.Enabled = False
                btn_Cancel.Enabled = False
            End If

            ' Delete is enabled only when an office is selected, and Print only when at least one
            ' office is listed.
            If icmb_Jigyosyo.SelectedIndex < 0 Then
                tlb_btn_Delete.Enabled = False
            Else
                tlb_btn_Delete.Enabled = True
            End If

            If listViewData.Rows.Count > 0 Then
                tlb_btn_Print.Enabled = True
            Else
                tlb_btn_Print.Enabled = False
            End If

            'グリッドスクロールバー設定実行（基準）
            Call grid_StyleList_ScrollBar_Load(grid_StyleList)

            ' ヘルプ設定
            Call SetFormHelp.SetFormHelp(Me, ToolStripMenuItem)

            ' AllControl_Click Handler
            Call SetAll_Click(Me)
        Catch bex As BusinessException
            ' Only BusinessException is caught here; after the error dialog the form keeps
            ' whatever had loaded before the failure.
            MessageBoxViewer.ShowErrorDialog(bex)
        End Try
    End Sub

    ''' <summary>
    ''' Moving focus first lets any Leave handler on the field being edited, such as ied_Leave, run
    ''' before the action. Buttons are identified by their position in the toolbar, so only
    ''' positions 0, 2, 4, 6 and 8 act, and reordering the buttons changes which action runs.
    ''' </summary>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' フォーカスをMenuStripに移してから処理する
        tlb_Menu.Focus()

        ' メニュー処理
        Select Case tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0
                ' 閉じる
                DoReturn()

            Case 2
                ' 新規作成
                CreateNewOffice()

            Case 4
                ' 削除
                Try
                    ' Only the delete path catches BusinessException; errors from close, new or
                    ' print are not caught in this handler.
                    RemoveOffice()
                Catch bex As BusinessException
                    MessageBoxViewer.ShowErrorDialog(bex)
                End Try

            Case 6
                ' 帳票印刷
                DoPrint()
            Case 8
                'マニュアル
                Call SetFormHelp.DoManual("OfficeLedgerControl")
        End Select
    End Sub
#End Region

#Region "事業所一覧選択時の処理"
    ''' <summary>
    ''' Index -1 is ignored because ClearOfficeInfo and SetDefaultMode use it to clear the screen.
    ''' For a real selection, if the user refuses QKC002 the selection goes back to
    ''' oldSelectedIndex; otherwise the office is loaded in reference or update mode and
    ''' oldSelectedIndex records the new choice.
    ''' </summary>
    Private Sub icmb_Jigyosyo_SelectTextChanged() Handles icmb_Jigyosyo.SelectTextChanged

        ' 編集中なら確認ダイアログを表示
        If icmb_Jigyosyo.SelectedIndex = -1 Then

        Else

            ' Layout is suspended while the panel is rebuilt, and each exit, including the early
            ' one, resumes it.
            Me.SuspendLayout()
            If editting AndAlso MessageBoxViewer.ShowDialog("QKC002") = DialogResult.No Then
                icmb_Jigyosyo.SelectedIndex = oldSelectedIndex
                Me.ResumeLayout()
                Exit Sub
            End If

            ' In reference mode SetReferenceMode runs after SetOfficeData, so the controls are
            ' disabled only after they have been filled.
            If strCommInfo.IsReference Then
                Call SetIcmb_JigyosyoBunrui()
                ctrl_OfficeServiceControl.ClearData()
                Call SetOfficeData()
                Call SetReferenceMode()
            Else
                ' SetUpdateMode runs before SetOfficeData and rebuilds the classification list
                ' with its default entry. SetOfficeData then selects the office's own
                ' classification, which fires the classification handler and writes that code back
                ' into currentOffice and the service label.
                Call SetUpdateMode()

                ctrl_OfficeServiceControl.ClearData()
                ctrl_OfficeServiceControl.SetInsertMode()

                Call SetOfficeData()
            End If

            oldSelectedIndex = icmb_Jigyosyo.SelectedIndex

            btn_Cancel.Enabled = True

            Me.ResumeLayout()

        End If

    End Sub
#End Region

#Region "保存ボタン押下"
    ''' <summary>
    ''' Validation runs before the service-edit prompt, so invalid input is reported without asking
    ''' about unsaved service changes. An InvalidDataException carries a message code, parameters
    ''' and optionally the offending control, which gets focus. After a successful save the screen
    ''' returns to default mode with no selection.
    ''' </summary>
    Private Sub btn_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Save.Click
        Me.SuspendLayout()

        Try
            ' チェック
            Call CheckData()

            ' サービス情報が編集中なら確認ダイアログ
            If ctrl_OfficeServiceControl.IsEditting AndAlso MessageBoxViewer.ShowDialog("QKC018") = DialogResult.No Then
                ' Answering No leaves all input on screen so the user can finish the service edits
                ' first.
                Me.ResumeLayout()
                Exit Sub
            End If

            ' 登録
            Call RegistOffice()

            ' 画面クリア
            Call ClearOfficeInfo()

            ' 通常モード
            Call SetDefaultMode()

        Catch iex As InvalidDataException
            MessageBoxViewer.ShowDialog(iex.GetCode, iex.GetParams)
            If iex.GetControl IsNot Nothing Then
                iex.GetControl.Focus()
            End If

        Catch bex As BusinessException
            MessageBoxViewer.ShowErrorDialog(bex)
        End Try

        Me.ResumeLayout()
    End Sub
#End Region

#Region "所在地等ボタン押下"
    ''' <summary>
    ''' Needs currentOffice to be set, because its address object is handed to the dialog together
    ''' with strCommInfo.
    ''' </summary>
    Private Sub btn_Syozaiti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Syozaiti.Click
        addressForm = New OfficeLedgerAddressForm
        addressForm.ShowDialog(Me, currentOffice.GetOfficeAddress, strCommInfo)
    End Sub
#End Region

#Region "ast事業所番号TextChanged"
    ''' <summary>
    ''' Every change passes the number to the service control. Whenever the text is exactly three
    ''' characters long, the type combo is preset from the third character: for "128" the '8'
    ''' selects index 1, and for "12A" index 5; any other character clears the selection. Longer
    ''' input leaves the type alone, so the user can still change it.
    ''' </summary>
    Private Sub ied_JigyosyoNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_JigyosyoNo.TextChanged

        ctrl_OfficeServiceControl.SetOfficeNo(ied_JigyosyoNo.Text)
        If ied_JigyosyoNo.Text.Length = 3 Then
            Select Case ied_JigyosyoNo.Text.Chars(2)
                Case "0"c To "7"c
                    icmb_KijunGaitouTouKubun.SelectedIndex = 0

                Case "B"c '特区含む
                    icmb_KijunGaitouTouKubun.SelectedIndex = 0

                Case "8"c '基準該当
                    icmb_KijunGaitouTouKubun.SelectedIndex = 1

                Case "9"c '特例対象
                    icmb_KijunGaitouTouKubun.SelectedIndex = 4

                Case "A"c '特区
                    icmb_KijunGaitouTouKubun.SelectedIndex = 5
                Case Else
                    icmb_KijunGaitouTouKubun.SelectedIndex = -1
            End Select
        End If
    End Sub
#End Region

#Region "基準該当等区分SelectedIndexChanged"
    ''' <summary>
    ''' If the service control has unsaved edits and the user answers No to QKC024, the service
    ''' control keeps its previous type code. Otherwise the code of the CodeName stored in SubItems
    ''' under the selected index is passed on.
    ''' </summary>
    Private Sub icmb_KijunGaitouTouKubun_SelectedIndexChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_KijunGaitouTouKubun.SelectedIndexChanged
        If icmb_KijunGaitouTouKubun.SelectedItem IsNot Nothing Then
            If ctrl_OfficeServiceControl.IsEditting AndAlso _
               MessageBoxViewer.ShowDialog("QKC024", New String() {"事業所サービス情報"}) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If

            Dim officeType As String = CType(icmb_KijunGaitouTouKubun.SubItems(icmb_KijunGaitouTouKubun.SelectedIndex), CodeName).GetCode
            ctrl_OfficeServiceControl.SetOfficeTypeCode(officeType)
        End If
    End Sub

    ''' <summary>
    ''' Fills the type combo from OfficeLedgerDataController: each item shows the name, and SubItems
    ''' keeps the CodeName under the same index so handlers can map SelectedIndex back to a code.
    ''' </summary>
    Private Sub SetOfficeTypes()
        Dim controller As New OfficeLedgerDataController

        Dim officeTypes As IList = controller.GetOfficeTypes

        icmb_KijunGaitouTouKubun.Clear()
        icmb_KijunGaitouTouKubun.SelectedIndex = -1
        For i As Integer = 0 To officeTypes.Count - 1
            Dim typeCodeName As CodeName = CType(officeTypes.Item(i), CodeName)
            Dim index As Integer = icmb_KijunGaitouTouKubun.Items.Add(typeCodeName.GetName)
            icmb_KijunGaitouTouKubun.SubItems.Add(index, typeCodeName)
        Next
    End Sub


#End Region

#Region "事業所一覧設定"
    ''' <summary>
    ''' Reloads every office from the controller into a new listViewData, in the controller's order,
    ''' and binds it to icmb_Jigyosyo, passing column indexes 1 and 2 (name and type name) to
    ''' BindDataTB and SetData. Save is disabled because a reload leaves no edit in progress.
    ''' </summary>
    Private Sub SetOfficeList()
        Dim controller As New OfficeLedgerController

        Dim offices As IList = controller.GetOffices

        ' リストビュー更新処理クリア
        icmb_Jigyosyo.Clear()

        listViewData = New DataTable
        listViewData.Columns.Add("事業所番号")
        listViewData.Columns.Add("事業所名称")
        listViewData.Columns.Add("事業所区分")

        Dim dr As DataRow
        For i As Integer = 0 To offices.Count - 1
            Dim office As Business.Ledger.MOffice.TO.Office = CType(offices.Item(i), Business.Ledger.MOffice.TO.Office)

            dr = listViewData.NewRow
            ' 表示用情報取得
            dr.Item("事業所番号") = office.GetOfficeNo
            dr.Item("事業所名称") = office.GetOfficeName
            dr.Item("事業所区分") = office.GetBusinessOfficeTypeName

            listViewData.Rows.Add(dr)
        Next

        icmb_Jigyosyo.BindDataTB(listViewData, {1, 2})
        icmb_Jigyosyo.SetData({1, 2})

        If icmb_Jigyosyo.SelectedIndex >= 0 Then
            tlb_btn_Delete.Enabled = True
        Else
            tlb_btn_Delete.Enabled = False
        End If

        btn_Save.Enabled = False
    End Sub

    ''' <summary>
    ''' Always reloads the full list from the controller, whatever office is passed, so RemoveOffice
    ''' can pass Nothing.
    ''' </summary>
    Private Sub UpdateOfficeList(ByVal office As Business.Ledger.MOffice.TO.Office)
        Call SetOfficeList()
    End Sub
#End Region

#Region "画面初期処理設定"
    ''' <summary>
    ''' Returns the screen to idle: no office selected, style grid empty, office and service panels
    ''' disabled, flags cleared, and the four labels plain on RGB(192,255,255). Print stays
    ''' available whenever at least one office is listed.
    ''' </summary>
    Private Sub SetDefaultMode()
        grp_JigyosyoInfo.Enabled = False

        ' グリッドの背景色クリア
        SetAllControlBackColor(Color.White)

        btn_Save.Enabled = False

        ' サービス情報の初期化
        ctrl_OfficeServiceControl.SetDefaultMode()
        ctrl_OfficeServiceControl.SetLblServiceMode("")

        ' メニューボタンを通常モード
        tlb_btn_Delete.Enabled = False


        ' 事業所情報の更新
        If listViewData.Rows.Count > 0 Then
            tlb_btn_Print.Enabled = True
        Else
            tlb_btn_Print.Enabled = False
        End If
        ' If setting -1 raises the office combo's selection event, the handler ignores -1, so no
        ' office is loaded.
        icmb_Jigyosyo.SelectedIndex = -1
        grid_StyleList.RowCount = 0
        grp_JigyosyoInfo.Enabled = False

        ctrl_OfficeServiceControl.Set_spr_ServiceList_HorizontalScrollBar()
        ctrl_OfficeServiceControl.Enabled = False

        btn_Cancel.Enabled = False

        oldSelectedIndex = -1

        editting = False
        isNew = False

        lbl_JigyosyoBunrui.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        lbl_JigyosyoBunrui.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        lbl_Jigyosyo.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        lbl_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        lbl_JigyosyoName.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        lbl_Type.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        lbl_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

    End Sub
#End Region

#Region "新規モード"
    ''' <summary>
    ''' Enables full input for a new office, including the number, shows all four labels bold on
    ''' lime, and sets isNew so Save registers instead of modifying. Delete and Print are disabled
    ''' while the new record is unsaved.
    ''' </summary>
    Private Sub SetInsertMode()
        tlb_btn_Delete.Enabled = False
        tlb_btn_Print.Enabled = False


        '事業所情報
        grp_JigyosyoInfo.Enabled = True
        ied_JigyosyoNo.Enabled = True

        'サービス情報
        ctrl_OfficeServiceControl.Enabled = True

        btn_Cancel.Enabled = True


        SetAllControlBackColor(Color.White)

        btn_Save.Enabled = True


        ' サービス情報の初期化
        ctrl_OfficeServiceControl.SetInsertMode()

        editting = True
        isNew = True
        Call SetIcmb_JigyosyoBunrui()
        ctrl_OfficeServiceControl.SetLblServiceMode("")

        lbl_JigyosyoBunrui.BackColor = Color.Lime
        lbl_JigyosyoBunrui.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        lbl_Jigyosyo.BackColor = Color.Lime
        lbl_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        lbl_JigyosyoName.BackColor = Color.Lime
        lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        lbl_Type.BackColor = Color.Lime
        lbl_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

    End Sub
#End Region

#Region "更新モード"
    ''' <summary>
    ''' Enables editing of an existing office with the number field locked, which is why the number
    ''' label alone stays plain while the others are highlighted.
    ''' </summary>
    Private Sub SetUpdateMode()
        tlb_btn_Delete.Enabled = True
        tlb_btn_Print.Enabled = True

        ctrl_OfficeServiceControl.Enabled = True

        grp_JigyosyoInfo.Enabled = True

        ied_JigyosyoNo.Enabled = False

        btn_Save.Enabled = True


        Call SetIcmb_JigyosyoBunrui()
        ' The service label mode uses the entry SetIcmb_JigyosyoBunrui just preselected; the
        ' office's own classification replaces it later, when SetOfficeData selects it.
        ctrl_OfficeServiceControl.SetLblServiceMode(CType(icmb_JigyosyoBunrui.SubItems(icmb_JigyosyoBunrui.SelectedIndex), CodeName).GetCode)

        editting = True
        isNew = False

        lbl_JigyosyoBunrui.BackColor = Color.Lime
        lbl_JigyosyoBunrui.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        lbl_Jigyosyo.BackColor = Color.FromArgb((CType((CType(192, Byte)), Integer)), CType((CType(255, Byte)), Integer), CType((CType(255, Byte)), Integer))
        lbl_Jigyosyo.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)

        lbl_JigyosyoName.BackColor = Color.Lime
        lbl_JigyosyoName.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        lbl_Type.BackColor = Color.Lime
        lbl_Type.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)

        SetComboBoxBackColor(Color.White, icmb_KijunGaitouTouKubun)
        SetComboBoxBackColor(Color.White, icmb_JigyosyoBunrui)

    End Sub
#End Region

#Region "選択されている事業所情報を取得"
    ''' <summary>
    ''' Builds a minimal Office holding only the number and name from the listViewData row at the
    ''' combo's selected index; callers that need the full record fetch it by number, as
    ''' SetOfficeData does. A selection is required, because -1 is not a row.
    ''' </summary>
    Private Function GetSelectedOffice() As Business.Ledger.MOffice.TO.Office
        Dim officeNo As String = CType(listViewData.Rows(icmb_Jigyosyo.SelectedIndex).Item(0), String)
        Dim officeName As String = CType(listViewData.Rows(icmb_Jigyosyo.SelectedIndex).Item(1), String)

        Dim office As New Business.Ledger.MOffice.TO.Office
        office.SetOfficeNo(officeNo)
        office.SetOfficeName(officeName)
        Return office
    End Function
#End Region

#Region "新規作成"
    ''' <summary>
    ''' Focus moves to the classification combo before clearing. A blank Office then becomes
    ''' currentOffice, insert mode rebuilds the classification list, and SetOfficeData fills the
    ''' inputs from the blank office.
    ''' </summary>
    Private Sub CreateNewOffice()
        ' 編集中なら確認ダイアログを表示
        If editting AndAlso MessageBoxViewer.ShowDialog("QKC002") = DialogResult.No Then
            Exit Sub
        End If

        Me.ActiveControl = icmb_JigyosyoBunrui

        ' クリア
        Call ClearOfficeInfo()

        ' 新規作成
        currentOffice = New Business.Ledger.MOffice.TO.Office
        Call SetInsertMode()

        ctrl_OfficeServiceControl.Set_spr_ServiceList_ScrollBar()

        Call SetOfficeData(currentOffice)
    End Sub
#End Region

#Region "事業所標の削除処理"
    ''' <summary>
    ''' The checks run in a fixed order, and each one stops the deletion with its own message: the
    ''' login office (WKW011), an apartment office in use (WKW044), then untransmitted claim months
    ''' (WKW019). Only after all three pass does QKW034 ask for confirmation; after deletion the
    ''' list is reloaded and the screen reset.
    ''' </summary>
    Private Sub RemoveOffice()
        ' 削除するオブジェクトチェック
        Dim office As Business.Ledger.MOffice.TO.Office = GetSelectedOffice()

        ' ログインオフィスは削除不可
        Dim controller As New OfficeLedgerController
        Dim loginOffice As Business.Ledger.MOffice.TO.Office = controller.GetLoginOffice()
        If loginOffice IsNot Nothing AndAlso _
           loginOffice.GetOfficeNo().Equals(office.GetOfficeNo()) Then
            MessageBoxViewer.ShowDialog("WKW011")
            Exit Sub
        End If

        ' 使用中のアパート事業所は削除不可
        If controller.IsApartmentOffice(office) Then
            MessageBoxViewer.ShowDialog("WKW044")
            Exit Sub
        End If

        ' 未送信の請求年月がある場合は、WKW019
        Dim hasUntransmissionList As IList = controller.HasUntransmissions(GetSelectedOffice)

        ' HasUntransmissions gets a new minimal Office built from the selection, as the earlier
        ' checks do, and any returned entry blocks the deletion.
        If hasUntransmissionList.Count > 0 Then
            Dim removeOfficeName As String = GetHasUntransmissionMessage(hasUntransmissionList)
            ' The message gets two parameters: the literal 事業所 and the multi-line text from
            ' GetHasUntransmissionMessage.
            Dim messageData As String() = {"事業所", removeOfficeName}
            MessageBoxViewer.ShowDialog("WKW019", messageData)
            Exit Sub
        End If

        If MessageBoxViewer.ShowDialog("QKW034") = Windows.Forms.DialogResult.Yes Then
            controller.RemoveOffice(office)

            Call UpdateOfficeList(Nothing)

            Call ClearOfficeInfo()
            Call SetDefaultMode()
        End If
    End Sub
#End Region

#Region "印刷処理"
    ''' <summary>
    ''' Passes the selected office's number to the print dialog, or an empty string when the list is
    ''' empty or nothing is selected.
    ''' </summary>
    Private Sub DoPrint()
        Dim officeCode As String = String.Empty
        If listViewData.Rows.Count > 0 AndAlso icmb_Jigyosyo.SelectedIndex >= 0 Then

            officeCode = CType(listViewData.Rows(icmb_Jigyosyo.SelectedIndex).Item(0), String)
        End If
        printForm.ShowDialog(Me, officeCode)
    End Sub
#End Region

#Region "画面上の事業所情報クリア"
    ''' <summary>
    ''' Resets every input and the selection. The classification handler is detached while its index
    ''' is set to -1, so clearing does not write an empty kind into currentOffice or the service
    ''' label.
    ''' </summary>
    Private Sub ClearOfficeInfo()

        ied_JigyosyoNo.Text = String.Empty
        ied_JigyosyoName.Text = String.Empty
        icmb_KijunGaitouTouKubun.SelectedIndex = -1
        icmb_Jigyosyo.SelectedIndex = -1
        oldSelectedIndex = -1
        grid_StyleList.RowCount = 0

        RemoveHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged
        icmb_JigyosyoBunrui.SelectedIndex = -1
        AddHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged

        If addressForm IsNot Nothing Then
            addressForm.ClearAddress()
        End If

        ctrl_OfficeServiceControl.ClearOfficeServiceInfo()
    End Sub
#End Region

#Region "背景色クリア"
    ''' <summary>
    ''' Only the two text boxes take targetColor; both combos are always set to white through
    ''' SetComboBoxBackColor, which uses the system control colour instead when a combo is disabled.
    ''' </summary>
    Private Sub SetAllControlBackColor(ByVal targetColor As Color)

        ied_JigyosyoNo.BackColor = targetColor
        ied_JigyosyoName.BackColor = targetColor

        SetComboBoxBackColor(Color.White, icmb_KijunGaitouTouKubun)

        SetComboBoxBackColor(Color.White, icmb_JigyosyoBunrui)

    End Sub
#End Region

#Region "選択している事業所の情報を表示"
    ''' <summary>
    ''' Fetches the full record of the selected office from the controller, makes it currentOffice
    ''' and displays it.
    ''' </summary>
    Private Sub SetOfficeData()
        Dim office As Business.Ledger.MOffice.TO.Office = GetSelectedOffice()

        Dim controller As New OfficeLedgerController

        currentOffice = controller.GetOffice(office.GetOfficeNo)

        SetOfficeData(currentOffice)
    End Sub

    ''' <summary>
    ''' Matches the office's kind and business type codes against the CodeName codes in the two
    ''' combos and selects the first match; if nothing matches, that combo keeps its earlier
    ''' selection. Selecting the classification fires its handler, which writes the same code back
    ''' into currentOffice. The style grid is filled after the service control has received the
    ''' office's services.
    ''' </summary>
    Private Sub SetOfficeData(ByVal office As Business.Ledger.MOffice.TO.Office)
        ied_JigyosyoNo.Text = office.GetOfficeNo
        ied_JigyosyoName.Text = office.GetOfficeName

        ''事業所の分類
        Dim tmpOfficeKind As String
        tmpOfficeKind = office.GetOfficeKind()
        Dim selectJigyoNameCode As String
        For i As Integer = 0 To icmb_JigyosyoBunrui.Items.Count - 1
            selectJigyoNameCode = CType(icmb_JigyosyoBunrui.SubItems(i), CodeName).GetCode
            If tmpOfficeKind.Equals(selectJigyoNameCode) Then
                icmb_JigyosyoBunrui.SelectedIndex = i
                Exit For
            End If
        Next

        '事業所サービス情報（アイコン一覧）
        ctrl_OfficeServiceControl.SetOfficeServices(office)
        Call SetGridStyleList()

        '事業所区分
        Dim officeType As String = office.GetBusinessOfficeType

        For i As Integer = 0 To icmb_KijunGaitouTouKubun.Items.Count - 1

            Dim selectOfficeTypeCode = CType(icmb_KijunGaitouTouKubun.SubItems(i), CodeName).GetCode

            If officeType.Equals(selectOfficeTypeCode) Then
                icmb_KijunGaitouTouKubun.SelectedIndex = i
                Exit For
            End If
        Next
    End Sub
#End Region

#Region "情報取得"
    ''' <summary>
    ''' AssembleOffice copies the inputs into currentOffice and returns that same object, so
    ''' currentOffice is what gets registered or modified. After modifying the office that is
    ''' currently logged in, observers are notified; the list is then reloaded from the controller.
    ''' </summary>
    Private Sub RegistOffice()
        Dim oldOffice As Business.Ledger.MOffice.TO.Office = AssembleOffice()

        Dim controller As New OfficeLedgerController
        If isNew Then
            controller.RegistOffice(currentOffice)

            ' isNew is cleared right after registration, so if a later step fails, the next save
            ' modifies instead of registering again.
            isNew = False
        Else
            controller.ModifyOffice(currentOffice)

            ' 更新対象がログインオフィスなら通知する
            Dim loginOffice As Business.Ledger.MOffice.TO.Office = controller.GetLoginOffice()
            If loginOffice IsNot Nothing AndAlso currentOffice.GetOfficeNo().Equals(loginOffice.GetOfficeNo()) Then
                observable.NotifyLoginOffice()
            End If
        End If
        Call UpdateOfficeList(currentOffice)
    End Sub
#End Region

#Region "チェック"
    ''' <summary>
    ''' Each failing check marks or names the offending control and throws InvalidDataException, so
    ''' only the first problem is reported. The order is: number format, the 0000 prefix, duplicate
    ''' number (new offices only), name, type, classification code 9, the three-zero rule, services
    ''' for classification 1, type/service compatibility, then care managers.
    ''' </summary>
    Private Sub CheckData()

        ' First, check control validation
        SetAllControlBackColor(Color.White)

        '事業所番号チェック
        UIDataValidator.CheckRequire(ied_JigyosyoNo)
        UIDataValidator.CheckContainHalfSpace(ied_JigyosyoNo)
        UIDataValidator.CheckDigitNumber(ied_JigyosyoNo, 10)
        UIDataValidator.CheckJigyosyoNoAlphanumeric(ied_JigyosyoNo)

        '事業所番号先頭4桁が「0000」の場合のチェック
        If ied_JigyosyoNo.Text.StartsWith("0000") Then
            ' For example, "0000123456" is rejected and the number field turns pink.
            ied_JigyosyoNo.BackColor = Color.Pink
            Throw New InvalidDataException("WKN009", ied_JigyosyoNo)
        End If

        ' 新規時、事業所番号が一致したらエラー
        If isNew Then
            ' Duplicates are checked against listViewData as of the last reload, by exact text
            ' comparison.
            For i As Integer = 0 To listViewData.Rows.Count - 1
                Dim officeNo As String = CType(listViewData.Rows(i).Item(0), String)

                '事業所番号が重複している場合はエラー
                If officeNo.Equals(ied_JigyosyoNo.Text) Then
                    ied_JigyosyoNo.BackColor = Color.Pink
                    Throw New InvalidDataException("WKN010")
                End If
            Next
        End If

        UIDataValidator.CheckRequire(ied_JigyosyoName)

        UIDataValidator.CheckRequire(icmb_KijunGaitouTouKubun)

        ''事業所分類が「事業所分類無し（廃止事業所）」の場合はエラー
        If CType(icmb_JigyosyoBunrui.SubItems.Item(icmb_JigyosyoBunrui.SelectedIndex), CodeName).GetCode.Equals("9") Then
            icmb_JigyosyoBunrui.BackColor = Color.Pink
            Throw New InvalidDataException("WKN001", icmb_JigyosyoBunrui)
        Else
            icmb_JigyosyoBunrui.BackColor = Color.White
        End If

        ''区分"※ついては、番号の下3桁が”０００”の場合のみ「センター」を選択可能とする
        If ied_JigyosyoNo.Text.Substring(2, 3).Equals("000") AndAlso icmb_KijunGaitouTouKubun.SelectedIndex <> 3 Then
            Throw New InvalidDataException("WKW052", icmb_KijunGaitouTouKubun)
        End If

        ' 事業所分類が在宅の場合は、訪問看護サービスが必須
        If CType(icmb_JigyosyoBunrui.SubItems.Item(icmb_JigyosyoBunrui.SelectedIndex), CodeName).GetCode.Equals("1") AndAlso currentOffice.GetOfficeServices().Count = 0 Then
            ' Reached when classification 1 is chosen and currentOffice holds no services;
            ' services are read from currentOffice, not from the screen.
            Throw New InvalidDataException("WKN011")
        End If

        ' 区分が「センター」の場合、集合系・地域系サービスが選択可能である
        Dim officeType As CodeName = CType(icmb_KijunGaitouTouKubun.SubItems(icmb_KijunGaitouTouKubun.SelectedIndex), CodeName)

        ' Each service must allow the chosen type through the matching CanSet method, and type
        ' codes other than 1 to 6 skip the check. A service whose check returns False falls
        ' through the Select to the Throw, which reports WKW051 with the type's display name.
        For Each tmpOfficeService As Business.Ledger.MOffice.TO.OfficeService In currentOffice.GetOfficeServices
            Dim service As Business.Master.TO.ServiceKind = tmpOfficeService.GetServiceKind
            Select Case officeType.GetCode()
                Case "1" 'special area
                    If service.CanSetBusinessOfficeTypeSpecification() Then
                        Continue For
                    End If
                Case "2" 'Kijuntou Gaitou
                    If service.CanSetBusinessOfficeTypeStandardCorrespondence() Then
                        Continue For
                    End If
                Case "3" 'Tokurei taisyou
                    If service.CanSetBusinessOfficeTypeEquivalentService() Then
                        Continue For
                    End If
                Case "4" 'Itaku Center
                    If service.CanSetBusinessOfficeTypeOthers() Then
                        Continue For
                    End If
                Case "5" 'Kyoudo Center
                    If service.CanSetBusinessOfficeTypeRegionalSticking() Then
                        Continue For
                    End If
                Case "6" 'Kigyou Kanyaku Center
                    If service.CanSetEnterpriseOfficeTypeRegionalSticking() Then
                        Continue For
                    End If
                Case Else
                    Continue For
            End Select
            Throw New InvalidDataException("WKW051", New String() {officeType.GetName})
        Next

        ''「居宅介護支援」or「介護予防支援」が有効でない場合はチェック対象外とする
        Dim ServiceKaigoShien As Boolean = False
        ' The flag becomes True when any service has kind code 43, 73, 75 or 77; in that case at
        ' least one care manager must be registered, or WKW047 is raised.
        For Each tmpOfficeService As Business.Ledger.MOffice.TO.OfficeService In currentOffice.GetOfficeServices
            Dim sKind As ServiceKind = tmpOfficeService.GetServiceKind

            If (sKind.GetServiceKindCode().Equals("43") OrElse _
                sKind.GetServiceKindCode().Equals("73") OrElse _
                sKind.GetServiceKindCode().Equals("75") OrElse _
                sKind.GetServiceKindCode().Equals("77")) Then

                ServiceKaigoShien = True
            End If

        Next

        If ServiceKaigoShien AndAlso currentOffice.GetCareManagers.Count = 0 Then
            Throw New InvalidDataException("WKW047")
        End If

    End Sub
#End Region

#Region "取得済みの事業所情報を更新"
    ''' <summary>
    ''' Copies number, type code, name and classification code from the inputs into currentOffice
    ''' and returns the same instance. The codes come from SubItems at each combo's selected index,
    ''' so both combos need a selection.
    ''' </summary>
    Private Function AssembleOffice() As Business.Ledger.MOffice.TO.Office

        currentOffice.SetOfficeNo(ied_JigyosyoNo.Text)

        currentOffice.SetBusinessOfficeType(CType(icmb_KijunGaitouTouKubun.SubItems(icmb_KijunGaitouTouKubun.SelectedIndex), CodeName).GetCode)

        currentOffice.SetOfficeName(ied_JigyosyoName.Text)
        currentOffice.SetOfficeKind(CType(icmb_JigyosyoBunrui.SubItems(icmb_JigyosyoBunrui.SelectedIndex), CodeName).GetCode)

        Return currentOffice
    End Function
#End Region

#Region "閉じる処理"
    ''' <summary>
    ''' In reference mode the form always closes and the opening form is restored. Otherwise the
    ''' form closes only on Yes to QKC004 while editing, or at once when not editing; in both
    ''' closing paths NotifyMenu is raised before Dispose.
    ''' </summary>
    Private Sub DoReturn()
        ' 参照モードから起動された場合は閉じる
        If strCommInfo.IsReference Then
            Call Me.Dispose()

            If perForm IsNot Nothing Then
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If

        Else

            ' 変更ありなら確認ダイアログで回答を得る
            If editting AndAlso MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes Then

                ' 初期化して戻る
                Call observable.NotifyMenu()
                Call Me.Dispose()

                ' Not initial, cancel.
            ElseIf Not editting Then

                ' 初期化して戻る
                Call observable.NotifyMenu()
                Call Me.Dispose()
            End If

        End If

    End Sub
#End Region

#Region "メニュー終了時の処理"
    ''' <summary>
    ''' Called when the menu closes. An application exit call never prompts; otherwise, while
    ''' editing, answering No to QKC004 cancels the close.
    ''' </summary>
    Public Sub DoHandle(ByVal e As FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        ' 編集中なら確認ダイアログで回答を得る
        If editting AndAlso e.CloseReason <> CloseReason.ApplicationExitCall AndAlso MessageBoxViewer.ShowDialog("QKC004") = DialogResult.No Then
            e.Cancel = True
        End If
    End Sub
#End Region

#Region "フォーカスセル処理"
    ''' <summary>
    ''' Checks the characters of the office name when focus leaves the field.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ied_JigyosyoName.Leave
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub
#End Region

#Region "未送信請求年月確認処理"
    ''' <summary>
    ''' 削除確認ダイアログメッセージ用の文字列の取得処理
    ''' </summary>
    ''' <param name="claimYearList">未送信利用者情報リスト</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHasUntransmissionMessage(ByVal claimYearList As IList) As String
        '返戻文字列定義
        Dim removeOfficeName As String = String.Empty
        ' Builds the WKW019 text for the selected office. It is a header ◆number：name followed by
        ' lines ・month：style name, grouped by claim month ascending and, within a month, by the
        ' position of the style number in sortStyleNoArys. At most nine detail lines are output,
        ' and 他 is appended when more distinct lines exist.
        Dim CRLF As String = System.Environment.NewLine
        Dim TEN As String = "・"
        Dim COLON As String = "："
        Dim DIAMOND As String = "◆"
        ' Counts the header plus each distinct detail line; a total above maxOutputNum (10) means
        ' lines were dropped. For example, 12 distinct lines give 13, so 他 is added.
        Dim maxOfficeNum As Integer = 0
        Dim maxOutputNum As Integer = 10
        '事業所情報
        Dim tmpOffice As Business.Ledger.MOffice.TO.Office = GetSelectedOffice() '事業所情報
        ' Style number 18 is filed in the slot used for style 07, so both sort together.
        Dim JigyosyoKbn_13SousinByOtherAplication_Apartment As String = "18" '事業所区分コード
        Dim JigyosyoKbn_13SousinByOtherAplication_normal As String = "07" '事業所区分コード
        Dim styleName_index As Integer = 0

        Dim styleNameString As String = "String"

        Dim yyyyMMAry As New ArrayList
        ' Fixes the order of styles within a month. Each office key gets its own copy of this
        ' list; a slot still holding its original string has no lines, and a slot replaced by an
        ' ArrayList holds that style's lines.
        Dim sortStyleNoArys As New ArrayList(New String() {"03", "14", "27",
                                                           "04", "15",
                                                           "05", "16", "29",
                                                           "30", "06", "17",
                                                           "07", "19", "20", "21", "22", "23", "25", "12", "24", "28",
                                                           "08", "09", "31",
                                                           "10", "13",
                                                           "11", ""})
        ' Keyed by number：name of the selected office, which is the same for every entry, so there
        ' is one key.
        Dim resultAry As IDictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList) '返戻用配列：「事業所＋請求年月一覧」が格納される
        ' Used twice: first to count distinct lines, then reset and reused to stop a line from
        ' being printed twice.
        Dim resultVisitNumAry As New ArrayList '返戻用配列：「事業所＋請求年月一覧＋様式一覧」が格納される

        'HasUntransmission型(クラス）化 
        For Each tmpUntransmissions As HasUntransmission In claimYearList

            If Not resultAry.ContainsKey(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName()) Then
                resultAry.Add(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName(), New ArrayList(sortStyleNoArys))
                maxOfficeNum = maxOfficeNum + 1
            End If

            'styleNameから"新"などの文字列を排除
            Dim styleName As String = String.Empty
            ' Styles 13 and 11 get fixed names; any other name comes from the
            ' identification-number master for that style and service month.
            If tmpUntransmissions.GetStyleNo = "13" Then
                styleName = "給付管理票"
            ElseIf tmpUntransmissions.GetStyleNo = "11" Then
                styleName = "再審査申立書"
            Else
                styleName = GetInstance().GetIdentificationNoFromStyleNo(tmpUntransmissions.GetStyleNo, tmpUntransmissions.GetServiceMonth).GetStyleName()
            End If

            '請求年月、様式No、様式名情報格納
            Dim claimYearAndStyleNoInfo As String = TEN + DateUtil.ToJapaneseMonth(tmpUntransmissions.GetServiceMonth) + COLON + styleName
            Dim styleno As String = tmpUntransmissions.GetStyleNo
            If styleno.Equals(JigyosyoKbn_13SousinByOtherAplication_Apartment) Then
                styleno = JigyosyoKbn_13SousinByOtherAplication_normal
            End If

            ' Lines go into the slot one past the style's position: 07 sits at position 11, so its
            ' lines go to slot 12. A number not in the list gives IndexOf -1 and lands in slot 0.
            styleName_index = sortStyleNoArys.IndexOf(styleno) + 1

            '既存項目のチェック
            '既に同じ年月が入っている場合、スルー 
            If IsNothing(resultAry(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName)(styleName_index)) OrElse resultAry(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName)(styleName_index).GetType.Name.Equals(styleNameString) Then
                ' The first line for a slot replaces the placeholder string with a new ArrayList;
                ' later lines are appended to it.
                resultAry(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName)(styleName_index) = New ArrayList
            End If

            CType(resultAry(tmpOffice.GetOfficeNo() + COLON + tmpOffice.GetOfficeName)(styleName_index), ArrayList).Add(claimYearAndStyleNoInfo)

            ' Identical lines (same month and style name) are counted once.
            If Not resultVisitNumAry.Contains(claimYearAndStyleNoInfo) Then
                maxOfficeNum = maxOfficeNum + 1
                resultVisitNumAry.Add(claimYearAndStyleNoInfo)
            End If

            If Not yyyyMMAry.Contains(tmpUntransmissions.GetServiceMonth) Then
                yyyyMMAry.Add(tmpUntransmissions.GetServiceMonth)
            End If
        Next

        '件数を持つ
        Dim officeNum As Integer = 0
        resultVisitNumAry = New ArrayList
        'ソートした結果を取り出す
        Dim yyyyMMAryOrderByAsc As IList

        ' The distinct service months, sorted ascending, set the output order.
        yyyyMMAryOrderByAsc = (From serviceYmm In yyyyMMAry Select serviceYmm Order By serviceYmm).ToList


        ' officeNum starts at 1 after the header and rises with each line; once it reaches 10 no
        ' further slots are read, so at most nine lines appear. Exit For leaves only the innermost
        ' loop, and the officeNum < maxOutputNum test stops the rest.
        For Each officeKey As String In resultAry.Keys
            removeOfficeName = removeOfficeName + DIAMOND + officeKey + CRLF
            officeNum = officeNum + 1

            For Each claimY As String In yyyyMMAryOrderByAsc
                For Each tmpString As Object In resultAry(officeKey)
                    If Not tmpString.GetType.Name.Equals(styleNameString) AndAlso officeNum < maxOutputNum Then
                        For Each countedString As String In CType(tmpString, ArrayList)
                            If Not resultVisitNumAry.Contains(countedString) Then
                                ' A line is printed under the month whose Japanese month text it
                                ' contains, and resultVisitNumAry keeps it from appearing again.
                                If countedString.Contains(DateUtil.ToJapaneseMonth(claimY)) Then
                                    removeOfficeName = removeOfficeName + countedString + CRLF
                                    officeNum = officeNum + 1
                                    resultVisitNumAry.Add(countedString)
                                    If officeNum > 9 Then
                                        Exit For
                                    End If
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Next

        If maxOfficeNum > maxOutputNum Then
            removeOfficeName = removeOfficeName + "他"
        End If

        Return removeOfficeName
    End Function
#End Region

#Region "事業所分類（SelectedIndexChanged以外）の場合"
    ''' <summary>
    ''' Reloads the classification combo from OfficeLedgerDataController with the handler detached,
    ''' so filling and preselecting do not write into currentOffice. The displayed text drops the
    ''' first character of each name, the entry named 1（選択してください） is preselected, and the handler is
    ''' reattached at the end.
    ''' </summary>
    Private Sub SetIcmb_JigyosyoBunrui()

        Dim controller As New OfficeLedgerDataController

        Dim officeKinds As IList = controller.GetOfficeKinds

        icmb_JigyosyoBunrui.Clear()
        RemoveHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged
        icmb_JigyosyoBunrui.SelectedIndex = -1
        Dim tmpOfficeKind As String = String.Empty
        For i As Integer = 0 To officeKinds.Count - 1
            'ここのstring型を分割
            Dim kindCodeName As CodeName = CType(officeKinds.Item(i), CodeName)
            tmpOfficeKind = kindCodeName.GetName().Substring(1)
            If kindCodeName.GetName.Equals("1（選択してください）") Then
                Dim index As Integer = icmb_JigyosyoBunrui.Items.Add(tmpOfficeKind)
                icmb_JigyosyoBunrui.SubItems.Add(index, kindCodeName)
                icmb_JigyosyoBunrui.SelectedIndex = 0
            Else
                Dim index As Integer = icmb_JigyosyoBunrui.Items.Add(tmpOfficeKind)
                icmb_JigyosyoBunrui.SubItems.Add(index, kindCodeName)
            End If
        Next
        AddHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged
    End Sub
#End Region

#Region "事業所分類（SelectedIndexChanged）"
    ''' <summary>
    ''' Writes the chosen classification code into currentOffice and the service label. When the
    ''' current kind is not 0 and currentOffice equals the login office, choosing code 0 is refused
    ''' with WKN027 and the combo is reset to the office's current kind. The handler is detached
    ''' during that reset so it does not re-enter this method.
    ''' </summary>
    Private Sub icmb_JigyosyoBunrui_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_JigyosyoBunrui.SelectedIndexChanged

        Dim JigyosyoBunrui As String = String.Empty

        If Not IsNothing(icmb_JigyosyoBunrui.SelectedItem) Then

            JigyosyoBunrui = CType(icmb_JigyosyoBunrui.SubItems(icmb_JigyosyoBunrui.SelectedIndex), CodeName).GetCode

            If Not currentOffice.GetOfficeKind.Equals("0") Then

                ''請求中かどうか、tmpをCheckする
                Dim controller As New OfficeLedgerController
                Dim requestOffice As Business.Ledger.MOffice.TO.Office = controller.GetLoginOffice()

                If currentOffice.Equals(requestOffice) AndAlso JigyosyoBunrui.Equals("0") Then
                    '请求所属事业所无法变更为废止事业所分类。
                    MessageBoxViewer.ShowDialog("WKN027")
                    RemoveHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged
                    For i As Integer = 0 To icmb_JigyosyoBunrui.Items.Count - 1
                        If currentOffice.GetOfficeKind.Equals(CType(icmb_JigyosyoBunrui.SubItems(i), CodeName).GetCode) Then
                            icmb_JigyosyoBunrui.SelectedIndex = i
                            Exit For
                        End If
                    Next
                    AddHandler icmb_JigyosyoBunrui.SelectedIndexChanged, AddressOf icmb_JigyosyoBunrui_SelectedIndexChanged
                Else
                    currentOffice.SetOfficeKind(JigyosyoBunrui)
                    ctrl_OfficeServiceControl.SetLblServiceMode(JigyosyoBunrui)
                End If

            Else
                currentOffice.SetOfficeKind(JigyosyoBunrui)
                ctrl_OfficeServiceControl.SetLblServiceMode(JigyosyoBunrui)

            End If
        End If
    End Sub
#End Region

#Region "参照モード（SetReferenceMode）"
    ''' <summary>
    ''' Read-only view of the selected office: the reference title shows, every input is disabled,
    ''' New, Delete and Save are hidden, and Print stays enabled. The service control gets
    ''' strCommInfo for its own reference mode. Address and Cancel are enabled only when an office
    ''' is selected, and the flags are cleared so no discard prompt appears.
    ''' </summary>
    Private Sub SetReferenceMode()
        '画面上部 タイトル部表示制御
        lbl_Title.Visible = False       '事業所台帳
        lbl_TitleSansyou.Visible = True '事業所台帳（参照モード）
        lbl_Remarks.Visible = True '啓蒙テキスト

        '事業所情報再表示
        grp_JigyosyoInfo.Enabled = True

        '事業所分類無効
        lbl_JigyosyoBunrui.Enabled = False
        icmb_JigyosyoBunrui.Enabled = False
        lbl_Jigyosyo.Enabled = False
        ied_JigyosyoNo.Enabled = False
        lbl_JigyosyoName.Enabled = False
        ied_JigyosyoName.Enabled = False
        lbl_Type.Enabled = False
        icmb_KijunGaitouTouKubun.Enabled = False

        '画面上部 アイコン表示制御
        tlb_btn_New.Visible = False     '新規作成アイコン無効化
        tlb_Sep1.Visible = False
        tlb_btn_Delete.Visible = False  '削除アイコン無効化
        tlb_Sep2.Visible = False
        btn_Save.Visible = False        '保存ボタン無効化
        tlb_btn_Print.Enabled = True    '印刷アイコン有効化

        '所在地等ボタン・キャンセルボタン制御
        If icmb_Jigyosyo.SelectedIndex <> -1 Then
            btn_Syozaiti.Enabled = True
            btn_Cancel.Enabled = True
        Else
            btn_Syozaiti.Enabled = False
            btn_Cancel.Enabled = False
        End If

        '画面中部 事業所一覧・その他サービスコントロール を表示
        ctrl_OfficeServiceControl.Enabled = True

        ctrl_OfficeServiceControl.SetReferenceMode(strCommInfo)


        SetAllControlBackColor(Color.White)

        editting = False
        isNew = False
    End Sub
#End Region

#Region "参照モード（事業所（参照）モードでは事業所選択が無い場合の参照モード）"
    ''' <summary>
    ''' Used after Cancel in reference mode, when no office is selected: both panels and the address
    ''' and cancel buttons are disabled, leaving the office list and Print usable.
    ''' </summary>
    Private Sub SetReferenceMode2()

        '事業所情報無効
        grp_JigyosyoInfo.Enabled = False

        'サービス情報無効
        ctrl_OfficeServiceControl.Enabled = False

        '画面上部 アイコン表示制御
        tlb_btn_Print.Enabled = True    '印刷アイコン有効化

        '所在地等ボタン・キャンセルボタン制御
        btn_Syozaiti.Enabled = False
        btn_Cancel.Enabled = False


        SetAllControlBackColor(Color.White)

        editting = False
        isNew = False
    End Sub
#End Region

    ''' <summary>
    ''' Refills the style grid from the service control's current style list, one row per item with
    ''' its ToString in column 0; an empty list leaves the grid with no rows.
    ''' </summary>
    Private Sub SetGridStyleList()
        Dim styleList As IList = New ArrayList
        Dim tmpcount As Integer = 0
        'クリア
        grid_StyleList.RowCount = 0
        styleList = ctrl_OfficeServiceControl.GetstyleInfoListInfo()

        'セットースタイルリストを取得
        If styleList.Count > 0 Then

            grid_StyleList.RowCount = styleList.Count
            For tmpcount = 0 To styleList.Count - 1
                grid_StyleList.Rows.Item(tmpcount).Cells(0).Value = styleList(tmpcount).ToString
            Next tmpcount
        End If
    End Sub

    ''' <summary>
    ''' Handles the service control's event with the same fill as SetGridStyleList, but using the
    ''' list the event supplies.
    ''' </summary>
    Friend Sub SetCtrolGridStyleList(ByVal styleInfoList As IList) Handles ctrl_OfficeServiceControl.SetCtrolGridStyleList
        'ルートに存在する"OfficeSeviceInfocControlForm"から作成している箇所

        '削除
        grid_StyleList.RowCount = 0
        Dim count As Integer = 0

        'セットースタイルリストを取得
        If styleInfoList.Count > 0 Then
            grid_StyleList.RowCount = styleInfoList.Count

            For count = 0 To styleInfoList.Count - 1
                grid_StyleList.Rows.Item(count).Cells(0).Value = styleInfoList(count).ToString
            Next
        End If
    End Sub

#Region "グリッドスクロールバー設定（基準）"
    ''' <summary>
    ''' Finds the grid's vertical scroll bar among its child controls and forces it visible. It
    ''' removes the visibility handler before adding it, so a repeated call does not attach it
    ''' twice. Only the first VScrollBar found is used.
    ''' </summary>
    Private Sub grid_StyleList_ScrollBar_Load(ByVal datagrid As DataGridView)
        Dim Control As Control
        For Each Control In datagrid.Controls
            If TypeOf (Control) Is VScrollBar Then
                grid_StyleListVsBar = CType(Control, VScrollBar)
                RemoveHandler grid_StyleListVsBar.VisibleChanged, AddressOf grid_StyleList_VsBar_VisibleChanged
                AddHandler grid_StyleListVsBar.VisibleChanged, AddressOf grid_StyleList_VsBar_VisibleChanged
                grid_StyleListVsBar.Visible = True 'add
                Exit For
            End If
        Next Control
    End Sub

    ''' <summary>
    ''' Keeps the bar on screen: whenever it becomes hidden, it is moved to the right edge of the
    ''' client area, one pixel in, sized to the client height minus 2, and shown again. For a
    ''' 300x200 client and a 17-pixel bar, that gives location (282, 1) and size 17x198. The handler
    ''' is detached meanwhile so Show does not re-enter it.
    ''' </summary>
    Private Sub grid_StyleList_VsBar_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        RemoveHandler grid_StyleListVsBar.VisibleChanged, AddressOf grid_StyleList_VsBar_VisibleChanged
        If grid_StyleListVsBar.Visible = False Then
            Dim Distance As Integer = 2
            grid_StyleListVsBar.Location = New Point(grid_StyleList.ClientRectangle.Width - grid_StyleListVsBar.Width - 1, 1)
            grid_StyleListVsBar.Size = New Size(grid_StyleListVsBar.Width, grid_StyleList.ClientRectangle.Height - Distance)
            grid_StyleListVsBar.Show()
        End If
        AddHandler grid_StyleListVsBar.VisibleChanged, AddressOf grid_StyleList_VsBar_VisibleChanged
    End Sub
#End Region

#Region "表示制御"
    ''' <summary>
    ''' Callers must use this instead of Show() so the observer, CommonInfo and opening form are
    ''' stored before Load reads them.
    ''' </summary>
    Public Overloads Sub Show(ByVal observer As IUIObserver, ByVal commInfo As CommonInfo, ByVal from As Form)
        Me.observable.AddObserver(observer)
        strCommInfo = commInfo
        perForm = from
        MyBase.Show()
    End Sub

    Private Sub InsuranceLedgerControl_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.BringToFront()

    End Sub
#End Region

#Region "終了処理"
    ''' <summary>
    ''' Applies the same close rules as DoReturn, except that answering No to QKC004 cancels the
    ''' close through e.Cancel.
    ''' </summary>
    Private Sub InsuranceLedgerControl_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' 参照モードから起動された場合は閉じる
        If strCommInfo.IsReference Then
            Call Me.Dispose()

            If perForm IsNot Nothing Then
                perForm.WindowState = FormWindowState.Normal
                perForm.BringToFront()
            End If
        Else
            ' 変更ありなら確認ダイアログで回答を得る
            If editting Then
                ' 初期化して戻る
                If MessageBoxViewer.ShowDialog("QKC004") = DialogResult.Yes Then
                    Call observable.NotifyMenu()
                    Call Me.Dispose()
                Else
                    e.Cancel = True
                End If

            Else
                ' 初期化して戻る
                Call observable.NotifyMenu()
                Call Me.Dispose()
            End If
        End If
    End Sub
#End Region

#Region "事業所情報キャンセルボタン押下"
    ''' <summary>
    ''' In reference mode Cancel clears the display and switches to SetReferenceMode2. Otherwise,
    ''' after confirming with QKC002 when editing, it clears the screen, makes a blank Office the
    ''' currentOffice, returns to default mode and fills the inputs from the blank office. Layout is
    ''' resumed on every path.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click

        Me.SuspendLayout()

        Try
            If strCommInfo.IsReference Then
                Call ClearOfficeInfo()
                Call SetReferenceMode2()
            Else
                ' 編集中なら確認ダイアログを表示
                If editting AndAlso MessageBoxViewer.ShowDialog("QKC002") = DialogResult.No Then
                    Me.ResumeLayout()
                    Exit Sub
                End If

                ' クリア
                Call ClearOfficeInfo()

                ' 新規にして終わる

                currentOffice = New Business.Ledger.MOffice.TO.Office
                Call SetDefaultMode()

                'プルダウンメニュービジュアル切り替え
                ctrl_OfficeServiceControl.Set_spr_ServiceList_ScrollBar()

                Call SetOfficeData(currentOffice)
            End If
        Catch iex As InvalidDataException
            MessageBoxViewer.ShowDialog(iex.GetCode, iex.GetParams)
            If iex.GetControl IsNot Nothing Then
                iex.GetControl.Focus()
            End If

        Catch bex As BusinessException
            MessageBoxViewer.ShowErrorDialog(bex)
        End Try
        Me.ResumeLayout()
    End Sub
#End Region

#Region "フォーカスをMenuStripに移す"
    ''' <summary>
    ''' Moves focus to the menu strip when the help menu item is clicked.
    ''' </summary>
    Private Sub ToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.Click
        Me.ActiveControl = MenuStrip1
        MenuStrip1.Focus()
    End Sub
#End Region

#Region "ヘルプメニューのサブメニューを設定する"
    ''' <summary>
    ''' Rebuilds the manual submenu each time the help menu opens.
    ''' </summary>
    Private Sub ToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem.DropDownOpening
        Call SetFormHelp.SetSubItem(mnu_Manual)
    End Sub
#End Region

#Region "タイトルバークリック時の処理"
    ''' <summary>
    ''' Clicks on the form body call SetListViewDisplay on the office combo; WndProc and
    ''' AllControl_Click do the same for the title bar and for child controls.
    ''' </summary>
    Private Sub OfficeLedgerControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Click
        icmb_Jigyosyo.SetListViewDisplay()
    End Sub

    ''' <summary>
    ''' Message number 161 with WParam equal to HTCAPTION calls the combo's SetListViewDisplay. The
    ''' base WndProc always runs afterwards, so normal title-bar handling is kept.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        If m.WParam.ToInt32 = HTCAPTION AndAlso m.Msg = 161 Then
            icmb_Jigyosyo.SetListViewDisplay()
        End If

        MyBase.WndProc(m)
    End Sub
#End Region

#Region "全てのコントロール AddHandler AllControl_Click"
    ''' <summary>
    ''' Attaches AllControl_Click to every descendant control, depth first; the form itself is
    ''' covered by OfficeLedgerControl_Click. Each call adds another handler, so it should run once
    ''' per control tree, as it does in Load.
    ''' </summary>
    Private Sub SetAll_Click(ByVal ctrl As Control)
        If ctrl.HasChildren Then
            For Each childCtrl As Control In ctrl.Controls
                SetAll_Click(childCtrl)
                AddHandler childCtrl.Click, AddressOf Me.AllControl_Click
            Next
        End If
    End Sub

    ''' <summary>
    ''' A click on any control except those named icmb_Jigyosyo or Button1 calls SetListViewDisplay
    ''' on the office combo; the exclusion goes by Name, so renaming those controls changes the
    ''' behaviour.
    ''' </summary>
    Public Sub AllControl_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not CType(sender, Control).Name = "icmb_Jigyosyo" AndAlso Not CType(sender, Control).Name = "Button1" Then
            icmb_Jigyosyo.SetListViewDisplay()
        End If
    End Sub

    ''' <summary>
    ''' Detaches the handlers SetAll_Click attached, using the same recursive walk.
    ''' </summary>
    Private Sub RemoveAll_Click(ByVal ctrl As Control)
        If ctrl.HasChildren Then
            For Each childCtrl As Control In ctrl.Controls
                RemoveAll_Click(childCtrl)
                RemoveHandler childCtrl.Click, AddressOf Me.AllControl_Click
            Next
        End If
    End Sub
#End Region

#Region "コンボボックスにTest"
    ''' <summary>
    ''' Enabled combos take targetColor; disabled ones get the system control colour whatever the
    ''' argument.
    ''' </summary>
    Private Sub SetComboBoxBackColor(ByVal targetColor As Color, ByVal ComboBox As CustomControl.CustomComboBox)

        If ComboBox.Enabled Then
            ComboBox.BackColor = targetColor
        Else
            ComboBox.BackColor = SystemColors.Control
        End If

    End Sub
#End Region

End Class
End Namespace
