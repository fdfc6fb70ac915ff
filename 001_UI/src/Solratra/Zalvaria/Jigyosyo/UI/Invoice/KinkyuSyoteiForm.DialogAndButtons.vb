' Drives a dialog that edits the RecuperationEmergencySyotei data of an invoice, with its detail
' records shown one page at a time. ShowDialog snapshots the current header and detail list, then
' makes sure at least one detail page exists before showing the form. The add, delete and
' page-turn handlers each validate and write back the displayed page before moving; currentIndex
' is the 1-based page shown, and 0 means no pages remain. btn_Kakutei commits and recalculates
' totals. btn_Back restores the snapshot taken when the dialog opened.
Imports Solratra.Zalvaria.Jigyosyo
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.UI.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Info
Imports Solratra.Zalvaria.Jigyosyo.Util.Collections

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' 緊急時・所定疾患施設療養費フォーム。
''' </summary>
Partial Public Class KinkyuSyoteiForm
    Inherits System.Windows.Forms.Form

#Region "フィールド"

#End Region

#Region "親フォームから呼び出し"

    ''' <summary>
    ''' ダイアログを開きます。
    ''' </summary>
    ''' <param name="owner">親フォーム</param>
    ''' <param name="styleInvoice">対象の請求書</param>
    ''' <returns>DialogResult</returns>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, _
                                         ByVal styleInvoice As Business.Invoice.IStyleInvoice, _
                                         ByVal currentMode As PageMode) As System.Windows.Forms.DialogResult

        ' On any exception the message is shown and None is returned without the form ever being
        ' displayed.
        Try
            tab_List.SelectedIndex = 1

            Me.styleInvoice = DirectCast(styleInvoice, Business.Invoice.OptionStyleInvoice)

            ' Snapshot taken before anything is added, so btn_Back and the InvoiceException path
            ' of btn_Kakutei can roll back to it.
            saveRecuperation = Me.styleInvoice.GetRecuperationEmergencySyotei
            saveDetailList = Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList

            ' Default data is only prepared when the invoice has no detail records yet.
            If Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count = 0 Then
                defaultRecuperation = Me.styleInvoice.CreateRecuperationEmergencySyotei

                SetDefaltTreatmentInfo()
            End If

            SetDisplayHeader()

            Me.currentMode = currentMode

            ' Detail pages are 1-based: the first record is fetched with index 1. With no records,
            ' an empty detail is appended so that page 1 exists for currentIndex below.
            If (Me.styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count > 0) Then

                SetMeisaiData(Me.styleInvoice.GetRecuperationEmergencySyoteiDetail(1))
            Else
                Dim detail As New RecuperationEmergencySyoteiDetail
                Me.styleInvoice.AddRecuperationEmergencySyoteiDetail(detail)
            End If
            SetSyukeiData(Me.styleInvoice.GetRecuperationEmergencySyotei)

            Me.currentIndex = 1

            SetDisplayPageNo()

            ' Reference mode opens every control read-only.
            If (Me.currentMode = PageMode.Reference) Then
                SetAllControlMode(False)
            Else
                SetAllControlMode(True)
            End If

            SetPageBottonMode()

            Return MyBase.ShowDialog(owner)

        Catch ex As InvalidDataException

            MessageBoxViewer.ShowDialog(ex.GetCode)

            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)

        End Try

        Return System.Windows.Forms.DialogResult.None
    End Function

#End Region

#Region "イベント処理"
    Private Sub KinkyuSyoteiForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetGuide()
    End Sub

    Private Sub btn_AddPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_AddPage.Click

        Try

            ' A page is shown (nonzero index), but IsMeisaiNothing reports it as empty. Reject
            ' moving on before the user is asked to add.
            If Not currentIndex = 0 AndAlso IsMeisaiNothing() Then
                SetAllControlBackColor(Color.White)
                Throw New InvalidDataException("W023", ied_ShoteSyoubyou1)
            End If

            ' Validation runs before the confirmation, so a bad page is never written back.
            CheckMeisaiData()

            If MessageBoxViewer.ShowDialog("C013") = System.Windows.Forms.DialogResult.Yes Then

                ' Controls are enabled again because deleting the last page leaves them disabled.
                SetAllControlMode(True)

                ' The displayed page is only saved when records exist; after all pages were
                ' deleted there is nothing to update.
                If styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count <> 0 Then
                    Dim tekiyo As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()
                    styleInvoice.UpdateRecuperationEmergencySyoteiDetail(tekiyo)
                End If

                Dim meisaiDetail As New RecuperationEmergencySyoteiDetail

                styleInvoice.AddRecuperationEmergencySyoteiDetail(meisaiDetail)

                ' The new record is the last one, so the index jumps to the count: with 2 pages,
                ' adding gives count 3 and page 3.
                currentIndex = CShort(styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count)

                SetDisplayPageNo()

                ClearMeisaiData()

                SetPageBottonMode()
                ied_Tekiyo1.Focus()
            Else
                ied_ShoteSyoubyou1.Focus()
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Exception

            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

    Private Sub btn_DeletePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_DeletePage.Click

        Try

            If MessageBoxViewer.ShowDialog("C012") = System.Windows.Forms.DialogResult.Yes Then
                ' Removes the object shown on screen, not the record found by currentIndex.
                styleInvoice.RemoveRecuperationEmergencySyoteiDetail(GetDisplayMeisaiObj)

                ' Deleting the last page steps back: with 3 pages on page 3, the count drops to 2
                ' and 3 > 2, so page 2 is shown.
                If currentIndex > styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count Then
                    currentIndex = CShort(currentIndex - 1)
                End If

                If styleInvoice.GetRecuperationEmergencySyoteiDetailList.Count > 0 Then
                    SetMeisaiData(styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex))
                    SetAllControlBackColor(Color.White)

                Else

                    ' No pages left: index 0 marks the empty state tested by the add, page and
                    ' btn_Kakutei handlers.
                    currentIndex = 0
                    ClearMeisaiData()

                    ClearSyukeiData()
                    SetAllControlMode(False)
                End If

                SetDisplayPageNo()

                SetPageBottonMode()
                ied_Tekiyo1.Focus()
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Exception

            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' Runs after the body, so on the success path focus ends here, not on ied_Tekiyo1.
            ied_ShoteSyoubyou1.Focus()
        End Try
    End Sub

    Private Sub btn_BeforePage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_BeforePage.Click
        ChangePage(-1)
    End Sub

    Private Sub btn_NextPage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_NextPage.Click
        ChangePage(1)
    End Sub

#End Region

#Region "プライベートな処理"

    ''' <summary>
    ''' ガイドの設定を行います。
    ''' </summary>
    Private Sub SetGuide()
        ' Loads a help page from the application's HTML directory into the embedded browser.
        WebBrowser.Navigate(ApplicationInfo.GetInstance.GetHtmlDirectory & "Invoice/KinkyuSyotei.html")
        ' Stops files dragged onto the browser from navigating it away from the guide.
        WebBrowser.RegisterAsDropTarget = False

    End Sub

    ''' <summary>
    ''' relativeIndex is -1 or +1 from the previous and next buttons. The current page is validated
    ''' and saved before the index moves, so edits are never lost on a page turn.
    ''' </summary>
    Private Sub ChangePage(ByVal relativeIndex As Short)

        Try

            If Not currentIndex = 0 AndAlso IsMeisaiNothing() Then
                SetAllControlBackColor(Color.White)
                Throw New InvalidDataException("W023", ied_ShoteSyoubyou1)
            End If

            CheckMeisaiData()

            Dim tekiyo As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()
            styleInvoice.UpdateRecuperationEmergencySyoteiDetail(tekiyo)

            ' No range check is done here. A shift to an index outside 1..count goes to
            ' GetRecuperationEmergencySyoteiDetail unchecked.
            currentIndex = CShort(currentIndex + relativeIndex)


            SetMeisaiData(styleInvoice.GetRecuperationEmergencySyoteiDetail(currentIndex))

            SetDisplayPageNo()

            SetPageBottonMode()
            lbl_Header1.Focus()

            ied_ShoteSyoubyou1.Focus()

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Exception

            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

    Private Sub btn_Kakutei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Kakutei.Click

        Try

            ' Passed to CalcTradingVolumeTotal on both commit paths.
            Dim shisetu As Short = 3

            If Not currentIndex = 0 AndAlso IsMeisaiNothing() Then
                SetAllControlBackColor(Color.White)
                Throw New InvalidDataException("W023", ied_Syoubyou1)
            End If

            ' With every page deleted, the invoice's entries are removed and totals are cleared
            ' and recomputed before closing.
            If currentIndex = 0 Then

                styleInvoice.RemoveRecuperationEmergencySyoteiInvoice()
                styleInvoice.ClearTradingVolumeTotal()
                styleInvoice.CalcTradingVolumeTotal(shisetu)
                Me.Close()

            Else

                ' Summary data is checked before the page, so its errors are reported first.
                CheckSyuyakuData()
                CheckMeisaiData()

                Dim tekiyo As RecuperationEmergencySyoteiDetail = AssembleMeisaiData()
                styleInvoice.UpdateRecuperationEmergencySyoteiDetail(tekiyo)
                ' The form is closed only after SetRecuperationEmergency and the total calculation
                ' succeed. Otherwise a catch runs and the dialog stays open.
                SetRecuperationEmergency()

                styleInvoice.CalcTradingVolumeTotal(shisetu)
                Me.Close()

            End If

            ied_ShoteSyoubyou1.Focus()

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Business.Invoice.TO.InvoiceException
            ' The header saved at open is put back, but the detail records are left as edited.
            MessageBoxViewer.ShowWarningDialog(ex)
            styleInvoice.RemoveRecuperationEmergencySyotei()
            styleInvoice.SetRecuperationEmergencySyotei(saveRecuperation)

        Catch ex As Exception

            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

    Private Sub btn_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Back.Click
        Try

            ' Read-only sessions changed nothing, so they close without confirmation or restore.
            If currentMode = PageMode.Reference Then
                cancelFlag = True
                Me.Close()
                Exit Sub
            End If

            If MessageBoxViewer.ShowDialog("C002") = System.Windows.Forms.DialogResult.Yes Then

                ' Clears the invoice's current entries, then rebuilds them from the header and
                ' detail list saved in ShowDialog.
                styleInvoice.RemoveRecuperationEmergencySyoteiInvoice()
                styleInvoice.SetRecuperationEmergencySyotei(saveRecuperation)

                Dim detail As RecuperationEmergencySyoteiDetail

                For Each detail In saveDetailList
                    styleInvoice.AddRecuperationEmergencySyoteiDetail(detail)

                Next

                cancelFlag = True

                Me.Close()
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl.Focus()

        Catch ex As Exception

            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

    ''' <summary>
    ''' Throws InvalidDataException at the first failing field, leaving only that control pink,
    ''' because every background is reset to white first. Callers rely on this throw to abort before
    ''' saving.
    ''' </summary>
    Private Sub CheckMeisaiData()
        'コントロールの背景色を白色に設定します
        SetAllControlBackColor(Color.White)

        'PGRID No:1240 DateUtil.Add をDateUtil.ToJapaneseMonth()に置き換え
        Dim serviceYmm As String = DateUtil.ToDominicalDate(DateUtil.ToJapaneseMonth(styleInvoice.GetServiceYmm), False)

        If idt_ShoteCDate1.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_ShoteCDate1.Text) Then
                idt_ShoteCDate1.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_ShoteCDate1)
            Else
                idt_ShoteCDate1.BackColor = Color.White
            End If
        End If
        If idt_ShoteCDate2.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_ShoteCDate2.Text) Then
                idt_ShoteCDate2.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_ShoteCDate2)
            Else
                idt_ShoteCDate2.BackColor = Color.White
            End If
        End If
        If idt_ShoteCDate3.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_ShoteCDate3.Text) Then
                idt_ShoteCDate3.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_ShoteCDate3)
            Else
                idt_ShoteCDate3.BackColor = Color.White
            End If
        End If

        If idt_CDate1.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_CDate1.Text) Then
                idt_CDate1.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_CDate1)
            Else
                idt_CDate1.BackColor = Color.White
            End If
        End If

        If idt_CDate2.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_CDate2.Text) Then
                idt_CDate2.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_CDate2)
            Else
                idt_CDate2.BackColor = Color.White
            End If
        End If

        If idt_CDate3.Value IsNot Nothing Then
            If serviceYmm < DateUtil.ToDominicalDate(idt_CDate3.Text) Then
                idt_CDate3.BackColor = Color.Pink
                Throw New InvalidDataException("W026", idt_CDate3)
            Else
                idt_CDate3.BackColor = Color.White
            End If
        End If

        ' A blank number box becomes Nothing, and CInt(Nothing) is 0, so blank counts as zero
        ' days. A name with no days flags the day box; days with no name flag the name box.
        If ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) <> 0 Then
            ied_OMedical.BackColor = Color.Pink
            Throw New InvalidDataException("N001", ied_OMedical)
        End If
        If Not ied_OMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_ODate.Text = "", Nothing, inm_ODate.Value)) = 0 Then
            inm_ODate.BackColor = Color.Pink
            Throw New InvalidDataException("N001", inm_ODate)
        End If
        ' Same pairing rule as above, applied to ied_TMedical and inm_TDate.
        If ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) <> 0 Then
            ied_TMedical.BackColor = Color.Pink
            Throw New InvalidDataException("N001", ied_TMedical)
        End If
        If Not ied_TMedical.Text.Trim.Equals(String.Empty) AndAlso CInt(IIf(inm_TDate.Text = "", Nothing, inm_TDate.Value)) = 0 Then
            inm_TDate.BackColor = Color.Pink
            Throw New InvalidDataException("N001", inm_TDate)
        End If
    End Sub
#End Region

End Class
End Namespace
