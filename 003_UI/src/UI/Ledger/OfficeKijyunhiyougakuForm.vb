' Lets the user view and edit an office service's food and residence cost amounts beside the
' reference amounts for a chosen period, then writes the amounts back into the OfficeService
' passed to ShowDialog. ShowDialog stores its inputs, fills the period combo, loads the editable
' amounts and the reference column, and copies the editable amounts into a snapshot field before
' showing the form. Changing the period reloads the reference column and both large-room deduction
' fields through OfficeLedgerDataController, and Copy moves the reference values into the editable
' fields. Confirm asks the user before saving when any amount exceeds its reference. Cancel
' restores the snapshot and stores that instead.
Imports Business.Ledger.MOffice.TO

Namespace UI.Ledger
Public Class OfficeKijyunhiyougakuForm
    Inherits System.Windows.Forms.Form

#Region "プライベート変数"
    Private officeService As OfficeService
    Private serviceKind As Business.Master.TO.ServiceKind
    Private serviceTypeCode As String
    ''' <summary>
    ''' Starts as a fresh CommonInfo and is replaced in ShowDialog. The Load handler reads
    ''' IsReference from it, so ShowDialog must assign it before calling MyBase.ShowDialog.
    ''' </summary>
    Private strCommonInfo As New CommonInfo
    ''' <summary>
    ''' Pale green (192, 255, 192) background used on the six editable amount fields in reference
    ''' mode.
    ''' </summary>
    Private ReferenceColor As Color = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
    ''' <summary>
    ''' Snapshot of the editable amounts, taken just before the form is shown. ClearControlData
    ''' reads it so that Cancel can put the opening values back. It is not the object later handed
    ''' to officeService.
    ''' </summary>
    Private foodResidentBaseCost As New OfficeServiceFoodResidentBaseCost
#End Region

#Region "パブリックメソッド"
    ''' <summary>
    ''' フォームを表示します。
    ''' </summary>
    ''' <param name="owner">フォームを所有する Windows アプリケーションのウィンドウを表すオブジェクト。 </param>
    ''' <param name="officeService">サービス</param>
    ''' <param name="serviceKind">サービス種類</param>
    ''' <param name="serviceType">サービス種別</param>
    ''' <param name="newflag">新規事業所フラグ</param>
    ''' <param name="strCommonInfo">共通情報</param>
    Public Shadows Function ShowDialog(ByVal owner As IWin32Window, ByVal officeService As OfficeService, ByVal serviceKind As Business.Master.TO.ServiceKind, ByVal serviceType As Business.ControlMaster.TO.CodeName, ByVal newflag As Boolean, ByVal strCommonInfo As CommonInfo) As DialogResult
        ' Order matters here. The service kind and type code must be stored before
        ' SetSyokuhiKyojuhiData, which looks up reference amounts with them. The period combo must
        ' be filled before that call, because the deduction-field logic reads its SelectedIndex.
        Me.strCommonInfo = strCommonInfo
        Me.ActiveControl = Me.inm_Syokuhigaku
        Me.officeService = officeService
        Me.serviceKind = serviceKind
        Me.serviceTypeCode = serviceType.GetCode

        If Me.strCommonInfo.IsReference Then
            '参照モードの場合
            SetAllBackgroundColor(ReferenceColor)
        Else
            '通常、変更モード、削除モードの場合
            SetAllBackgroundColor(Color.White)
        End If
        ' Fills the period list and selects its first entry. SetTasyoshitsukoujyogaku and
        ' SetTasyoshitsukoujyoKijungaku, reached from the next call, branch on that selected
        ' position.
        SetKijungakuKikan()
        SetSyokuhiKyojuhiData(newflag, Me.officeService.GetHasFoodResidentCost)
        ' The snapshot is taken after the fields are filled, so Cancel restores what the user
        ' first saw. A blank field passes Nothing. IIf evaluates both branches, so Value is read
        ' even when Text is blank.
        foodResidentBaseCost.SetFoodCost(IIf(inm_Syokuhigaku.Text = "", Nothing, inm_Syokuhigaku.Value))
        foodResidentBaseCost.SetUnitPrivateRoomCost(IIf(inm_UnitKoshitsugaku.Text = "", Nothing, inm_UnitKoshitsugaku.Value))
        foodResidentBaseCost.SetUnitSemiPrivateRoomCost(IIf(inm_UnitJunKoshitsugaku.Text = "", Nothing, inm_UnitJunKoshitsugaku.Value))
        foodResidentBaseCost.SetPrivateRoomCost(IIf(inm_JuuraigataKoshitsugaku.Text = "", Nothing, inm_JuuraigataKoshitsugaku.Value))
        foodResidentBaseCost.SetLargeRoomCost(IIf(inm_Tasyoshitsugaku.Text = "", Nothing, inm_Tasyoshitsugaku.Value))
        foodResidentBaseCost.SetLargeRoomDeductCost(IIf(inm_Tasyoshitsukoujyogaku.Text = "", Nothing, inm_Tasyoshitsukoujyogaku.Value))

        ' The base ShowDialog raises Load, which enables or hides the editing controls using the
        ' strCommonInfo assigned above.
        Return MyBase.ShowDialog(owner)
    End Function
#End Region

#Region "コントロールイベント"
    ''' <summary>
    ''' ClearControlData puts the snapshot back, and AssembleOfficeService then writes it into
    ''' officeService. Cancel therefore still replaces the stored cost object and sets
    ''' HasFoodResidentCost to True.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ClearControlData()
        AssembleOfficeService()
        Me.Close()
    End Sub

    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            ' Clears any pink highlight left by an earlier refused attempt before the comparison
            ' runs again.
            SetAllBackgroundColor(Color.White)
            ' Throws InvalidDataException when the user declines the over-reference confirmation.
            ' The form then stays open and nothing is written to officeService.
            CheckFoodResidentCost()
            AssembleOfficeService()
            Me.Close()
        Catch ex As InvalidDataException
            ' CheckFoodResidentCost has already focused the first flagged field. This line only
            ' moves focus when the exception carries a control.
            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            ' Any other failure is shown in an error dialog, and the form stays open without
            ' saving.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "プライベートメソッド"
    ''' <summary>
    ''' Sets the editable large-room deduction field from the period position and the service kind.
    ''' Only positions 0 and 1 combined with kind codes 22, 25, 2A, 2B, 52 or 55 show
    ''' largeRoomDeductCost and enable the field. Every other combination blanks and disables it. In
    ''' reference mode, Enabled is left as it is.
    ''' </summary>
    Private Sub SetTasyoshitsukoujyogaku(ByVal largeRoomDeductCost As String)
        ' Starts with the same code as position 0. A position outside 0–6, such as -1 with nothing
        ' selected, is therefore treated like position 0.
        Dim officeServiceTekiyoryo As String = "20260801"
        Select Case Me.icmb_KijungakuKikan.SelectedIndex
            Case 0
                officeServiceTekiyoryo = "20260801"
            Case 1
                officeServiceTekiyoryo = "20250801"
            Case 2
                officeServiceTekiyoryo = "20240801"
            Case 3
                officeServiceTekiyoryo = "20210801"
            Case 4
                officeServiceTekiyoryo = "20191001"
            Case 5
                officeServiceTekiyoryo = "20150801"
            Case 6
                officeServiceTekiyoryo = "20150401"
        End Select
        ' Example: position 3 gives a code that is neither of the first two, so the field is
        ' cleared and disabled whatever the service kind.
        If Not (officeServiceTekiyoryo.Equals("20260801") _
            OrElse officeServiceTekiyoryo.Equals("20250801")) Then
            Me.inm_Tasyoshitsukoujyogaku.Text = String.Empty
            If Me.strCommonInfo.IsReference = False Then
                Me.inm_Tasyoshitsukoujyogaku.Enabled = False
            End If
        Else
            ' Example: position 1 with kind code 2A shows the passed amount and enables the field.
            ' The same position with any unlisted kind blanks and disables it.
            Dim serviceKindCode As String = Me.serviceKind.GetServiceKindCode()
            If serviceKindCode = "22" _
                OrElse serviceKindCode = "25" _
                OrElse serviceKindCode = "2A" _
                OrElse serviceKindCode = "2B" _
                OrElse serviceKindCode = "52" _
                OrElse serviceKindCode = "55" Then

                Me.inm_Tasyoshitsukoujyogaku.Text = largeRoomDeductCost
                If Me.strCommonInfo.IsReference = False Then
                    Me.inm_Tasyoshitsukoujyogaku.Enabled = True
                End If
            Else
                Me.inm_Tasyoshitsukoujyogaku.Text = String.Empty
                If Me.strCommonInfo.IsReference = False Then
                    Me.inm_Tasyoshitsukoujyogaku.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Applies the same period and kind test as SetTasyoshitsukoujyogaku, but to the read-only
    ''' deduction reference field. It reads the parameter, which shadows the snapshot field of the
    ''' same name, and it never changes Enabled.
    ''' </summary>
    Private Sub SetTasyoshitsukoujyoKijungaku(ByVal foodResidentBaseCost As Business.Ledger.MOffice.TO.OfficeServiceFoodResidentBaseCost)
        Dim officeServiceTekiyoryo As String = "20260801"
        Dim kijungakuKikanIndex As Integer = Me.icmb_KijungakuKikan.SelectedIndex
        Select Case kijungakuKikanIndex
            Case 0
                officeServiceTekiyoryo = "20260801"
            Case 1
                officeServiceTekiyoryo = "20250801"
            Case 2
                officeServiceTekiyoryo = "20240801"
            Case 3
                officeServiceTekiyoryo = "20210801"
            Case 4
                officeServiceTekiyoryo = "20191001"
            Case 5
                officeServiceTekiyoryo = "20150801"
            Case 6
                officeServiceTekiyoryo = "20150401"
        End Select
        If Not (officeServiceTekiyoryo.Equals("20260801") _
            OrElse officeServiceTekiyoryo.Equals("20250801")) Then
            Me.inm_TasyoshitsukoujyoKijungaku.Text = String.Empty
            ' Returns early, so the kind-code test below runs only for positions 0 and 1.
            Return
        End If
        Dim serviceKindCode As String = Me.serviceKind.GetServiceKindCode()
        If serviceKindCode = "22" _
            OrElse serviceKindCode = "25" _
            OrElse serviceKindCode = "2A" _
            OrElse serviceKindCode = "2B" _
            OrElse serviceKindCode = "52" _
            OrElse serviceKindCode = "55" Then

            Me.inm_TasyoshitsukoujyoKijungaku.Text = foodResidentBaseCost.GetLargeRoomDeductCost.ToString

        Else
            Me.inm_TasyoshitsukoujyoKijungaku.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' 入力コントロール背景色を設定します。
    ''' </summary>
    ''' <param name="color">背景色</param>
    Private Sub SetAllBackgroundColor(ByVal color As System.Drawing.Color)
        ' Only the six editable amount fields are coloured; the reference fields are not touched
        ' here.
        Me.inm_Syokuhigaku.BackColor = color
        Me.inm_UnitKoshitsugaku.BackColor = color
        Me.inm_UnitJunKoshitsugaku.BackColor = color
        Me.inm_JuuraigataKoshitsugaku.BackColor = color
        Me.inm_Tasyoshitsugaku.BackColor = color
        Me.inm_Tasyoshitsukoujyogaku.BackColor = color
    End Sub

    ''' <summary>
    ''' 食費居住費の表示をします。
    ''' </summary>
    ''' <param name="newflag">新規フラグ</param>
    ''' <param name="hasFoodResidentCost">食費居住費を持っているか</param>
    Private Sub SetSyokuhiKyojuhiData(ByVal newflag As Boolean, ByVal hasFoodResidentCost As Boolean)
        ' A new office takes either its already stored amounts or the reference table amounts. An
        ' existing office always shows its stored amounts. The reference column is filled
        ' afterwards in every case.
        If newflag Then
            If hasFoodResidentCost Then
                SetSyokuhiKyojuhiRealDefaultData(True)
            Else
                SetSyokuhiKyojuhiRealDefaultData(False)
            End If
        Else
            SetSyokuhiKyojuhiRealData(Me.officeService)
        End If

        SetSyokuhiKyojuhiBaseData()

    End Sub

    ''' <summary>
    ''' 食費居住費を表示します。
    ''' </summary>
    ''' <param name="officeService">サービス</param>
    Private Sub SetSyokuhiKyojuhiRealData(ByVal officeService As OfficeService)
        ' This path does not call SetTasyoshitsukoujyogaku, so the deduction field's Enabled state
        ' is not changed here. The kind code is read from officeService rather than from the
        ' serviceKind field.
        Dim foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = officeService.GetFoodResidentCost
        Me.inm_Syokuhigaku.Text = foodResidentBaseCost.GetFoodCost.ToString
        Me.inm_UnitKoshitsugaku.Text = foodResidentBaseCost.GetUnitPrivateRoomCost.ToString
        Me.inm_UnitJunKoshitsugaku.Text = foodResidentBaseCost.GetUnitSemiPrivateRoomCost.ToString
        Me.inm_JuuraigataKoshitsugaku.Text = foodResidentBaseCost.GetPrivateRoomCost.ToString
        Me.inm_Tasyoshitsugaku.Text = foodResidentBaseCost.GetLargeRoomCost.ToString
        ' The kind codes listed here match those in SetTasyoshitsukoujyogaku. For any other kind,
        ' the deduction field is blanked.
        Select Case officeService.GetServiceKindCode
            Case "22", "25",
                 "2A", "2B",
                 "52", "55"
                Me.inm_Tasyoshitsukoujyogaku.Text = foodResidentBaseCost.GetLargeRoomDeductCost.ToString
            Case Else
                Me.inm_Tasyoshitsukoujyogaku.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' 食費居住費を表示します。
    ''' </summary>
    ''' <param name="hasFoodResidentCost">食費居住費を持っているか</param>
    Private Sub SetSyokuhiKyojuhiRealDefaultData(ByVal hasFoodResidentCost As Boolean)
        Dim controller As New Controller.Ledger.OfficeLedgerDataController
        ' Reference amounts for this kind and type are fetched on both branches, but they are read
        ' only when the office has no stored amounts.
        Dim baseCost = GetFoodResidentBaseCost(Me.serviceKind.GetServiceKindCode, Me.serviceTypeCode)

        Dim foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = Me.officeService.GetFoodResidentCost
        ' The deduction amount goes through SetTasyoshitsukoujyogaku, so it appears only for
        ' period positions 0 and 1 and the listed kind codes.
        If hasFoodResidentCost Then
            Me.inm_Syokuhigaku.Text = foodResidentBaseCost.GetFoodCost.ToString
            Me.inm_UnitKoshitsugaku.Text = foodResidentBaseCost.GetUnitPrivateRoomCost.ToString
            Me.inm_UnitJunKoshitsugaku.Text = foodResidentBaseCost.GetUnitSemiPrivateRoomCost.ToString
            Me.inm_JuuraigataKoshitsugaku.Text = foodResidentBaseCost.GetPrivateRoomCost.ToString
            Me.inm_Tasyoshitsugaku.Text = foodResidentBaseCost.GetLargeRoomCost.ToString
            SetTasyoshitsukoujyogaku(foodResidentBaseCost.GetLargeRoomDeductCost.ToString)
        Else
            Me.inm_Syokuhigaku.Text = baseCost.GetFoodCost.ToString
            Me.inm_UnitKoshitsugaku.Text = baseCost.GetUnitPrivateRoomCost.ToString
            Me.inm_UnitJunKoshitsugaku.Text = baseCost.GetUnitSemiPrivateRoomCost.ToString
            Me.inm_JuuraigataKoshitsugaku.Text = baseCost.GetPrivateRoomCost.ToString
            Me.inm_Tasyoshitsugaku.Text = baseCost.GetLargeRoomCost.ToString
            SetTasyoshitsukoujyogaku(baseCost.GetLargeRoomDeductCost.ToString)
        End If

    End Sub

    ''' <summary>
    ''' 食費居住費を表示します。
    ''' </summary>
    Private Sub SetSyokuhiKyojuhiBaseData()
        ' Fills the read-only reference column using the type-code mapping in
        ' GetFoodResidentBaseCost, not the period combo. The combo handler refills the column when
        ' the selection changes.
        Dim baseCost = GetFoodResidentBaseCost(Me.serviceKind.GetServiceKindCode, Me.serviceTypeCode)
        Me.inm_SyokuhiKijungaku.Text = baseCost.GetFoodCost.ToString
        Me.inm_UnitKoshitsuKijungaku.Text = baseCost.GetUnitPrivateRoomCost.ToString
        Me.inm_UnitJunKoshitsuKijungaku.Text = baseCost.GetUnitSemiPrivateRoomCost.ToString
        Me.inm_JuuraigataKoshitsuKijungaku.Text = baseCost.GetPrivateRoomCost.ToString
        Me.inm_TasyoshitsuKijungaku.Text = baseCost.GetLargeRoomCost.ToString

        SetTasyoshitsukoujyoKijungaku(baseCost)
    End Sub

    ''' <summary>
    ''' 食費居住費を返します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceTypeCode">サービス種別コード</param>
    ''' <returns>食費居住費</returns>
    Private Function GetFoodResidentBaseCost(ByVal serviceKindCode As String, ByVal serviceTypeCode As String) As OfficeServiceFoodResidentBaseCost
        ' Each listed type code, 1 through 4, maps to the same period code as combo position 0.
        ' Any other code leaves the string empty, and it is passed to the controller unchanged.
        Dim officeServiceTekiyoryo As String = ""
        Select Case serviceTypeCode
            Case "1"
                officeServiceTekiyoryo = "20260801"
            Case "2"
                officeServiceTekiyoryo = "20260801"
            Case "3"
                officeServiceTekiyoryo = "20260801"
            Case "4"
                officeServiceTekiyoryo = "20260801"
        End Select
        Dim controller As New Controller.Ledger.OfficeLedgerDataController
        Return controller.GetFoodResidentBaseCost(serviceKindCode, officeServiceTekiyoryo)

    End Function

    ''' <summary>
    ''' 食費居住費の値が基準費用額より上回っている時に、確認メッセージを出します。
    ''' </summary>
    Private Sub CheckFoodResidentCost()
        ' Compares each of the six editable amounts with its reference amount and collects the
        ' fields that are higher. A blank field becomes Nothing, which converts to 0 in an
        ' Integer. So a blank reference with any positive amount counts as higher, while a blank
        ' amount is not higher than a non-negative reference.
        Dim ctrlList As IList = New ArrayList(7)
        Dim value As Integer
        Dim kijun As Integer

        value = IIf(inm_Syokuhigaku.Text = "", Nothing, inm_Syokuhigaku.Value)
        kijun = IIf(inm_SyokuhiKijungaku.Text = "", Nothing, inm_SyokuhiKijungaku.Value)
        ' Example: a food amount of 1500 against a reference of 1445 is flagged. An amount of 1445
        ' against 1445 is not, because equal values pass.
        If value > kijun Then
            ctrlList.Add(inm_Syokuhigaku)
        End If

        value = IIf(inm_UnitKoshitsugaku.Text = "", Nothing, inm_UnitKoshitsugaku.Value)
        kijun = IIf(inm_UnitKoshitsuKijungaku.Text = "", Nothing, inm_UnitKoshitsuKijungaku.Value)
        If value > kijun Then
            ctrlList.Add(inm_UnitKoshitsugaku)
        End If

        value = IIf(inm_UnitJunKoshitsugaku.Text = "", Nothing, inm_UnitJunKoshitsugaku.Value)
        kijun = IIf(inm_UnitJunKoshitsuKijungaku.Text = "", Nothing, inm_UnitJunKoshitsuKijungaku.Value)
        If value > kijun Then
            ctrlList.Add(inm_UnitJunKoshitsugaku)
        End If

        value = IIf(inm_JuuraigataKoshitsugaku.Text = "", Nothing, inm_JuuraigataKoshitsugaku.Value)
        kijun = IIf(inm_JuuraigataKoshitsuKijungaku.Text = "", Nothing, inm_JuuraigataKoshitsuKijungaku.Value)
        If value > kijun Then
            ctrlList.Add(inm_JuuraigataKoshitsugaku)
        End If

        value = IIf(inm_Tasyoshitsugaku.Text = "", Nothing, inm_Tasyoshitsugaku.Value)
        kijun = IIf(inm_TasyoshitsuKijungaku.Text = "", Nothing, inm_TasyoshitsuKijungaku.Value)
        If value > kijun Then
            ctrlList.Add(inm_Tasyoshitsugaku)
        End If

        value = IIf(inm_Tasyoshitsukoujyogaku.Text = "", Nothing, inm_Tasyoshitsukoujyogaku.Value)
        kijun = IIf(inm_TasyoshitsukoujyoKijungaku.Text = "", Nothing, inm_TasyoshitsukoujyoKijungaku.Value)
        If value > kijun Then
            ctrlList.Add(inm_Tasyoshitsukoujyogaku)
        End If

        ' One confirmation covers all flagged fields. Answering No colours them pink, focuses the
        ' first one in check order and throws, so btn_Kakutei_Click stops before saving. Any other
        ' answer lets the save go ahead.
        If ctrlList.Count > 0 Then
            If MessageBoxViewer.ShowDialog("QKW065") = DialogResult.No Then
                For Each ctrl As Control In ctrlList
                    ctrl.BackColor = Color.Pink
                Next
                CType(ctrlList(0), Control).Focus()
                Throw New InvalidDataException("")
            End If
        End If
    End Sub

    ''' <summary>
    ''' サービス情報作成
    ''' </summary>
    Private Sub AssembleOfficeService()
        ' Builds a new cost object from the current editable fields and replaces the one on
        ' officeService; blank fields pass Nothing to the setters. HasFoodResidentCost is set to
        ' True on every call, from both Confirm and Cancel.
        Dim foodResidentBaseCost As New OfficeServiceFoodResidentBaseCost

        foodResidentBaseCost.SetFoodCost(IIf(Me.inm_Syokuhigaku.Text = "", Nothing, Me.inm_Syokuhigaku.Value))
        foodResidentBaseCost.SetUnitPrivateRoomCost(IIf(Me.inm_UnitKoshitsugaku.Text = "", Nothing, Me.inm_UnitKoshitsugaku.Value))
        foodResidentBaseCost.SetUnitSemiPrivateRoomCost(IIf(Me.inm_UnitJunKoshitsugaku.Text = "", Nothing, Me.inm_UnitJunKoshitsugaku.Value))
        foodResidentBaseCost.SetPrivateRoomCost(IIf(Me.inm_JuuraigataKoshitsugaku.Text = "", Nothing, Me.inm_JuuraigataKoshitsugaku.Value))
        foodResidentBaseCost.SetLargeRoomCost(IIf(Me.inm_Tasyoshitsugaku.Text = "", Nothing, Me.inm_Tasyoshitsugaku.Value))
        foodResidentBaseCost.SetLargeRoomDeductCost(IIf(Me.inm_Tasyoshitsukoujyogaku.Text = "", Nothing, Me.inm_Tasyoshitsukoujyogaku.Value))
        Me.officeService.SetFoodResidentCost(foodResidentBaseCost)
        Me.officeService.SetHasFoodResidentCost(True)

    End Sub

    ''' <summary>
    ''' データクリア
    ''' </summary>
    Private Sub ClearControlData()
        ' Refills the six editable fields from the snapshot taken in ShowDialog, so the values
        ' shown at opening return, and resets their background to white.
        Me.inm_Syokuhigaku.Text = foodResidentBaseCost.GetFoodCost.ToString
        Me.inm_UnitKoshitsugaku.Text = foodResidentBaseCost.GetUnitPrivateRoomCost.ToString
        Me.inm_UnitJunKoshitsugaku.Text = foodResidentBaseCost.GetUnitSemiPrivateRoomCost.ToString
        Me.inm_JuuraigataKoshitsugaku.Text = foodResidentBaseCost.GetPrivateRoomCost.ToString
        Me.inm_Tasyoshitsugaku.Text = foodResidentBaseCost.GetLargeRoomCost.ToString
        Me.inm_Tasyoshitsukoujyogaku.Text = foodResidentBaseCost.GetLargeRoomDeductCost.ToString
        SetAllBackgroundColor(Color.White)
    End Sub

    Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs)
        UIDataValidator.CheckUnicodeCharacterInclude2(sender)
    End Sub

    ''' <summary>
    ''' フォームロード処理。
    ''' </summary>
    Private Sub OfficeKijyunhiyougakuForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '参照モードの場合
        If Me.strCommonInfo.IsReference Then
            ' In reference mode, the period combo, both groups and Copy are disabled and Confirm
            ' is hidden. Cancel remains, and it still runs AssembleOfficeService with the snapshot
            ' values.
            Me.icmb_KijungakuKikan.Enabled = False
            Me.grp_KijunHiyougaku.Enabled = False
            Me.grp_JgySyokuhi.Enabled = False
            Me.btn_Copy.Enabled = False
            Me.btn_Kakutei.Visible = False
        Else
            Me.icmb_KijungakuKikan.Enabled = True
            Me.grp_KijunHiyougaku.Enabled = True
            Me.grp_JgySyokuhi.Enabled = True
            Me.btn_Copy.Enabled = True
            Me.btn_Kakutei.Visible = True
        End If

    End Sub

    Private Sub icmb_KijungakuSentaku_SelectedIndexChanged(sender As Object, e As EventArgs) Handles icmb_KijungakuKikan.SelectedIndexChanged

        ' This position-to-code mapping must stay in step with the copies in
        ' SetTasyoshitsukoujyogaku and SetTasyoshitsukoujyoKijungaku. It must also match the order
        ' of entries from GetKijungakuKikans, because the code stored for each entry in SubItems
        ' is not read. Unlike those two methods, a position outside 0–6 leaves the code empty
        ' here.
        Dim officeServiceTekiyoryo As String = ""
        Select Case icmb_KijungakuKikan.SelectedIndex
            Case 0
                officeServiceTekiyoryo = "20260801"
            Case 1
                officeServiceTekiyoryo = "20250801"
            Case 2
                officeServiceTekiyoryo = "20240801"
            Case 3
                officeServiceTekiyoryo = "20210801"
            Case 4
                officeServiceTekiyoryo = "20191001"
            Case 5
                officeServiceTekiyoryo = "20150801"
            Case 6
                officeServiceTekiyoryo = "20150401"
        End Select

        Dim controller As New Controller.Ledger.OfficeLedgerDataController
        ' Reference amounts come from the controller for the form's service kind and the selected
        ' period code.
        Dim foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = controller.GetFoodResidentBaseCost(Me.serviceKind.GetServiceKindCode, officeServiceTekiyoryo)
        Me.inm_SyokuhiKijungaku.Text = foodResidentBaseCost.GetFoodCost.ToString
        Me.inm_UnitKoshitsuKijungaku.Text = foodResidentBaseCost.GetUnitPrivateRoomCost.ToString
        Me.inm_UnitJunKoshitsuKijungaku.Text = foodResidentBaseCost.GetUnitSemiPrivateRoomCost.ToString
        Me.inm_JuuraigataKoshitsuKijungaku.Text = foodResidentBaseCost.GetPrivateRoomCost.ToString
        Me.inm_TasyoshitsuKijungaku.Text = foodResidentBaseCost.GetLargeRoomCost.ToString
        SetTasyoshitsukoujyoKijungaku(foodResidentBaseCost)
        ' The editable deduction field is also overwritten with the new reference deduction
        ' amount, or blanked and disabled. A value typed there before changing the period is lost,
        ' while the other editable fields are left untouched.
        SetTasyoshitsukoujyogaku(foodResidentBaseCost.GetLargeRoomDeductCost.ToString)

    End Sub

    Private Sub btn_Copy_Click(sender As Object, e As EventArgs) Handles btn_Copy.Click
        ' Copies the reference text as it stands. A blank deduction reference (positions 2 onward
        ' or unlisted kinds) therefore blanks the editable deduction field too.
        Me.inm_Syokuhigaku.Text = Me.inm_SyokuhiKijungaku.Text
        Me.inm_UnitKoshitsugaku.Text = Me.inm_UnitKoshitsuKijungaku.Text
        Me.inm_UnitJunKoshitsugaku.Text = Me.inm_UnitJunKoshitsuKijungaku.Text
        Me.inm_JuuraigataKoshitsugaku.Text = Me.inm_JuuraigataKoshitsuKijungaku.Text
        Me.inm_Tasyoshitsugaku.Text = Me.inm_TasyoshitsuKijungaku.Text
        Me.inm_Tasyoshitsukoujyogaku.Text = Me.inm_TasyoshitsukoujyoKijungaku.Text
    End Sub

    ''' <summary>
    ''' 基準費用額期間を設定する。
    ''' </summary>
    Private Sub SetKijungakuKikan()
        ' Each entry shows its name and stores its code in SubItems at the index returned by
        ' Items.Add. The rest of the form picks the period by position, so the order returned by
        ' GetKijungakuKikans decides which period code each entry maps to.
        Me.icmb_KijungakuKikan.Clear()
        Dim controller As New Controller.Ledger.OfficeLedgerDataController
        Dim list As IList
        list = controller.GetKijungakuKikans()
        For i As Integer = 0 To list.Count - 1
            Dim codeName As Business.ControlMaster.TO.CodeName = list(i)
            Dim index As Integer = Me.icmb_KijungakuKikan.Items.Add(codeName.GetName)         'コンボボックスの値表示
            Me.icmb_KijungakuKikan.SubItems.Add(index, codeName.GetCode)                     'コンボボックスのコード設定
        Next
        ' Defaults to the first entry, whose period code matches the one GetFoodResidentBaseCost
        ' uses for type codes 1 to 4.
        Me.icmb_KijungakuKikan.SelectedIndex = 0
    End Sub

#End Region

End Class
End Namespace
