' Moves the recuperation and acute-exacerbation totals between the invoice object held in
' styleInvoice and the form's input fields, and keeps the form's public-expense columns and paging
' buttons consistent with that data. SetDisplayHeader runs first in effect: it labels each of the
' three public-expense slots as "法：" plus the law number and disables slots that have no law
' number or whose service is not urgent. The five item TextChanged handlers, GetExpenseTotal and
' SetDisplayHeader's own 12/54 check all compare against that label text, so the labels must be
' set before the handlers fire. SetRecuperationEmergency reads the fields back into styleInvoice,
' and SetSyukeiData writes them out again. Paging and mode state come from the shared currentIndex
' and currentMode fields.
Imports Business.Common.ApplicationConst
Imports Business.Common.ResourceText
Imports Business.Invoice.BI
Imports Business.Invoice.TO
Imports Business.Master
Imports Business.Master.BI

Imports UI.Common

Imports Util
Imports Util.CheckDigitUtil
Imports Util.DateFormatUtil
Imports Util.StringUtil

Namespace UI.Invoice
    Partial Public Class KinkyuForm

#Region "Privateイベントハンドラ"

        ''' <summary>
        ''' 特定入居対象の保険が１つであるか調べる
        ''' </summary>
        ''' <returns>True:特定入居対象の保険が1つのみ / False:特定入居対象の保険が1つではない</returns>
        ''' <remarks></remarks>
        Private Function IsOnlyLifePublicExpense() As Boolean
            ' Only users flagged IsLifeInsurance can qualify; for any other user the count is
            ' skipped and the result is False.
            If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                Dim tokuteiNyutakuInsuranceCount As Integer = 0
                ' Checks every public-expense slot up to PublicExpenseMaxCount, not only the three
                ' slots shown on this form. GetLawNo must return a non-null string for each slot,
                ' because Equals is called on the result.
                For publicExpenseIndex As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    ' Only law numbers "12" and "54" count. The match is exact string equality, so
                    ' a value with padding or a prefix would not count.
                    If styleInvoice.GetBasicInfo.GetLawNo(publicExpenseIndex).Equals("12") OrElse _
                        styleInvoice.GetBasicInfo.GetLawNo(publicExpenseIndex).Equals("54") Then
                        tokuteiNyutakuInsuranceCount += 1
                    End If
                Next
                ' For example, law numbers "44", "12" and "" give a count of 1 and True. Law
                ' numbers "12" and "54" give a count of 2 and False, the case
                ' IsDoubleLifePublicExpense reports instead.
                If tokuteiNyutakuInsuranceCount = 1 Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' 特定入居対象の保険が2つ以上であるか調べる
        ''' </summary>
        ''' <returns>True:特定入居対象の保険が2つ以上</returns>
        ''' <remarks></remarks>
        Private Function IsDoubleLifePublicExpense() As Boolean
            ' Same counting rule as IsOnlyLifePublicExpense: only life-insurance users, and only
            ' law numbers "12" or "54" across all PublicExpenseMaxCount slots.
            If styleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                Dim tokuteiNyutakuInsuranceCount As Integer = 0
                For publicExpenseIndex As Short = 1 To DetailInfo.PublicExpenseMaxCount
                    If styleInvoice.GetBasicInfo.GetLawNo(publicExpenseIndex).Equals("12") OrElse _
                        styleInvoice.GetBasicInfo.GetLawNo(publicExpenseIndex).Equals("54") Then
                        tokuteiNyutakuInsuranceCount += 1
                    End If
                Next
                ' True only for two or more matching slots, so a count of 0 or 1 returns False
                ' here.
                If tokuteiNyutakuInsuranceCount > 1 Then
                    Return True
                End If
            End If
            Return False
        End Function

        ''' <summary>
        ''' 透析を除く回復期及び急性増悪時の管理情報の登録
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetRecuperationEmergency()
            Dim recuperation As Business.Invoice.TO.RecuperationEmergency = styleInvoice.GetRecuperationEmergency
            ' An empty field becomes Nothing, and CLng(Nothing) is 0, so a blank field is saved as
            ' 0 units rather than raising an error. A non-empty field uses the control's Value.
            recuperation.SetRehabilitationUnits(CLng(IIf(inm_Tokutei1.Text = String.Empty, Nothing, inm_Tokutei1.Value)))
            recuperation.SetTreatmentUnits(CLng(IIf(inm_Tokutei2.Text = String.Empty, Nothing, inm_Tokutei2.Value)))
            recuperation.SetOperationUnits(CLng(IIf(inm_Tokutei3.Text = String.Empty, Nothing, inm_Tokutei3.Value)))
            recuperation.SetAnesthetizingUnits(CLng(IIf(inm_Tokutei4.Text = String.Empty, Nothing, inm_Tokutei4.Value)))
            recuperation.SetRadiationTherapyUnits(CLng(IIf(inm_Tokutei5.Text = String.Empty, Nothing, inm_Tokutei5.Value)))
            ' The stored total is recomputed from the same five fields through GetTreatmentTotal,
            ' which parses each field's Text rather than its Value. For example, 100, 50 and empty
            ' fields give 150.
            Dim treatmentTotal As Long = Me.GetTreatmentTotal
            recuperation.SetTreatmentEmergencyTotal(treatmentTotal)
            ' Slots 1 to 3 are written whether or not their field is enabled, so a disabled slot
            ' still saves whatever its field holds, or 0 if blank.
            recuperation.SetPublicExpenseServiceUnits(CLng(IIf(inm_TokuteiKouhi1.Text = String.Empty, Nothing, inm_TokuteiKouhi1.Value)), 1)
            recuperation.SetPublicExpenseServiceUnits(CLng(IIf(inm_TokuteiKouhi2.Text = String.Empty, Nothing, inm_TokuteiKouhi2.Value)), 2)
            recuperation.SetPublicExpenseServiceUnits(CLng(IIf(inm_TokuteiKouhi3.Text = String.Empty, Nothing, inm_TokuteiKouhi3.Value)), 3)
            ' Writes the modified record back so the invoice holds the values just read from the
            ' form.
            styleInvoice.SetRecuperationEmergency(recuperation)
        End Sub

        ''' <summary>
        ''' 急性憎悪入院費項目集計データの設定
        ''' </summary>
        ''' <param name="recuperation">回復期及び急性増悪時の管理情報</param>
        ''' <remarks></remarks>
        Private Sub SetSyukeiData(ByVal recuperation As Business.Invoice.TO.RecuperationEmergency)
            ' The three summary labels are read-only copies of the record's emergency units, days
            ' and subtotal. The subtotal is formatted with thousands separators, so 12345 shows as
            ' "12,345".
            lbl_KinkyuTani.Text = recuperation.GetTreatMentEmergencyUnits.ToString
            lbl_KinkyuDays.Text = recuperation.GetTreatmentEmergencyDays.ToString
            lbl_KinkyuSum.Text = Format(recuperation.GetTreatmentEmergencySubTotal, "#,##0")

            ' Each assignment raises that field's TextChanged handler. Because a Long's ToString
            ' is never empty, the handler recomputes: when exactly one 12/54 slot exists, the
            ' matching public field receives the sum of the five item fields.
            inm_Tokutei1.Text = recuperation.GetRehabilitationUnits.ToString
            inm_Tokutei2.Text = recuperation.GetTreatmentUnits.ToString
            inm_Tokutei3.Text = recuperation.GetOperationUnits.ToString
            inm_Tokutei4.Text = recuperation.GetAnesthetizingUnits.ToString
            inm_Tokutei5.Text = recuperation.GetRadiationTherapyUnits.ToString

            ' Only enabled public fields are overwritten. A 12/54 field that SetDisplayHeader has
            ' disabled therefore keeps the sum the item handlers just wrote, instead of the stored
            ' value.
            If inm_TokuteiKouhi1.Enabled Then inm_TokuteiKouhi1.Text = recuperation.GetPublicExpenseServiceUnits(1).ToString
            If inm_TokuteiKouhi2.Enabled Then inm_TokuteiKouhi2.Text = recuperation.GetPublicExpenseServiceUnits(2).ToString
            If inm_TokuteiKouhi3.Enabled Then inm_TokuteiKouhi3.Text = recuperation.GetPublicExpenseServiceUnits(3).ToString

        End Sub

        ''' <summary>
        ''' 急性憎悪入院費エリアの「特定入居」を合計する
        ''' </summary>
        ''' <returns>「特定入居」のすべてを足し込んだ合計値</returns>
        ''' <remarks></remarks>
        Private Function GetTreatmentTotal() As Long
            ' Parses each item field's Text and adds the five values. Empty text counts as 0
            ' through CLng(Nothing). For example, "30", "", "20", "", "5" gives 55.
            Return CLng(IIf(inm_Tokutei1.Text = String.Empty, Nothing, inm_Tokutei1.Text)) + _
                    CLng(IIf(inm_Tokutei2.Text = String.Empty, Nothing, inm_Tokutei2.Text)) + _
                    CLng(IIf(inm_Tokutei3.Text = String.Empty, Nothing, inm_Tokutei3.Text)) + _
                    CLng(IIf(inm_Tokutei4.Text = String.Empty, Nothing, inm_Tokutei4.Text)) + _
                    CLng(IIf(inm_Tokutei5.Text = String.Empty, Nothing, inm_Tokutei5.Text))
        End Function

        ''' <summary>
        ''' 「特定入居費」を合計し返す
        ''' </summary>
        ''' <returns>公費のラベルが「法：12」あるいは「法：54」の場合に「特定入居費」の公費欄すべてを足し込んだ合計値</returns>
        ''' <remarks></remarks>
        Private Function GetExpenseTotal() As Long
            ' Adds only public fields that are still enabled and labeled for law 12 or 54. When
            ' SetDisplayHeader has disabled a single 12/54 slot, that slot contributes 0 here.
            Dim total As Long = 0
            ' Example: slot 1 is labeled "法：12", enabled, and holds 300; slot 2 is labeled "法：54",
            ' enabled, and holds 200; slot 3 is labeled "法：10" and holds 100. The result is 500,
            ' because slot 3's label does not match.
            If inm_TokuteiKouhi1.Enabled Then
                ' The comparison uses the label text built in SetDisplayHeader, so the "法：" prefix
                ' and the full-width colon must match that method exactly.
                If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                   lbl_Kouhi1.Text.Equals("法：54") Then
                    total += CLng(IIf(inm_TokuteiKouhi1.Text = String.Empty, Nothing, inm_TokuteiKouhi1.Value))
                End If
            End If
            If inm_TokuteiKouhi2.Enabled Then
                If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                   lbl_Kouhi2.Text.Equals("法：54") Then
                    total += CLng(IIf(inm_TokuteiKouhi2.Text = String.Empty, Nothing, inm_TokuteiKouhi2.Value))
                End If
            End If
            If inm_TokuteiKouhi3.Enabled Then
                If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                   lbl_Kouhi3.Text.Equals("法：54") Then
                    total += CLng(IIf(inm_TokuteiKouhi3.Text = String.Empty, Nothing, inm_TokuteiKouhi3.Value))
                End If
            End If
            Return total
        End Function

        ''' <summary>
        ''' 画面ヘッダー項目の表示
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDisplayHeader()
            ' Fills the title control from the invoice's basic info, then sets up the summary
            ' labels and the three public-expense input fields.
            Dim basic As Business.Invoice.TO.BasicInfo = styleInvoice.GetBasicInfo
            '提供年月, 利用者名等の設定
            ctrl_Title.SetProvisionMonth(basic.GetServiceYmm)
            ctrl_Title.SetUserName(basic.GetName)
            ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)
            ctrl_Title.SetYkgjtikbn(basic.GetCareStateName)
            ctrl_Title.SetYkgjtiYmd(basic.GetUserInsuranceStartYmd, basic.GetUserInsuranceEndYmd)

            ' These labels are reloaded directly from the stored record. Here the subtotal uses
            ' plain ToString, so 12345 shows as "12345", while SetSyukeiData writes "12,345".
            lbl_KinkyuTani.Text = styleInvoice.GetRecuperationEmergency.GetTreatMentEmergencyUnits.ToString
            lbl_KinkyuDays.Text = styleInvoice.GetRecuperationEmergency.GetTreatmentEmergencyDays.ToString
            lbl_KinkyuSum.Text = styleInvoice.GetRecuperationEmergency.GetTreatmentEmergencySubTotal.ToString

            ' Only the first total entry's service kind code is used to look up the public-expense
            ' services. The returned list must hold at least three entries, because items 0, 1 and
            ' 2 are read without a count check.
            Dim totalInfo As Business.Invoice.TO.TotalInfo = styleInvoice.GetTotalInfoList.Item(0)
            'サービス種類コード
            Dim serviceKindCode As String = totalInfo.GetServiceKindCode
            '公費サービスリスト
            Dim publicExpenseList As IList = _
                styleInvoice.GetUsePublicExpenseServiceList(serviceKindCode)
            '公費単位数1
            Dim publicExpense1 As Business.Master.TO.PublicExpenseService = CType(publicExpenseList(0), Business.Master.TO.PublicExpenseService)
            '公費単位数2
            Dim publicExpense2 As Business.Master.TO.PublicExpenseService = CType(publicExpenseList(1), Business.Master.TO.PublicExpenseService)
            '公費単位数3
            Dim publicExpense3 As Business.Master.TO.PublicExpenseService = CType(publicExpenseList(2), Business.Master.TO.PublicExpenseService)

            '公費法番号の設定
            If Not styleInvoice.GetBasicInfo.GetLawNo(1).Equals(String.Empty) Then
                ' The label text built here, "法：" plus the law number, is the key that
                ' GetExpenseTotal and the item handlers later compare against.
                lbl_Kouhi1.Text = "法：" & styleInvoice.GetBasicInfo.GetLawNo(1)
            Else
                lbl_Kouhi1.Text = String.Empty
                ' An empty law number leaves the label blank and disables the field without
                ' changing its back color. Because the label is blank, the field is also skipped
                ' by the 12/54 handling further down.
                inm_TokuteiKouhi1.Enabled = False
            End If
            '特定入所単位数, 特定入所日数, 特定入所費
            If Not (publicExpense1.IsUrgent) Then
                ' A non-urgent service disables the field even when a law number exists, and marks
                ' it silver. Disabled fields are skipped by the 12/54 block below, which only
                ' changes enabled fields.
                inm_TokuteiKouhi1.Enabled = False
                inm_TokuteiKouhi1.DisabledBackColor = Color.Silver
            End If

            '公費法番号の設定
            If Not styleInvoice.GetBasicInfo.GetLawNo(2).Equals(String.Empty) Then
                lbl_Kouhi2.Text = "法：" & styleInvoice.GetBasicInfo.GetLawNo(2)
            Else
                lbl_Kouhi2.Text = String.Empty
                inm_TokuteiKouhi2.Enabled = False
            End If
            '特定入所単位数, 特定入所日数, 特定入所費
            If Not (publicExpense2.IsUrgent) Then
                inm_TokuteiKouhi2.Enabled = False
                inm_TokuteiKouhi2.DisabledBackColor = Color.Silver
            End If

            '公費法番号の設定
            If Not styleInvoice.GetBasicInfo.GetLawNo(3).Equals(String.Empty) Then
                lbl_Kouhi3.Text = "法：" & styleInvoice.GetBasicInfo.GetLawNo(3)
            Else
                lbl_Kouhi3.Text = String.Empty
                inm_TokuteiKouhi3.Enabled = False
            End If
            '特定入所単位数, 特定入所日数, 特定入所費
            If Not (publicExpense3.IsUrgent) Then
                inm_TokuteiKouhi3.Enabled = False
                inm_TokuteiKouhi3.DisabledBackColor = Color.Silver
            End If

            ' With exactly one law 12 or 54 slot, the matching enabled field becomes a computed,
            ' read-only field. It gets a 7-digit limit and a light green disabled color, and its
            ' value is kept equal to the sum of the item fields by the TextChanged handlers.
            If IsOnlyLifePublicExpense() = True Then
                '公費入所法申請番号が複数あっても法12、54が1つのみでnullの時（一般44、12、NULLの3公費の場合は除く）
                If inm_TokuteiKouhi1.Enabled Then
                    If lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54") Then
                        inm_TokuteiKouhi1.Enabled = False
                        inm_TokuteiKouhi1.MaxLength = 7
                        ' Once disabled here, the field is skipped by GetExpenseTotal and by
                        ' SetSyukeiData's reload. The handlers still write to it, because they
                        ' check only the label and not Enabled.
                        inm_TokuteiKouhi1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    End If
                End If
                If inm_TokuteiKouhi2.Enabled Then
                    If lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54") Then
                        inm_TokuteiKouhi2.Enabled = False
                        inm_TokuteiKouhi2.MaxLength = 7
                        inm_TokuteiKouhi2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    End If
                End If
                If inm_TokuteiKouhi3.Enabled Then
                    If lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54") Then
                        inm_TokuteiKouhi3.Enabled = False
                        inm_TokuteiKouhi3.MaxLength = 7
                        inm_TokuteiKouhi3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                    End If
                End If
            Else
                ' When there is no single 12/54 slot (none, or two or more), only field 1 gets a
                ' 6-digit limit. Fields 2 and 3 keep whatever limit they already had.
                inm_TokuteiKouhi1.MaxLength = 6
            End If
        End Sub

        ''' <summary>
        ''' ページ位置情報の設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDisplayPageNo()

            ' currentIndex is shown as the page number, so 0 means no detail page yet and 1 is the
            ' first page. The total is the size of the detail list.
            lbl_CurrentPage.Text = currentIndex.ToString
            lbl_TotalPage.Text = styleInvoice.GetRecuperationEmergencyDetailList.Count.ToString

        End Sub

        ''' <summary>
        ''' 画面表示用介護給付費明細情報の取得
        ''' </summary>
        ''' <returns>画面表示用明細情報TO</returns>
        ''' <remarks></remarks>
        Private Function GetDisplayMeisaiObj() As Business.Invoice.TO.RecuperationEmergencyDetail

            ' Passes currentIndex unchanged to the invoice, using the same numbering shown in the
            ' page label.
            Return styleInvoice.GetRecuperationEmergencyDetail(currentIndex)

        End Function

        ''' <summary>
        ''' 規定値の治療処置情報を設定します
        ''' </summary>
        Private Sub SetDefaltTreatmentInfo()

            ' Resets only the emergency units, days and subtotal to the values in
            ' defaultRecuperation. Item units and public-expense units in the record are left as
            ' they are.
            Dim recuperation As Business.Invoice.TO.RecuperationEmergency = styleInvoice.GetRecuperationEmergency

            recuperation.SetTreatmentEmergencyUnits(defaultRecuperation.GetTreatMentEmergencyUnits)
            recuperation.SetTreatmentEmergencyDays(defaultRecuperation.GetTreatmentEmergencyDays)
            recuperation.SetTreatmentEmergencySubTotal(defaultRecuperation.GetTreatmentEmergencySubTotal)

            styleInvoice.SetRecuperationEmergency(recuperation)

        End Sub

        ''' <summary>
        ''' ページングボタンの状態をコントロールします
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetPageBottonMode()

            ' The branches set the buttons from currentIndex and the detail count, with 99 pages
            ' as the upper limit for adding. For example, index 3 of 5 enables every button; index
            ' 5 of 5 disables Next; index 1 of 99 disables Add. If no branch matches, such as an
            ' index beyond the count, every button keeps its previous state.
            If currentIndex = 0 Then      'indexの位置はゼロ

                ' +:一件もレコードが存在しない場合追加可能
                btn_AddPage.Enabled = True
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = False
                ' <<:現在の視点が先頭 or 先頭より前にいる場合
                btn_BeforePage.Enabled = False
                ' > :現在の視点が最後尾の場合
                btn_NextPage.Enabled = False
                ' Index 0 means no detail page exists, so only adding a page is allowed; Delete,
                ' Previous and Next are all disabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex = 1 AndAlso _
                   styleInvoice.GetRecuperationEmergencyDetailList.Count = 1 Then

                ' +:追加可能
                btn_AddPage.Enabled = True
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:現在の視点が先頭 or 先頭より前にいる場合
                btn_BeforePage.Enabled = False
                ' > :現在の視点が最後尾の場合
                btn_NextPage.Enabled = False
                ' A single page allows Add and Delete, but there is nowhere to move, so both
                ' paging directions are disabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex = 1 AndAlso _
                styleInvoice.GetRecuperationEmergencyDetailList.Count > 1 AndAlso _
                styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then

                ' +:追加可能
                btn_AddPage.Enabled = True
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:現在の視点が先頭 or 先頭より前にいる場合
                btn_BeforePage.Enabled = False
                ' > :後続のページが存在する場合
                btn_NextPage.Enabled = True
                ' First page of several, below the limit: Next is enabled and Previous is not.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex > 1 AndAlso _
               currentIndex < styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then

                ' +:追加可能
                btn_AddPage.Enabled = True
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:前のページが存在する場合
                btn_BeforePage.Enabled = True
                ' > :後続のページが存在する場合
                btn_NextPage.Enabled = True
                ' Middle page below the limit: both paging directions are enabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex > 0 AndAlso _
               currentIndex = styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
               styleInvoice.GetRecuperationEmergencyDetailList.Count < 99 Then

                ' +:追加可能
                btn_AddPage.Enabled = True
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:前のページが存在する場合
                btn_BeforePage.Enabled = True
                ' > :現在の視点が最後尾の場合
                btn_NextPage.Enabled = False
                ' Last page below the limit. This also matches index 1 with a count of 1, but the
                ' earlier single-page branch catches that case first with the same result.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex = 1 AndAlso _
                  styleInvoice.GetRecuperationEmergencyDetailList.Count > 1 AndAlso _
                  styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then

                ' +:上限に達しているため追加不可
                btn_AddPage.Enabled = False
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:現在の視点が先頭 or 先頭より前にいる場合
                btn_BeforePage.Enabled = False
                ' > :後続のページが存在する場合
                btn_NextPage.Enabled = True
                ' First page once the count has reached 99 or more: Add is disabled and Next is
                ' enabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True

            ElseIf currentIndex > 1 AndAlso _
             currentIndex < styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
             styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then

                ' +:上限に達しているため追加不可
                btn_AddPage.Enabled = False
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:前のページが存在する場合
                btn_BeforePage.Enabled = True
                ' > :後続のページが存在する場合
                btn_NextPage.Enabled = True
                ' Middle page at or above the 99-page limit: Add is disabled and both directions
                ' are enabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex > 1 AndAlso _
            currentIndex = styleInvoice.GetRecuperationEmergencyDetailList.Count AndAlso _
            styleInvoice.GetRecuperationEmergencyDetailList.Count >= 99 Then

                ' +:上限に達しているため追加不可
                btn_AddPage.Enabled = False
                ' -:明細ページが存在する場合
                btn_DeletePage.Enabled = True
                ' <<:前のページが存在する場合
                btn_BeforePage.Enabled = True
                ' > :現在の視点が最後尾の場合
                btn_NextPage.Enabled = False
                ' Last page at or above the limit: Add and Next are disabled.
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            End If


            '---- 画面遷移ボタンの制御

            ' 新規モードの場合
            '  キャンセルボタンの挙動は：「編集内容を破棄して前画面へ戻る」
            If currentMode = PageMode.Add Then
                ' Add and Open modes change only the caption, so the page-based button states
                ' above stay as they are.
                btn_Back.Text = "キャンセル"

                ' 編集モードの場合
                '  キャンセルボタンの挙動は：「編集内容を破棄して前画面へ戻る」
            ElseIf currentMode = PageMode.Open Then
                btn_Back.Text = "キャンセル"

                ' 参照モードの場合
                '  「閉じる」ボタンの挙動は：「編集内容を破棄せずに前画面へ戻る」
            ElseIf currentMode = PageMode.Reference Then
                ' This step must stay after the page branches. Reference mode overrides their Add,
                ' Delete and Confirm states to disabled, while Previous and Next still follow the
                ' page position.
                btn_Back.Text = "閉じる"
                btn_AddPage.Enabled = False
                btn_DeletePage.Enabled = False
                btn_Kakutei.Enabled = False

            End If

        End Sub

        ''' <summary>
        ''' Whenever item field 1 changes, this handler recomputes every public field labeled for
        ''' law 12 or 54, but only when the invoice has exactly one such slot. The same logic is
        ''' repeated for item fields 2 to 5.
        ''' </summary>
        Private Sub inm_Tokutei1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei1.TextChanged
            ' Empty text set from code does not trigger a recompute, but a field the user clears
            ' does. For example, items 100, 50 and 20 put "170" in the public field; clearing the
            ' 50 changes it to "120".
            If inm_Tokutei1.ContainsFocus OrElse Not String.IsNullOrEmpty(inm_Tokutei1.Text) Then
                ' With zero, or two or more, 12/54 slots, the public fields are left for the user
                ' to enter, and GetExpenseTotal sums them instead.
                If IsOnlyLifePublicExpense() = True Then
                    If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                        If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                           lbl_Kouhi1.Text.Equals("法：54") Then
                            ' The write ignores the field's Enabled state, so the computed field
                            ' that SetDisplayHeader disabled is still updated. For example, items
                            ' 40, 0, 60, 0 and 0 set it to "100".
                            inm_TokuteiKouhi1.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                        If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                           lbl_Kouhi2.Text.Equals("法：54") Then
                            inm_TokuteiKouhi2.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                        If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                           lbl_Kouhi3.Text.Equals("法：54") Then
                            inm_TokuteiKouhi3.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                End If
            End If
        End Sub

        ''' <summary>
        ''' Same recompute as item field 1's handler, triggered by item field 2. The total always
        ''' covers all five item fields, not just the one that changed.
        ''' </summary>
        Private Sub inm_Tokutei2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei2.TextChanged

            If inm_Tokutei2.ContainsFocus OrElse Not String.IsNullOrEmpty(inm_Tokutei2.Text) Then

                ' Only a single 12/54 slot gets an automatic value. With two or more, the user's
                ' entries are kept.
                If IsOnlyLifePublicExpense() = True Then
                    If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                        If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                           lbl_Kouhi1.Text.Equals("法：54") Then
                            inm_TokuteiKouhi1.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                        If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                           lbl_Kouhi2.Text.Equals("法：54") Then
                            inm_TokuteiKouhi2.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                        If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                           lbl_Kouhi3.Text.Equals("法：54") Then
                            inm_TokuteiKouhi3.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                End If
            End If

        End Sub

        ''' <summary>
        ''' Same recompute, triggered by item field 3. Any change to the recompute rule must be made
        ''' in all five handlers to keep them consistent.
        ''' </summary>
        Private Sub inm_Tokutei3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei3.TextChanged

            If inm_Tokutei3.ContainsFocus OrElse Not String.IsNullOrEmpty(inm_Tokutei3.Text) Then

                If IsOnlyLifePublicExpense() = True Then
                    If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                        If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                           lbl_Kouhi1.Text.Equals("法：54") Then
                            inm_TokuteiKouhi1.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                        If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                           lbl_Kouhi2.Text.Equals("法：54") Then
                            inm_TokuteiKouhi2.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                        If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                           lbl_Kouhi3.Text.Equals("法：54") Then
                            inm_TokuteiKouhi3.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                End If
            End If

        End Sub

        ''' <summary>
        ''' Same recompute, triggered by item field 4.
        ''' </summary>
        Private Sub inm_Tokutei4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei4.TextChanged

            If inm_Tokutei4.ContainsFocus OrElse Not String.IsNullOrEmpty(inm_Tokutei4.Text) Then

                If IsOnlyLifePublicExpense() = True Then
                    If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                        If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                           lbl_Kouhi1.Text.Equals("法：54") Then
                            inm_TokuteiKouhi1.Text = GetTreatmentTotal.ToString
                        End If
                    End If


                    If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                        If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                           lbl_Kouhi2.Text.Equals("法：54") Then
                            inm_TokuteiKouhi2.Text = GetTreatmentTotal.ToString
                        End If
                    End If


                    If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                        If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                           lbl_Kouhi3.Text.Equals("法：54") Then
                            inm_TokuteiKouhi3.Text = GetTreatmentTotal.ToString
                        End If
                    End If


                End If
            End If
        End Sub

        ''' <summary>
        ''' Same recompute, triggered by item field 5.
        ''' </summary>
        Private Sub inm_Tokutei5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei5.TextChanged

            If inm_Tokutei5.ContainsFocus OrElse Not String.IsNullOrEmpty(inm_Tokutei5.Text) Then

                If IsOnlyLifePublicExpense() = True Then
                    If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                        If lbl_Kouhi1.Text.Equals("法：12") OrElse _
                           lbl_Kouhi1.Text.Equals("法：54") Then
                            inm_TokuteiKouhi1.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                        If lbl_Kouhi2.Text.Equals("法：12") OrElse _
                           lbl_Kouhi2.Text.Equals("法：54") Then
                            inm_TokuteiKouhi2.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                    If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                        If lbl_Kouhi3.Text.Equals("法：12") OrElse _
                           lbl_Kouhi3.Text.Equals("法：54") Then
                            inm_TokuteiKouhi3.Text = GetTreatmentTotal.ToString
                        End If
                    End If

                End If
            End If
        End Sub

        ''' <summary>
        ''' 明細データをクリアする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearMeisaiData()

            ' 傷病コード
            ied_Syoubyou1.Text = String.Empty
            ' Clears the three injury and disease code fields that follow the first one, so no
            ' value from the previous page remains.
            ied_Syoubyou2.Text = String.Empty
            ied_Syoubyou3.Text = String.Empty
            ' 確定日付
            idt_CDate1.DominicalDate = String.Empty
            idt_CDate2.DominicalDate = String.Empty
            idt_CDate3.DominicalDate = String.Empty
            ' Each date's era selector is reset to the same fixed index after its date text is
            ' cleared, so all three dates start from an identical state.
            idt_CDate1.Gengou.SelectedIndex = 1
            idt_CDate2.Gengou.SelectedIndex = 1
            idt_CDate3.Gengou.SelectedIndex = 1
            ' 摘要番号
            ied_Tekiyo1.Text = String.Empty
            ied_Tekiyo2.Text = String.Empty
            ied_Tekiyo3.Text = String.Empty
            ied_Tekiyo4.Text = String.Empty
            ied_Tekiyo5.Text = String.Empty
            ied_Tekiyo6.Text = String.Empty
            ied_Tekiyo7.Text = String.Empty
            ied_Tekiyo8.Text = String.Empty
            ied_Tekiyo9.Text = String.Empty
            ied_Tekiyo10.Text = String.Empty
            ied_Tekiyo11.Text = String.Empty
            ied_Tekiyo12.Text = String.Empty
            ied_Tekiyo13.Text = String.Empty
            ied_Tekiyo14.Text = String.Empty
            ied_Tekiyo15.Text = String.Empty
            ied_Tekiyo16.Text = String.Empty
            ied_Tekiyo17.Text = String.Empty
            ied_Tekiyo18.Text = String.Empty
            ied_Tekiyo19.Text = String.Empty
            ied_Tekiyo20.Text = String.Empty

            ' 薬剤情報
            ied_OMedical.Text = String.Empty
            ' The two day-count fields are cleared with Nothing, while the medicine name fields
            ' next to them use String.Empty.
            inm_ODate.Text = Nothing
            ied_TMedical.Text = String.Empty
            inm_TDate.Text = Nothing

        End Sub

        ''' <summary>
        ''' 集計データをクリアする
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearSyukeiData()

            ' Item fields are cleared before the public fields. Their handlers skip unfocused
            ' fields with empty text, so no total is recomputed, and the public fields below are
            ' cleared explicitly afterwards in any case.
            inm_Tokutei1.Text = Nothing           ' リハビリテーション単位数
            inm_Tokutei2.Text = Nothing           ' 処置単位数
            inm_Tokutei3.Text = Nothing           ' 手術単位数
            inm_Tokutei4.Text = Nothing           ' 麻酔単位数
            inm_Tokutei5.Text = Nothing           ' 放射線治療単位数

            ' 公費
            inm_TokuteiKouhi1.Text = Nothing      ' 公費1単位数
            inm_TokuteiKouhi2.Text = Nothing      ' 公費2単位数
            inm_TokuteiKouhi3.Text = Nothing      ' 公費3単位数

        End Sub

#End Region

    End Class

End Namespace
