' Shows a modal dialog in which the user picks conditions for searching the service code master,
' and on the retrieval button writes the choices into two condition objects supplied by the
' caller. ShowDialog stores the basic info, service kind and both condition objects in fields,
' then fills the combos and checkboxes. The handlers read those same fields later. The care-state,
' lack-standard, required-time and old-measure choices go into the option condition. The office
' type, allocation and night-work choices go into the office condition, which can also be saved
' per login office, service kind and service year-month. The office-type combo drives the other
' two office combos: each change reloads their lists.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class MeisaiServiceForm

    ''' <summary>
    ''' Set once in ShowDialog and used by every loader and by SaveSearchCondition, so ShowDialog
    ''' must run before any handler fires.
    ''' </summary>
    Private serviceKind As ServiceKind
    Private basicInfo As BasicInfo
    Private optionSearchCondition As ServiceMasterOptionSearchCondition
    Private officeSearchCondition As ServiceMasterSearchCondition

    Public Overloads Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, _
                                         ByVal basicInfo As BasicInfo, _
                                         ByVal serviceKind As ServiceKind, _
                                         ByVal optionSearchCondition As ServiceMasterOptionSearchCondition, _
                        ByVal officeSearchCondition As ServiceMasterSearchCondition) As System.Windows.Forms.DialogResult

        Me.serviceKind = serviceKind
        Me.basicInfo = basicInfo
        Me.optionSearchCondition = optionSearchCondition
        Me.officeSearchCondition = officeSearchCondition

        'フォームを初期化する
        lbl_Service.Text = serviceKind.GetServiceKindCode & "：" & serviceKind.GetServiceKindName

        '要介護状態を設定する
        SetCareStateData()

        ' Both inputs start disabled, and the Select below re-enables at most one of them; search
        ' condition codes other than "1" and "2" leave both disabled.
        icmb_Hyoketsu.Enabled = False
        inm_SyoyouJikan.Enabled = False

        Select Case serviceKind.GetSearchConditionCode()
            Case "1"
                '定員超過時の人員欠如かどうかの処理
                SetLackStandardData()

            Case "2"
                '所要時間を設定する
                SetRequiredTimeData()
        End Select

        '旧措置入所者特例を設定する
        SetOldMeasureData()

        ' The whole office-information group depends on the service master being loaded; otherwise
        ' its combos are never filled and saving is switched off.
        Dim controller As New Controller.Invoice.DataController

        If controller.IsLoadedServiceMaster = True Then

            ' 「事業所情報」の条件項目を設定する
            SetOfficeKubunData()
            ' These two calls must follow SetOfficeKubunData because they branch on whether the
            ' office-type combo was enabled by it.
            SetAllocationKubunData()
            SetNightWorkKijunData()

            ' The group is enabled only when at least one of the three office combos received
            ' items; the saved conditions are then shown as the initial selection.
            If CanSettingOfficeInfoConditions() Then

                ' 「事業所情報」のグループボックスを活性にする
                grp_JigyosyoInfo.Enabled = True

                ' 「設定を保存する」チェックボックスをチェックする
                chk_Save.Checked = True

                ' 検索条件の初期値を表示する
                SetDisplayData(Me.officeSearchCondition)

            Else
                grp_JigyosyoInfo.Enabled = False
                chk_Save.Checked = False
            End If

        Else
            grp_JigyosyoInfo.Enabled = False
            chk_Save.Checked = False
        End If

        '基底クラスの同名メソッドを呼ぶ
        Return MyBase.ShowDialog(owner)

    End Function

    ''' <summary>
    ''' Returns False only when all three office combos are disabled, i.e. none of their lookups
    ''' returned any rows.
    ''' </summary>
    Private Function CanSettingOfficeInfoConditions() As Boolean

        If icmb_OfficeKubun.Enabled = False AndAlso icmb_AllocationKubun.Enabled = False AndAlso icmb_NightWorkKijun.Enabled = False Then
            Return False
        Else
            Return True
        End If

    End Function

    ''要介護状態を設定する
    Private Sub SetCareStateData()

        Dim serviceYMM As String = basicInfo.GetServiceYmm()
        Dim careState As String = basicInfo.GetCareStateCode
        Dim controller As Controller.Invoice.DataController = New Controller.Invoice.DataController()
        Dim careStateList As IList = controller.GetCareStates(serviceYMM)

        ' Style "27" keeps only codes "06", "12" and "13"; every other style keeps all codes
        ' except "06". For example, a list of "06","11","12" gives "06","12" for style "27" and
        ' "11","12" otherwise.
        For i As Integer = 0 To careStateList.Count - 1
            '生保単独
            If basicInfo.GetStyleNo = "27" Then
                Select Case DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetCode
                    Case "06", "12", "13"
                        ' Each item shows the name and stores the code as its second sub-item,
                        ' which is the value read back through SubItems(1) elsewhere.
                        Dim j As Integer = icmb_State.Items.Add(DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetName)
                        icmb_State.Items(j).SubItems.Add(DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetCode)
                End Select
                '生保単独以外
            Else
                If DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetCode <> "06" Then
                    Dim j As Integer = icmb_State.Items.Add(DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetName)
                    icmb_State.Items(j).SubItems.Add(DirectCast(careStateList(i), Business.ControlMaster.TO.CodeName).GetCode)
                End If
            End If
        Next

        ' Selects the entry whose code equals the recorded care state. When no entry matches, the
        ' Else branch leaves the first entry selected; an empty list leaves the selection
        ' untouched.
        For i As Integer = 0 To icmb_State.Items.Count - 1
            If Object.Equals(icmb_State.Items(i).SubItems(1).Value, careState) Then
                icmb_State.SelectedIndex = i
                Exit For
            Else
                icmb_State.SelectedIndex = 0
            End If
        Next

    End Sub

    '定員超過時の人員欠如かどうかの処理
    Private Sub SetLackStandardData()

        ' コンボボックスにデータセット
        Dim controller As New Controller.Invoice.DataController
        Dim results As IList = controller.GetLackStandards()

        ' Item index i lines up with the added item because this combo is filled only once,
        ' starting empty.
        For i As Integer = 0 To results.Count - 1
            icmb_Hyoketsu.Items.Add(DirectCast(results(i), CodeName).GetName)
            icmb_Hyoketsu.Items(i).SubItems.Add(DirectCast(results(i), CodeName).GetCode)
        Next

        ' コントロールの活性／非活性
        icmb_Hyoketsu.Enabled = True
        ' Clearing the text leaves nothing selected, so SetServiceInfoSearchCondition sends an
        ' empty lack standard unless the user picks one.
        icmb_Hyoketsu.Text = ""

    End Sub

    Private Sub SetRequiredTimeData()

        inm_SyoyouJikan.Enabled = True

    End Sub

    ''旧措置入所者特例を設定する
    Private Sub SetOldMeasureData()

        Dim styleNo As String = basicInfo.GetStyleNo()
        Dim actualOldMeasure As String = basicInfo.GetOldMeasure()

        ' Only style "08" allows the old-measure flag; the box is pre-checked when the recorded
        ' value is "2", matching the "2"/"1" encoding written back on retrieval.
        If (styleNo = "08") Then

            chk_Sochi.Enabled = True

            '実績データとして登録されていればチェックを行う
            If (actualOldMeasure.Equals("2")) Then
                chk_Sochi.Checked = True
            End If

        Else
            chk_Sochi.Enabled = False
        End If

    End Sub


    ''事業所・施設区分を設定する
    Private Sub SetOfficeKubunData()

        Dim controller As New Controller.Invoice.DataController
        ' The lookup date is the service year-month with "01" appended, i.e. the first day of that
        ' month; the same date is used for the allocation and night-work lookups.
        Dim officeTypeList As IList = controller.GetOfficeTypes(serviceKind.GetServiceKindCode, (basicInfo.GetServiceYmm & "01"))

        Dim officeType As OfficeType

        icmb_OfficeKubun.Items.Clear()

        ' With no office types the combo is disabled, and the allocation and night-work loaders
        ' then fall back to office type "0".
        If officeTypeList.Count = 0 Then
            icmb_OfficeKubun.Enabled = False
        Else

            For i As Integer = 0 To officeTypeList.Count - 1

                officeType = DirectCast(officeTypeList(i), OfficeType)
                Dim j As Integer = icmb_OfficeKubun.Items.Add(officeType.GetName)
                icmb_OfficeKubun.Items(j).SubItems.Add(officeType.GetCode)

            Next
            icmb_OfficeKubun.Enabled = True
        End If

    End Sub

    ''人員配置区分の設定
    Private Sub SetAllocationKubunData()
        ' When office types exist, the allocation list stays empty and disabled until an office
        ' type is selected; otherwise it is loaded at once using office type "0".
        If icmb_OfficeKubun.Enabled Then
            icmb_AllocationKubun.Items.Clear()
            icmb_AllocationKubun.Enabled = False
        Else
            SetAllocationKubunData("0")
        End If

    End Sub

    ''夜間勤務条件基準の設定
    Private Sub SetNightWorkKijunData()
        ' Same rule as the allocation list: wait for an office-type selection, or load with "0"
        ' when there are no office types.
        If icmb_OfficeKubun.Enabled Then
            icmb_NightWorkKijun.Items.Clear()
            icmb_NightWorkKijun.Enabled = False
        Else
            SetNightWorkBaseData("0")
        End If
    End Sub

    ''キャンセルボタン押下処理
    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        'フォームを閉じる
        Me.Close()
    End Sub

    ''' <summary>
    ''' Both condition objects are filled before saving, so the saved office condition holds the
    ''' values just chosen.
    ''' </summary>
    Private Sub btn_RetrievalButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_RetrievalButton.Click

        '選択されたデータを検索条件にセットする
        SetServiceInfoSearchCondition()
        SetOfficeInfoSearchCondition()

        '「設定を保存する」チェックボックスがチェックONの場合、検索条件を保存する
        If chk_Save.Checked = True Then
            SaveSearchCondition(Me.officeSearchCondition)
        End If

        'フォームを閉じる
        Me.Close()

    End Sub

    ''' <summary>
    ''' Each combo contributes its selected item's code, or an empty string when nothing is
    ''' selected.
    ''' </summary>
    Private Sub SetServiceInfoSearchCondition()

        'SERVICEサービスコードマスタ用　検索条件クラス
        optionSearchCondition.SetCareState(CType(icmb_State.SelectedItem.SubItems(1).Value, String))
        If icmb_Hyoketsu.SelectedItem Is Nothing Then
            optionSearchCondition.SetLackStandard("")
        Else
            optionSearchCondition.SetLackStandard(CType(icmb_Hyoketsu.SelectedItem.SubItems(1).Value, String))
        End If

        ' When the checkbox is disabled, SetOldMeasure is not called, so the option condition
        ' keeps whatever old-measure value it already held.
        If (chk_Sochi.Enabled = True) Then
            If (chk_Sochi.Checked = True) Then
                optionSearchCondition.SetOldMeasure("2")
            Else
                optionSearchCondition.SetOldMeasure("1")
            End If
        End If

        ' An empty required-time box yields ""; otherwise the numeric value is converted through
        ' Decimal to its string form.
        If inm_SyoyouJikan.Text.Equals("") Then
            optionSearchCondition.SetRequiredTime("")
        Else
            optionSearchCondition.SetRequiredTime(CStr(CType(inm_SyoyouJikan.Value, Decimal)))
        End If

    End Sub

    ''' <summary>
    ''' An empty string stands for "no condition" for each office field, including after the user
    ''' clears a combo with Delete.
    ''' </summary>
    Private Sub SetOfficeInfoSearchCondition()

        If icmb_OfficeKubun.SelectedItem Is Nothing Then
            officeSearchCondition.SetOfficeType("")
        Else
            officeSearchCondition.SetOfficeType(CType(icmb_OfficeKubun.SelectedItem.SubItems(1).Value, String))
        End If

        If icmb_AllocationKubun.SelectedItem Is Nothing Then
            officeSearchCondition.SetAllocationType("")
        Else
            officeSearchCondition.SetAllocationType(CType(icmb_AllocationKubun.SelectedItem.SubItems(1).Value, String))
        End If

        If icmb_NightWorkKijun.SelectedItem Is Nothing Then
            officeSearchCondition.SetNightWorkBase("")
        Else
            officeSearchCondition.SetNightWorkBase(CType(icmb_NightWorkKijun.SelectedItem.SubItems(1).Value, String))
        End If

    End Sub

    ''検索条件を保存する
    Private Sub SaveSearchCondition(ByVal searchCondition As ServiceMasterSearchCondition)

        Dim controller As New Controller.Invoice.DataController
        ' Conditions are saved under the login office number together with the service kind code
        ' and the service year-month.
        Dim officeNo As String = controller.GetLoginOffice.GetOfficeNo
        Dim comp As New SearchConditionConfigurator
        comp.SaveSearchCondition(officeNo, serviceKind.GetServiceKindCode, basicInfo.GetServiceYmm, searchCondition)

    End Sub

    Private Sub icmb_OfficeKubun_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_OfficeKubun.SelectedIndexChanged
        ' A valid selection reloads both dependent lists for that office-type code. Index -1, e.g.
        ' after Delete, deselects and disables both dependent combos but leaves their items in
        ' place.
        If icmb_OfficeKubun.SelectedIndex >= 0 Then
            Dim officeTypeCode As String = CType(icmb_OfficeKubun.SelectedItem.SubItems(1).Value, String)
            ' 人員配置区分を設定する
            SetAllocationKubunData(officeTypeCode)
            ' 夜間勤務条件基準を設定する
            SetNightWorkBaseData(officeTypeCode)
        Else
            ' 人員配置区分の値をクリアして、使用不可にする
            icmb_AllocationKubun.SelectedIndex = -1
            ' 夜間勤務条件基準の値をクリアして、使用不可にする
            icmb_NightWorkKijun.SelectedIndex = -1
            icmb_AllocationKubun.Enabled = False
            icmb_NightWorkKijun.Enabled = False
        End If

    End Sub


    ' 定員超過・人員欠如
    Private Sub icmb_Hyoketsu_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_Hyoketsu.KeyDown
        ' Delete clears the selection so the field is sent as an empty code; the same applies to
        ' the three handlers below.
        If e.KeyCode = Keys.Delete Then
            icmb_Hyoketsu.SelectedIndex = -1
        End If
    End Sub

    ' 事業所・施設区分
    Private Sub icmb_OfficeKubun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_OfficeKubun.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_OfficeKubun.SelectedIndex = -1
        End If
    End Sub

    ' 人員配置区分
    Private Sub icmb_AllocationKubun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_AllocationKubun.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_AllocationKubun.SelectedIndex = -1
        End If
    End Sub

    ' 夜間勤務条件基準
    Private Sub icmb_NightWorkKijun_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_NightWorkKijun.KeyDown
        If e.KeyCode = Keys.Delete Then
            icmb_NightWorkKijun.SelectedIndex = -1
        End If
    End Sub

    ' 検索条件の値を画面にセット
    Private Sub SetDisplayData(ByRef searchCondition As ServiceMasterSearchCondition)

        ' With no stored condition the office combos stay unselected; the office type is selected
        ' first so that its change handler can reload the dependent lists before their saved codes
        ' are matched.
        If searchCondition Is Nothing Then
            Exit Sub
        Else
            ' 事業所・施設区分
            SelectOfficeType(searchCondition.GetOfficeType())
            ' 人員配置区分
            SelectAllocationType(searchCondition.GetAllocationType())
            ' 夜間勤務条件基準
            SelectNightWorkBase(searchCondition.GetNightWorkBase())
        End If

    End Sub

    ' 人員配置区分の値を設定する
    Private Sub SetAllocationKubunData(ByVal officeKubun As String)

        Dim controller As New Controller.Invoice.DataController
        ' The list is filtered by service kind, the office-type code and the first day of the
        ' service month.
        Dim results As IList = controller.GetAllocationTypes(serviceKind.GetServiceKindCode, officeKubun, (basicInfo.GetServiceYmm & "01"))

        icmb_AllocationKubun.Items.Clear()

        Dim allocationType As AllocationType


        ' An empty result disables the combo, which also feeds CanSettingOfficeInfoConditions.
        If results.Count > 0 Then

            For i As Integer = 0 To results.Count - 1

                allocationType = DirectCast(results(i), AllocationType)
                Dim j As Integer = icmb_AllocationKubun.Items.Add(allocationType.GetName)
                icmb_AllocationKubun.Items(j).SubItems.Add(allocationType.GetCode)

            Next
            icmb_AllocationKubun.Enabled = True
        Else
            icmb_AllocationKubun.Enabled = False
        End If

    End Sub

    ' 夜間勤務条件基準の値を設定する
    Private Sub SetNightWorkBaseData(ByVal officeKubun As String)

        Dim controller As New Controller.Invoice.DataController
        ' Uses the same filter as the allocation lookup, so both dependent lists change together
        ' whenever the office type changes.
        Dim results As IList = controller.GetNightWorkBases(serviceKind.GetServiceKindCode, officeKubun, (basicInfo.GetServiceYmm & "01"))

        icmb_NightWorkKijun.Items.Clear()

        Dim nightWorkBase As NightWorkBase

        If results.Count > 0 Then

            For i As Integer = 0 To results.Count - 1

                nightWorkBase = DirectCast(results(i), NightWorkBase)
                Dim j As Integer = icmb_NightWorkKijun.Items.Add(nightWorkBase.GetName)
                icmb_NightWorkKijun.Items(j).SubItems.Add(nightWorkBase.GetCode)

            Next
            icmb_NightWorkKijun.Enabled = True
        Else
            icmb_NightWorkKijun.Enabled = False
        End If

    End Sub

    ' 事業所・施設区分を選択する
    Private Sub SelectOfficeType(ByVal officeType As String)

        SelectCombo(icmb_OfficeKubun, officeType)

    End Sub

    ' 人員配置区分を選択する
    Private Sub SelectAllocationType(ByVal allocationType As String)

        SelectCombo(icmb_AllocationKubun, allocationType)

    End Sub

    ' 夜間勤務条件基準を選択する
    Private Sub SelectNightWorkBase(ByVal nightWorkBase As String)

        SelectCombo(icmb_NightWorkKijun, nightWorkBase)

    End Sub

    ' コンボボックスを選択する
    Private Sub SelectCombo(ByVal combo As GrapeCity.Win.Editors.GcComboBox, ByVal value As String)

        ' An empty value, or a code that no item stores, leaves the current selection unchanged;
        ' otherwise the first item whose stored code equals the value is selected.
        If Not value.Equals("") Then
            For i As Integer = 0 To combo.Items.Count - 1
                If combo.Items(i).SubItems(1).Value.Equals(value) Then
                    combo.SelectedIndex = i
                    Exit For
                End If
            Next
        End If

    End Sub

End Class
End Namespace
