' Shows and edits the emergency and prescribed treatment figures of one invoice, along with its
' pages of detail records. Summary values are read from the RecuperationEmergencySyotei object
' held by styleInvoice into labels and numeric fields. The public-expense fields are set up from
' the invoice's basic info and its service list. Button availability follows currentIndex, the
' detail count and currentMode. SetDisplayHeader decides which public-expense fields stay Enabled,
' and SetSyukeiData fills a public-expense field only while it is Enabled, so the header has to be
' set up first. When IsOnlyLifePublicExpense holds, the five treatment handlers keep public
' expense 1 equal to their sum.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Cmn
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
    Partial Public Class KinkyuSyoteiForm
        Inherits System.Windows.Forms.Form

#Region " 画面表示用メソッド "

        ''' <summary>
        ''' 集計情報を表示します。
        ''' </summary>
        ''' <param name="recuperation">集計情報</param>
        ''' <remarks></remarks>
        Private Sub SetSyukeiData(ByVal recuperation As RecuperationEmergencySyotei)

            ' Units and days use plain ToString, while the subtotal is grouped with "#,##0", so
            ' 12345 shows as "12,345". SetDisplayHeader writes these same labels without grouping,
            ' so the look of the subtotal depends on which of the two ran last.
            lbl_SyoteTani.Text = recuperation.GetTreatMentEmergencySyoteiUnits.ToString
            lbl_ShoteDays.Text = recuperation.GetTreatmentEmergencySyoteiDays.ToString
            lbl_SyoteiSum.Text = Format(recuperation.GetTreatmentEmergencySyoteiSubTotal, "#,##0")

            lbl_KinkyuTani.Text = recuperation.GetTreatMentEmergencyUnits.ToString
            lbl_KinkyuDays.Text = recuperation.GetTreatmentEmergencyDays.ToString
            lbl_KinkyuSum.Text = Format(recuperation.GetTreatmentEmergencySubTotal, "#,##0")

            ' When IsOnlyLifePublicExpense holds, each assignment that changes a value raises that
            ' field's ValueChanged handler, which rewrites public expense 1 from the running
            ' five-field total. Public expense 1 is disabled in that mode, so the block below
            ' skips it and the sum stays.
            inm_Tokutei1.Value = recuperation.GetRehabilitationUnits
            inm_Tokutei2.Value = recuperation.GetTreatmentUnits
            inm_Tokutei3.Value = recuperation.GetOperationUnits
            inm_Tokutei4.Value = recuperation.GetAnesthetizingUnits
            inm_Tokutei5.Value = recuperation.GetRadiationTherapyUnits

            '公１->コントロールExists
            If inm_TokuteiKouhi1.Enabled = True Then
                ' The argument is the 1-based public-expense position, matching GetLawNo(1..3) in
                ' SetDisplayHeader.
                inm_TokuteiKouhi1.Value = recuperation.GetPublicExpenseServiceUnits(1)
            End If
            '公２->コントロールExists
            If inm_TokuteiKouhi2.Enabled = True Then
                inm_TokuteiKouhi2.Value = recuperation.GetPublicExpenseServiceUnits(2)
            End If
            '公３->コントロールExists
            If inm_TokuteiKouhi3.Enabled = True Then
                inm_TokuteiKouhi3.Value = recuperation.GetPublicExpenseServiceUnits(3)
            End If

        End Sub

        ''' <summary>
        ''' 特定（職種）5項目の合計を算出します。
        ''' </summary>
        ''' <returns>長整数</returns>
        ''' <remarks></remarks>
        Private Function GetTreatmentTotal() As Long
            ' An empty Text maps to Nothing, which CLng turns into 0; otherwise Value is
            ' converted. IIf evaluates both branches, so Value is read even when Text is empty.
            ' Example: 100, empty, 250, 0 and 50 give 400. This is the value the handlers put into
            ' public expense 1 in only-life mode.
            Return _
                CLng(IIf(inm_Tokutei1.Text = "", Nothing, inm_Tokutei1.Value)) _
                + CLng(IIf(inm_Tokutei2.Text = "", Nothing, inm_Tokutei2.Value)) _
                + CLng(IIf(inm_Tokutei3.Text = "", Nothing, inm_Tokutei3.Value)) _
                + CLng(IIf(inm_Tokutei4.Text = "", Nothing, inm_Tokutei4.Value)) _
                + CLng(IIf(inm_Tokutei5.Text = "", Nothing, inm_Tokutei5.Value))
        End Function

        ''' <summary>
        ''' 特定（公費）3項目の合計を算出します。
        ''' </summary>
        ''' <returns>長整数</returns>
        ''' <remarks></remarks>
        Private Function GetExpenseTotal() As Long
            ' Follows the same empty-to-zero rule as GetTreatmentTotal. Disabled fields are summed
            ' too, using whatever Value they hold.
            Return _
            CLng(IIf(inm_TokuteiKouhi1.Text = "", Nothing, inm_TokuteiKouhi1.Value)) _
            + CLng(IIf(inm_TokuteiKouhi2.Text = "", Nothing, inm_TokuteiKouhi2.Value)) _
            + CLng(IIf(inm_TokuteiKouhi3.Text = "", Nothing, inm_TokuteiKouhi3.Value))
        End Function

        ''' <summary>
        ''' ヘッダー情報を表示します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDisplayHeader()
            '基本情報の取得
            Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo()

            'ヘッダーに基本情報を表示
            ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm())
            ctrl_Title.SetUserName(basicInfo.GetName())

            '様式名称をヘッダーに表示
            ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)

            ' These labels are written again by SetSyukeiData. Here the subtotals use plain
            ' ToString, so 12345 shows as "12345" until that method runs.
            lbl_SyoteTani.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatMentEmergencySyoteiUnits.ToString
            lbl_ShoteDays.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySyoteiDays.ToString
            lbl_SyoteiSum.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySyoteiSubTotal.ToString

            lbl_KinkyuTani.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatMentEmergencyUnits.ToString
            lbl_KinkyuDays.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencyDays.ToString
            lbl_KinkyuSum.Text = styleInvoice.GetRecuperationEmergencySyotei.GetTreatmentEmergencySubTotal.ToString


            '------------------------
            '２）請求情報に紐付く、緊急時（公費含む）の優先順位を取得する

            '最終サービス区分取得        
            Dim totalList As IList = styleInvoice.GetTotalInfoList

            ' Only the first total-info entry is used, and the list must hold at least one. Its
            ' service kind code selects which public-expense service list is read.
            Dim totalInfo As TotalInfo = CType(totalList(0), TotalInfo)

            Dim publicExList As IList = styleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)

            ' Positions 0, 1 and 2 of the list map to public expense 1, 2 and 3, so the list must
            ' hold at least three entries.
            Dim pub1 As PublicExpenseService = CType(publicExList(0), PublicExpenseService)

            Dim pub2 As PublicExpenseService = CType(publicExList(1), PublicExpenseService)

            Dim pub3 As PublicExpenseService = CType(publicExList(2), PublicExpenseService)

            '請求基本情報の公費１は設定されているか？
            If Not styleInvoice.GetBasicInfo().GetLawNo(1).Equals("") Then
                ' A non-blank law number is shown with the "法：" prefix. A blank one clears the
                ' label and disables the matching field.
                lbl_Kouhi1.Text = "法：" & styleInvoice.GetBasicInfo().GetLawNo(1)
            Else
                lbl_Kouhi1.Text = ""
                inm_TokuteiKouhi1.Enabled = False
            End If
            '公費１は緊急時のみ
            If pub1.IsUrgent = False Then
                ' The urgency check is separate from the law-number check, so failing either one
                ' disables the field. Nothing in this method sets Enabled back to True, so a field
                ' disabled before this call stays disabled.
                inm_TokuteiKouhi1.Enabled = False
            End If

            '請求基本情報の公費２は設定されているか？
            If Not styleInvoice.GetBasicInfo().GetLawNo(2).Equals("") Then
                lbl_Kouhi2.Text = "法：" & styleInvoice.GetBasicInfo().GetLawNo(2)
            Else
                lbl_Kouhi2.Text = ""
                inm_TokuteiKouhi2.Enabled = False
            End If
            '公費２は緊急時のみ 
            If pub2.IsUrgent = False Then
                inm_TokuteiKouhi2.Enabled = False
            End If

            '請求基本情報の公費３は設定されているか？
            If Not styleInvoice.GetBasicInfo().GetLawNo(3).Equals("") Then
                lbl_Kouhi3.Text = "法：" & styleInvoice.GetBasicInfo().GetLawNo(3)
            Else
                lbl_Kouhi3.Text = ""
                inm_TokuteiKouhi3.Enabled = False
            End If
            '公費３は緊急時のみ 
            If pub3.IsUrgent = False Then
                inm_TokuteiKouhi3.Enabled = False
            End If


            ' In only-life mode, public expense 1 becomes read-only because the treatment handlers
            ' derive it. It then accepts up to 7 digits, 0 to 9,999,999, so the sum of the five
            ' fields fits. Otherwise it is limited to 6 digits, from 0 up to TreatmentTotalMax.
            If IsOnlyLifePublicExpense() Then

                '公費単独の場合、入力範囲を0以上7桁までとします
                inm_TokuteiKouhi1.Enabled = False
                ' Fields.IntegerPart governs the editing format and DisplayFields(0) governs the
                ' display format, so both get the same grouping. With {3, 3, 0}, 1234567 displays
                ' as 1,234,567.
                inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 3, 0}
                inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 7

                Dim intPartField As Fields.NumberIntegerPartDisplayField = inm_TokuteiKouhi1.DisplayFields(0)
                intPartField.GroupSizes = New Integer() {3, 3, 0}
                intPartField.MinDigits = 0

                ' Assumes the first validate item registered for this field is an InvalidRange;
                ' any other type makes the CType fail.
                With CType(GcNumberValidator1.GetValidateItems(inm_TokuteiKouhi1)(0), GcNumberValidator.InvalidRange)
                    .MaxValue = 9999999D
                    .MinValue = 0D
                End With
            Else
                ' With {3, 0} and 6 digits, 123456 displays as 123,456.
                inm_TokuteiKouhi1.Fields.IntegerPart.GroupSizes = New Integer() {3, 0}
                inm_TokuteiKouhi1.Fields.IntegerPart.MaxDigits = 6

                Dim intPartField As Fields.NumberIntegerPartDisplayField = inm_TokuteiKouhi1.DisplayFields(0)
                intPartField.GroupSizes = New Integer() {3, 0}
                intPartField.MinDigits = 0

                With CType(GcNumberValidator1.GetValidateItems(inm_TokuteiKouhi1)(0), GcNumberValidator.InvalidRange)
                    .MaxValue = TreatmentTotalMax
                    .MinValue = 0D
                End With
            End If

        End Sub

        ''' <summary>
        ''' 現在表示しているページ番号を設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDisplayPageNo()
            '現在のページ数の設定
            lbl_CurrentPage.Text = currentIndex.ToString

            '全ページ数の設定
            lbl_TotalPage.Text = styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count.ToString
        End Sub

        ''' <summary>
        ''' 現在表示している明細情報を取得します。
        ''' </summary>
        ''' <returns>明細情報</returns>
        ''' <remarks></remarks>
        Private Function GetDisplayMeisaiObj() As RecuperationEmergencySyoteiDetail
            Dim result As RecuperationEmergencySyoteiDetail
            ' currentIndex is passed as-is, so it must follow the same page numbering as
            ' GetRecuperationEmergencySyoteiDetail, with 1 as the first page per
            ' SetPageBottonMode.
            result = styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex)
            Return result
        End Function

#End Region

#Region " ロジック関連メソッド「クリア、初期値設定等々」 "

        ''' <summary>
        ''' デフォルトデータを緊急時所定単位として設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetDefaltTreatmentInfo()
            'メモリからビジネスオブジェクト取得します。
            Dim recuperationEmergencySyotei As RecuperationEmergencySyotei = styleInvoice.GetRecuperationEmergencySyotei

            '所定の情報を緊急としてデフォルトに設定します。
            recuperationEmergencySyotei.SetTreatmentEmergencyUnits(defaultRecuperation.GetTreatMentEmergencyUnits)
            ' Values are copied one at a time from defaultRecuperation into the object held by
            ' styleInvoice, which is then stored back through SetRecuperationEmergencySyotei.
            recuperationEmergencySyotei.SetTreatmentEmergencyDays(defaultRecuperation.GetTreatmentEmergencyDays)
            recuperationEmergencySyotei.SetTreatmentEmergencySubTotal(defaultRecuperation.GetTreatmentEmergencySubTotal)

            ' The prescribed set is copied the same way, so after this both the emergency and the
            ' prescribed figures equal the defaults.
            recuperationEmergencySyotei.SetTreatmentEmergencySyoteiUnits(defaultRecuperation.GetTreatMentEmergencySyoteiUnits)
            recuperationEmergencySyotei.SetTreatmentEmergencySyoteiDays(defaultRecuperation.GetTreatmentEmergencySyoteiDays)
            recuperationEmergencySyotei.SetTreatmentEmergencySyoteiSubTotal(defaultRecuperation.GetTreatmentEmergencySyoteiSubTotal)

            'メモリ更新
            styleInvoice.SetRecuperationEmergencySyotei(recuperationEmergencySyotei)
        End Sub

        ''' <summary>
        ''' ボタンの使用制限を設定します。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetPageBottonMode()
            '前後／追加／削除ボタンの制御
            If currentIndex = 0 Then
                '明細なしの場合
                '追加のみ使用可
                btn_AddPage.Enabled = True
                ' currentIndex 0 means there are no detail pages, so only adding a page makes
                ' sense.
                btn_DeletePage.Enabled = False
                btn_BeforePage.Enabled = False
                btn_NextPage.Enabled = False
                '確定、戻る
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count = 1 Then
                ' This is the only page: it can be deleted, but there is nothing to move to.
                btn_AddPage.Enabled = True
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = False
                btn_NextPage.Enabled = False
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count > 1 _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count < 99 Then
                '１ページ目で全ページ数が２ページ以上９９ページ未満の場合
                btn_AddPage.Enabled = True
                ' This is the first of 2 to 98 pages, so only Next is allowed. For example, page 1
                ' of 5 enables Next but not Before.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = False
                btn_NextPage.Enabled = True
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count < 99 Then
                '２ページ目以降＆全ページより　現在ページ数が小さい場合で全ページ数が９９未満の場合
                btn_AddPage.Enabled = True
                ' This is a middle page, so both directions are open. For example, page 3 of 5.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = True
                btn_NextPage.Enabled = True
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex > 0 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count < 99 Then
                '現在ページ数＝全ページ数の場合で全ページ数が９９未満の場合
                btn_AddPage.Enabled = True
                ' This is the last page: Before is on and Next is off. A single page never reaches
                ' here because the currentIndex = 1 and Count = 1 branch is matched first.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = True
                btn_NextPage.Enabled = False
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex = 1 AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count > 1 _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count >= 99 Then
                '１ページ目で全ページ数が９９以上の場合
                btn_AddPage.Enabled = False
                ' From 99 pages onward, Add is switched off, which keeps the page count at 99 when
                ' pages are added with this button. The branches below repeat the page-1, middle
                ' and last-page cases under that limit.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = False
                btn_NextPage.Enabled = True
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex > 1 AndAlso currentIndex < styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count >= 99 Then
                '２ページ目以降＆全ページより　現在ページ数が小さい場合で全ページ数が９９以上の場合
                btn_AddPage.Enabled = False
                ' This is a middle page when there are 99 or more pages. For example, page 50 of
                ' 99.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = True
                btn_NextPage.Enabled = True
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            ElseIf currentIndex > 1 AndAlso currentIndex = styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count _
                AndAlso styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count >= 99 Then
                '現在ページ数＝全ページ数の場合で全ページ数が９９以上の場合
                btn_AddPage.Enabled = False
                ' This is the last page when there are 99 or more pages. For example, page 99 of
                ' 99.
                btn_DeletePage.Enabled = True
                btn_BeforePage.Enabled = True
                btn_NextPage.Enabled = False
                btn_Kakutei.Enabled = True
                btn_Back.Enabled = True
            End If

            ' The mode step runs after the page step and overrides it. Reference mode turns off
            ' Add, Delete and Kakutei whatever the page count, but leaves Before and Next as set
            ' above, so pages can still be browsed.
            If currentMode = PageMode.Creation Then
                'メニューから新規の場合、[戻る]ボタンを「キャンセル」に変更します。
                btn_Back.Text = "キャンセル"
            ElseIf currentMode = PageMode.Open Then
                'メニューから新規以外の場合、[戻る]ボタンは「キャンセル」に変更します。
                btn_Back.Text = "キャンセル"
            ElseIf currentMode = PageMode.Reference Then
                '参照画面の場合、[戻る]ボタンを「閉じる」に変更します。
                btn_Back.Text = "閉じる"
                btn_AddPage.Enabled = False
                btn_DeletePage.Enabled = False
                btn_Kakutei.Enabled = False
            End If

        End Sub

#End Region

#Region " イベントハンドラ "

        Private Sub inm_Tokutei1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei1.ValueChanged
            ' A cleared field (Value Nothing) returns early unless public expense 1 holds the
            ' derived total, which is then recomputed. ClearSyukeiData clears public expense 1
            ' after it clears the five fields one by one.
            If inm_Tokutei1.Value Is Nothing AndAlso Not IsOnlyLifePublicExpense() Then Exit Sub

            ' In only-life mode, every change to one of the five fields, including clearing it,
            ' recomputes public expense 1 from all five. For example, 100 and 250 with the rest
            ' empty gives 350.
            If IsOnlyLifePublicExpense() Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If


        End Sub
        Private Sub inm_Tokutei2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei2.ValueChanged
            ' Follows the same rule as inm_Tokutei1. Outside only-life mode the handler does
            ' nothing, whether or not the value is Nothing.
            If inm_Tokutei2.Value Is Nothing AndAlso Not IsOnlyLifePublicExpense() Then Exit Sub

            If IsOnlyLifePublicExpense() Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If

        End Sub
        Private Sub inm_Tokutei3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei3.ValueChanged
            If inm_Tokutei3.Value Is Nothing AndAlso Not IsOnlyLifePublicExpense() Then Exit Sub

            If IsOnlyLifePublicExpense() Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If

        End Sub
        Private Sub inm_Tokutei4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei4.ValueChanged
            If inm_Tokutei4.Value Is Nothing AndAlso Not IsOnlyLifePublicExpense() Then Exit Sub

            If IsOnlyLifePublicExpense() Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If

        End Sub
        Private Sub inm_Tokutei5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_Tokutei5.ValueChanged
            If inm_Tokutei5.Value Is Nothing AndAlso Not IsOnlyLifePublicExpense() Then Exit Sub

            If IsOnlyLifePublicExpense() Then
                inm_TokuteiKouhi1.Value = GetTreatmentTotal()
            End If

        End Sub

#End Region

#Region " クリア・初期値設定メソッド "

        ''' <summary>
        ''' 明細情報をクリアします。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearMeisaiData()

            ' Resets the detail-page fields: disease names, their dates, the twenty summary lines,
            ' and the two medical-institution entries. Text fields are cleared through Text, and
            ' the numeric day fields through Value Nothing. The summary fields are left to
            ' ClearSyukeiData.
            ied_ShoteSyoubyou1.Text = String.Empty
            ied_ShoteSyoubyou2.Text = String.Empty
            ied_ShoteSyoubyou3.Text = String.Empty

            idt_ShoteCDate1.Text = String.Empty
            idt_ShoteCDate2.Text = String.Empty
            idt_ShoteCDate3.Text = String.Empty


            ied_Syoubyou1.Text = String.Empty
            ied_Syoubyou2.Text = String.Empty
            ied_Syoubyou3.Text = String.Empty

            idt_CDate1.Text = String.Empty
            idt_CDate2.Text = String.Empty
            idt_CDate3.Text = String.Empty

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

            ied_OMedical.Text = String.Empty
            inm_ODate.Value = Nothing
            ied_TMedical.Text = String.Empty
            inm_TDate.Value = Nothing

        End Sub

        ''' <summary>
        ''' 集計領域をクリアします。
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ClearSyukeiData()
            ''特定項目
            inm_Tokutei1.Value = Nothing
            ' Only the editable numeric fields are reset here. The labels filled by SetSyukeiData
            ' keep their text.
            inm_Tokutei2.Value = Nothing
            inm_Tokutei3.Value = Nothing
            inm_Tokutei4.Value = Nothing
            inm_Tokutei5.Value = Nothing

            ''特定項目・公費１
            inm_TokuteiKouhi1.Value = Nothing

            ''特定項目・公費２
            inm_TokuteiKouhi2.Value = Nothing

            ''特定項目・公費３
            inm_TokuteiKouhi3.Value = Nothing

        End Sub

        ''' <summary>
        ''' 自画面内すべてのコントロールの背景色を設定します。
        ''' </summary>
        ''' <param name="color">色</param>
        ''' <remarks></remarks>
        Private Sub SetAllControlBackColor(ByVal color As System.Drawing.Color)
            ' Covers the date fields, the medical-institution fields and the numeric fields. The
            ' disease-name and summary text fields are not recolored.
            idt_ShoteCDate1.BackColor = color
            idt_ShoteCDate2.BackColor = color
            idt_ShoteCDate3.BackColor = color
            idt_CDate1.BackColor = color
            idt_CDate2.BackColor = color
            idt_CDate3.BackColor = color
            ied_OMedical.BackColor = color
            inm_ODate.BackColor = color
            ied_TMedical.BackColor = color
            inm_TDate.BackColor = color
            inm_Tokutei1.BackColor = color
            inm_Tokutei2.BackColor = color
            inm_Tokutei3.BackColor = color
            inm_Tokutei4.BackColor = color
            inm_Tokutei5.BackColor = color
            inm_TokuteiKouhi1.BackColor = color
            inm_TokuteiKouhi2.BackColor = color
            inm_TokuteiKouhi3.BackColor = color
        End Sub

        ''' <summary>
        ''' 画面内すべてのコントロールのEnableを設定します。
        ''' </summary>
        ''' <param name="mode">使用不可（False)：参照（使用可）</param>
        ''' <remarks></remarks>
        Private Sub SetAllControlMode(ByVal mode As Boolean)
            ' In Reference mode each field is toggled one by one, so the group boxes stay enabled
            ' and their other children (such as buttons) stay usable. In other modes the six group
            ' boxes are toggled instead, which switches their children together without changing
            ' each child's own Enabled value.
            If currentMode = PageMode.Reference Then
                ied_ShoteSyoubyou1.Enabled = mode
                ied_ShoteSyoubyou2.Enabled = mode
                ied_ShoteSyoubyou3.Enabled = mode

                idt_ShoteCDate1.Enabled = mode
                idt_ShoteCDate2.Enabled = mode
                idt_ShoteCDate3.Enabled = mode


                ied_Syoubyou1.Enabled = mode
                ied_Syoubyou2.Enabled = mode
                ied_Syoubyou3.Enabled = mode

                idt_CDate1.Enabled = mode
                idt_CDate2.Enabled = mode
                idt_CDate3.Enabled = mode


                ied_OMedical.Enabled = mode
                ied_TMedical.Enabled = mode
                inm_ODate.Enabled = mode
                inm_TDate.Enabled = mode


                ied_Tekiyo1.Enabled = mode
                ied_Tekiyo2.Enabled = mode
                ied_Tekiyo3.Enabled = mode
                ied_Tekiyo4.Enabled = mode
                ied_Tekiyo5.Enabled = mode
                ied_Tekiyo6.Enabled = mode
                ied_Tekiyo7.Enabled = mode
                ied_Tekiyo8.Enabled = mode
                ied_Tekiyo9.Enabled = mode
                ied_Tekiyo10.Enabled = mode
                ied_Tekiyo11.Enabled = mode
                ied_Tekiyo12.Enabled = mode
                ied_Tekiyo13.Enabled = mode
                ied_Tekiyo14.Enabled = mode
                ied_Tekiyo15.Enabled = mode
                ied_Tekiyo16.Enabled = mode
                ied_Tekiyo17.Enabled = mode
                ied_Tekiyo18.Enabled = mode
                ied_Tekiyo19.Enabled = mode
                ied_Tekiyo20.Enabled = mode

                inm_Tokutei1.Enabled = mode
                inm_Tokutei2.Enabled = mode
                inm_Tokutei3.Enabled = mode
                inm_Tokutei4.Enabled = mode
                inm_Tokutei5.Enabled = mode

                ' Sets all three fields to mode without regard to the law-number and urgency
                ' checks in SetDisplayHeader, so the order of the two calls decides the final
                ' state.
                inm_TokuteiKouhi1.Enabled = mode
                inm_TokuteiKouhi2.Enabled = mode
                inm_TokuteiKouhi3.Enabled = mode
            Else
                ' Disabling a group box disables everything inside it. Re-enabling it brings back
                ' each child's own Enabled state, including any public-expense fields turned off
                ' in SetDisplayHeader.
                grp_Info.Enabled = mode
                grp_Other.Enabled = mode
                grp_Kinkyu.Enabled = mode
                grp_Tokutei.Enabled = mode
                grp_Code.Enabled = mode
                grp_SyoteiInfo.Enabled = mode
            End If
        End Sub

#End Region

        ''' <summary>
        ''' キャンセル状態フラグを返却します。
        ''' </summary>
        ''' <returns>状態フラグ True:保持中 False:解除/不在</returns>
        ''' <remarks></remarks>
        Public Function IsCancel() As Boolean
            ' Returns cancelFlag as set by other members of the class. This method does not change
            ' it.
            Return cancelFlag
        End Function

        ''' <summary>
        ''' One handler serves the disease-name, medical-institution and summary text fields. When
        ''' focus leaves one of them, that control is passed to
        ''' UIDataValidator.CheckUnicodeCharacterInclude.
        ''' </summary>
        Private Sub ied_Leave(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles ied_ShoteSyoubyou1.Leave, ied_ShoteSyoubyou2.Leave, ied_ShoteSyoubyou3.Leave, ied_Syoubyou1.Leave, ied_Syoubyou2.Leave, ied_Syoubyou3.Leave, _
        ied_OMedical.Leave, ied_TMedical.Leave, ied_Tekiyo1.Leave, ied_Tekiyo2.Leave, ied_Tekiyo3.Leave, ied_Tekiyo4.Leave, ied_Tekiyo5.Leave, ied_Tekiyo6.Leave, _
        ied_Tekiyo7.Leave, ied_Tekiyo8.Leave, ied_Tekiyo9.Leave, ied_Tekiyo10.Leave, ied_Tekiyo11.Leave, ied_Tekiyo12.Leave, ied_Tekiyo13.Leave, ied_Tekiyo14.Leave, _
        ied_Tekiyo15.Leave, ied_Tekiyo16.Leave, ied_Tekiyo17.Leave, ied_Tekiyo18.Leave, ied_Tekiyo19.Leave, ied_Tekiyo20.Leave
            UIDataValidator.CheckUnicodeCharacterInclude(sender)
        End Sub

    End Class

End Namespace
