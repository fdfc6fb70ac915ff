' Drives a modal editor for the per-user charge and reduction records of one claim month, with a
' grid list on one side and an input panel on the other. The caller hands over the promotion
' object and claim month through the ShowDialog overload, and Load reads both to fill the insurer
' combos and the grid. The right arrow or a double click copies a grid row into the panel and
' locks its key fields, which sets editFlag. The left arrow validates the panel, builds a new
' record, gives it to the promotion object, reloads the grid and resets the panel. Close asks for
' confirmation while an edit is pending, then calls ModifyMonthlyInfo for the month before the
' form closes.
Imports System.Collections
Imports Solratra
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Util

Namespace UI.Promotion

  ''' <summary>
  '''  地域支援事業
  ''' </summary>
  ''' <remarks>負担額対象者の編集フォーム</remarks>
  Public Class RiyousyaFutangakuForm

#Region "メンバー変数"

    '----------------------------------------------------------------------------------------------------
    'メンバー変数
    '----------------------------------------------------------------------------------------------------
    Private promotion As Business.Promotion.IMunicipalityPromotion       ' 介護Promotion
    ''' <summary>
    ''' Claim month passed in by the caller; it titles the form, selects the list to load, and is
    ''' the upper bound for the service month in validation.
    ''' </summary>
    Private claimMonth As String                                         ' 対象の請求月
    ''' <summary>
    ''' True from the moment a grid row is loaded into the panel until it is committed; it switches
    ''' off the duplicate check and triggers the confirmation on close.
    ''' </summary>
    Private editFlag As Boolean = False
    ''' <summary>
    ''' Remarks of the record being edited, kept here because the panel has no control for them, so
    ''' AssembleUserPromotion can carry them back onto the rebuilt record.
    ''' </summary>
    Private remarks As String = ""                                       ' 備考

#End Region

    ''' <summary>
    ''' Stores the promotion object and month before the base ShowDialog runs, because the Load
    ''' handler reads both; on a BusinessException it shows the error and returns None instead of a
    ''' dialog result.
    ''' </summary>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByVal promotion As Business.Promotion.IMunicipalityPromotion, ByVal claimMonth As String) As DialogResult
      Try
        Me.promotion = promotion
        Me.claimMonth = claimMonth
        Return MyBase.ShowDialog(owner)
      Catch ex As BusinessException
        MessageBoxViewer.ShowErrorDialog(ex)
      End Try
      Return Windows.Forms.DialogResult.None
    End Function

    ''' <summary>
    ''' セルダブルクリック時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_RiyousyaList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_RiyousyaList.CellDoubleClick

      ' Double clicks on a column header carry no data row, so they are ignored.
      If e.ColumnHeader Then
        Exit Sub
      End If

      SetEditData(e.Row)

      ' Cancels the grid's own handling of the double click, so the row only moves into the
      ' editor.
      e.Cancel = True

    End Sub

    ''' <summary>
    ''' 閉じるボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Close_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Close.Click

      ' Runs ModifyMonthlyInfo for the claim month each time this button closes the form, whether
      ' or not anything was edited; if it throws, the error is shown and the form stays open.
      Try
        ' A pending edit means a row sits in the panel without being committed; answering No keeps
        ' the form open with the edit intact.
        If editFlag Then
          If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.No Then
            Exit Sub
          End If
        End If

        promotion.ModifyMonthlyInfo(claimMonth)
        Me.Close()
      Catch ex As BusinessException
        MessageBoxViewer.ShowErrorDialog(ex)
      End Try

    End Sub

    ''' <summary>
    ''' ロード時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub RiyousyaFutangakuForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      '------------------------------
      ' タイトル
      '------------------------------
      Me.Text = "負担額対象者の編集 ＜" & DateUtil.ToJapaneseMonth(claimMonth) & "請求分＞"

      ' 保険者コンボに値をセット
      SetComboData()

      ' ユーザー負担額情報の一覧表示
      ShowUserPromotion(promotion.GetUserPromotionList(claimMonth), 0, Nothing)
      ' Controlの初期化
      SetControl()
    End Sub

    ''' <summary>
    ''' 負担額、軽減額合計欄の入力 アクティブ の制御、 フォームの初期化
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControl()

      ' Clears every input and both total labels, so the panel is empty and ready for a new
      ' record.
      ied_Name.Text = String.Empty
      ied_HihokensyaNumber.Text = String.Empty
      icmb_Insurance.SelectedIndex = -1
      idt_ServiceMonth.Text = String.Empty
      lbl_Insurance.Text = String.Empty
      icmb_ClaimInsurance.SelectedIndex = -1
      lbl_ClaimInsurance.Text = String.Empty
      inm_HKKeigenRitsu.Value = 0
      inm_ALUsuallyService.Value = 0
      inm_ALFoodResidenceCost.Value = 0
      inm_ALImprisonedPerson.Value = 0
      inm_ARUsuallyService.Value = 0
      inm_ARFoodResidence.Value = 0
      inm_ARImprisonedPerson.Value = 0
      lbl_ALFtnSum.Text = "0"
      lbl_ARKeigenSum.Text = "0"

      ' Unlocks the key fields that SetEditData locks, so a new record can be typed.
      ied_Name.Enabled = True
      ied_HihokensyaNumber.Enabled = True
      icmb_Insurance.Enabled = True
      icmb_ClaimInsurance.Enabled = True
      idt_ServiceMonth.Enabled = True
      inm_HKKeigenRitsu.Enabled = True

      ' Must come before the claim-insurer handler below, which disables the reduction fields and
      ' rate again while no claim insurer is selected.
      SetEnableControl() ' 食費居住費を入力可能にするかどうかを判定する

      ' Called directly because setting SelectedIndex to -1 raises no change event when it is
      ' already -1, and this call makes the zeroing and disabling of the reduction fields happen
      ' in either case.
      icmb_ClaimInsurance_SelectedIndexChanged(Nothing, New EventArgs())

      ' Row buttons and the grid are usable only when the list has rows; the left arrow for adding
      ' stays enabled either way.
      If (spr_RiyousyaList_Sheet1.RowCount > 0) Then
        btn_RowDelete.Enabled = True
        btn_Right.Enabled = True
        spr_RiyousyaList.Enabled = True
      Else
        btn_RowDelete.Enabled = False
        btn_Right.Enabled = False
        spr_RiyousyaList.Enabled = False
      End If
      btn_Left.Enabled = True
    End Sub

    ''' <summary>
    ''' 利用者負担額情報を一覧へ表示する
    ''' </summary>
    ''' <param name="userPromotionList">一覧に表示する対象リスト</param>
    ''' <remarks></remarks>
    Private Sub ShowUserPromotion(ByVal userPromotionList As IList, ByVal row As Integer, ByVal selectUser As Business.Promotion.TO.UserPromotion)

      ' Layout is suspended during the refill; the Finally block resumes it even on the early Exit
      ' Sub for an empty list.
      Me.SuspendLayout()
      Try
        Try
          Dim data As FarPoint.Win.Spread.Model.ISheetDataModel = spr_RiyousyaList_Sheet1.Models.Data
          ' Clears all rows first, so an empty or missing list leaves an empty grid.
          data.RowCount = 0
          If userPromotionList Is Nothing OrElse userPromotionList.Count = 0 Then
            btn_RowDelete.Enabled = False
            btn_Right.Enabled = False
            Exit Sub
          End If

          ' Layout per row: 0 name, 1 insured number, 2 claim insurer, 3 service month in Japanese
          ' form, 4 charge total, 5 reduction total, 6 the record object itself, which the editor,
          ' validation and delete read back.
          data.RowCount = userPromotionList.Count
          Dim i As Integer
          Dim user As Business.Promotion.TO.UserPromotion
          For i = 0 To userPromotionList.Count - 1
            user = userPromotionList(i)
            ' 利用者氏名
            data.SetValue(i, 0, user.GetUserName)
            ' 被保険者番号
            data.SetValue(i, 1, user.GetInsuredNo)
            ' 請求先保険者
            If user.GetClaimInsuranceNo.Equals(String.Empty) Then
              data.SetValue(i, 2, String.Empty)
            Else
              ' Stored insurer numbers carry two leading characters ahead of the six-character
              ' code shown, e.g. "00123456" displays as "123456"; a value shorter than eight
              ' characters would make Substring throw.
              data.SetValue(i, 2, user.GetClaimInsuranceNo.Substring(2, 6))
            End If
            ' 提供年月
            data.SetValue(i, 3, DateUtil.ToJapaneseMonth(user.GetServiceMonth))
            ' 利用者負担額
            data.SetValue(i, 4, user.GetUserWeightedTotal())
            ' 軽減額
            data.SetValue(i, 5, user.GetAmountReductionTotal())
            ' インスタンス
            data.SetValue(i, 6, user)

            ' Finds the row of the record just saved by matching insurer, insured number and
            ' service month; the last match replaces the row passed in, which only serves as a
            ' fallback.
            If selectUser IsNot Nothing AndAlso user.GetInsuranceNo.Equals(selectUser.GetInsuranceNo) AndAlso _
                user.GetInsuredNo.Equals(selectUser.GetInsuredNo) AndAlso _
                user.GetServiceMonth.Equals(selectUser.GetServiceMonth) Then
              row = i
            End If
          Next

          ' Always true here, as the empty case has already exited.
          If data.RowCount > 0 Then
            SelectRiyousyaRow(row)
          End If
        Catch ex As BusinessException
          MessageBoxViewer.ShowErrorDialog(ex)
        End Try
      Finally
        Me.ResumeLayout()
      End Try

    End Sub

    ''' <summary>
    ''' コンボボックスに項目を追加します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetComboData()
      ' 保険者情報
      Dim controller As New Solratra.Zalvaria.Jigyosyo.Controller.Promotion.PromotionController
      ' Reloaded from a new controller on each call; only Load calls this, so the combos are
      ' filled once.
      Dim insurances As IList
      Dim insurance As Business.Ledger.MInsurance.TO.Insurance

      insurances = controller.GetInsurances

      Dim i As Integer
      Dim index As Integer
      For i = 0 To insurances.Count - 1
        insurance = insurances(i)
        ' Only single insurers (a user's insurer, as the user ledger lists them) go into the insurer
        ' combo, while every insurer goes into the claim-insurer combo. Sub-item 1 holds the
        ' Insurance object read back elsewhere.
        If insurance.GetInsuranceType.Equals(Business.Ledger.MInsurance.TO.Insurance.InsuranceTypes.SingleInsurance) Then
          index = icmb_Insurance.Items.Add(insurance.GetInsuranceNo)
          icmb_Insurance.Items(index).SubItems.Add(insurance)
        End If
        index = icmb_ClaimInsurance.Items.Add(insurance.GetInsuranceNo)
        icmb_ClaimInsurance.Items(index).SubItems.Add(insurance)
      Next

      ' Leaves both combos unselected after filling, so the panel starts empty.
      icmb_Insurance.SelectedIndex = -1
      icmb_ClaimInsurance.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' 編集へ対象のレコードを表示する
    ''' </summary>
    ''' <param name="row">入力行</param>
    ''' <remarks></remarks>
    Private Sub SetEditData(ByVal row As Integer)

      ' Column 6 holds the record object placed there by ShowUserPromotion.
      Dim user As Business.Promotion.TO.UserPromotion = CType(spr_RiyousyaList_Sheet1.Cells(row, 6).Value, Business.Promotion.TO.UserPromotion)

      ied_Name.Text = user.GetUserName
      ied_HihokensyaNumber.Text = user.GetInsuredNo
      icmb_Insurance.SelectedText = user.GetInsuranceNo
      Dim insurance As Business.Ledger.MInsurance.TO.Insurance

      ' Insurer numbers keep two leading characters that the combo codes lack, so the loop below
      ' compares Substring(2, 6) with each combo item's code.
      Dim claimInsuranceNo As String = user.GetInsuranceNo

      ' 保険者コンボの選択
      Dim i As Integer
      For i = 0 To icmb_Insurance.Items.Count - 1
        insurance = icmb_Insurance.Items(i).SubItems(1).Value
        If insurance.GetInsuranceNo().Equals(claimInsuranceNo.Substring(2, 6)) Then
          icmb_Insurance.SelectedIndex = i
          Exit For
        End If
      Next

      ' An empty claim insurer number leaves that combo unselected, and its change handler then
      ' zeroes and disables the reduction fields.
      Dim insurance2 As String = user.GetClaimInsuranceNo()
      If insurance2.Equals(String.Empty) Then
        icmb_ClaimInsurance.SelectedIndex = -1
      Else
        Dim j As Integer
        ' Selecting here raises the change handler while the combo is still enabled, so it shows
        ' the insurer name and enables the rate field before the lines below lock it.
        For j = 0 To icmb_ClaimInsurance.Items.Count - 1
          insurance = icmb_ClaimInsurance.Items(j).SubItems(1).Value
          If insurance.GetInsuranceNo.Equals(insurance2.Substring(2, 6)) Then
            icmb_ClaimInsurance.SelectedIndex = j
            Exit For
          End If
        Next
      End If

      idt_ServiceMonth.Text = DateUtil.ToJapaneseMonth(user.GetServiceMonth)
      inm_ALUsuallyService.Value = user.GetUserWeighted
      inm_ALFoodResidenceCost.Value = user.GetFoodCostUserWeighted
      inm_ALImprisonedPerson.Value = user.GetSpecificUserWeighted

      inm_ARUsuallyService.Value = user.GetAmountReduction
      inm_ARFoodResidence.Value = user.GetFoodCostAmountReduction
      inm_ARImprisonedPerson.Value = user.GetSpecificAmountReduction

      ' The rate is stored as ten times the displayed value: stored 25 shows as 2.5.
      inm_HKKeigenRitsu.Value = user.GetReductionRate / 10

      ' Key fields are locked so an edit can change only the amounts; the record's identity stays
      ' as loaded.
      ied_Name.Enabled = False
      ied_HihokensyaNumber.Enabled = False
      icmb_Insurance.Enabled = False
      icmb_ClaimInsurance.Enabled = False
      idt_ServiceMonth.Enabled = False
      inm_HKKeigenRitsu.Enabled = False

      ' The list and row buttons are locked until the edit is committed with the left arrow, so a
      ' second row cannot be loaded over a pending one.
      spr_RiyousyaList.Enabled = False
      btn_RowDelete.Enabled = False
      btn_Right.Enabled = False
      ' SetEnableControl enables the reduction fields according to service kind, so they are
      ' disabled again below when no claim insurer is set.
      SetEnableControl()

      If icmb_ClaimInsurance.SelectedItem Is Nothing Then
        inm_ARUsuallyService.Enabled = False
        inm_ARFoodResidence.Enabled = False
        inm_ARImprisonedPerson.Enabled = False
      End If

      ' 備考を保持する
      remarks = user.GetRemarks
      editFlag = True
    End Sub

    ''' <summary>
    ''' バックカラーをすべて白にする（有効なコントロール、エラーの場合の解除）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControlBackColor()

      ' Resets only enabled controls, clearing pink error marks from an earlier failed check;
      ' disabled controls keep their color.
      If ied_Name.Enabled Then ied_Name.BackColor = Color.White
      If ied_HihokensyaNumber.Enabled Then ied_HihokensyaNumber.BackColor = Color.White
      If icmb_Insurance.Enabled Then icmb_Insurance.BackColor = Color.White
      If idt_ServiceMonth.Enabled Then idt_ServiceMonth.BackColor = Color.White
      If inm_ARUsuallyService.Enabled Then inm_ARUsuallyService.BackColor = Color.White
      If inm_ARFoodResidence.Enabled Then inm_ARFoodResidence.BackColor = Color.White
      If inm_ARImprisonedPerson.Enabled Then inm_ARImprisonedPerson.BackColor = Color.White
      If inm_ALUsuallyService.Enabled Then inm_ALUsuallyService.BackColor = Color.White
      If inm_ALFoodResidenceCost.Enabled Then inm_ALFoodResidenceCost.BackColor = Color.White
      If inm_ALImprisonedPerson.Enabled Then inm_ALImprisonedPerson.BackColor = Color.White

    End Sub

    ''' <summary>
    ''' 入力チェック
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckInputData()

      ' Each check below throws InvalidDataException on the first failure, so at most one control
      ' ends pink; the left-arrow handler shows the message and focuses that control.
      SetControlBackColor()

      ' 利用者名
      UIDataValidator.CheckRequire(ied_Name)
      ' 被保険者番号
      UIDataValidator.CheckRequire(ied_HihokensyaNumber)
      ' 保険者
      UIDataValidator.CheckRequire(icmb_Insurance)
      ' 提供年月
      UIDataValidator.CheckRequire(idt_ServiceMonth)

      '===================================
      ' 被保険者番号チェック
      '===================================
      UIDataValidator.CheckContainHalfSpace(ied_HihokensyaNumber)
      ' The length check runs before the loop, which indexes characters 0 to 9 and needs exactly
      ' ten.
      If ied_HihokensyaNumber.Text.Length <> 10 Then
        ied_HihokensyaNumber.BackColor = Color.Pink
        Throw New InvalidDataException("W016", ied_HihokensyaNumber)
      Else
        ied_HihokensyaNumber.BackColor = Color.White
      End If

      ied_HihokensyaNumber.BackColor = Color.White
      Dim i As Integer
      Dim oneChar As Char

      For i = 0 To 9 ' 被保険者番号の１０桁数字のチェック
        oneChar = ied_HihokensyaNumber.Text.ToCharArray()(i)
        ' Only the first character may be the letter H; every other position must be a digit, so
        ' "H123456789" passes and "1234A67890" fails with N135.
        If i = 0 AndAlso Not Char.IsDigit(oneChar) AndAlso Not oneChar.Equals("H"c) Then
          ied_HihokensyaNumber.BackColor = Color.Pink
          Throw New InvalidDataException("N017", ied_HihokensyaNumber)
        ElseIf i <> 0 AndAlso Not Char.IsDigit(oneChar) Then
          ied_HihokensyaNumber.BackColor = Color.Pink
          Throw New InvalidDataException("N135", ied_HihokensyaNumber)
        End If
      Next

      '===================================
      ' 日付チェック
      '===================================
      UIDataValidator.ChackDayOfMinYearsFormer(idt_ServiceMonth)
      ' Compared as strings, so the claim month and converted service month must share the same
      ' fixed-width form; a service month after the claim month is rejected, with the claim month
      ' passed to the message.
      If claimMonth < DateUtil.ToDominicalMonth(idt_ServiceMonth.Text) Then
        Dim errParam(0) As String
        errParam(0) = DateUtil.ToJapaneseMonth(claimMonth)
        idt_ServiceMonth.BackColor = Color.Pink
        Throw New InvalidDataException("N097", errParam, idt_ServiceMonth)
      Else
        idt_ServiceMonth.BackColor = Color.White
      End If

      '===================================
      ' ２重登録チェック　新規時のみ
      '===================================
      If editFlag = False Then
        ' Only new entries are checked, because a row being edited would match itself; a clash on
        ' insured number, insurer code and service month rejects the entry.
        Dim user As Business.Promotion.TO.UserPromotion
        Dim row As Integer
        For row = 0 To spr_RiyousyaList_Sheet1.RowCount - 1
          user = CType(spr_RiyousyaList_Sheet1.Cells(row, 6).Value, Business.Promotion.TO.UserPromotion)
          If user.GetInsuredNo.Equals(ied_HihokensyaNumber.Text) AndAlso _
              user.GetInsuranceNo.Substring(2, 6).Equals(icmb_Insurance.Text) AndAlso _
              user.GetServiceMonth.Equals(DateUtil.ToDominicalMonth(idt_ServiceMonth.Text)) Then
            ied_HihokensyaNumber.BackColor = Color.Pink
            Throw New InvalidDataException("N096", ied_HihokensyaNumber)
          Else
            ied_HihokensyaNumber.BackColor = Color.White
          End If
        Next
      End If

      '===================================
      ' 整合性不一致時
      '===================================
      UIDataValidator.CheckLowerThan(inm_ARUsuallyService, inm_ALUsuallyService, "W035")
      ' Each reduction field is checked against its matching charge field with CheckLowerThan, one
      ' pair per category.
      UIDataValidator.CheckLowerThan(inm_ARFoodResidence, inm_ALFoodResidenceCost, "W035")
      UIDataValidator.CheckLowerThan(inm_ARImprisonedPerson, inm_ALImprisonedPerson, "W035")

      Dim total As Int64
      ' When a claim insurer is chosen, the three reductions must total at least 1: 0 + 0 + 0 is
      ' rejected with N101, while 0 + 1 + 0 passes.
      If icmb_ClaimInsurance.SelectedIndex >= 0 Then
        total = Convert.ToInt64(inm_ARUsuallyService.Value) + Convert.ToInt64(inm_ARFoodResidence.Value) + Convert.ToInt64(inm_ARImprisonedPerson.Value)
        If total < 1 Then

          ' Marks pink only the reduction fields whose category is open for input under the
          ' current service kind.
          If inm_ALFoodResidenceCost.Enabled Then
            inm_ARFoodResidence.BackColor = Color.Pink
          End If
          If inm_ALImprisonedPerson.Enabled Then
            inm_ARImprisonedPerson.BackColor = Color.Pink
          End If
          Throw New InvalidDataException("N101", inm_ARUsuallyService)
        End If
      End If

    End Sub

    ''' <summary>
    ''' 食費居住費を入力可能にするかどうかを判定する
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEnableControl()

      ' 「介護保険施設」以外なら、テキストを灰色にする。
      If promotion.GetServiceKind.CanSetFoodResidentCost Then
        ' The service kind allows food and residence costs, so all six amount fields are open.
        inm_ALUsuallyService.Enabled = True
        inm_ARUsuallyService.Enabled = True
        inm_ALFoodResidenceCost.Enabled = True
        inm_ARFoodResidence.Enabled = True
        inm_ALImprisonedPerson.Enabled = True
        inm_ARImprisonedPerson.Enabled = True
      Else
        Select Case promotion.GetServiceKind.GetServiceKindCode
          ' For the listed service-kind codes, the usual and food/residence fields open and the
          ' specified-resident fields close; any other code leaves only the usual-service pair
          ' open.
          Case "15", "65", "72", "74", "73", "75", "77", "68", "79", "69"
            inm_ALUsuallyService.Enabled = True
            inm_ARUsuallyService.Enabled = True
            inm_ALFoodResidenceCost.Enabled = True
            inm_ARFoodResidence.Enabled = True
            inm_ALImprisonedPerson.Enabled = False
            inm_ARImprisonedPerson.Enabled = False
          Case Else
            inm_ALUsuallyService.Enabled = True
            inm_ARUsuallyService.Enabled = True
            inm_ALFoodResidenceCost.Enabled = False
            inm_ARFoodResidence.Enabled = False
            inm_ALImprisonedPerson.Enabled = False
            inm_ARImprisonedPerson.Enabled = False
        End Select
      End If

    End Sub

    ''' <summary>
    ''' 利用者負担額情報
    ''' </summary>
    ''' <returns>利用者負担額情報</returns>
    ''' <remarks></remarks>
    Private Function AssembleUserPromotion() As Business.Promotion.TO.UserPromotion

      ' Builds a new record from the panel each time, never changing the grid's object; it relies
      ' on CheckInputData having passed first, as the insurer combo must have a selection.
      Dim user As New Business.Promotion.TO.UserPromotion

      '被保険者番号
      user.SetInsuredNo(ied_HihokensyaNumber.Text)
      ' 保険者
      user.SetInsuranceNo("00" & DirectCast(icmb_Insurance.SelectedItem.SubItems(1).Value, Business.Ledger.MInsurance.TO.Insurance).GetInsuranceNo)
      ' 請求月
      user.SetCalcMonth(claimMonth)
      ' サービス提供月
      user.SetServiceMonth(DateUtil.ToDominicalMonth(idt_ServiceMonth.Text))
      ' The two leading characters removed for display are added back as "00", so a combo code
      ' "123456" is stored as "00123456"; the claim insurer is set only when one is selected.
      If Not icmb_ClaimInsurance.Text = "" Then
        user.SetClaimInsuranceNo("00" & DirectCast(icmb_ClaimInsurance.SelectedItem.SubItems(1).Value, Business.Ledger.MInsurance.TO.Insurance).GetInsuranceNo)
      End If
      ' 通常サービス（合計）
      user.SetUserWeighted(Convert.ToInt64(inm_ALUsuallyService.Value))
      ' 　軽減額 
      user.SetAmountReduction(Convert.ToInt64(inm_ARUsuallyService.Value))
      '　食費・居住費（合計）
      user.SetFoodCostUserWeighted(Convert.ToInt64(inm_ALFoodResidenceCost.Value))
      '　軽減額 
      user.SetFoodCostAmountReduction(Convert.ToInt64(inm_ARFoodResidence.Value))
      '　特定入所者
      user.SetSpecificUserWeighted(Convert.ToInt64(inm_ALImprisonedPerson.Value))
      '　軽減額 
      user.SetSpecificAmountReduction(Convert.ToInt64(inm_ARImprisonedPerson.Value))
      ' 軽減率
      user.SetReductionRate(CInt(Convert.ToSingle(inm_HKKeigenRitsu.Value) * 10))
      ' 利用者名
      user.SetUserName(ied_Name.Text)
      ' 備考
      user.SetRemarks(remarks)
      ' The rate is scaled back by ten and rounded by CInt: 2.5 in the field is stored as 25.
      Return user
    End Function

    ''' <summary>
    ''' 右矢印ボタン押下時の処理（選択行を編集欄へ表示）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click

      ' Loads the grid's active row into the panel when the list is not empty.
      If spr_RiyousyaList_Sheet1.RowCount < 1 Then
        Exit Sub
      End If

      SetEditData(spr_RiyousyaList_Sheet1.ActiveRowIndex)

    End Sub

    ''' <summary>
    ''' 左矢印ボタン押下時の処理（編集内容を一覧へ登録）
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Left_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Left.Click
      Try

        ' 入力チェック
        CheckInputData()

        ' ユーザー情報のインスタンスを生成
        Dim user As Business.Promotion.TO.UserPromotion = AssembleUserPromotion()

        ' Called for both new and edited records; the grid is then rebuilt from the promotion
        ' object's own list instead of being patched in place.
        promotion.AddUserPromotion(user)

        ' The active row is read before ShowUserPromotion rebuilds the grid; it is only a
        ' fallback, because the row matching the saved record takes precedence.
        Dim row As Integer = 0
        If editFlag Then
          row = spr_RiyousyaList_Sheet1.ActiveRowIndex
        End If

        ShowUserPromotion(promotion.GetUserPromotionList(claimMonth), row, user)

        ' Clearing the edit state before SetControl leaves the panel ready for a new record and
        ' turns the duplicate check back on.
        remarks = String.Empty
        editFlag = False
        SetControl()

        ' Scrolls the grid so the reselected row is visible.
        spr_RiyousyaList.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

      Catch iex As InvalidDataException    ' 入力チェック・エラー

        ' A validation failure keeps the panel contents and edit state, so the user can correct
        ' the input and press the arrow again.
        MessageBoxViewer.ShowDialog(iex.GetCode, iex.GetParams)
        If iex.GetControl IsNot Nothing Then
          iex.GetControl.Focus()
        End If
      Catch ex As BusinessException       ' アプリケーション・エラー
        MessageBoxViewer.ShowErrorDialog(ex)
      End Try

    End Sub

    ''' <summary>
    ''' 行削除ボタン押下時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_RowDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_RowDelete.Click

      ' Deletes the record of the active row, then reloads the list and selects row 0; this button
      ' is disabled while an edit is pending.
      If spr_RiyousyaList_Sheet1.RowCount < 1 Then
        Exit Sub
      End If

      Try
        promotion.RemoveUserPromotion(CType(spr_RiyousyaList_Sheet1.Cells(spr_RiyousyaList_Sheet1.ActiveRowIndex, 6).Value, Business.Promotion.TO.UserPromotion))
        ShowUserPromotion(promotion.GetUserPromotionList(claimMonth), 0, Nothing)
      Catch ex As BusinessException
        MessageBoxViewer.ShowErrorDialog(ex)
      End Try

    End Sub

    ''' <summary>
    ''' 全ての数値欄でマイナスをキーインさせない
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_Number_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_ALFoodResidenceCost.KeyPress, inm_ALUsuallyService.KeyPress, inm_ARUsuallyService.KeyPress, inm_HKKeigenRitsu.KeyPress, inm_ARFoodResidence.KeyPress, inm_ALImprisonedPerson.KeyPress, inm_ARImprisonedPerson.KeyPress
      ' Only a typed minus key is suppressed; other keys pass through to the control.
      Select Case e.KeyChar.ToString
        Case "-"
          e.Handled = True
        Case Else
      End Select

    End Sub

    ''' <summary>
    ''' 負担額の合計欄の表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_UserWeighted_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_ALUsuallyService.ValueChanged, inm_ALFoodResidenceCost.ValueChanged, inm_ALImprisonedPerson.ValueChanged
      ' Recomputes the charge total from all three fields whenever one changes; the format adds
      ' group separators, e.g. 1234567 shows as "1,234,567" and 0 as "0".
      lbl_ALFtnSum.Text = (Convert.ToInt64(inm_ALUsuallyService.Value) + Convert.ToInt64(inm_ALFoodResidenceCost.Value) + Convert.ToInt64(inm_ALImprisonedPerson.Value)).ToString("###,###,##0")
    End Sub

    ''' <summary>
    ''' 軽減額の合計欄の表示
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub inm_AmountReduction_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_ARUsuallyService.ValueChanged, inm_ARFoodResidence.ValueChanged, inm_ARImprisonedPerson.ValueChanged
      ' Same calculation for the three reduction fields, shown in the reduction total label.
      lbl_ARKeigenSum.Text = (Convert.ToInt64(inm_ARUsuallyService.Value) + Convert.ToInt64(inm_ARFoodResidence.Value) + Convert.ToInt64(inm_ARImprisonedPerson.Value)).ToString("###,###,##0")
    End Sub

    ''' <summary>
    ''' 保険者コンボボックスの関連保険者名表示処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Insurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Insurance.SelectedIndexChanged
      ' Shows the selected insurer's name, or clears the label when nothing is selected.
      If icmb_Insurance.SelectedItem Is Nothing Then
        lbl_Insurance.Text = String.Empty
        Exit Sub
      End If
      lbl_Insurance.Text = CType(icmb_Insurance.SelectedItem.SubItems(1).Value, Business.Ledger.MInsurance.TO.Insurance).GetInsuranceName
    End Sub

    ''' <summary>
    ''' 請求先保険者コンボボックスの関連保険者名表示処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_ClaimInsurance_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_ClaimInsurance.SelectedIndexChanged
      ' With no claim insurer, the reductions and rate are zeroed and locked, since validation and
      ' assembly treat them as applying only to a claim insurer.
      If icmb_ClaimInsurance.SelectedItem Is Nothing Then
        lbl_ClaimInsurance.Text = String.Empty
        inm_ARUsuallyService.Value = 0
        inm_ARFoodResidence.Value = 0
        inm_ARImprisonedPerson.Value = 0
        inm_HKKeigenRitsu.Value = 0
        inm_ARUsuallyService.Enabled = False
        inm_ARFoodResidence.Enabled = False
        inm_ARImprisonedPerson.Enabled = False
        inm_HKKeigenRitsu.Enabled = False
      Else
        lbl_ClaimInsurance.Text = CType(icmb_ClaimInsurance.SelectedItem.SubItems(1).Value, Business.Ledger.MInsurance.TO.Insurance).GetInsuranceName
        ' The rate is unlocked only while the combo itself is editable, so loading an edit row
        ' does not leave the rate open once the combo is locked.
        If icmb_ClaimInsurance.Enabled Then
          inm_HKKeigenRitsu.Enabled = True
        End If
        SetEnableControl()
      End If

    End Sub

    ''' <summary>
    ''' 保険者コンボボックスのキー操作
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_ClaimInsurance_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles icmb_ClaimInsurance.KeyDown

      ' Delete clears the claim insurer, which through the change handler zeroes and locks the
      ' reduction fields.
      If e.KeyCode = Windows.Forms.Keys.Delete Then
        icmb_ClaimInsurance.SelectedIndex = -1
      End If
    End Sub

    ''' <summary>
    ''' 対象の行を選択する
    ''' </summary>
    ''' <param name="rowIndex">行数</param>
    ''' <remarks></remarks>
    Private Sub SelectRiyousyaRow(ByVal rowIndex As Integer)
      ' Makes the given row active and selects its seven columns, 0 through 6, including the
      ' column that holds the record object.
      spr_RiyousyaList_Sheet1.ClearSelection()
      spr_RiyousyaList_Sheet1.ActiveRowIndex = rowIndex

      spr_RiyousyaList_Sheet1.AddSelection(rowIndex, 0, 1, 7)

    End Sub

    ''' <summary>
    ''' Checks the characters of the name field with UIDataValidator when focus leaves it.
    ''' </summary>
    Private Sub ied_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ied_Name.Leave
      ' 利用者名　ｲﾝｻｰﾄ制御
      UIDataValidator.CheckUnicodeCharacterInclude(sender)

    End Sub

  End Class
End Namespace
