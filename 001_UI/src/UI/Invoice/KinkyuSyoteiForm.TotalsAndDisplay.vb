' Moves recuperation-emergency totals between the form's controls and the TO held by styleInvoice,
' and runs the page buttons and live totals for the detail pages. SetDisplayHeader fills the title
' and header, shows up to three law numbers in lbl_Kouhi1–3 and decides which inm_TokuteiKouhi
' inputs stay enabled. SetSyukeiData writes TO values into the inputs, and
' SetRecuperationEmergency reads them back into the TO before handing it to styleInvoice. While
' IsOnlyLifePublicExpense holds, the TextChanged handlers on inm_Tokutei1–5 copy GetTreatmentTotal
' into each slot labelled "法：12" or "法：54", which are the same slots SetDisplayHeader disables.
' Page state rests on the currentIndex field, which is shown as the page number and compared with
' the count of the detail list.
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Business.Master.TO

Namespace UI.Invoice
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

#Region "RefreshRecuperationEmergencySyotei"

    ''' <summary>
    ''' 回復期リハビリ集計欄再集計
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetRecuperationEmergency()
        ' The TO is fetched, changed in place and handed back through
        ' SetRecuperationEmergencySyotei at the end. Each input passes Nothing when its text is
        ' empty and its Value otherwise. IIf evaluates both arms, so Value is read even for an
        ' empty box.
        Dim RecuperationEmergencySyotei As RecuperationEmergencySyotei = styleInvoice.GetRecuperationEmergencySyotei()

        'リハビリテーション単位数
        RecuperationEmergencySyotei.SetRehabilitationUnits(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Value))
        '摂食機能療法単位数
        RecuperationEmergencySyotei.SetTreatmentUnits(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Value))
        RecuperationEmergencySyotei.SetOperationUnits(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Value))
        '麻酔管理料
        RecuperationEmergencySyotei.SetAnesthetizingUnits(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Value))
        '放射線治療管理料（日）
        RecuperationEmergencySyotei.SetRadiationTherapyUnits(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Value))
        '算定金額
        Dim treatmentTotal As Long = GetTreatmentTotal()
        ' The stored total is recomputed from the text of the five inputs by GetTreatmentTotal,
        ' not from the units just set. For example, texts 3, empty, 5, empty and 2 store 10.
        RecuperationEmergencySyotei.SetTreatmentEmergencyTotal(treatmentTotal)

        '給付割合単位数
        RecuperationEmergencySyotei.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value), 1)
        '給付割合単位数
        RecuperationEmergencySyotei.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value), 2)
        '給付割合単位数
        RecuperationEmergencySyotei.SetPublicExpenseServiceUnits(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value), 3)

        'SetterにToを戻す
        styleInvoice.SetRecuperationEmergencySyotei(RecuperationEmergencySyotei)

    End Sub

#End Region

#Region "各計算結果表示処理"

    ''' <summary>
    ''' 画面に計算結果を表示します。
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetSyukeiData(ByVal recuperation As RecuperationEmergencySyotei)

        '緊急時訪問指導(初回加算)回数
        lbl_SyoteTani.Text = recuperation.GetTreatMentEmergencySyoteiUnits().ToString
        lbl_ShoteDays.Text = recuperation.GetTreatmentEmergencySyoteiDays().ToString
        ' Sums use the "#,##0" format, so 12345 shows as "12,345". SetDisplayHeader writes the
        ' same sums with plain ToString, which gives "12345".
        lbl_SyoteiSum.Text = Format(recuperation.GetTreatmentEmergencySyoteiSubTotal(), "#,##0")

        '緊急時訪問指導回数
        lbl_KinkyuTani.Text = recuperation.GetTreatMentEmergencyUnits().ToString
        lbl_KinkyuDays.Text = recuperation.GetTreatmentEmergencyDays().ToString
        lbl_KinkyuSum.Text = Format(recuperation.GetTreatmentEmergencySubTotal(), "#,##0")

        'リハビリテーション単位数
        inm_Tokutei1.Text = recuperation.GetRehabilitationUnits().ToString
        '摂食機能療法単位数
        inm_Tokutei2.Text = recuperation.GetTreatmentUnits().ToString
        ' Writing each inm_Tokutei text raises its TextChanged handler. That handler may refill
        ' the "法：12" and "法：54" slots with GetTreatmentTotal before the public expense inputs
        ' below are written.
        inm_Tokutei3.Text = recuperation.GetOperationUnits().ToString
        '麻酔管理料
        inm_Tokutei4.Text = recuperation.GetAnesthetizingUnits().ToString
        '放射線治療管理料（日）
        inm_Tokutei5.Text = recuperation.GetRadiationTherapyUnits().ToString
        ' Only enabled slots are overwritten from the TO. Slots that SetDisplayHeader disabled
        ' keep their current text, including a total a TextChanged handler has just put there.
        ' Because the inm_Tokutei inputs are written first, the stored values win over that total
        ' in enabled slots.
        If (inm_TokuteiKouhi1.Enabled = True) Then
            '給付割合単位数()
            inm_TokuteiKouhi1.Text = recuperation.GetPublicExpenseServiceUnits(1).ToString
        End If
        If (inm_TokuteiKouhi2.Enabled = True) Then
            '給付割合単位数()
            inm_TokuteiKouhi2.Text = recuperation.GetPublicExpenseServiceUnits(2).ToString
        End If
        If (inm_TokuteiKouhi3.Enabled = True) Then
            '給付割合単位数()
            inm_TokuteiKouhi3.Text = recuperation.GetPublicExpenseServiceUnits(3).ToString
        End If
    End Sub

    ''' <summary>
    ''' Sums the text of inm_Tokutei1–5 as a Long. An empty box becomes Nothing, which CLng turns
    ''' into 0, and text that is not a number makes CLng throw. For example, "10", "", "5", "", ""
    ''' gives 15. SetRecuperationEmergency and the TextChanged handlers both use this result.
    ''' </summary>
    Private Function GetTreatmentTotal() As Long

        Return CLng(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Text)) + _
     CLng(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Text)) + _
     CLng(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Text)) + _
     CLng(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Text)) + _
     CLng(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Text))

    End Function

    ''' <summary>
    ''' Sums the Value of each public expense input that is enabled and whose label reads "法：12" or
    ''' "法：54"; an empty box counts as 0. For example: slot 1 enabled, labelled "法：12", value 40;
    ''' slot 2 disabled; slot 3 labelled with another law number. The result is 40. Slots disabled
    ''' by SetDisplayHeader's IsOnlyLifePublicExpense branch add nothing here.
    ''' </summary>
    Private Function GetExpenseTotal() As Long

        Dim result As Long = 0
        If (inm_TokuteiKouhi1.Enabled = True) Then
            ' Eligibility depends on the label text, so this relies on SetDisplayHeader having
            ' built the label as "法：" plus the law number.
            If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                result = result + CLng(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value))
            End If
        End If

        If (inm_TokuteiKouhi2.Enabled = True) Then
            If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                result = result + CLng(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value))
            End If
        End If

        If (inm_TokuteiKouhi3.Enabled = True) Then
            If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                result = result + CLng(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value))
            End If
        End If

        Return result

    End Function

#End Region

#Region "各画面項目への初期値セット処理"

    '1.	ディフォルト情報表示
    '給付割合
    '1)	対象サービスが「緊急時訪問指導」の場合、問い合わせ関数⑥「給付率取得関数」を呼び出し、「緊急時訪問指導」の給付率と表示内容を取得する。
    '   給付割合が1種の場合は、サービス提供票給付割合１に表示する。
    '   給付割合が複数の場合は、給付割合ごとにサービス提供票給付割合１～３のいずれかに表示する。（右詰）
    Private Sub SetDisplayHeader()

        ' 画面：タイトル部にタイトル項目をセットする。
        Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo()

        'サービス提供年月
        ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm())
        'ユーザ名
        ctrl_Title.SetUserName(basicInfo.GetName())
        '種類名
        ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName())
        '保険給付
        ctrl_Title.SetYkgjtikbn(basicInfo.GetCareStateName())
        '有効期間開始
        ctrl_Title.SetYkgjtiYmd(basicInfo.GetUserInsuranceStartYmd, basicInfo.GetUserInsuranceEndYmd)

        '緊急時訪問指導(初回加算)回数
        lbl_SyoteTani.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatMentEmergencySyoteiUnits().ToString()
        ' These labels show the TO as it stands when SetDisplayHeader runs. SetDefaltTreatmentInfo
        ' is what stores the default emergency figures into that TO.
        lbl_ShoteDays.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySyoteiDays().ToString()
        lbl_SyoteiSum.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySyoteiSubTotal().ToString()
        '緊急時訪問指導回数
        lbl_KinkyuTani.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatMentEmergencyUnits().ToString()
        lbl_KinkyuDays.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencyDays().ToString()
        lbl_KinkyuSum.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySubTotal().ToString()

        'ヘッダ部に公費情報を表示する。
        Dim totalInfo As TotalInfo = styleInvoice.GetTotalInfoList()(0)
        ' Only the first entry of GetTotalInfoList is used. Its service kind code selects which
        ' public expense services apply.
        Dim publicExpenseServiceList As IList = styleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode())

        ' Entries 0, 1 and 2 map in order to slots 1, 2 and 3, so the code needs at least three
        ' entries. Each item is converted from Object to PublicExpenseService on assignment.
        Dim publicExpenseService1 As PublicExpenseService = publicExpenseServiceList(0)
        Dim publicExpenseService2 As PublicExpenseService = publicExpenseServiceList(1)
        Dim publicExpenseService3 As PublicExpenseService = publicExpenseServiceList(2)

        '給付割合１(回復期リハビリ用の摂食のみ設定)
        If (Not styleInvoice.GetBasicInfo().GetLawNo(1).Equals(String.Empty)) Then
            ' Law number n from BasicInfo goes to label n as "法：" plus the number. An empty law
            ' number clears the label and disables the input. Equals is called on the returned
            ' value, so GetLawNo must return a non-null string.
            lbl_Kouhi1.Text = "法：" + styleInvoice.GetBasicInfo().GetLawNo(1)
        Else
            lbl_Kouhi1.Text = String.Empty
            inm_TokuteiKouhi1.Enabled = False
        End If
        ' A service whose IsUrgent is False also disables its input and paints it silver. Either
        ' this check or an empty law number is enough to disable a slot, and later steps look only
        ' at slots that are still enabled.
        If (publicExpenseService1.IsUrgent() = False) Then
            inm_TokuteiKouhi1.Enabled = False
            inm_TokuteiKouhi1.DisabledBackColor = Color.Silver '引用出来た保険分類は対象サービス以外なので入力不可.2015/02/04時点
        End If

        '給付割合２(回復期リハビリ用の摂食のみ設定)
        If (Not styleInvoice.GetBasicInfo().GetLawNo(2).Equals(String.Empty)) Then
            lbl_Kouhi2.Text = "法：" + styleInvoice.GetBasicInfo().GetLawNo(2)
        Else
            lbl_Kouhi2.Text = String.Empty
            inm_TokuteiKouhi2.Enabled = False
        End If
        If (publicExpenseService2.IsUrgent() = False) Then
            inm_TokuteiKouhi2.Enabled = False
            inm_TokuteiKouhi2.DisabledBackColor = Color.Silver '引用出来た保険分類は対象サービス以外なので入力不可.2015/02/04時点
        End If

        '給付割合３(回復期リハビリ用の摂食のみ設定)
        If (Not styleInvoice.GetBasicInfo().GetLawNo(3).Equals(String.Empty)) Then
            lbl_Kouhi3.Text = "法：" + styleInvoice.GetBasicInfo().GetLawNo(3)
        Else
            lbl_Kouhi3.Text = String.Empty
            inm_TokuteiKouhi3.Enabled = False
        End If
        If (publicExpenseService3.IsUrgent() = False) Then
            inm_TokuteiKouhi3.Enabled = False
            inm_TokuteiKouhi3.DisabledBackColor = Color.Silver '引用出来た保険分類は対象サービス以外なので入力不可.2015/02/04時点
        End If


        '3.	給付率決定
        '   給付率が保険の場合は、給付割合に「法：12」を表示する。
        '   給付率から給付割合設定可能な単位数カラムの制限を実施する。
        If (IsOnlyLifePublicExpense()) Then

            ' Runs only while IsOnlyLifePublicExpense holds. Each slot still enabled and labelled
            ' "法：12" or "法：54" is disabled, given MaxLength 7 and a light green back colour, so it
            ' shows the total the TextChanged handlers copy in and looks different from the silver
            ' slots. Otherwise only slot 1's MaxLength changes, to 6.
            If (inm_TokuteiKouhi1.Enabled = True) Then
                If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                    inm_TokuteiKouhi1.Enabled = False
                    inm_TokuteiKouhi1.MaxLength = 7
                    'ロングインプット制限解除.2015/02/04時点
                    inm_TokuteiKouhi1.DisabledBackColor = Color.FromArgb(192, 255, 192)
                End If
            End If

            If (inm_TokuteiKouhi2.Enabled = True) Then
                If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                    inm_TokuteiKouhi2.Enabled = False
                    inm_TokuteiKouhi2.MaxLength = 7
                    'ロングインプット制限解除.2015/02/04時点
                    inm_TokuteiKouhi2.DisabledBackColor = Color.FromArgb(192, 255, 192)
                End If
            End If

            If (inm_TokuteiKouhi3.Enabled = True) Then
                If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                    inm_TokuteiKouhi3.Enabled = False
                    inm_TokuteiKouhi3.MaxLength = 7
                    'ロングインプット制限解除.2015/02/04時点
                    inm_TokuteiKouhi3.DisabledBackColor = Color.FromArgb(192, 255, 192)
                End If
            End If
        Else
            'ロングインプット制限解除.2015/02/04時点
            inm_TokuteiKouhi1.MaxLength = 6
        End If

    End Sub

#End Region

#Region "現在のページ数、総ページ数、前・次のページ押下時の処理"

    ''' <summary>
    ''' 現在のページ数、総ページ数の設定
    ''' </summary>
    Private Sub SetDisplayPageNo()

        ' currentIndex is shown unchanged as the current page, and the total is the detail list's
        ' Count. For example, index 2 of a 3-item list shows 2 and 3.
        lbl_CurrentPage.Text = currentIndex.ToString
        lbl_TotalPage.Text = styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count.ToString
    End Sub

    ''' <summary>
    ''' 表示対象の明細オブジェクトを取得する
    ''' </summary>
    Private Function GetDisplayMeisaiObj() As RecuperationEmergencySyoteiDetail
        ' Passes the same currentIndex that SetDisplayPageNo shows, so changing currentIndex is
        ' what moves the displayed detail page.
        Return styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex)
    End Function

    ''' <summary>
    ''' Copies the unit count, day count and subtotal of both emergency items (the first-time
    ''' addition and the regular one) from the defaultRecuperation field into the styleInvoice TO.
    ''' Treatment units and public expense units are left as they are.
    ''' </summary>
    Private Sub SetDefaltTreatmentInfo()

        Dim recuperationEmergencySyotei As RecuperationEmergencySyotei = styleInvoice.GetRecuperationEmergencySyotei()

        '緊急時訪問指導単位数
        recuperationEmergencySyotei.SetTreatmentEmergencyUnits(defaultRecuperation.GetTreatMentEmergencyUnits())
        '緊急時訪問指導回数
        recuperationEmergencySyotei.SetTreatmentEmergencyDays(defaultRecuperation.GetTreatmentEmergencyDays())
        '緊急時訪問指導金額
        recuperationEmergencySyotei.SetTreatmentEmergencySubTotal(defaultRecuperation.GetTreatmentEmergencySubTotal())

        '緊急時訪問指導（初回加算）単位数
        recuperationEmergencySyotei.SetTreatmentEmergencySyoteiUnits(defaultRecuperation.GetTreatMentEmergencySyoteiUnits())
        '緊急時訪問指導（初回加算）回数
        recuperationEmergencySyotei.SetTreatmentEmergencySyoteiDays(defaultRecuperation.GetTreatmentEmergencySyoteiDays())
        '緊急時訪問指導（初回加算）金額
        recuperationEmergencySyotei.SetTreatmentEmergencySyoteiSubTotal(defaultRecuperation.GetTreatmentEmergencySyoteiSubTotal())

        ' The updated TO goes back to styleInvoice, so later reads such as SetDisplayHeader's
        ' labels see the defaults.
        styleInvoice.SetRecuperationEmergencySyotei(recuperationEmergencySyotei)

    End Sub

    ''' <summary>
    ''' 状態によるﾎﾞﾀﾝdisable設定
    ''' </summary>
    ''' <remarks>'ページボタンの制御</remarks>
    Private Sub SetPageBottonMode()

        'ページボタンの制御
        If currentIndex = 0 Then
            'index=0の条件
            btn_AddPage.Enabled = True          'ページ（追加）ボタン
            ' Buttons depend on currentIndex compared with the detail list Count, with 99 as the
            ' cap: below 99 pages Add stays enabled, and at 99 or more it is disabled. With
            ' currentIndex 0, only Add, Kakutei and Back are usable.
            btn_DeletePage.Enabled = False       'ページ（削除）ボタン
            btn_BeforePage.Enabled = False       '前ページボタン
            btn_NextPage.Enabled = False       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count = 1 Then
            '1ページ目&総ページ数＝１の条件
            btn_AddPage.Enabled = True          'ページ（追加）ボタン
            ' Index 1 of a one-item list allows Delete, but there is nowhere to move, so both
            ' navigation buttons are off.
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = False       '前ページボタン
            btn_NextPage.Enabled = False       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count > 1 AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count < 99 Then
            '最初のページの条件
            btn_AddPage.Enabled = True          'ページ（追加）ボタン
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = False       '前ページボタン
            ' First of several pages, for example index 1 with Count 5: Next is offered and
            ' Previous is not.
            btn_NextPage.Enabled = True       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count < 99 Then
            'index>0&&<MAXの条件
            btn_AddPage.Enabled = True          'ページ（追加）ボタン
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            ' Middle page, for example index 3 of 5: both navigation buttons are on.
            btn_BeforePage.Enabled = True       '前ページボタン
            btn_NextPage.Enabled = True       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex > 0 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count < 99 Then
            '最終ページの条件
            btn_AddPage.Enabled = True          'ページ（追加）ボタン
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = True       '前ページボタン
            ' Last page, for example index 5 of 5: Next is off. A single page never reaches this
            ' branch, because the earlier index 1, Count 1 branch matches first.
            btn_NextPage.Enabled = False       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
            '最大行の場合
        ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count > 1 AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count >= 99 Then
            '最初のページの条件
            btn_AddPage.Enabled = False         'ページ（追加）ボタン
            ' From here on Count is 99 or more, and the same first, middle and last page layouts
            ' repeat with Add disabled. A combination that matches no branch, such as an index
            ' above Count or index 1 with an empty list, leaves every button as it was.
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = False       '前ページボタン
            btn_NextPage.Enabled = True       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count >= 99 Then
            'index>0&&<MAXの条件
            btn_AddPage.Enabled = False         'ページ（追加）ボタン
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = True       '前ページボタン
            btn_NextPage.Enabled = True       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        ElseIf currentIndex > 1 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count AndAlso _
                styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count >= 99 Then
            '現在のページ=総ページ数の条件
            btn_AddPage.Enabled = False         'ページ（追加）ボタン
            btn_DeletePage.Enabled = True       'ページ（削除）ボタン
            btn_BeforePage.Enabled = True       '前ページボタン
            btn_NextPage.Enabled = False       '次ページボタン
            btn_Kakutei.Enabled = True       ' 確定
            btn_Back.Enabled = True       '前画面に戻る
        End If

        '新規登録
        If currentMode = 0 Then
            ' Mode 0 and PageMode.Open both label Back as キャンセル. This block runs after the page
            ' branches, so reference mode overrides what they set.
            btn_Back.Text = "キャンセル"
            '更新
        ElseIf currentMode = PageMode.Open Then
            btn_Back.Text = "キャンセル"
            '参照
        ElseIf currentMode = PageMode.Reference Then
            ' Reference mode turns off Add, Delete and Kakutei whatever the page branch chose.
            ' Previous and Next keep their page-based state, so pages can still be browsed.
            btn_Back.Text = "閉じる"
            btn_AddPage.Enabled = False          'ページ（追加）ボタン
            btn_DeletePage.Enabled = False       'ページ（削除）ボタン
            btn_Kakutei.Enabled = False       '確定ボタン
        End If

    End Sub

#End Region

#Region "算定金額が変化した時に給付割合一単位数を集計値を再算定する"

    '2.算定金額
    '   1)算定金額変更があった時に集計計算を行い、金額データを表示と設定可能給付割合ごとの計算を行う
    '   2)算定金額に変更がある場合、給付割合の入力値を元に計算を行う

    '入力時にリアルタイム集計計算を行う
    Private Sub inm_Tokutei1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei1.TextChanged
        ' An empty box skips the refresh, so clearing a field leaves the public expense slots at
        ' the last total. For example, 10 and 5 give 15, and after clearing the 5 the slots still
        ' show 15 until another box gets text.
        If Not String.IsNullOrEmpty(inm_Tokutei1.Text) Then

            ' IsOnlyLifePublicExpense is evaluated again on every text change rather than taken
            ' from the state SetDisplayHeader saw.
            If IsOnlyLifePublicExpense() Then
                '算定金額があった場合、給付割合単位数に自動表示
                If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                    If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                        ' The total of all five boxes is written, not just this box's value.
                        ' Enabled is not checked, so the disabled green slots set up by
                        ' SetDisplayHeader receive it. These handlers listen only to
                        ' inm_Tokutei1–5, so writing here does not fire them again.
                        inm_TokuteiKouhi1.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                    If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi2.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                    If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi3.Text = GetTreatmentTotal().ToString()
                    End If
                End If
            End If
        End If
    End Sub

    '入力時にリアルタイム集計計算を行う
    Private Sub inm_Tokutei2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei2.TextChanged
        ' Triggered by inm_Tokutei2, this does the same refresh as the inm_Tokutei1 handler: each
        ' slot labelled "法：12" or "法：54" gets the sum of all five boxes.
        If Not String.IsNullOrEmpty(inm_Tokutei2.Text) Then

            If IsOnlyLifePublicExpense() Then
                '算定金額があった場合、給付割合単位数に自動表示
                If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                    If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi1.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                    If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi2.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                    If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi3.Text = GetTreatmentTotal().ToString()
                    End If
                End If
            End If
        End If
    End Sub

    '入力時にリアルタイム集計計算を行う
    Private Sub inm_Tokutei3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei3.TextChanged
        ' Triggered by inm_Tokutei3. Its empty text also skips the refresh, and the total written
        ' still includes the other four boxes.
        If Not String.IsNullOrEmpty(inm_Tokutei3.Text) Then

            If IsOnlyLifePublicExpense() Then
                '算定金額があった場合、給付割合単位数に自動表示
                If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                    If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi1.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                    If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi2.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                    If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi3.Text = GetTreatmentTotal().ToString()
                    End If
                End If
            End If
        End If
    End Sub

    '入力時にリアルタイム集計計算を行う
    Private Sub inm_Tokutei4_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei4.TextChanged
        ' Triggered by inm_Tokutei4. Text in any of the five boxes that CLng cannot convert makes
        ' GetTreatmentTotal throw here.
        If Not String.IsNullOrEmpty(inm_Tokutei4.Text) Then

            If IsOnlyLifePublicExpense() Then
                '算定金額があった場合、給付割合単位数に自動表示
                If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                    If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi1.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                    If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi2.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                    If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi3.Text = GetTreatmentTotal().ToString()
                    End If
                End If
            End If
        End If
    End Sub

    '入力時にリアルタイム集計計算を行う
    Private Sub inm_Tokutei5_ValueChanged(sender As System.Object, e As System.EventArgs) Handles inm_Tokutei5.TextChanged
        ' Triggered by inm_Tokutei5, with the same checks: non-empty text,
        ' IsOnlyLifePublicExpense, then the label of each slot.
        If Not String.IsNullOrEmpty(inm_Tokutei5.Text) Then

            If IsOnlyLifePublicExpense() Then
                '算定金額があった場合、給付割合単位数に自動表示
                If Not String.IsNullOrEmpty(lbl_Kouhi1.Text) Then
                    If (lbl_Kouhi1.Text.Equals("法：12") OrElse lbl_Kouhi1.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi1.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi2.Text) Then
                    If (lbl_Kouhi2.Text.Equals("法：12") OrElse lbl_Kouhi2.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi2.Text = GetTreatmentTotal().ToString()
                    End If
                End If

                If Not String.IsNullOrEmpty(lbl_Kouhi3.Text) Then
                    If (lbl_Kouhi3.Text.Equals("法：12") OrElse lbl_Kouhi3.Text.Equals("法：54")) Then
                        inm_TokuteiKouhi3.Text = GetTreatmentTotal().ToString()
                    End If
                End If
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
