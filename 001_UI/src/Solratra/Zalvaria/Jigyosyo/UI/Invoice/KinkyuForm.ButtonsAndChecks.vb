' Handles the buttons and checks of a paged form that edits the detail records of one emergency
' invoice held in styleInvoice. The 1-based currentIndex names the detail on screen, and 0 means
' no detail exists. Adding a page, moving between pages and confirming all run the same steps
' first: refuse an entirely blank page, validate it with CheckMeisaiData, then copy the screen
' into the stored detail through AssembleMeisaiData and UpdateRecuperationEmergencyDetail. Confirm
' also validates the totals before it closes the form. Back restores the invoice from
' saveRecuperation and saveDetailList. Each check throws InvalidDataException, which carries a
' message code and the control to focus.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class KinkyuForm
    Inherits System.Windows.Forms.Form

#Region "ページ追加"
    ''' <summary>ページ追加ボタンクリック処理</summary>
    Private Sub btn_AddPage_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btn_AddPage.Click
        ' The blank-page test applies only when currentIndex is not 0, so the very first page can
        ' be added while the screen holds no detail.
        Try
            '現在表示しているページが未入力であれば登録してもOKかどうかをチェック
            If currentIndex <> 0 AndAlso IsMeisaiNothing() Then
                'すべての入力項目の背景色をデフォルトに戻す
                SetAllControlBackColor(System.Drawing.Color.White)
                ' Backgrounds are reset before throwing, so no pink from an earlier check stays on
                ' screen; the catch below shows W023 and moves focus to the first wound-name box.
                Throw New InvalidDataException("W023", Me.ied_Syoubyou1)
            End If
            '明細データの入力チェック
            CheckMeisaiData()

            '新規ページを追加するかメッセージで問い合わせる
            If (MessageBoxViewer.ShowDialog("C013") = Windows.Forms.DialogResult.Yes) Then
                '全入力項目を入力可能にする
                SetAllControlMode(True)
                '現在のページの明細データをメモリに設定
                Dim currentDetail As RecuperationEmergencyDetail
                ' The screen is written back only when details exist, because with an empty list
                ' there is no displayed detail to receive the values.
                If styleInvoice.GetRecuperationEmergencyDetailList().Count() <> 0 Then
                    currentDetail = AssembleMeisaiData()
                    styleInvoice.UpdateRecuperationEmergencyDetail(currentDetail)
                End If

                '新規の明細情報を作成し、現在の明細情報として設定
                Dim kinkyuDetail As New RecuperationEmergencyDetail()
                ' The new detail is appended, and currentIndex becomes the new count, so the new
                ' page is always the last one: with 3 pages, adding makes the count 4 and
                ' currentIndex 4.
                styleInvoice.AddRecuperationEmergencyDetail(kinkyuDetail)
                currentIndex = styleInvoice.GetRecuperationEmergencyDetailList().Count()
                '画面に(現在のページ/総ページ数)を表示
                SetDisplayPageNo()
                '入力項目をクリア
                ClearMeisaiData()
                '前後のページボタンのMODEを決める
                SetPageBottonMode()
                Me.ied_Tekiyo1.Focus()
            Else
                ' Runs only when the user declines the add.
                Me.ied_Syoubyou1.Focus()
            End If
        Catch ex As InvalidDataException
            ' Shows the message for the exception's code, then focuses the control it names, if
            ' any, so the user lands on the field at fault.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            ' Any other exception goes to the generic error dialog and leaves the form's state as
            ' it was when the exception was thrown.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "ページ削除ボタンクリックイベント"
    ''' <summary>
    ''' Deleting skips the blank and validation checks, since the page on screen is being discarded
    ''' rather than saved.
    ''' </summary>
    Private Sub btn_DeletePage_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btn_DeletePage.Click
        Try
            If MessageBoxViewer.ShowDialog("C012") = Windows.Forms.DialogResult.Yes Then
                Dim kinkyuDetail As RecuperationEmergencyDetail = GetDisplayMeisaiObj()
                '表示中の明細情報を削除
                styleInvoice.RemoveRecuperationEmergencyDetail(kinkyuDetail)
                ' The index drops only when the last page was removed: deleting page 3 of 3 leaves
                ' a count of 2, so 3 > 2 and currentIndex becomes 2. Deleting page 2 of 3 keeps
                ' index 2, which now holds the former page 3.
                If currentIndex > styleInvoice.GetRecuperationEmergencyDetailList().Count() Then
                    currentIndex = CShort(currentIndex - 1)
                End If
                ' The page now at currentIndex is shown, and colours are reset because the
                ' previous page's error highlights no longer apply.
                If styleInvoice.GetRecuperationEmergencyDetailList().Count() > 0 Then
                    '表示可能のデータがある場合は最後の明細情報を表示
                    SetMeisaiData(styleInvoice.GetRecuperationEmergencyDetail(currentIndex))
                    SetAllControlBackColor(System.Drawing.Color.White)
                Else
                    ' With no details left, currentIndex returns to 0, the state the other
                    ' handlers treat as no page, and the inputs are disabled until a page is
                    ' added.
                    currentIndex = 0
                    ClearMeisaiData()
                    ClearSyukeiData()
                    SetAllControlMode(False)
                End If
                '画面に(現在のページ/総ページ数)を表示
                SetDisplayPageNo()
                '前後ページボタンモードを設定
                SetPageBottonMode()
                Me.ied_Tekiyo1.Focus()
            End If
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' This runs on every path, so focus finally rests on the first wound-name box even
            ' after the focus calls made above.
            Me.ied_Syoubyou1.Focus()
        End Try
    End Sub
#End Region

#Region "前ページへボタンクリックイベント処理"
    ''' <summary>
    ''' Steps one page back through ChangePage, which validates and saves the current page before
    ''' moving.
    ''' </summary>
    Private Sub btn_BeforePage_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btn_BeforePage.Click
        ChangePage(-1)
    End Sub
#End Region

#Region "次ページへボタンクリックイベント処理"
    ''' <summary>
    ''' Steps one page forward through ChangePage, with the same validation and saving as the
    ''' previous-page button.
    ''' </summary>
    Private Sub btn_NextPage_Click(ByVal sender As Object, _
            ByVal e As EventArgs) Handles btn_NextPage.Click
        ChangePage(1)
    End Sub
#End Region

#Region "画面に説明文の設定"
    ''' <summary>
    ''' Loads the guide HTML from the application's HTML directory into the embedded browser.
    ''' </summary>
    Private Sub SetGuide()
        '説明文設定
        Me.WebBrowser.Navigate(Util.Info.ApplicationInfo.GetInstance.GetHtmlDirectory() + "Invoice/Kinkyu.html")
        ' With drop-target registration off, content dragged onto the browser does not replace the
        ' guide page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub
#End Region

#Region "ページ遷移処理"
    ''' <summary>
    ''' relativeIndex is added to currentIndex after the current page is saved; the new index is not
    ''' range-checked here before GetRecuperationEmergencyDetail is called.
    ''' </summary>
    Private Sub ChangePage(ByVal relativeIndex As Short)
        Try
            '現在表示しているページが未入力であれば登録してもOKかどうかをチェック
            If currentIndex <> 0 AndAlso IsMeisaiNothing() Then
                'すべての入力項目の背景色をデフォルトに戻す
                SetAllControlBackColor(System.Drawing.Color.White)
                Throw New InvalidDataException("W023", Me.ied_Syoubyou1)
            End If
            '明細データの入力チェック
            CheckMeisaiData()

            '現在の画面入力項目をメモリに設定する
            Dim currentDetail As RecuperationEmergencyDetail = AssembleMeisaiData()
            ' Saving must come before SetMeisaiData, because loading the next page overwrites the
            ' controls that AssembleMeisaiData reads. For example, from page 2 with +1, page 2 is
            ' stored and then page 3 is shown.
            styleInvoice.UpdateRecuperationEmergencyDetail(currentDetail)
            currentIndex = currentIndex + relativeIndex
            SetMeisaiData(styleInvoice.GetRecuperationEmergencyDetail(currentIndex))

            '画面に(現在のページ/総ページ数)を表示
            SetDisplayPageNo()
            '前後ページボタンモードを設定
            SetPageBottonMode()
            Me.lbl_Header1.Focus()
            Me.ied_Syoubyou1.Focus()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "確定ボタンイベント処理"
    ''' <summary>
    ''' lineNumber starts at 1 and is passed to CalcTradingVolumeTotal on both paths.
    ''' </summary>
    Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click
        Try
            '一覧表示行番号
            Dim lineNumber As Short = 1
            '現在表示しているページが未入力であれば登録してもOKかどうかをチェック
            If currentIndex <> 0 AndAlso IsMeisaiNothing() Then
                'すべての入力項目の背景色をデフォルトに戻す
                SetAllControlBackColor(System.Drawing.Color.White)
                ' The same blank-page refusal used when adding and moving pages, so confirming
                ' cannot store a page with nothing on it.
                Throw New InvalidDataException("W023", Me.ied_Syoubyou1)
            End If
            'メモリ上のデータがない場合は何もせずに修正モード終了
            If currentIndex = 0 Then
                'メモリ上の突発を削除
                styleInvoice.RemoveRecuperationEmergencyInvoice()

                '合計金額の再計算
                styleInvoice.ClearTradingVolumeTotal()
                ' With no pages, the emergency invoice is removed and the total is cleared and
                ' recalculated without it, with no validation, before the form closes.
                styleInvoice.CalcTradingVolumeTotal(lineNumber)

                Me.Close()
            Else
                '入力チェック
                CheckSyuyakuData()
                ' Totals are checked before the page on screen, and each check resets backgrounds
                ' first, so only the failing fields of the last check stay pink.
                CheckMeisaiData()
                '現在のページの明細をメモリに設定
                Dim currentDetail As RecuperationEmergencyDetail = AssembleMeisaiData()
                ' The page on screen is stored before SetRecuperationEmergency copies the totals,
                ' so the final page's edits are included.
                styleInvoice.UpdateRecuperationEmergencyDetail(currentDetail)
                '突発データにメモリの内容を設定
                SetRecuperationEmergency()

                '合計金額の再計算
                styleInvoice.CalcTradingVolumeTotal(lineNumber)

                Me.Close()
            End If
            ' Reached only after Close has been called on one of the two branches above.
            Me.ied_Syoubyou1.Focus()
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As InvoiceException
            ' On an InvoiceException the emergency data is replaced by the copy in
            ' saveRecuperation; if the exception arises before Close is reached, the form stays
            ' open for correction.
            MessageBoxViewer.ShowWarningDialog(ex)
            '突発データをメモリからの内容に復元する
            styleInvoice.RemoveRecuperationEmergency()
            styleInvoice.SetRecuperationEmergency(saveRecuperation)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "戻るボタンクリックイベント処理"
    Private Sub btn_Back_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        Try
            ' In reference mode nothing was edited, so the form closes with cancelFlag set and no
            ' prompt.
            If currentMode = PageMode.Reference Then
                cancelFlag = True   'キャンセルフラグオン
                Me.Close()
            Else
                'メッセージを表示
                If MessageBoxViewer.ShowDialog("C002") = Windows.Forms.DialogResult.Yes Then
                    '************************************************************
                    ' 保留にするがYESの場合
                    '************************************************************
                    'メモリ上の突発を削除
                    styleInvoice.RemoveRecuperationEmergencyInvoice()
                    '突発データをメモリからの内容に復元する
                    styleInvoice.SetRecuperationEmergency(saveRecuperation)
                    '明細データをメモリからの内容に復元する
                    Dim kinkyuDetail As RecuperationEmergencyDetail
                    ' Each detail kept in saveDetailList is added back in list order, after the
                    ' emergency invoice has been removed and saveRecuperation set again.
                    For Each kinkyuDetail In saveDetailList
                        styleInvoice.AddRecuperationEmergencyDetail(kinkyuDetail)
                    Next
                    ' cancelFlag is set only when the user agrees to discard; declining the prompt
                    ' leaves the form open with its edits.
                    cancelFlag = True   'キャンセルフラグオン
                    Me.Close()
                End If
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "明細データチェック"
    ''' <summary>
    ''' Validates the page on screen: each start date given must not be later than the service
    ''' year-month, and each medical-institution name must come with a non-zero day count and the
    ''' reverse. The first failure is highlighted in pink and thrown.
    ''' </summary>
    Private Sub CheckMeisaiData()
        'すべての入力項目の背景色をデフォルトに戻す
        SetAllControlBackColor(System.Drawing.Color.White)
        '開始日付が提供年月より未来でないかどうかチェック
        Dim serviceYearMonth As String = Util.DateUtil.ToDominicalDate(Util.DateUtil.ToJapaneseMonth(styleInvoice.GetServiceYmm()), False)
        If Not Me.idt_CDate1.Value Is Nothing Then
            ' The comparison is between strings, so it orders dates correctly only because both
            ' sides come out of the DateUtil conversions in the same format.
            If serviceYearMonth < Util.DateUtil.ToDominicalDate(Me.idt_CDate1.Text) Then
                Me.idt_CDate1.BackColor = System.Drawing.Color.Pink
                Throw New InvalidDataException("W026", idt_CDate1)
            Else
                Me.idt_CDate1.BackColor = System.Drawing.Color.White
            End If
        End If
        If Not Me.idt_CDate2.Value Is Nothing Then
            If serviceYearMonth < Util.DateUtil.ToDominicalDate(Me.idt_CDate2.Text) Then
                Me.idt_CDate2.BackColor = System.Drawing.Color.Pink
                Throw New InvalidDataException("W026", idt_CDate2)
            Else
                Me.idt_CDate2.BackColor = System.Drawing.Color.White
            End If
        End If
        If Not Me.idt_CDate3.Value Is Nothing Then
            If serviceYearMonth < Util.DateUtil.ToDominicalDate(Me.idt_CDate3.Text) Then
                Me.idt_CDate3.BackColor = System.Drawing.Color.Pink
                Throw New InvalidDataException("W026", idt_CDate3)
            Else
                Me.idt_CDate3.BackColor = System.Drawing.Color.White
            End If
        End If

        '往診医療機関と往診のチェック
        If Me.ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) <> 0 Then
            ' Reached when the house-call institution name is blank but the days are non-zero; a
            ' blank days box goes through IIf to Nothing and CInt to 0, so it counts as zero.
            Me.ied_OMedical.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N001", ied_OMedical)
        ElseIf Not Me.ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) = 0 Then
            ' The name is filled in but the days are blank or 0, so the days box is flagged
            ' instead of the name.
            Me.inm_ODate.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N001", inm_ODate)
        End If

        '入院医療機関と入院のチェック
        If Me.ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) <> 0 Then
            ' The same pairing rule as for house calls, applied to the hospital institution name
            ' and hospital days.
            Me.ied_TMedical.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N001", ied_TMedical)
        ElseIf Not Me.ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) = 0 Then
            Me.inm_TDate.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("N001", inm_TDate)
        End If
    End Sub

    ''' <summary>各項目入力項目に文字が1つも入力されていない状態ならTrueを返す</summary>
    Private Function IsMeisaiNothing() As Boolean
        '項目はすべて未入力
        If Me.ied_Syoubyou1.Text.Trim() = String.Empty _
                AndAlso Me.ied_Syoubyou2.Text.Trim() = String.Empty _
                AndAlso Me.ied_Syoubyou3.Text.Trim() = String.Empty _
                AndAlso Me.idt_CDate1.Value.Equals(Nothing) _
                AndAlso Me.idt_CDate2.Value.Equals(Nothing) _
                AndAlso Me.idt_CDate3.Value.Equals(Nothing) _
                AndAlso Me.ied_Tekiyo1.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo2.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo3.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo4.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo5.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo6.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo7.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo8.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo9.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo10.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo11.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo12.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo13.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo14.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo15.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo16.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo17.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo18.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo19.Text.Trim() = String.Empty _
                AndAlso Me.ied_Tekiyo20.Text.Trim() = String.Empty _
                AndAlso Me.ied_OMedical.Text.Trim = String.Empty _
                AndAlso Me.inm_ODate.Text.Trim = String.Empty _
                AndAlso Me.ied_TMedical.Text.Trim = String.Empty _
                AndAlso Me.inm_TDate.Text.Trim = String.Empty Then
            ' True only when all 30 inputs are blank: three wound names, three start dates (tested
            ' by Value equal to Nothing), twenty summary lines, and both name and day pairs; a
            ' single space counts as blank because of Trim.
            Return True
        End If
        Return False
    End Function

    ''' <summary>入力された各項目から突発明細データを作成して返す</summary>
    Private Function AssembleMeisaiData() As RecuperationEmergencyDetail
        '突発明細データを作成
        Dim kinkyu As RecuperationEmergencyDetail = GetDisplayMeisaiObj()

        'データをセット
        '傷病名
        kinkyu.SetWoundName(ied_Syoubyou1.Text, 1)
        ' Values are set on the object returned by GetDisplayMeisaiObj rather than on a new one,
        ' and that same object is returned.
        kinkyu.SetWoundName(ied_Syoubyou2.Text, 2)
        kinkyu.SetWoundName(ied_Syoubyou3.Text, 3)
        '開始年月日
        If Not idt_CDate1.Value Is Nothing Then
            kinkyu.SetStartDate(Util.DateUtil.ToDominicalDate(idt_CDate1.Text), 1)
        Else
            kinkyu.SetStartDate(String.Empty, 1)
        End If
        If Not idt_CDate2.Value Is Nothing Then
            kinkyu.SetStartDate(Util.DateUtil.ToDominicalDate(idt_CDate2.Text), 2)
        Else
            kinkyu.SetStartDate(String.Empty, 2)
        End If
        If Not idt_CDate3.Value Is Nothing Then
            kinkyu.SetStartDate(Util.DateUtil.ToDominicalDate(idt_CDate3.Text), 3)
        Else
            kinkyu.SetStartDate(String.Empty, 3)
        End If
        '摘要
        kinkyu.SetRecapitulation(ied_Tekiyo1.Text, 1)
        kinkyu.SetRecapitulation(ied_Tekiyo2.Text, 2)
        kinkyu.SetRecapitulation(ied_Tekiyo3.Text, 3)
        kinkyu.SetRecapitulation(ied_Tekiyo4.Text, 4)
        kinkyu.SetRecapitulation(ied_Tekiyo5.Text, 5)
        kinkyu.SetRecapitulation(ied_Tekiyo6.Text, 6)
        kinkyu.SetRecapitulation(ied_Tekiyo7.Text, 7)
        kinkyu.SetRecapitulation(ied_Tekiyo8.Text, 8)
        kinkyu.SetRecapitulation(ied_Tekiyo9.Text, 9)
        kinkyu.SetRecapitulation(ied_Tekiyo10.Text, 10)
        kinkyu.SetRecapitulation(ied_Tekiyo11.Text, 11)
        kinkyu.SetRecapitulation(ied_Tekiyo12.Text, 12)
        kinkyu.SetRecapitulation(ied_Tekiyo13.Text, 13)
        kinkyu.SetRecapitulation(ied_Tekiyo14.Text, 14)
        kinkyu.SetRecapitulation(ied_Tekiyo15.Text, 15)
        kinkyu.SetRecapitulation(ied_Tekiyo16.Text, 16)
        kinkyu.SetRecapitulation(ied_Tekiyo17.Text, 17)
        kinkyu.SetRecapitulation(ied_Tekiyo18.Text, 18)
        kinkyu.SetRecapitulation(ied_Tekiyo19.Text, 19)
        kinkyu.SetRecapitulation(ied_Tekiyo20.Text, 20)
        '往診医療機関名
        kinkyu.SetHouseCallMedicalInstitutionName(ied_OMedical.Text)
        '往診日数
        kinkyu.SetHouseCallDays(CShort(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)))
        '入院医療機関名
        kinkyu.SetMedicalInstitutionHospitalName(ied_TMedical.Text)
        '入院日数
        kinkyu.SetHospitalDays(CShort(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)))

        ' A blank days box has been stored as 0 through IIf and CShort, which matches the zero
        ' test in CheckMeisaiData.
        Return kinkyu
    End Function

    ''' <summary>引数の突発明細データを画面の各項目にセットする</summary>
    Private Sub SetMeisaiData(ByVal detail As RecuperationEmergencyDetail)
        ' Reverses AssembleMeisaiData, field by field, for the same slots 1 to 3 and 1 to 20.
        ied_Syoubyou1.Text = detail.GetWoundName(1)
        ied_Syoubyou2.Text = detail.GetWoundName(2)
        ied_Syoubyou3.Text = detail.GetWoundName(3)
        idt_CDate1.Text = Util.DateUtil.ToJapaneseDate(detail.GetStartDate(1))
        idt_CDate2.Text = Util.DateUtil.ToJapaneseDate(detail.GetStartDate(2))
        idt_CDate3.Text = Util.DateUtil.ToJapaneseDate(detail.GetStartDate(3))
        ied_Tekiyo1.Text = detail.GetRecapitulation(1)
        ied_Tekiyo2.Text = detail.GetRecapitulation(2)
        ied_Tekiyo3.Text = detail.GetRecapitulation(3)
        ied_Tekiyo4.Text = detail.GetRecapitulation(4)
        ied_Tekiyo5.Text = detail.GetRecapitulation(5)
        ied_Tekiyo6.Text = detail.GetRecapitulation(6)
        ied_Tekiyo7.Text = detail.GetRecapitulation(7)
        ied_Tekiyo8.Text = detail.GetRecapitulation(8)
        ied_Tekiyo9.Text = detail.GetRecapitulation(9)
        ied_Tekiyo10.Text = detail.GetRecapitulation(10)
        ied_Tekiyo11.Text = detail.GetRecapitulation(11)
        ied_Tekiyo12.Text = detail.GetRecapitulation(12)
        ied_Tekiyo13.Text = detail.GetRecapitulation(13)
        ied_Tekiyo14.Text = detail.GetRecapitulation(14)
        ied_Tekiyo15.Text = detail.GetRecapitulation(15)
        ied_Tekiyo16.Text = detail.GetRecapitulation(16)
        ied_Tekiyo17.Text = detail.GetRecapitulation(17)
        ied_Tekiyo18.Text = detail.GetRecapitulation(18)
        ied_Tekiyo19.Text = detail.GetRecapitulation(19)
        ied_Tekiyo20.Text = detail.GetRecapitulation(20)
        '往診医療機関と往診
        If detail.GetHouseCallMedicalInstitutionName.Equals(String.Empty) Then
            ' When the name is empty the days box is cleared whatever days are stored, so a stored
            ' pair of blank and 0 shows as empty and IsMeisaiNothing sees it as blank.
            ied_OMedical.Text = String.Empty
            ' A typed Nullable(Of Decimal) set to Nothing is assigned so the numeric box shows
            ' empty rather than 0.
            Dim temp1 As Nullable(Of Decimal) = Nothing
            inm_ODate.Value = temp1
        Else
            ied_OMedical.Text = detail.GetHouseCallMedicalInstitutionName()
            ' With a name present, the stored days are shown as they are, 0 included, so
            ' CheckMeisaiData will flag a zero on the next save.
            inm_ODate.Value = detail.GetHouseCallDays
        End If
        '入院医療機関と入院
        If detail.GetMedicalInstitutionHospitalName.Equals(String.Empty) Then
            ied_TMedical.Text = String.Empty
            Dim temp1 As Nullable(Of Decimal) = Nothing
            inm_TDate.Value = temp1
        Else
            ied_TMedical.Text = detail.GetMedicalInstitutionHospitalName()
            inm_TDate.Value = detail.GetHospitalDays
        End If

    End Sub
#End Region

#Region "突発、集計データチェック"
    ''' <summary>
    ''' Checks the summary figures: the treatment total against TreatmentTotalMax, each enabled
    ''' public-expense treatment box against that total, and, with two public expenses that both
    ''' have law number "12", the treatment total against the expense total.
    ''' </summary>
    Private Sub CheckSyuyakuData()
        'すべての入力項目の背景色をデフォルトに戻す
        SetAllControlBackColor(System.Drawing.Color.White)
        '特定の合計の上限チェック****************
        Dim tokutei As Long = GetTreatmentTotal()
        Dim expense As Long = GetExpenseTotal()
        If tokutei > TreatmentTotalMax Then
            inm_Tokutei1.BackColor = System.Drawing.Color.Pink
            inm_Tokutei2.BackColor = System.Drawing.Color.Pink
            inm_Tokutei3.BackColor = System.Drawing.Color.Pink
            inm_Tokutei4.BackColor = System.Drawing.Color.Pink
            inm_Tokutei5.BackColor = System.Drawing.Color.Pink
            ' All five treatment boxes are marked because the limit applies to their sum, but
            ' focus goes to the first.
            Throw New InvalidDataException("W039", inm_Tokutei1)
        Else
            inm_Tokutei1.BackColor = System.Drawing.Color.White
            inm_Tokutei2.BackColor = System.Drawing.Color.White
            inm_Tokutei3.BackColor = System.Drawing.Color.White
            inm_Tokutei4.BackColor = System.Drawing.Color.White
            inm_Tokutei5.BackColor = System.Drawing.Color.White
        End If
        '特定の合計と公費の合計チェック****************
        If inm_TokuteiKouhi1.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi1.Value) > tokutei Then
            ' Disabled boxes are skipped. For example, with a treatment total of 5000, an enabled
            ' first public-expense box holding 6000 raises W024.
            inm_TokuteiKouhi1.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi1)
        End If
        If inm_TokuteiKouhi2.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi2.Value) > tokutei Then
            inm_TokuteiKouhi2.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi2)
        End If
        If inm_TokuteiKouhi3.Enabled AndAlso Convert.ToInt64(inm_TokuteiKouhi3.Value) > tokutei Then
            inm_TokuteiKouhi3.BackColor = System.Drawing.Color.Pink
            Throw New InvalidDataException("W024", inm_TokuteiKouhi3)
        End If

        '公費が生活保護二件なら
        If IsDoubleLifePublicExpense() = True Then
            ' In the double-"12" case the treatment total must equal GetExpenseTotal exactly;
            ' otherwise both public-expense boxes turn pink and N128 is raised.
            If Not tokutei.Equals(expense) Then
                Me.inm_TokuteiKouhi1.BackColor = System.Drawing.Color.Pink
                Me.inm_TokuteiKouhi2.BackColor = System.Drawing.Color.Pink
                Throw New InvalidDataException("N128", Me.inm_TokuteiKouhi1)
            End If
        End If

    End Sub

    ''' <summary>公費が生保一件だけならTrueを返す</summary>
    Private Function IsOnlyLifePublicExpense() As Boolean
        ' True only when the user's IsLifeInsurance is true, law number 1 is "12", and law numbers
        ' 2 and 3 are empty.
        If styleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() = True _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(1).Equals("12") _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(2).Equals(String.Empty) _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(3).Equals(String.Empty) Then
            Return True
        End If
        Return False
    End Function

    ''' <summary>公費が生保二件だけならTrueを返す</summary>
    Private Function IsDoubleLifePublicExpense() As Boolean
        ' True only when the user's IsLifeInsurance is true, law numbers 1 and 2 are both "12",
        ' and law number 3 is empty.
        If styleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() = True _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(1).Equals("12") _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(2).Equals("12") _
                AndAlso styleInvoice.GetBasicInfo().GetLawNo(3).Equals(String.Empty) Then
            Return True
        End If
        Return False
    End Function

#End Region

End Class
End Namespace
