' Dialog that edits the support-plan fields of a UserService handed in by the caller: creation
' type, support office, creation date and contract date. ShowDialog fills both combo boxes from
' UserLedgerDataController, selects the entries matching the stored values, loads the dates and
' then applies the enable rules in SetKyotakuServiceEnabled, which the selection-changed handlers
' run again. Confirming runs CheckData and only then writes the fields back into the same
' UserService object; a failed check shows a message and keeps the dialog open. Cancel closes
' without writing anything.
Imports System.Windows.Forms

Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MUser.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Ledger
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
Public Class UserServiceSupportForm

    ''' <summary>
    ''' Kept from ShowDialog until the dialog closes; confirming writes into this same object, so
    ''' the caller sees the edits through its own reference.
    ''' </summary>
    Private userService As UserService
    ''' <summary>
    ''' Set by ShowDialog; when False, SetKyotakuServiceEnabled disables and empties the contract
    ''' date field.
    ''' </summary>
    Private isBenifit As Boolean = False

    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef userService As UserService, _
         ByVal isBenifit As Boolean) As DialogResult
        Me.userService = userService
        Me.isBenifit = isBenifit
        '作成区分データの設定
        SetCreationTypeData()
        '支援事業所データの設定
        SetSupportOfficeData()

        '作成区分をセット
        Dim i As Integer
        Dim codeName As CodeName
        ' Each item keeps its CodeName in sub-item 1, as added by SetCreationTypeData, and the
        ' stored code is matched against it; if no code matches, nothing is selected.
        For i = 0 To icmb_KubunNo.Items.Count - 1
            codeName = CType(icmb_KubunNo.Items(i).SubItems(1).Value, CodeName)
            If codeName.GetCode().Equals(userService.GetCreationType()) Then
                icmb_KubunNo.SelectedIndex = i
                Exit For
            End If
        Next i

        '支援事業所番号をセット
        Dim j As Integer
        Dim office As Office
        ' Same lookup for the office, matching the stored support office number against the Office
        ' kept in sub-item 1.
        For j = 0 To icmb_Jigyosyo.Items.Count - 1
            office = CType(icmb_Jigyosyo.Items(j).SubItems(1).Value, Office)
            If office.GetOfficeNo().Equals(userService.GetSupportOfficeNo()) Then
                icmb_Jigyosyo.SelectedIndex = j
                Exit For
            End If
        Next j

        '年月日をセット
        idt_Nengappi.Text = DateUtil.ToJapaneseDate(userService.GetCreationDate())
        '利用者契約日をセット
        idt_KeiyakuBi.Text = DateUtil.ToJapaneseDate(userService.GetContractDate())

        ' Runs after the dates are loaded because it clears the creation date when the form is not
        ' No3Form and the contract date when isBenifit is off, so a stored date is not shown in a
        ' disabled field.
        SetKyotakuServiceEnabled()

        Me.ActiveControl = icmb_KubunNo

        ' The base ShowDialog blocks until confirm or cancel closes the form.
        Return MyBase.ShowDialog(owner)
    End Function


    ''' <summary>
    ''' 確定ボタンが押下された場合の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_Kakutei.Click
        ' CheckData throws before any setter runs, so a failed check leaves userService unchanged.
        Try
            'チェック
            CheckData()

            '作成区分$
            If icmb_KubunNo.SelectedItem IsNot Nothing Then
                Dim codeName As CodeName = CType(icmb_KubunNo.SelectedItem.SubItems(1).Value, CodeName)
                userService.SetCreationType(codeName.GetCode())
            Else
                ' With no selection an empty string is stored rather than the previous code.
                userService.SetCreationType(String.Empty)
            End If

            '支援事業所番号
            If icmb_Jigyosyo.SelectedItem IsNot Nothing Then
                Dim office As Office = CType(icmb_Jigyosyo.SelectedItem.SubItems(1).Value, Office)
                userService.SetSupportOfficeNo(office.GetOfficeNo())
            Else
                userService.SetSupportOfficeNo(String.Empty)
            End If

            '年月日
            If Not idt_Nengappi.Value.Equals(Nothing) Then
                userService.SetCreationDate(DateUtil.ToDominicalDate(idt_Nengappi.Text))
            Else
                userService.SetCreationDate(String.Empty)
            End If

            '利用者契約日$
            If Not idt_KeiyakuBi.Value.Equals(Nothing) Then
                userService.SetContractDate(DateUtil.ToDominicalDate(idt_KeiyakuBi.Text))
            Else
                userService.SetContractDate(String.Empty)
            End If

            Me.Close()
        Catch ex As InvalidDataException
            ' The exception carries the message code, its parameters and the control at fault;
            ' focus moves there and the dialog stays open for correction.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub


    ''' <summary>
    ''' キャンセルボタンが押下された場合の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Cancel_Click(ByVal sender As Object, ByVal e As EventArgs) _
        Handles btn_Cancel.Click

        ' Removes any pink highlight left by a failed check; userService is not touched on cancel.
        SetAllControlBackColor(Color.White)

        '終了
        Me.Close()

    End Sub

    ''' <summary>
    ''' 作成区分の値が変更された場合の処理 
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_KubunNo_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) _
        Handles icmb_KubunNo.SelectedIndexChanged

        ' Returns when the selection is cleared, as the Delete key does; that state is handled
        ' where it is cleared.
        If icmb_KubunNo.SelectedItem Is Nothing Then
            Exit Sub
        End If

        'サービス計画届出年月日が入力できるかチェックするメソッド
        SetKyotakuServiceEnabled()
    End Sub


    ''' <summary>
    ''' サービス計画届出年月日が入力できるかチェックするメソッド
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetKyotakuServiceEnabled()
        'UIのカラーを初期化
        SetAllControlBackColor(Color.White)

        ' The creation date is editable only for the No3Form (様式第三). The creation type code below can
        ' still disable it.
        If userService.IsTargetForm( _
            UserService.TargetForm.No3Form _
        ) Then
            ' Both branches enable the two combo boxes and differ only in the creation date; the
            ' code checks further down may still disable the office and date.
            icmb_KubunNo.Enabled = True
            icmb_Jigyosyo.Enabled = True
            idt_Nengappi.Enabled = True
        Else
            icmb_KubunNo.Enabled = True
            icmb_Jigyosyo.Enabled = True
            idt_Nengappi.Enabled = False
            idt_Nengappi.Text = String.Empty
        End If

        ' Runs on every call, so the contract date is emptied again whenever the rules are
        ' reapplied while isBenifit is False.
        If isBenifit Then
            idt_KeiyakuBi.Enabled = True
        Else
            idt_KeiyakuBi.Enabled = False
            idt_KeiyakuBi.Text = String.Empty
        End If

        ' With no creation type the office cannot be chosen, and the date keeps whatever state the
        ' form check above gave it.
        If icmb_KubunNo.SelectedItem Is Nothing Then
            '無選択の場合、支援事業所を入力不可
            icmb_Jigyosyo.Enabled = False
            icmb_Jigyosyo.SelectedItem = Nothing
            Exit Sub
        End If

        Dim codeName As CodeName = CType(icmb_KubunNo.SelectedItem.SubItems(1).Value, CodeName)
        ' Code "2" disables and clears both the office and the date; "1" or "3" enables the office
        ' and leaves the date as the form check set it; any other code acts like "2". For example,
        ' on No3Form choosing "1" leaves both office and date editable, while choosing "2"
        ' disables both.
        If codeName.GetCode().Equals("2") Then
            '事業所なし、日付入力不可
            icmb_Jigyosyo.Enabled = False
            ' Index -1 leaves no selected item, so the office handler returns at its guard and
            ' this method does not run again.
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.Enabled = False
            idt_Nengappi.Value = Nothing

        ElseIf codeName.GetCode().Equals("1") OrElse _
            codeName.GetCode().Equals("3") Then
            icmb_Jigyosyo.Enabled = True
        Else
            icmb_Jigyosyo.Enabled = False
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.Enabled = False
            idt_Nengappi.Value = Nothing

        End If
    End Sub

    ''' <summary>
    ''' データチェック処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub CheckData()
        'UIのカラーを初期化
        SetAllControlBackColor(Color.White)

        '作成区分$
        If userService.IsTargetForm( _
            UserService.TargetForm.No3Form) OrElse _
            userService.IsTargetForm( _
              UserService.TargetForm.No2Form) OrElse _
            userService.IsTargetForm( _
              UserService.TargetForm.No4Form) OrElse _
            userService.IsTargetForm( _
              UserService.TargetForm.BenefitForm) Then

            ' The creation type is required only for these four target forms; on any other form it
            ' may stay empty.
            UIDataValidator.CheckRequire(icmb_KubunNo)
        End If

        ' After SetKyotakuServiceEnabled the office is enabled only for codes "1" and "3", so the
        ' checks below follow those codes.
        If icmb_Jigyosyo.Enabled Then
            '支援事業所番号	
            UIDataValidator.CheckRequire(icmb_Jigyosyo)

            '作成区分$
            Dim codeName As CodeName = CType(icmb_KubunNo.SelectedItem.SubItems(1).Value, CodeName)

            If codeName.GetCode().Equals("2") = False Then
                '作成区分の場合、事業所チェック
                Dim controller As New UserLedgerDataController()
                ' The office is fetched again by its number through the controller, and its
                ' services are checked only when IsOwnOffice is true; any other office passes.
                Dim office As Office = controller.GetSupportOffice( _
                   CType(icmb_Jigyosyo.SelectedItem.SubItems(1).Value, Office).GetOfficeNo())

                If office.IsOwnOffice() Then '自事業所の場合
                    '居宅支援(1)、予防支援(3)
                    If codeName.GetCode().Equals("1") Then
                        '居宅支援の検証
                        If Not office.HasOfficeService("43") AndAlso _
                               Not office.HasOfficeService("73") AndAlso _
                                Not office.HasOfficeService("77") Then
                            ' For example, an own office offering only service "46" fails with
                            ' code "1" because none of "43", "73" or "77" is present; the combo
                            ' turns pink and W050 is raised with the two parameters.
                            icmb_Jigyosyo.BackColor = Color.Pink

                            Dim param1 As String = "「43:居宅支援」「73:小規模多機能」「77:複合型看小」のいずれも"
                            Dim param2 As String = "「" + codeName.GetName() + "」"

                            Throw New InvalidDataException( _
                            "W050", _
                            New String() {param1, param2}, _
                            icmb_Jigyosyo)
                        End If
                    ElseIf codeName.GetCode().Equals("3") Then
                        '予防支援の検証
                        If Not office.HasOfficeService("46") AndAlso _
                              Not office.HasOfficeService("75") AndAlso _
                              Not office.HasOfficeService("AF") Then
                            icmb_Jigyosyo.BackColor = Color.Pink

                            Dim param1 As String = "「46:予防支援」「75:予防多機能型」「AF:予防ケアマネ」のいずれも"
                            Dim param2 As String = "「" + codeName.GetName() + "」"

                            Throw New InvalidDataException( _
                            "W050", _
                            New String() {param1, param2}, _
                            icmb_Jigyosyo)
                        End If
                    End If
                End If
            End If
        End If

        'サービス計画届出年月日	
        If idt_Nengappi.Enabled Then
            If idt_Nengappi.Value.HasValue Then
                ' The start bound is checked only when a date is entered; an empty enabled date
                ' passes.
                UIDataValidator.CheckStartRange(idt_Nengappi, "19990401")
            End If
        End If


    End Sub


    Private Sub icmb_KubunNo_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles icmb_KubunNo.KeyDown
        ' Delete clears the creation type together with the office and date; because the creation
        ' type handler then returns at its guard, these resets are done here rather than through
        ' SetKyotakuServiceEnabled.
        If e.KeyCode = Keys.Delete Then
            icmb_KubunNo.SelectedIndex = -1
            icmb_Jigyosyo.Enabled = False
            icmb_Jigyosyo.SelectedIndex = -1
            idt_Nengappi.Value = Nothing
        End If
    End Sub

    Private Sub icmb_JigyosyoNo_SelectedIndexChanged(ByVal sender As Object, _
        ByVal e As EventArgs) Handles icmb_Jigyosyo.SelectedIndexChanged

        '未選択の場合処理終了
        If icmb_Jigyosyo.SelectedItem Is Nothing Then
            ' A cleared office selection does not reapply the rules, so resetting the office from
            ' inside SetKyotakuServiceEnabled cannot loop back into it.
            Exit Sub
        End If
        'サービス計画届出年月日が入力できるかチェックするメソッド
        SetKyotakuServiceEnabled()
    End Sub

    ''' <summary>
    ''' 作成区分のデータの設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetCreationTypeData()

        'データの取得
        Dim controller As New UserLedgerDataController()
        ' Items are cleared before filling, so repeated calls do not duplicate entries.
        Dim creationTypeList As IList = controller.GetCreationTypes()

        '一旦クリア
        icmb_KubunNo.Items.Clear()

        'コンボボックスにデータのセット
        Dim codeName As CodeName
        Dim i As Integer
        For i = 0 To creationTypeList.Count - 1
            codeName = CType(creationTypeList(i), CodeName)
            ' Add returns the new item's index; the CodeName is attached as sub-item 1, which
            ' every lookup in this form reads back.
            Dim index As Integer = icmb_KubunNo.Items.Add(codeName.GetName())
            icmb_KubunNo.Items(index).SubItems.Add(codeName)
        Next i
    End Sub

    ''' <summary>
    ''' 支援事業所のデータの設定処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetSupportOfficeData()

        'データの取得
        Dim controller As New UserLedgerDataController()
        Dim supportOfficeList As IList = controller.GetSupportOffices()

        '一旦クリア
        icmb_Jigyosyo.Items.Clear()

        'コンボボックスにデータのセット
        Dim office As Office
        For Each office In supportOfficeList
            ' Shown as "officeNo:officeName", with the Office object kept in sub-item 1 for the
            ' lookups.
            Dim index As Integer = icmb_Jigyosyo.Items.Add(office.GetOfficeNo() + ":" + office.GetOfficeName())
            icmb_Jigyosyo.Items(index).SubItems.Add(office)
        Next
    End Sub

    ''' <summary>
    ''' 画面項目の色初期化処理
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)

        '作成区分	
        icmb_KubunNo.BackColor = color
        '支援事業所番号	
        icmb_Jigyosyo.BackColor = color
        'サービス計画届出年月日	
        idt_Nengappi.BackColor = color

    End Sub

    ''' <summary>
    ''' 各値のクリア
    ''' </summary>
    ''' <remarks></remarks>
    Friend Sub ClearUserServicesupport()

        ' Resets the creation type, office and creation date only; the contract date is left as it
        ' is.
        icmb_KubunNo.SelectedIndex = -1
        icmb_Jigyosyo.SelectedIndex = -1
        idt_Nengappi.Value = Nothing

    End Sub

End Class
End Namespace
