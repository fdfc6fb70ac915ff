' Lets the user pick either the original invoice contact sheet or a corrected one built from a
' claim year, then prints the chosen sheet while a modal preview form is shown. ShowDialog fills
' the labels, enables only the radio buttons whose source is present, and preselects one.
' btn_select_Click builds the corrected invoice object when needed, starts PrintReport on a worker
' thread and blocks on the preview. PrintReport reads the selection, picks a report printer by the
' exchange identification code, and closes the preview through BeginInvoke. The same "7113" test
' decides the label text, the invoice class and the report class.
Namespace UI.Sender
    Public Class InvoiceInfoPrintForm
        Private beforeInvoiceInfo As Business.Sender.ISenderInvoiceInfo = Nothing ' 元の請求連絡票
        Private afterInvoiceInfo As Business.Sender.ISenderInvoiceInfo = Nothing ' 訂正版の請求連絡票

        Private PrintPreviewForm As New PrintPreviewForm
        ''' <summary>
        ''' Kept from ShowDialog so the corrected invoice object is built only when the user chooses
        ''' the after option and presses select.
        ''' </summary>
        Private printAfterInvoiceClaimYear As Business.Sender.TO.ClaimYear

        Public Function ShowDialog(ByVal owner As System.Windows.Forms.IWin32Window, ByVal beforeInvoiceInfo As Business.Sender.ISenderInvoiceInfo, _
                                   ByVal afterInvoiceClaimYear As Business.Sender.TO.ClaimYear) As DialogResult
            ' Cleared first so a value from an earlier showing of this form does not survive when
            ' the caller passes Nothing.
            Me.beforeInvoiceInfo = Nothing

            Me.printAfterInvoiceClaimYear = afterInvoiceClaimYear
            If beforeInvoiceInfo Is Nothing = False Then
                Me.beforeInvoiceInfo = beforeInvoiceInfo
            End If

            Me.rdo_Before.Checked = False
            Me.rdo_After.Checked = False

            If Me.beforeInvoiceInfo Is Nothing Then
                Me.rdo_Before.Enabled = False
                Me.lbl_BeforeServiceMonth.Text = String.Empty
                Me.lbl_BeforeServiceDistinction.Text = String.Empty
            Else
                Me.rdo_Before.Enabled = True
                Me.lbl_BeforeServiceMonth.Text = Util.DateUtil.ToJapaneseMonth(Me.beforeInvoiceInfo.GetClaimYear.GetServiceMonth)

                Dim exchangeInfoIdentificationNo As String = Me.beforeInvoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo()
                ' Code "7113" shows 総合 and any other code shows 請求; the after side and the
                ' printing path apply the same test.
                If exchangeInfoIdentificationNo = "7113" Then
                    Me.lbl_BeforeServiceDistinction.Text = "総合"
                Else
                    Me.lbl_BeforeServiceDistinction.Text = "請求"
                End If

            End If

            If afterInvoiceClaimYear Is Nothing Then
                Me.rdo_After.Enabled = False
                Me.lbl_AfterServiceMonth.Text = String.Empty
                Me.lbl_AfterServiceDistinction.Text = String.Empty
            Else
                Me.rdo_After.Enabled = True
                Me.lbl_AfterServiceMonth.Text = Util.DateUtil.ToJapaneseMonth(afterInvoiceClaimYear.GetServiceMonth)

                Dim exchangeInfoIdentificationNo As String = afterInvoiceClaimYear.GetExchangeInfoIdentificationNo()
                If exchangeInfoIdentificationNo = "7113" Then
                    Me.lbl_AfterServiceDistinction.Text = "総合"
                Else
                    Me.lbl_AfterServiceDistinction.Text = "請求"
                End If

            End If

            ' Before wins when both sides are available; if neither is enabled no button is
            ' checked, and btn_select_Click then returns without printing.
            If Me.rdo_Before.Enabled = True Then
                Me.rdo_Before.Checked = True
            ElseIf Me.rdo_After.Enabled = True Then
                Me.rdo_After.Checked = True
            End If

            Return MyBase.ShowDialog(owner)

        End Function

        Private Sub btn_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_select.Click
            If Me.rdo_Before.Checked = False AndAlso Me.rdo_After.Checked = False Then
                Return
            End If

            Try
                If Me.rdo_After.Checked = True Then
                    ' When the after claim year is Nothing, afterInvoiceInfo keeps whatever value
                    ' it already held.
                    If Me.printAfterInvoiceClaimYear Is Nothing = False Then
                        Dim exchangeInfoIdentificationNo As String = Me.printAfterInvoiceClaimYear.GetExchangeInfoIdentificationNo()
                        If exchangeInfoIdentificationNo = "7113" Then
                            ' With code "7113" the SO variant is built with its second argument
                            ' True; otherwise the plain SenderInvoiceInfo wraps the claim year.
                            Me.afterInvoiceInfo = New Business.Sender.SenderSOInvoiceInfo(Me.printAfterInvoiceClaimYear, True)
                        Else
                            Me.afterInvoiceInfo = New Business.Sender.SenderInvoiceInfo(Me.printAfterInvoiceClaimYear)
                        End If
                    End If
                End If

                ' Started before the modal preview opens. ShowDialog below blocks until
                ' PrintReport closes the preview, whether printing succeeded or failed.
                ' The preview's window handle is created here on the UI thread, so PrintReport
                ' always posts back to it through BeginInvoke.
                Dim previewHandle As IntPtr = Me.PrintPreviewForm.Handle
                Dim th As New System.Threading.Thread(AddressOf PrintReport)
                th.Start()
                Me.PrintPreviewForm.ShowDialog()

                ' Processes pending messages after the preview has closed, including calls queued
                ' by PrintReport through BeginInvoke.
                Application.DoEvents()
            Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
                If ex.GetControl Is Nothing = False Then
                    ex.GetControl.Focus()
                End If
            Catch ex As Business.BusinessException
                ' Business errors whose message starts with the [WKB046] tag are shown as
                ' warnings; all others are shown as errors.
                If ex.Message.StartsWith("[WKB046]") Then
                    MessageBoxViewer.ShowWarningDialog(ex)
                Else
                    MessageBoxViewer.ShowErrorDialog(ex)
                End If
            End Try
        End Sub

        Private Sub PrintReport()
            Try
                Dim printTargetClaimYear As Business.Sender.ISenderInvoiceInfo = Nothing
                ' Runs on the worker thread and reads the selection and invoice fields as they
                ' were set by ShowDialog and btn_select_Click before the thread started.
                If rdo_Before.Checked = True Then
                    printTargetClaimYear = beforeInvoiceInfo
                ElseIf rdo_After.Checked = True Then
                    printTargetClaimYear = afterInvoiceInfo
                End If

                ' The report class follows the same code test: "7113" prints with
                ' InvoiceInfoSOReportPrint, and anything else prints with InvoiceInfoReportPrint.
                Dim exchangeInfoIdentificationNo As String = printTargetClaimYear.GetClaimYear.GetExchangeInfoIdentificationNo()
                If exchangeInfoIdentificationNo = "7113" Then
                    Dim reportPrinter As New Print.InvoiceInfoSOReportPrint
                    reportPrinter.Print(printTargetClaimYear)
                Else
                    Dim reportPrinter As New Print.InvoiceInfoReportPrint
                    reportPrinter.Print(printTargetClaimYear)
                End If
            Catch ex As Exception
                ' On the worker thread InvokeRequired is True, so the exception is handed to
                ' onThrowException on the preview's thread. Execution then falls through, so the
                ' preview is still closed below.
                If Me.PrintPreviewForm.InvokeRequired Then
                    Me.PrintPreviewForm.BeginInvoke(New ThrowExceptionsDelegate(AddressOf onThrowException), New Object() {ex})
                Else
                    Throw ex
                End If
            End Try

            If Me.PrintPreviewForm.InvokeRequired Then
                Me.PrintPreviewForm.BeginInvoke(New VoidDelegate(AddressOf PrintPreviewFormClose))
            Else
                Me.PrintPreviewForm.Close()
            End If
        End Sub

        Private Delegate Sub ThrowExceptionsDelegate(ByVal ex As Exception)
        Private Delegate Sub VoidDelegate()


        ''' <summary>
        ''' Raises a new exception carrying only the original message, on whichever thread invokes
        ''' this method.
        ''' </summary>
        Public Sub onThrowException(ByVal ex As Exception)
            Throw New System.Exception(ex.Message)
        End Sub

        ''' <summary>
        ''' Target of the posted close request; closing the preview ends the modal ShowDialog call
        ''' in btn_select_Click.
        ''' </summary>
        Public Sub PrintPreviewFormClose()
            Me.PrintPreviewForm.Close()
        End Sub


        Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
            Me.Close()
        End Sub
    End Class
End Namespace
