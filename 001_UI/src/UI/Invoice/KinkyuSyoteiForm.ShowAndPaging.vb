' Drives a modal dialog that edits a list of RecuperationEmergencySyoteiDetail pages held by the
' OptionStyleInvoice passed to ShowDialog, one page on screen at a time. currentIndex is the
' 1-based number of the displayed page, and 0 means there are no pages. Each handler that leaves a
' page first validates it with IsMeisaiNothing and CheckMeisaiData, then writes it back with
' AssembleMeisaiData and UpdateRecuperationEmergencySyoteiDetail before the index changes. Confirm
' maps the remaining data and recalculates totals. Back and a failed confirm put back the copies
' kept in saveRecuperation and saveLoadDetailList.
Imports System.Runtime.InteropServices
Imports Business.Invoice
Imports Business.Invoice.TO
Imports Util

Namespace UI.Invoice
    Partial Public Class KinkyuSyoteiForm
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Of these header labels, only lbl_Header1 is used in this code: ChangePage calls Focus on
        ''' it just before giving focus to ied_ShoteSyoubyou1.
        ''' </summary>
        Public WithEvents lbl_Header15 As System.Windows.Forms.Label
        Public WithEvents lbl_Header14 As System.Windows.Forms.Label
        Public WithEvents lbl_Header13 As System.Windows.Forms.Label
        Public WithEvents lbl_Header12 As System.Windows.Forms.Label
        Public WithEvents lbl_Header11 As System.Windows.Forms.Label
        Public WithEvents lbl_Header10 As System.Windows.Forms.Label
        Public WithEvents lbl_Header9 As System.Windows.Forms.Label
        Public WithEvents lbl_Header8 As System.Windows.Forms.Label
        Public WithEvents lbl_Header7 As System.Windows.Forms.Label
        Public WithEvents lbl_Header6 As System.Windows.Forms.Label
        Public WithEvents lbl_Header5 As System.Windows.Forms.Label
        Public WithEvents lbl_Header4 As System.Windows.Forms.Label
        Public WithEvents lbl_Header3 As System.Windows.Forms.Label
        Public WithEvents lbl_Header2 As System.Windows.Forms.Label
        Public WithEvents lbl_Header1 As System.Windows.Forms.Label

        ' 書式

        '画面遷移モード

        '入院時食事療養費情報のバックアップデータ

        'ページ切り替え用

        '前回の摘要1が赤になっているかのフラグ

        ' 入院時食事療養費明細情報のバックアップデータ


        ''' <summary>
        ''' 表示メソッドをオーバーライドします
        ''' </summary>
        ''' <param name="owner">所有元ウィンドウ</param>
        ''' <param name="styleInvoice">書式オブジェクト</param>
        ''' <param name="currentMode">遷移元モード</param>
        ''' <returns>処理結果</returns>
        Public Shadows Function ShowDialog(ByVal owner As IWin32Window, ByVal styleInvoice As IStyleInvoice,
                                           ByVal currentMode As PageMode) _
                                           As DialogResult

            ' The invoice and mode are stored before the base ShowDialog runs, because the
            ' handlers read them while the modal loop is open. A style object that is not an
            ' OptionStyleInvoice makes DirectCast throw, which the general handler reports.
            Try
                Me.styleInvoice = DirectCast(styleInvoice, OptionStyleInvoice)
                Me.currentMode = currentMode
                Return MyBase.ShowDialog(owner)

            Catch ex As InvalidDataException
                ' InvalidDataException carries a message code and may carry the control at fault,
                ' which gets focus so the user lands on the bad field.
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

            ' Reached only when an exception was caught, so callers see None instead of OK or
            ' Cancel.
            Return Windows.Forms.DialogResult.None
        End Function

        Private Sub btn_AddPage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_AddPage.Click
            Try
                ' The emptiness check only applies while a page is displayed; with currentIndex 0
                ' there is no page to check.
                If (currentIndex <> 0) Then
                    '明細が何もないならエラー
                    If IsMeisaiNothing() Then
                        SetAllControlBackColor(Color.White)
                        Throw New InvalidDataException("WKW023", ied_ShoteSyoubyou1)
                    End If
                End If

                ' 明細最終行入力チェック
                CheckMeisaiData()

                '確認メッセージ
                If (MessageBoxViewer.ShowDialog("QKC013") = Windows.Forms.DialogResult.Yes) Then
                    ' Passes True here, the opposite of the False that the delete handler passes
                    ' once the list becomes empty.
                    SetAllControlMode(True)

                    '現在の明細データを更新(Mapping)
                    If Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count <> 0 Then
                        Dim syoteiDetail As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()

                        Me.styleInvoice.UpdateRecuperationEmergencySyoteiDetail(syoteiDetail)
                    End If

                    '新しい明細データを作成
                    Dim syoteiNewDetail As New RecuperationEmergencySyoteiDetail()
                    Me.styleInvoice.AddRecuperationEmergencySyoteiDetail(syoteiNewDetail)
                    ' The new page is made current by taking the list count: with 2 pages before
                    ' the add, the count becomes 3 and currentIndex becomes 3.
                    currentIndex = CShort(Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count)

                    SetDisplayPageNo()
                    ' Empties the inputs so the new page starts blank rather than showing the
                    ' previous page's values.
                    ClearMeisaiData()
                    SetPageBottonMode()

                    'フォーカスを摘要１に移動
                    ied_Tekiyo1.Focus()
                    ' The new page has no earlier Tekiyo1 error, so the pink marking must not
                    ' carry over to it.
                    lastTekeiyo1ErrorFlag = False
                End If

                ' Runs whether or not the user confirmed, so focus always ends on
                ' ied_ShoteSyoubyou1.
                ied_ShoteSyoubyou1.Focus()

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

        Private Sub btn_DeletePage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_DeletePage.Click
            Try
                ' Removes the detail object currently displayed, found through
                ' GetDisplayMeisaiObj.
                If (MessageBoxViewer.ShowDialog("QKC012") = Windows.Forms.DialogResult.Yes) Then
                    '対象明細削除
                    Me.styleInvoice.RemoveRecuperationEmergencySyoteiDetail(GetDisplayMeisaiObj())

                    '対象フォーカス決定
                    If currentIndex > Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count Then
                        ' Steps back only when the last page was removed. With 3 pages on page 3,
                        ' the count drops to 2 and the index becomes 2. On page 2 of 3 the index
                        ' stays 2 and now shows the former page 3.
                        currentIndex -= 1
                    End If

                    If Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList().Count > 0 Then
                        '削除後の対象ページを画面に表示
                        SetMeisaiData(Me.styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex))
                        SetAllControlBackColor(Color.White)
                    Else
                        ' With no pages left, the index returns to 0, the inputs and totals are
                        ' cleared, and the controls are switched with False.
                        currentIndex = 0
                        ClearMeisaiData()
                        ClearSyukeiData()
                        SetAllControlMode(False)
                    End If

                    '対象ページ表示
                    SetDisplayPageNo()

                    'ボタン制御
                    SetPageBottonMode()

                    ied_Tekiyo1.Focus()
                    lastTekeiyo1ErrorFlag = False
                End If

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            Finally
                ' The Finally block runs after the catch blocks too, so this focus call comes last
                ' even when an error control was focused.
                ied_ShoteSyoubyou1.Focus()

            End Try
        End Sub

        Private Sub btn_BeforePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_BeforePage.Click
            ' ChangePage applies the offset without any range check of its own.
            ChangePage(-1)
        End Sub

        Private Sub btn_NextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_NextPage.Click
            ChangePage(1)
        End Sub


        ''' <summary>
        ''' Validates the displayed page, saves it into styleInvoice, then moves by relativeIndex
        ''' and loads the target page. If a check fails, the exception stops the move before the
        ''' save, and the current page stays on screen.
        ''' </summary>
        Private Sub ChangePage(ByVal relativeIndex As Short)
            Try
                If (currentIndex <> 0) Then
                    '明細が何もないならエラー
                    If IsMeisaiNothing() Then
                        SetAllControlBackColor(Color.White)
                        Throw New InvalidDataException("WKW023", ied_ShoteSyoubyou1)
                    End If
                End If

                ' Clears any earlier pink on Tekiyo1 before validation, so a leftover mark does
                ' not stay while another field is flagged.
                ied_Tekiyo1.BackColor = Color.White

                ' 明細最終行入力チェック 
                CheckMeisaiData()

                '現在の明細データを更新(Mapping)
                Dim syoteiDetail As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()
                ' The write-back has to happen before currentIndex changes; otherwise edits to the
                ' page being left would be lost.
                Me.styleInvoice.UpdateRecuperationEmergencySyoteiDetail(syoteiDetail)

                currentIndex = CShort(currentIndex + relativeIndex)

                SetMeisaiData(styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex))
                SetDisplayPageNo()
                SetPageBottonMode()

                '前回の摘要1が赤なら赤にする
                If lastTekeiyo1ErrorFlag AndAlso currentIndex = CShort(lbl_TotalPage.Text) Then
                    ied_Tekiyo1.BackColor = Color.Pink
                Else
                    ied_Tekiyo1.BackColor = Color.White
                End If

                lbl_Header1.Focus()

                ied_ShoteSyoubyou1.Focus()
            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub

        Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btn_Kakutei.Click

            Try
                ' Passed to CalcTradingVolumeTotal in both branches below.
                Dim syoteiRirekiCBT As Short = 3

                ied_Tekiyo1.BackColor = Color.White

                '摘要数エラーならエラー
                If currentIndex <> 0 Then
                    '明細が何もないならエラー
                    If IsMeisaiNothing() Then
                        SetAllControlBackColor(Color.White)
                        Throw New InvalidDataException("WKW023", ied_Syoubyou1)
                    End If
                End If

                ' With no pages, the linked data is removed and the totals are cleared and
                ' recalculated before closing, so the invoice keeps nothing from this dialog.
                If (currentIndex = 0) Then
                    '入院時食事療養費の情報が空なら、画面の連携情報を削除する
                    Me.styleInvoice.RemoveRecuperationEmergencySyoteiInvoice()

                    ' 取引量計算を行う
                    Me.styleInvoice.ClearTradingVolumeTotal()
                    Me.styleInvoice.CalcTradingVolumeTotal(syoteiRirekiCBT)

                    Me.Close()
                Else
                    ' 集計項目入力チェック
                    CheckSyuyakuData()

                    ' 明細最終行入力チェック 
                    CheckMeisaiData()

                    ' 明細最終行データを更新(Mapping)
                    Dim syoteiDetail As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()
                    ' The last page is saved before CheckEndPageTeiyo so that the check sees the
                    ' values currently on screen.
                    Me.styleInvoice.UpdateRecuperationEmergencySyoteiDetail(syoteiDetail)

                    ' 入力チェック---------------------------------
                    ' エラーの場合例外が発生する
                    CheckEndPageTeiyo()
                    '----------------------------------------------


                    '入院時食事療養費情報をMapping
                    SetRecuperationEmergency()

                    ' 取引量計算を行う
                    Me.styleInvoice.CalcTradingVolumeTotal(syoteiRirekiCBT)

                    ' Close is reached only after every check and the mapping succeeded; any
                    ' exception skips it and keeps the dialog open.
                    Me.Close()
                End If

                ied_ShoteSyoubyou1.Focus()

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If

            Catch ex As [TO].InvoiceException
                ' For messages beginning with "[WKB047]", each enabled TokuteiKouhi input 1 to 3
                ' whose benefit rate from GetBasicInfo equals 100 is marked pink before the
                ' warning is shown.
                If ex.Message.StartsWith("[WKB047]") Then
                    If inm_TokuteiKouhi1.Enabled AndAlso
                        Me.styleInvoice.GetBasicInfo().GetBenefitRate(1) = 100 Then
                        inm_TokuteiKouhi1.BackColor = Color.Pink
                    End If
                    If inm_TokuteiKouhi2.Enabled AndAlso
                        Me.styleInvoice.GetBasicInfo().GetBenefitRate(2) = 100 Then
                        inm_TokuteiKouhi2.BackColor = Color.Pink
                    End If
                    If inm_TokuteiKouhi3.Enabled AndAlso
                        Me.styleInvoice.GetBasicInfo().GetBenefitRate(3) = 100 Then
                        inm_TokuteiKouhi3.BackColor = Color.Pink
                    End If
                    MessageBoxViewer.ShowWarningDialog(ex)
                Else
                    MessageBoxViewer.ShowWarningDialog(ex)
                End If
                ' After any InvoiceException the saved data replaces the partly mapped data, so a
                ' failed confirm leaves styleInvoice as it was before the attempt.
                Me.styleInvoice.RemoveRecuperationEmergencySyotei()
                Me.styleInvoice.SetRecuperationEmergencySyotei(saveRecuperation)

            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try

        End Sub


        Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
            Try
                ' Reference mode closes at once without a prompt or a restore.
                If currentMode = PageMode.Reference Then
                    cancelFlag = True
                    Me.Close()
                Else
                    '処理確認のメッセージを表示
                    If (MessageBoxViewer.ShowDialog("QKC002") = Windows.Forms.DialogResult.Yes) Then
                        ' 摘要情報の復元
                        Me.styleInvoice.RemoveRecuperationEmergencySyoteiInvoice()
                        ' The saved data is put back, then each saved detail is added again in its
                        ' saved order.
                        Me.styleInvoice.SetRecuperationEmergencySyotei(saveRecuperation)

                        For Each syoteiDetail As RecuperationEmergencySyoteiDetail In saveLoadDetailList
                            ' 明細情報の復元
                            Me.styleInvoice.AddRecuperationEmergencySyoteiDetail(syoteiDetail)
                        Next

                        ' cancelFlag is set only on the paths that close through Back.
                        cancelFlag = True
                        Me.Close()
                    End If

                End If

            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode())
                If Not ex.GetControl() Is Nothing Then
                    ex.GetControl().Focus()
                End If
            Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
            End Try
        End Sub


        ''' <summary>
        ''' 明細最終行入力チェック 
        ''' </summary>
        Private Sub CheckMeisaiData()
            ' Colours are reset first. Each check throws at the first invalid control, so at most
            ' one field is pink after a failure.
            SetAllControlBackColor(Color.White)

            ' The comparisons below are string comparisons against this converted billing month,
            ' so both sides must share a fixed-width format for string order to match date order.
            Dim invoiceTaishoNengetsuDt As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(Me.styleInvoice.GetServiceYmm), False)

            '明細に日付が入っていて、そのうち最も古いものが、請求対象年月より古い場合エラー
            If Not String.IsNullOrEmpty(idt_ShoteCDate1.DominicalDate) Then
                ' Raises the error when the control's date string sorts after the billing-month
                ' string; an empty date skips the check.
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_ShoteCDate1.JapaneseDate) Then
                    idt_ShoteCDate1.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_ShoteCDate1)
                Else
                    idt_ShoteCDate1.ComboColor = Color.White
                End If
            End If

            If Not String.IsNullOrEmpty(idt_ShoteCDate2.DominicalDate) Then
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_ShoteCDate2.JapaneseDate) Then
                    idt_ShoteCDate2.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_ShoteCDate2)
                Else
                    idt_ShoteCDate2.ComboColor = Color.White

                End If
            End If

            If Not String.IsNullOrEmpty(idt_ShoteCDate3.DominicalDate) Then
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_ShoteCDate3.JapaneseDate) Then
                    idt_ShoteCDate3.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_ShoteCDate3)
                Else
                    idt_ShoteCDate3.ComboColor = Color.White

                End If
            End If

            '異動日（初日）
            If Not String.IsNullOrEmpty(idt_CDate1.DominicalDate) Then
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_CDate1.JapaneseDate) Then
                    idt_CDate1.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_CDate1)
                Else
                    idt_CDate1.ComboColor = Color.White
                End If
            End If

            '異動日（末日）
            If Not String.IsNullOrEmpty(idt_CDate2.DominicalDate) Then
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_CDate2.JapaneseDate) Then
                    idt_CDate2.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_CDate2)
                Else
                    idt_CDate2.ComboColor = Color.White
                End If
            End If

            '異動日（期日）
            If Not String.IsNullOrEmpty(idt_CDate3.DominicalDate) Then
                If invoiceTaishoNengetsuDt < DateUtil.ToDominicalDate(idt_CDate3.JapaneseDate) Then
                    idt_CDate3.ComboColor = Color.Pink
                    Throw New InvalidDataException("WKW026", idt_CDate3)
                Else
                    idt_CDate3.ComboColor = Color.White
                End If
            End If

            ' CInt of Nothing gives 0, so an empty day-count box counts as 0. The name and day
            ' count must be given together: a count without a name flags the name field, and the
            ' next check flags the count.
            If ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso
                 CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) <> 0 Then
                ied_OMedical.BackColor = Color.Pink
                Throw New InvalidDataException("WKN001", ied_OMedical)
            End If

            If Not ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso
                 CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) = 0 Then
                inm_ODate.BackColor = Color.Pink
                Throw New InvalidDataException("WKN001", inm_ODate)
            End If

            '退院時医療費を入力している
            If ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso
                 CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) <> 0 Then
                ied_TMedical.BackColor = Color.Pink
                Throw New InvalidDataException("WKN001", ied_TMedical)
            End If

            If Not ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso
             CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) = 0 Then
                inm_TDate.BackColor = Color.Pink
                Throw New InvalidDataException("WKN001", inm_TDate)
            End If

        End Sub
    End Class
End Namespace
