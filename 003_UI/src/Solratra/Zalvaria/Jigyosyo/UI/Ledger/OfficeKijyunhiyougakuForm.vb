' Lets the user edit an office service's five food and residence cost amounts and compares each
' one against a base cost table. ShowDialog stores the service, kind and type code, then fills the
' editable fields and the read-only base fields. On confirm, CheckFoodResidentCost flags amounts
' above their base and asks the user whether to continue. Only after that passes does
' AssembleOfficeService write the values back into the same OfficeService object. Cancel clears
' the fields and leaves the service unchanged.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.UI

Namespace Solratra.Zalvaria.Jigyosyo.UI.Ledger
''' <summary>
''' 基準費用額設定フォーム
''' </summary>
Public Class OfficeKijyunhiyougakuForm

    '事業所サービス
    Private officeService As OfficeService
    'サービス種類
    Private serviceKind As ServiceKind
    '介護給付費対象単位数を計算するためのサービス種類コード
    Private serviceTypeCode As String

    ''' <summary>
    ''' フォームを表示する 
    ''' </summary>
    ''' <param name="owner">親フォーム</param>
    ''' <param name="officeService">事業所サービス</param>
    ''' <param name="serviceType">サービス種類</param>
    ''' <returns>ダイアログ結果</returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, _
                                ByVal officeService As OfficeService, _
                                ByVal serviceKind As ServiceKind, _
                                ByVal serviceType As CodeName, _
                                ByVal newflag As Boolean) As DialogResult
        Me.ActiveControl = Me.inm_Syokuhigaku

        ' These three fields must be set before SetSyokuhiKyojuhiData runs, because the base-cost
        ' lookup reads serviceKind and serviceTypeCode.
        Me.officeService = officeService
        Me.serviceKind = serviceKind
        Me.serviceTypeCode = serviceType.GetCode()

        ' Clears any pink highlight left from a rejected confirm in an earlier showing of this
        ' form.
        Me.SetAllBackgroundColor(Color.White)
        Me.SetSyokuhiKyojuhiData(newflag, Me.officeService.GetHasFoodResidentCost())

        Return MyBase.ShowDialog(owner)

    End Function

    ''' <summary>
    ''' キャンセルをクリックした時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント種類</param>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        ' The service object is not touched here, so any values typed in are simply discarded.
        Me.ClearControlData()
        Me.Close()
    End Sub

    ''' <summary>
    ''' 確定をクリックした時の処理
    ''' </summary>
    ''' <param name="sender">イベント発生元オブジェクト</param>
    ''' <param name="e">イベント種類</param>
    Private Sub btn_Kakutei_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            ' Resets the highlights first, so only the fields that fail this attempt end up pink.
            Me.SetAllBackgroundColor(Color.White)
            ' Runs before AssembleOfficeService, so a rejected check throws before officeService
            ' is changed and the form stays open.
            Me.CheckFoodResidentCost()
            Me.AssembleOfficeService()
            Me.Close()
        Catch ex As InvalidDataException
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' フォームの全てのコントロールの背景色を変更する
    ''' </summary>
    ''' <param name="color">色</param>
    Private Sub SetAllBackgroundColor(ByVal color As Color)

        Me.inm_Syokuhigaku.BackColor = color
        Me.inm_UnitKoshitsugaku.BackColor = color
        Me.inm_UnitJunKoshitsugaku.BackColor = color
        Me.inm_JuuraigataKoshitsugaku.BackColor = color
        Me.inm_Tasyoshitsugaku.BackColor = color

    End Sub

    ''' <summary>
    ''' 事業所サービスの食費・居住費データをセットする
    ''' </summary>
    ''' <param name="newflag">新規フラグ</param>
    ''' <param name="hasFoodResidentCost">食費・居住費データを持っていればtrue、持っていなければfalse</param>
    Private Sub SetSyokuhiKyojuhiData(ByVal newflag As Boolean, ByVal hasFoodResidentCost As Boolean)

        ' For a new entry, the hasFoodResidentCost flag decides between the service's stored
        ' amounts and the base table. For an existing entry, the stored amounts are always used.
        If newflag = True Then
            If hasFoodResidentCost = True Then
                Me.SetSyokuhiKyojuhiRealDefaultData(True)
            Else
                Me.SetSyokuhiKyojuhiRealDefaultData(False)
            End If
        Else
            Me.SetSyokuhiKyojuhiRealData(Me.officeService)
        End If

        ' The base fields are filled in every case, because CheckFoodResidentCost compares against
        ' them.
        Me.SetSyokuhiKyojuhiBaseData()

    End Sub

    ''' <summary>
    ''' 実データをセットする
    ''' </summary>
    ''' <param name="officeService">事業所サービス</param>
    Private Sub SetSyokuhiKyojuhiRealData(ByVal officeService As OfficeService)

        Dim foodResidentCost As OfficeServiceFoodResidentBaseCost = officeService.GetFoodResidentCost()
        Me.inm_Syokuhigaku.Value = foodResidentCost.GetFoodCost()
        Me.inm_UnitKoshitsugaku.Value = foodResidentCost.GetUnitPrivateRoomCost()
        Me.inm_UnitJunKoshitsugaku.Value = foodResidentCost.GetUnitSemiPrivateRoomCost()
        Me.inm_JuuraigataKoshitsugaku.Value = foodResidentCost.GetPrivateRoomCost()
        Me.inm_Tasyoshitsugaku.Value = foodResidentCost.GetLargeRoomCost()

    End Sub

    ''' <summary>
    ''' 食費・居住費の実データデフォルト値をセットする
    ''' </summary>
    ''' <param name="hasFoodResidentCost">食費・居住費の基準費用額を持っていればtrue、持っていなければfalse</param>
    Private Sub SetSyokuhiKyojuhiRealDefaultData(ByVal hasFoodResidentCost As Boolean)

        ' Blank fields are not possible on this path: every field gets a value from either the
        ' stored costs or the base table.
        Dim olc As New Solratra.Zalvaria.Jigyosyo.Controller.Ledger.OfficeLedgerDataController

        Dim foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = Me.GetFoodResidentBaseCost(Me.serviceKind.GetServiceKindCode(), Me.serviceTypeCode)
        Dim foodResidentCost As OfficeServiceFoodResidentBaseCost = Me.officeService.GetFoodResidentCost()

        If hasFoodResidentCost = True Then
            Me.inm_Syokuhigaku.Value = foodResidentCost.GetFoodCost()
            Me.inm_UnitKoshitsugaku.Value = foodResidentCost.GetUnitPrivateRoomCost()
            Me.inm_UnitJunKoshitsugaku.Value = foodResidentCost.GetUnitSemiPrivateRoomCost()
            Me.inm_JuuraigataKoshitsugaku.Value = foodResidentCost.GetPrivateRoomCost()
            Me.inm_Tasyoshitsugaku.Value = foodResidentCost.GetLargeRoomCost()
        Else
            Me.inm_Syokuhigaku.Value = foodResidentBaseCost.GetFoodCost()
            Me.inm_UnitKoshitsugaku.Value = foodResidentBaseCost.GetUnitPrivateRoomCost()
            Me.inm_UnitJunKoshitsugaku.Value = foodResidentBaseCost.GetUnitSemiPrivateRoomCost()
            Me.inm_JuuraigataKoshitsugaku.Value = foodResidentBaseCost.GetPrivateRoomCost()
            Me.inm_Tasyoshitsugaku.Value = foodResidentBaseCost.GetLargeRoomCost()
        End If

    End Sub

    ''' <summary>
    ''' 食費・居住費の基準費用額データをセットする
    ''' </summary>
    Private Sub SetSyokuhiKyojuhiBaseData()

        Dim foodResidentBaseCost As OfficeServiceFoodResidentBaseCost = Me.GetFoodResidentBaseCost(Me.serviceKind.GetServiceKindCode(), Me.serviceTypeCode)

        Me.inm_SyokuhiKijungaku.Value = foodResidentBaseCost.GetFoodCost()
        Me.inm_UnitKoshitsuKijungaku.Value = foodResidentBaseCost.GetUnitPrivateRoomCost()
        Me.inm_UnitJunKoshitsuKijungaku.Value = foodResidentBaseCost.GetUnitSemiPrivateRoomCost()
        Me.inm_JuuraigataKoshitsuKijungaku.Value = foodResidentBaseCost.GetPrivateRoomCost()
        Me.inm_TasyoshitsuKijungaku.Value = foodResidentBaseCost.GetLargeRoomCost()

    End Sub

    ''' <summary>
    ''' 指定されたサービス種類コードに対応した、食費・居住費の基準費用額を返す
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <param name="serviceTypeCode">サービス種類コード</param>
    ''' <returns>食費・居住費の基準費用額</returns>
    Private Function GetFoodResidentBaseCost(ByVal serviceKindCode As String, ByVal serviceTypeCode As String) As OfficeServiceFoodResidentBaseCost

        ' Only codes "1" to "4" are listed, and each maps to the same value. Any other type code
        ' reaches the controller with this initial value unchanged.
        Dim resultSyubetu As String = ""

        Select Case serviceTypeCode
            Case "1"
                resultSyubetu = "99999999"
            Case "2"
                resultSyubetu = "99999999"
            Case "3"
                resultSyubetu = "99999999"
            Case "4"
                resultSyubetu = "99999999"
        End Select

        Dim olc As New Solratra.Zalvaria.Jigyosyo.Controller.Ledger.OfficeLedgerDataController
        ' serviceKindCode is passed straight through, and only the type code is translated.
        Return olc.GetFoodResidentBaseCost(serviceKindCode, resultSyubetu)

    End Function

    ''' <summary>
    ''' 食費・居住費の料金をチェックする
    ''' </summary>
    Private Sub CheckFoodResidentCost()

        ' Collects the editable fields whose amount exceeds the matching base amount, in on-screen
        ' order, so index 0 is the first one to focus.
        Dim ctrlList As IList = New ArrayList(7)

        ' CInt(Nothing) yields 0, so a blank field counts as 0. For example, food 1500 against
        ' base 1400 is added to the list, while a blank food field against base 1400 compares 0 >
        ' 1400 and is not added.
        If CInt(IIf(Me.inm_Syokuhigaku.Text = "", Nothing, Me.inm_Syokuhigaku.Value)) > CInt(IIf(Me.inm_SyokuhiKijungaku.Text = "", Nothing, Me.inm_SyokuhiKijungaku.Value)) Then ctrlList.Add(Me.inm_Syokuhigaku)
        If CInt(IIf(Me.inm_UnitKoshitsugaku.Text = "", Nothing, Me.inm_UnitKoshitsugaku.Value)) > CInt(IIf(Me.inm_UnitKoshitsuKijungaku.Text = "", Nothing, Me.inm_UnitKoshitsuKijungaku.Value)) Then ctrlList.Add(Me.inm_UnitKoshitsugaku)
        If CInt(IIf(Me.inm_UnitJunKoshitsugaku.Text = "", Nothing, Me.inm_UnitJunKoshitsugaku.Value)) > CInt(IIf(Me.inm_UnitJunKoshitsuKijungaku.Text = "", Nothing, Me.inm_UnitJunKoshitsuKijungaku.Value)) Then ctrlList.Add(Me.inm_UnitJunKoshitsugaku)
        If CInt(IIf(Me.inm_JuuraigataKoshitsugaku.Text = "", Nothing, Me.inm_JuuraigataKoshitsugaku.Value)) > CInt(IIf(Me.inm_JuuraigataKoshitsuKijungaku.Text = "", Nothing, Me.inm_JuuraigataKoshitsuKijungaku.Value)) Then ctrlList.Add(Me.inm_JuuraigataKoshitsugaku)
        If CInt(IIf(Me.inm_Tasyoshitsugaku.Text = "", Nothing, Me.inm_Tasyoshitsugaku.Value)) > CInt(IIf(Me.inm_TasyoshitsuKijungaku.Text = "", Nothing, Me.inm_TasyoshitsuKijungaku.Value)) Then ctrlList.Add(Me.inm_Tasyoshitsugaku)

        If ctrlList.Count > 0 Then
            ' Answering anything other than No, such as Yes, accepts the amounts above base and
            ' lets the confirm go on.
            If MessageBoxViewer.ShowDialog("W065") = System.Windows.Forms.DialogResult.No Then
                For Each ctrl As Control In ctrlList
                    ctrl.BackColor = Color.Pink
                Next
                CType(ctrlList(0), Control).Focus()
                ' The empty-message exception only serves to stop btn_Kakutei_Click before it
                ' saves and closes.
                Throw New InvalidDataException("")
            End If
        End If

    End Sub

    ''' <summary>
    ''' 事業所サービスの食費・居住費データをフォームから取得し、更新する
    ''' </summary>
    Private Sub AssembleOfficeService()

        ' Works on the object returned by GetFoodResidentCost and then sets it back, so the
        ' caller's OfficeService sees the new values.
        Dim foodResidentCost As OfficeServiceFoodResidentBaseCost = Me.officeService.GetFoodResidentCost()

        ' A blank field is stored as 0, and a value outside the Short range throws
        ' OverflowException, which the confirm handler shows as an error.
        foodResidentCost.SetFoodCost(CShort(IIf(Me.inm_Syokuhigaku.Text = "", Nothing, Me.inm_Syokuhigaku.Value)))
        foodResidentCost.SetUnitPrivateRoomCost(CShort(IIf(Me.inm_UnitKoshitsugaku.Text = "", Nothing, Me.inm_UnitKoshitsugaku.Value)))
        foodResidentCost.SetUnitSemiPrivateRoomCost(CShort(IIf(Me.inm_UnitJunKoshitsugaku.Text = "", Nothing, Me.inm_UnitJunKoshitsugaku.Value)))
        foodResidentCost.SetPrivateRoomCost(CShort(IIf(Me.inm_JuuraigataKoshitsugaku.Text = "", Nothing, Me.inm_JuuraigataKoshitsugaku.Value)))
        foodResidentCost.SetLargeRoomCost(CShort(IIf(Me.inm_Tasyoshitsugaku.Text = "", Nothing, Me.inm_Tasyoshitsugaku.Value)))
        ' These three amounts are reset to 0 on every confirm, whatever they held before.
        foodResidentCost.SetHiyou_shin1(0)
        foodResidentCost.SetHiyou_shin2(0)
        foodResidentCost.SetHiyou_shin3(0)

        Me.officeService.SetFoodResidentCost(foodResidentCost)
        ' After this, a later ShowDialog with newflag True loads these saved amounts instead of
        ' the base table.
        Me.officeService.SetHasFoodResidentCost(True)

    End Sub

    ''' <summary>
    ''' コントロールのデータを消去する
    ''' </summary>
    Private Sub ClearControlData()
        ' Only the editable fields are cleared. The base fields keep their values until the next
        ' ShowDialog refills them.
        Me.inm_Syokuhigaku.Text = String.Empty
        Me.inm_UnitKoshitsugaku.Text = String.Empty
        Me.inm_UnitJunKoshitsugaku.Text = String.Empty
        Me.inm_JuuraigataKoshitsugaku.Text = String.Empty
        Me.inm_Tasyoshitsugaku.Text = String.Empty

        Me.SetAllBackgroundColor(Color.White)
    End Sub

    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Applies the shared Unicode character check to whichever control raised the event.
        UIDataValidator.CheckUnicodeCharacterInclude(sender)
    End Sub

End Class
End Namespace
