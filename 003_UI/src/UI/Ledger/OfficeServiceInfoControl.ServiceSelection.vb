' Drives the service-type and service-kind pickers of the office service form. SetAllServiceTypes
' fills the type combo from OfficeLedgerDataController, and the SetXxxServiceType(s) helpers then
' prune or preselect entries for an office category. Choosing a type clears the form, restores the
' choice and reloads the kind combo for officeTypeCode through SetServiceKinds. Choosing a kind
' resets the start and end months and rebuilds the area and special-office lists, then enables or
' disables the two addition combos. Every combo keeps display text in Items and the matching
' object in SubItems under the same index, and strCommonInfo.IsReference decides which branch each
' handler takes.
Imports Business.Ledger.MOffice.TO

Imports Business.Master.TO
Imports Business.ControlMaster.TO

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

#Region "フィールド"

#End Region

#Region "サービス種別"
    ''' <summary>
    ''' サービス種別選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_ServiceType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_ServiceType.SelectedIndexChanged

        ' 新規の場合の処理
        If strCommonInfo.IsReference Then
            ' This branch runs when IsReference is true and only reloads the kind list; unlike the
            ' other branch it leaves the enabled state and the label styling unchanged.
            If Me.icmb_ServiceType.SelectedItem IsNot Nothing Then

                ' データクリア
                Dim serviceTypeIndex As Integer = Me.icmb_ServiceType.SelectedIndex

                ' The index is captured before ClearData and written back afterwards, so the
                ' user's type choice survives the clear.
                ClearData()

                ' Detaching the handler first keeps the SelectedIndex assignment below from
                ' re-entering this handler and clearing the data again.
                RemoveHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged

                ' 値セット
                Me.icmb_ServiceType.SelectedIndex = serviceTypeIndex

                Dim selectedServiceType As ServiceType
                ' SubItems holds the CodeName stored under the same index as the visible item, and
                ' its code picks the ServiceType, e.g. "2" gives BasisSupport.
                Dim value As String = DirectCast(Me.icmb_ServiceType.SubItems.Item(Me.icmb_ServiceType.SelectedIndex), CodeName).GetCode()

                Select Case value
                    Case "1"
                        selectedServiceType = ServiceType.AssignationSupport
                    Case "2"
                        selectedServiceType = ServiceType.BasisSupport
                    Case "3"
                        selectedServiceType = ServiceType.SuitabilitySupport
                    Case "4"
                        selectedServiceType = ServiceType.OtherService
                    Case Else
                        ' Any code other than "1" to "4" leaves the enum at its default value, and
                        ' that value is passed on to SetServiceKinds.
                        selectedServiceType = Nothing
                End Select

                ' サービス種類
                SetServiceKinds(Me.officeTypeCode, selectedServiceType)

                ' Reattaching is required on this path, otherwise later type changes would no
                ' longer reload the kind list.
                AddHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged

            End If
        Else
            ' サービス種別が未選択の場合の処理
            If Me.icmb_ServiceType.SelectedItem Is Nothing Then
                ' With no type selected, the kind combo is locked and both month labels return to
                ' the light cyan, regular-weight style used for inactive fields.
                Me.icmb_ServiceKind.Enabled = False
                SetLblServiceMode(currentOffice.GetOfficeKind)
                Me.lbl_ServiceStartMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
                Me.lbl_ServiceEndMonth.BackColor = Color.FromArgb(192, 255, 255)
                Me.lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
            Else
                ' データクリア
                Dim serviceTypeIndex As Integer = Me.icmb_ServiceType.SelectedIndex
                ' ClearData runs before SetInsertMode, so the form is emptied before it is
                ' switched into insert mode.
                ClearData()
                SetInsertMode()

                ' Same guard as the other branch: the restore below must not raise this handler
                ' again.
                RemoveHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged
                ' 値セット
                Me.icmb_ServiceType.SelectedIndex = serviceTypeIndex

                Dim selectedServiceType As ServiceType
                Dim value As String = DirectCast(Me.icmb_ServiceType.SubItems.Item(Me.icmb_ServiceType.SelectedIndex), CodeName).GetCode()

                Select Case value
                    Case "1"
                        selectedServiceType = ServiceType.AssignationSupport
                    Case "2"
                        selectedServiceType = ServiceType.BasisSupport
                    Case "3"
                        selectedServiceType = ServiceType.SuitabilitySupport
                    Case "4"
                        selectedServiceType = ServiceType.OtherService
                    Case Else
                        selectedServiceType = Nothing
                End Select

                ' サービス種類
                SetServiceKinds(Me.officeTypeCode, selectedServiceType)
                AddHandler icmb_ServiceType.SelectedIndexChanged, AddressOf icmb_ServiceType_SelectedIndexChanged

                ' Once kinds are loaded the kind combo is unlocked, and the month labels take the
                ' lime, bold style that marks fields open for input.
                Me.icmb_ServiceKind.Enabled = True
                SetComboBoxBackColor(Color.White, icmb_ServiceKind)
                SetLblServiceMode(currentOffice.GetOfficeKind)
                Me.lbl_ServiceStartMonth.BackColor = Color.Lime
                Me.lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Me.lbl_ServiceEndMonth.BackColor = Color.Lime
                Me.lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

            End If
        End If

    End Sub

    ''' <summary>
    ''' サービス種類選択
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_ServiceKind_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_ServiceKind.SelectedIndexChanged

        ' サービス種類が選択されている場合
        If Me.icmb_ServiceKind.SelectedIndex >= 0 Then
            ' Reads the ServiceKind object stored in SubItems at the selected index; the
            ' SelectedIndex >= 0 test above means an entry is selected.
            Dim selectedKind As ServiceKind = GetSelectedServiceKind()

            ' 新規で無ければサービス種類によってモードが変わる
            If Not strCommonInfo.IsReference Then
                ' The service mode depends on the chosen kind and is applied only when IsReference
                ' is false.
                SetServiceMode(selectedKind)
            End If

            '開始、終了年月が選択されなかったら　処理を変える
            Dim dataController As New Controller.Ledger.OfficeLedgerDataController
            ' Looks up every record sharing the selected kind's code and type; the first record
            ' and the record count decide the end month below.
            Dim kinds As IList = dataController.GetServiceKinds(selectedKind.GetServiceKindCode(), selectedKind.GetServiceType())

            ' The start month is emptied and the era combo is set to index 1, so
            ' TokuteiToBaseupSet sees an era text but may find the year or month empty.
            Me.idt_StartNengetsu.DominicalDate = String.Empty
            Me.idt_StartNengetsu.ComboColor = Color.White
            Me.idt_EndNengetsu.ComboColor = Color.White
            Me.idt_StartNengetsu.Gengou.SelectedIndex = 1
            ' This reads the first record, so the lookup above is expected to return at least one
            ' entry.
            Dim v_strServiceEndMonth As String = DirectCast(kinds.Item(0), ServiceKind).GetEndMonth

            ' 同じサービス種類コードのデータが2つあったら
            If kinds.Count > 1 Then
                ' With more than one record for the same code, the end month is set to the maximum
                ' from DateUtil instead of any record's own value.
                Me.idt_EndNengetsu.DominicalDate = Util.DateUtil.GetMaxDominicalMonth

            Else
                ' With one record, an end month exactly equal to "999999" is also replaced by the
                ' DateUtil maximum; any other value is copied as it is.
                If v_strServiceEndMonth.CompareTo("999999") = 0 Then
                    Me.idt_EndNengetsu.DominicalDate = Util.DateUtil.GetMaxDominicalMonth
                Else
                    Me.idt_EndNengetsu.DominicalDate = v_strServiceEndMonth
                End If
            End If

            ' 地域区分のセット
            SetAreaTypes(selectedKind)

            ' 特定加算事業所情報のセット
            SetTokuteiJigyousyo(selectedKind)

            ' 特定処遇改善加算の設定
            SetSyogukaizen(selectedKind, "202606")

            ' 特定処遇改善加算にてベースアップ等支援加算を切り替える
            TokuteiToBaseupSet(selectedKind)

            ' The flag is reset only when an officeService instance already exists.
            If Not officeService Is Nothing Then
                ' 測位欠席Enabledが居住費を取った時に、Falseに消えるので　その対応
                officeService.SetHasFoodResidentCost(False)
            End If

        End If

    End Sub

    ''' <summary>
    ''' 特定加算事業所情報の設定
    ''' </summary>
    ''' <param name="kind"></param>
    ''' <remarks></remarks>
    Private Sub TokuteiToBaseupSet(ByVal kind As ServiceKind)
        ' Builds a Western year-month from the start-date era, year and month text and uses it,
        ' together with the kind's flags, to decide whether each addition combo is open for input.
        Dim v_strServicePeri As String = String.Empty

        ' 年号
        If String.IsNullOrEmpty(Me.idt_StartNengetsu.Gengou.Text) = False Then
            v_strServicePeri = Me.idt_StartNengetsu.Gengou.Text.Substring(2, 2)
        End If

        ' 年
        Dim v_strNengo As String = Me.idt_StartNengetsu.Year.Text
        ' 月号
        Dim v_stnGetsu As String = Me.idt_StartNengetsu.Month.Text

        ' Stays empty unless all three parts are present, and an empty value sends both combos
        ' below to the disabled branch.
        Dim v_strGengou As String = String.Empty

        ' 開始年月が取得出来る場合のみ加算区分を特定（IDが取得できないデータが存在）
        If String.IsNullOrEmpty(v_strServicePeri) = False AndAlso String.IsNullOrEmpty(v_strNengo) = False AndAlso String.IsNullOrEmpty(v_stnGetsu) = False Then

            ' The parts are joined as era + year + "年" + month + "月" and converted into a
            ' six-digit year-month string.
            v_strGengou = Util.DateUtil.ToDominicalMonth(v_strServicePeri + v_strNengo + "年" + v_stnGetsu + "月")

        End If

        ' The year-month is compared as a string against the fixed cutoff. For six-digit
        ' year-month values this ordering matches calendar order, so only start months at or
        ' before the cutoff enable the field.
        If kind.IsTokuteiSyogukaizen AndAlso String.IsNullOrEmpty(v_strGengou) = False AndAlso v_strGengou <= "202405" Then   ' 2024年3月31日時点での判定

            lbl_Tokuteisyogukaizen.Enabled = True '入力可
            Me.icmb_Tokuteisyogukaizen.Enabled = True

            ' In the enabled branch the previous choice is still cleared, so the user must pick
            ' again after each kind change.
            Me.icmb_Tokuteisyogukaizen.SelectedIndex = -1
            SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
            lbl_Tokuteisyogukaizen.BackColor = Color.Lime
            lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

        Else '消す　

            ' The disabled branch also blanks the label text and uses the light cyan,
            ' regular-weight inactive style.
            lbl_Tokuteisyogukaizen.Text = String.Empty
            lbl_Tokuteisyogukaizen.Enabled = False '入力不可
            Me.icmb_Tokuteisyogukaizen.Enabled = False

            Me.icmb_Tokuteisyogukaizen.SelectedIndex = -1
            SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
            lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(192, 255, 255)
            lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)

        End If

        ' The base-up combo follows the same rule as above but on its own flag, so either combo
        ' can be enabled without the other.
        If kind.IsBaseupSien AndAlso String.IsNullOrEmpty(v_strGengou) = False AndAlso v_strGengou <= "202405" Then   ' 2024年3月31日時点での判定

            lbl_BaseupSien.Enabled = True '入力可
            Me.icmb_BaseupSien.Enabled = True

            Me.icmb_BaseupSien.SelectedIndex = -1
            SetComboBoxBackColor(Color.White, icmb_BaseupSien)
            lbl_BaseupSien.BackColor = Color.Lime
            lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)

        Else '消す　

            lbl_BaseupSien.Text = String.Empty
            lbl_BaseupSien.Enabled = False '入力不可
            Me.icmb_BaseupSien.Enabled = False

            Me.icmb_BaseupSien.SelectedIndex = -1
            SetComboBoxBackColor(Color.White, icmb_BaseupSien)
            lbl_BaseupSien.BackColor = Color.FromArgb(192, 255, 255)
            lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75)

        End If

    End Sub

#End Region

#Region "キーイベント"
    ''' <summary>
    ''' 「inm_Waribiki」　割引
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_Waribiki_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_Waribiki.KeyPress
        ' Marking "-" as handled keeps the minus sign from reaching the discount field; every
        ' other key passes through unchanged.
        Select Case e.KeyChar.ToString
            Case "-"
                e.Handled = True
        End Select
    End Sub

#End Region

#Region "サービス種別/サービス種類にデータをセットする"

    ''' <summary>
    ''' 基本サービス種別に含まれるサービス種類をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetBasicServiceTypes()

        ' サービス種別の値クリア
        Me.icmb_ServiceType.Text = ""

        ' Only the first item coded "3" is collected because of Exit For, so at most one entry is
        ' removed from the type combo.
        Dim indexList As New ArrayList

        For i As Integer = 0 To Me.icmb_ServiceType.Items.Count - 1

            ' Items and SubItems share indexes as built by SetAllServiceTypes, so position i in
            ' the list matches key i here.
            Dim codeItem As CodeName = Me.icmb_ServiceType.SubItems.Item(i)

            If codeItem.GetCode().Equals("3") Then   ' 適宜サービス以外
                indexList.Add(i)
                Exit For
            End If

        Next

        ' アイテム削除
        icmb_ServiceType.Remove(indexList)

    End Sub

    ''' <summary>
    ''' その他サービス種別に含まれるサービス種類をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetOtherServiceTypes()

        ' サービス種別の値クリア
        Me.icmb_ServiceType.Text = ""

        ' Same pruning as SetBasicServiceTypes: the first item coded "3" is removed and all others
        ' stay.
        Dim indexList As New ArrayList

        For i As Integer = 0 To Me.icmb_ServiceType.Items.Count - 1

            Dim codeItem As CodeName = Me.icmb_ServiceType.SubItems.Item(i)

            If codeItem.GetCode().Equals("3") Then
                indexList.Add(i)
                Exit For
            End If

        Next

        ' アイテム削除
        icmb_ServiceType.Remove(indexList)

    End Sub

    ''' <summary>
    ''' 地域密着サービス種別に含まれるサービス種類をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetCommunityServiceType()

        ' サービス種別の値クリア
        Me.icmb_ServiceType.Text = ""

        ' There is no Exit For here, so every item coded "1" or "2" is collected and removed in
        ' one call.
        Dim indexList As New ArrayList

        For i As Integer = 0 To Me.icmb_ServiceType.Items.Count - 1

            Dim codeItem As CodeName = Me.icmb_ServiceType.SubItems.Item(i)

            If codeItem.GetCode().Equals("1") OrElse codeItem.GetCode().Equals("2") Then

                indexList.Add(i)

            End If
        Next

        ' アイテム削除
        icmb_ServiceType.Remove(indexList)

    End Sub

    ''' <summary>
    ''' 小規模多機能型サービス種別に含まれるサービス種類をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnterpriseServiceType()

        ' サービス種別の値クリア
        Me.icmb_ServiceType.Text = ""

        ' Nothing is removed here; the first item coded "4" is selected by setting SelectedIndex,
        ' the property the type handler watches.
        For i As Integer = 0 To Me.icmb_ServiceType.Items.Count - 1

            Dim codeItem As CodeName = Me.icmb_ServiceType.SubItems.Item(i)

            If codeItem.GetCode().Equals("4") Then
                Me.icmb_ServiceType.SelectedIndex = i
                Exit For
            End If
        Next

    End Sub

    ''' <summary>
    ''' すべてのサービス種類をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAllServiceTypes()

        ' Rebuilds the type combo from scratch, so the pruning helpers above work on this full
        ' list and should run after it.
        Dim dataController As New Controller.Ledger.OfficeLedgerDataController

        Dim types As IList = dataController.GetServiceKindTypes

        Me.icmb_ServiceType.Clear()
        Me.icmb_ServiceType.SelectedIndex = -1

        For Each typeItem As CodeName In types
            ' The index returned by Items.Add becomes the SubItems key, which keeps display text
            ' and CodeName paired for later lookups.
            Dim index As Integer = Me.icmb_ServiceType.Items.Add(typeItem.GetName)
            Me.icmb_ServiceType.SubItems.Add(index, typeItem)
        Next
    End Sub

    ''' <summary>
    ''' 選択中のサービス種類を取得する
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSelectedServiceKind() As ServiceKind

        ' Returns Nothing when no kind is selected, so callers must test the combo's selection
        ' before using the result.
        Dim returnValue As ServiceKind

        ' サービス種類選択中の場合
        If Me.icmb_ServiceKind.SelectedItem IsNot Nothing Then
            returnValue = Me.icmb_ServiceKind.SubItems.Item(Me.icmb_ServiceKind.SelectedIndex)
        Else
            returnValue = Nothing
        End If

        Return returnValue

    End Function

    ''' <summary>
    ''' サービス種類をセットする
    ''' </summary>
    ''' <param name="officeTypeCode">事業所種別</param>
    ''' <param name="targetType"></param>
    ''' <remarks></remarks>
    Private Sub SetServiceKinds(ByVal officeTypeCode As String, ByVal targetType As ServiceType)

        ' Chooses the controller query from the office type code, filters the result for the
        ' target type and loads it into the kind combo.
        Dim dataController As New Controller.Ledger.OfficeLedgerDataController
        Dim kinds As IList = Nothing    '臨時
        Dim targetTypes As IList        '本物

        Select Case officeTypeCode
            Case "1"    ' 居宅
                kinds = dataController.GetAssignationServiceKinds(targetType)
            Case "2"    ' 予防
                kinds = dataController.GetBasisServiceKinds(targetType)
            Case "3"    ' 予防(居宅と連動)
                kinds = dataController.GetSuitabilityServiceKinds(targetType)
            Case "4"    ' 予防(居宅と連動外)
                kinds = dataController.GetOtherServiceKinds(targetType)
            Case "5"    ' 地域
                kinds = dataController.GetCommunityServiceKinds(targetType)
            Case "6"    ' 小規模
                kinds = dataController.GetEnterpriseServiceKinds(targetType)
            Case Else     ' その他
                kinds = dataController.GetServiceKinds(targetType)
                ' For unmatched office codes, Exit For limits the extra kind to the first one
                ' returned for SyouguuServiceBusinessSupport, and it is appended to the list
                ' already fetched.
                For Each kind As ServiceKind In dataController.GetServiceKinds(ServiceType.SyouguuServiceBusinessSupport)
                    kinds.Add(kind)
                    Exit For
                Next
        End Select

        ' The filtering runs after any extra kind has been appended, so that kind goes through the
        ' same filter.
        targetTypes = GetTargetServiceKinds(targetType, kinds)
        SetServiceKinds(targetTypes)

    End Sub

    ''' <summary>
    ''' サービス類型に含まれるサービス種類を返す
    ''' </summary>
    ''' <param name="targetType">サービス類型</param>
    ''' <param name="serviceKinds">全てのサービス種類</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetTargetServiceKinds(ByVal targetType As Business.Master.TO.ServiceType, ByVal serviceKinds As IList) As IList

        ' The first three types return the given list itself, OtherService returns a copy in a new
        ' ArrayList, and any other type returns this empty list, which leaves the kind combo
        ' empty.
        Dim returnValue As IList = New ArrayList

        Select Case targetType
            Case Business.Master.TO.ServiceType.AssignationSupport   ' 居宅介護支援を含む場合は個人情報を表示
                returnValue = serviceKinds
            Case Business.Master.TO.ServiceType.BasisSupport ' 予防支援を含む場合は個人情報、給付管理票情報を表示
                returnValue = serviceKinds
            Case Business.Master.TO.ServiceType.SuitabilitySupport
                returnValue = serviceKinds
            Case Business.Master.TO.ServiceType.OtherService    ' 上記以外を表示
                For Each kind As ServiceKind In serviceKinds
                    returnValue.Add(kind)
                Next
        End Select

        Return returnValue

    End Function

    ''' <summary>
    ''' サービス種類に値をセットする
    ''' </summary>
    ''' <param name="serviceKinds">設定するサービス種類リスト</param>
    ''' <remarks></remarks>
    Private Sub SetServiceKinds(ByVal serviceKinds As IList)

        ' Clearing first and resetting SelectedIndex to -1 means a previous selection never points
        ' into the new list.
        Me.icmb_ServiceKind.Clear()
        Me.icmb_ServiceKind.SelectedIndex = -1

        For i As Integer = 0 To serviceKinds.Count - 1

            Dim kind As ServiceKind = serviceKinds.Item(i)

            ' The empty If with Continue For in the Else skips any kind whose code is "59"; every
            ' other kind is added.
            If kind.GetServiceKindCode.Equals("59") = False Then
            Else
                Continue For
            End If

            ' Display text is code, a full-width colon and then name, e.g. code "11" shows as
            ' "11：" followed by its name.
            Dim itemText As String = kind.GetServiceKindCode & "：" & kind.GetServiceKindName
            Dim index As Integer = Me.icmb_ServiceKind.Items.Add(itemText)
            Me.icmb_ServiceKind.SubItems.Add(index, kind)

        Next

    End Sub
#End Region

#Region "地域区分/特定事業所加算リストにデータをセットする"

    ''' <summary>
    ''' 地域区分をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetAreaTypes(ByVal kind As ServiceKind)

        ' Rebuilds the area list for the given kind; SubItems here stores the plain code string,
        ' not a CodeName.
        Me.icmb_ChiikiKubun.Clear()
        Me.icmb_ChiikiKubun.SelectedIndex = -1

        Dim dataController As New Controller.Ledger.OfficeLedgerDataController
        Dim areaTypes As IList = dataController.GetAreaTypes

        For i As Integer = 0 To areaTypes.Count - 1
            Dim areaType As CodeName = areaTypes.Item(i)

            ' サービスコードに特別地域加算が含まれていない場合、
            ' 特別地域加算・特別地域居住費は表示しない
            If areaType.GetCode.Equals("6") AndAlso Not kind.CanSetSpecialAreaAdder() Then
                ' Code "6" is dropped unless the kind allows the special-area adder, so it reaches
                ' the check below only when that flag is true.
                Continue For
            End If

            '2015年4月の制度改正により	居宅は追加地域届出加算一本になった と言われているが
            '                           居宅療養管理指導も直値地域加算とかの扱いのまま
            '令和4年度介護報酬改定施行通知 別紙（令和4年2月28日）
            '67　5　現７　4項追加地域加算について 施行通知のとおり、複数単位認められません。

            If areaType.GetCode.Equals("7") OrElse areaType.GetCode.Equals("6") Then

                ' Codes "6" and "7" are added only when the kind can have an office and its code
                ' is in this list; other area codes are always added. For example, kind "11"
                ' without the adder flag gets "7" but not "6".
                If kind.CanHaveOffice() Then
                    Select Case kind.GetServiceKindCode()
                        Case "11", "12", "13", "14", "17", "31", "34", "43", "61", "62", "63", "64", "67", "76", "A1", "A5", "71", "73", "75", "77", "68", "69", "79"
                            Dim index As Integer = Me.icmb_ChiikiKubun.Items.Add(areaType.GetName)
                            Me.icmb_ChiikiKubun.SubItems.Add(index, areaType.GetCode)
                        Case "AF"
                            ' For kind "AF" the whole loop ends at the first "6" or "7", so no
                            ' area types after that point are listed.
                            Exit For
                    End Select
                End If

            Else
                Dim index As Integer = Me.icmb_ChiikiKubun.Items.Add(areaType.GetName)
                Me.icmb_ChiikiKubun.SubItems.Add(index, areaType.GetCode)
            End If

        Next

    End Sub

    ''' <summary>
    ''' 特定事業所加算をセットする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetTokuteiJigyousyo(ByVal kind As ServiceKind)

        ' The condition below depends on the kind rather than on each item, so the list gets
        ' either every code or none at all.
        Me.icmb_TokuteiJigyousyo.Clear()
        Me.icmb_TokuteiJigyousyo.SelectedIndex = -1

        Dim dataController As New Controller.Ledger.OfficeLedgerDataController
        Dim tokuteiKasan As IList = dataController.GetTokuteiCode

        For i As Integer = 0 To tokuteiKasan.Count - 1
            Dim kasan As CodeName = tokuteiKasan.Item(i)

            ' 2015年4月のサービス類型改定で　特定事業所加算は　特定加算Ⅰ　と特定加算Ⅱしか存在しない　画面上は隠すが・・・
            If kind.CanSetSpecialAreaAdder() Then
                Dim index As Integer = Me.icmb_TokuteiJigyousyo.Items.Add(kasan.GetName)
                Me.icmb_TokuteiJigyousyo.SubItems.Add(index, kasan.GetCode)
            End If

        Next
    End Sub


#End Region

End Class
End Namespace
