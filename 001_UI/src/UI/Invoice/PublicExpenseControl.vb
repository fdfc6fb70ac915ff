' Shows up to three public-expense entries from an invoice's basic info on three sets of labels.
' Slots are nested: slot 2 is shown only if slot 1 has a law number, and slot 3 only if slot 2
' also has one. SetStyleInvoice must be called before UseKohi or the register button is used,
' because both read the stored invoice. The register button opens a dialog on the same invoice,
' then clears and refills the labels.
Namespace UI.Invoice
Public Partial Class PublicExpenseControl

    ''' <summary>
    ''' Shared by UseKohi and the button handler; it stays Nothing until SetStyleInvoice runs, and
    ''' calling UseKohi before then fails at the first GetBasicInfo call.
    ''' </summary>
    Private mStyleInvoice As Business.Invoice.IStyleInvoice

    '----------------------------------------------
    ' create·BìKópå˚îÔïî
    '----------------------------------------------
    Public Sub UseKohi()
        ' Basic info is read once here and used for all three slots; only the per-slot numbers are
        ' fetched again through GetBasicInfo().
        Dim basicInfoTO As Business.Invoice.TO.BasicInfo = Me.mStyleInvoice.GetBasicInfo
        Dim expenseController As New Controller.Invoice.DataController
        Dim Kohi As Business.Master.TO.PublicExpense
        Dim BasicKohi As Business.Invoice.TO.BasicPublicExpense

        '--Å°îÔçÜÇª‚ÇÍÇ©Ç…Ç√Ç¢ÇƒÇ»ÇØÇÍÇŒÇ»Ç˜Å´ ÇÃñ≥í∏ ---------

        If Not basicInfoTO.GetLawNo(1S) = "" Then

            'äÓñ{ìKópå˚îÔïîórê---------------------
            Kohi = expenseController.GetPublicExpense(basicInfoTO.GetLawNo(1S), basicInfoTO.GetServiceYmm) 'å˚îÔóBÇÃìKópå˚îÔå˙óp
            ' The name comes from the controller's lookup keyed by this slot's law number and the
            ' service year-month, so different service months can yield different names for the
            ' same law number.
            lbl_UKRyakusyo10.Text = Kohi.GetName

            '--------------------------------------------

            '---------------æå◊ïîêîílè⁄ç◊---------------------

            BasicKohi = mStyleInvoice.GetBasicInfo().GetBasicPublicExpense(1) 'å˚îÔêîílìKópë—

            ' The law number is shown after the fixed "法:" prefix.
            lbl_UKHoubetsu10.Text = "法:" & basicInfoTO.GetLawNo(1S)

            lbl_UKFtnsNo10.Text = basicInfoTO.GetDefrayerNo(1S)

            lbl_UKJksNo10.Text = basicInfoTO.GetBeneficiaryNo(1S)

            ' The benefit rate is shown exactly as returned, with no formatting.
            lbl_UKKyufuRitsu10.Text = basicInfoTO.GetBenefitRate(1S)

            ' "###,##0" groups thousands and keeps at least one digit, so 1234567 shows as
            ' 1,234,567 and 0 shows as 0 rather than blank.
            lbl_UKHonninFtnGaku10.Text = BasicKohi.GetOwnBurdenAmount.ToString("###,##0")

            '--------------------------------------------

            '--Å°îÔçÜÇª‚ÇÍÇ©Ç…Ç√Ç¢ÇƒÇ»ÇØÇÍÇŒÇ»Ç˜Å´ ÇÃñ≥í∏ ---------
            If Not basicInfoTO.GetLawNo(2S) = "" Then

                'äÓñ{ìKópå˚îÔïîórê---------------------
                Kohi = expenseController.GetPublicExpense(basicInfoTO.GetLawNo(2S), basicInfoTO.GetServiceYmm) 'å˚îÔóBÇÃìKópå˚îÔå˙óp
                ' Slot 2 writes to the labels ending in 21.
                lbl_UKRyakusyo21.Text = Kohi.GetName

                '--------------------------------------------

                '---------------æå◊ïîêîílè⁄ç◊---------------------
                BasicKohi = mStyleInvoice.GetBasicInfo().GetBasicPublicExpense(2) 'å˚îÔêîílìKópë—

                lbl_UKHoubetsu21.Text = "法:" & basicInfoTO.GetLawNo(2S)

                lbl_UKFtnsNo21.Text = basicInfoTO.GetDefrayerNo(2S)

                lbl_UKJksNo21.Text = basicInfoTO.GetBeneficiaryNo(2S)

                lbl_UKKyufuRitsu21.Text = basicInfoTO.GetBenefitRate(2S)

                lbl_UKHonninFtnGaku21.Text = BasicKohi.GetOwnBurdenAmount.ToString("###,##0")

                '--------------------------------------------

                '--Å°îÔçÜÇª‚ÇÍÇ©Ç…Ç√Ç¢ÇƒÇ»ÇØÇÍÇŒÇ»Ç˜Å´ ÇÃñ≥í∏ ---------
                If Not basicInfoTO.GetLawNo(3S) = "" Then

                    'äÓñ{ìKópå˚îÔïîórê---------------------
                    Kohi = expenseController.GetPublicExpense(basicInfoTO.GetLawNo(3S), basicInfoTO.GetServiceYmm) 'å˚îÔóBÇÃìKópå˚îÔå˙óp
                    ' Slot 3 writes to the labels ending in 12.
                    lbl_UKRyakusyo12.Text = Kohi.GetName

                    '--------------------------------------------

                    '---------------æå◊ïîêîílè⁄ç◊---------------------
                    BasicKohi = mStyleInvoice.GetBasicInfo().GetBasicPublicExpense(3) 'å˚îÔêîílìKópë—

                    lbl_UKHoubetsu12.Text = "法:" & basicInfoTO.GetLawNo(3S)

                    lbl_UKFtnsNo12.Text = basicInfoTO.GetDefrayerNo(3S)

                    lbl_UKJksNo12.Text = basicInfoTO.GetBeneficiaryNo(3S)

                    lbl_UKKyufuRitsu12.Text = basicInfoTO.GetBenefitRate(3S)

                    lbl_UKHonninFtnGaku12.Text = BasicKohi.GetOwnBurdenAmount.ToString("###,##0")

                    '--------------------------------------------

                End If
            End If
        End If
    End Sub

    '----------------------------------------------
    ' clear·BìKópå˚îÔïî
    '----------------------------------------------
    Public Sub ClearKohi()
        ' All 18 labels (six per slot) are emptied. UseKohi writes only to the slots that have a
        ' law number, so without this step text from an earlier call would remain in slots that
        ' are now empty.
        lbl_UKRyakusyo10.Text = ""

        lbl_UKHoubetsu10.Text = "" 'clear·BêîílUKHoubetsu10

        lbl_UKFtnsNo10.Text = "" 'clear·BïâíSé“î‘çÜ

        lbl_UKJksNo10.Text = "" 'clear·Béÿããé“î‘çÜ

        lbl_UKKyufuRitsu10.Text = "" 'clear·BããïtóÑ

        lbl_UKHonninFtnGaku10.Text = "" 'clear·BñkêlïâífäzUKHonninFtnGaku10

        lbl_UKRyakusyo21.Text = "" 'clear·Béå˚îÔó™èÃÇQ

        lbl_UKHoubetsu21.Text = ""

        lbl_UKFtnsNo21.Text = "" 'clear·BïâíSé“î‘çÜ

        lbl_UKJksNo21.Text = "" 'clear·Béÿããé“î‘çÜ

        lbl_UKKyufuRitsu21.Text = "" 'clear·BããïtóÑ

        lbl_UKHonninFtnGaku21.Text = ""

        lbl_UKRyakusyo12.Text = "" 'clear·Béå˚îÔó™èÃÇR

        lbl_UKHoubetsu12.Text = ""

        lbl_UKFtnsNo12.Text = "" 'clear·BïâíSé“î‘çÜ

        lbl_UKJksNo12.Text = "" 'clear·Béÿããé“î‘çÜ

        lbl_UKKyufuRitsu12.Text = "" 'clear·BããïtóÑ

        lbl_UKHonninFtnGaku12.Text = ""
    End Sub

    ''' <summary>
    ''' Stores the invoice that UseKohi reads and the dialog receives.
    ''' </summary>
    Public Sub SetStyleInvoice(styleInvoice As Business.Invoice.IStyleInvoice)
        Me.mStyleInvoice = styleInvoice
    End Sub

    Private Sub btn_UKToroku_Click(sender As System.Object, e As System.EventArgs) Handles btn_UKToroku.Click
        Dim informationForm As New Invoice.KohiInformationForm()
        informationForm.SetStyleInvoice(Me.mStyleInvoice)
        ' ShowDialog blocks until the dialog closes. After that the labels are rebuilt from the
        ' invoice object the dialog was given.
        informationForm.ShowDialog()

        ' Clearing first leaves no stale values in slots that UseKohi now skips.
        ClearKohi()
        UseKohi()
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
        ' explicitly here.
        informationForm.Dispose()
    End Sub
End Class
End Namespace
