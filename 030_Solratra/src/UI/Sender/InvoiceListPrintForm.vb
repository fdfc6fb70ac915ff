' Prints invoice ledger lists in one of two modes: invoices whose send file is not yet made, held
' by the nested ObjectInvoices, and ledgers whose send file already exists, given as claim years
' and resolved through SenderController only when printing. ShowDialog fills one style combo per
' mode from the styles found in the data, each combo led by an all-styles entry, and labels the
' three sort radio buttons. On Select, the chosen mode's data is gathered on the UI thread. A
' worker thread then builds three sorted lists (style invoices, IStyleInvoiceSeven2 records for
' styles "12"/"24", and IStyleInvoiceSevenSO records for style "28") and passes them to
' InvoiceListReportPrint. Meanwhile the shared preview form is shown modally, and the worker
' closes it through BeginInvoke. The style lists cached by GetStyleNos and GetAfterStyleNos must
' exist before any all-styles fetch, and afterInvoiceInfoList must be filled by the Select handler
' before the after-mode fetches run.
Imports Business.Sender
Imports Business.Sender.TO
Imports Business.ControlMaster
Imports Business.ControlMaster.TO
Imports Business.Invoice.TO
Imports Business.Benefit.TO
Imports Business.Benefit
Imports Business
Imports Business.Invoice

Namespace UI.Sender
Public Class InvoiceListPrintForm

    ''' <summary>
    ''' Wraps the not-yet-sent invoice list and is replaced on every ShowDialog call; its
    ''' GetStyleNos must run before GetStyles is asked for all styles, because that call fills the
    ''' style list GetStyles walks.
    ''' </summary>
    Private oInvoice As ObjectInvoices = Nothing
    ''' <summary>
    ''' Sort code "1", "2" or "3", chosen in PrintReport from the radio buttons and passed to every
    ''' fetch. If no sort radio is checked it keeps its previous value, starting as the empty
    ''' string, and then every fetch skips the sort-specific key parts and the kana step, returning
    ''' plain key order.
    ''' </summary>
    Private sortItem As String = ""

    '送付ファイル作成済み
    Dim afterInvoiceInfoList As IList = Nothing
    ''' <summary>
    ''' One preview form reused for every print: shown modally by btn_select_Click while the worker
    ''' prints, and closed by the worker when it is done.
    ''' </summary>
    Private PrintPreviewForm As New PrintPreviewForm

    ''' <summary>
    ''' Entry point: builds oInvoice, fills both style combos and enables the mode radios from the
    ''' two lists, stores the claim years for btn_select_Click, labels the sort radios, then shows
    ''' the form modally and returns its result. Both lists are counted, so neither may be Nothing.
    ''' </summary>
    Public Function ShowDialog(ByVal owner As IWin32Window, ByVal invoiceList As IList, ByVal afterClaimYearList As IList) As DialogResult
        Dim dialogResult As DialogResult

        '初期表示の台帳情報を設定
        oInvoice = New ObjectInvoices(invoiceList)

        '初期化
        With icmb_Style
            .BackColor = Color.White
            .Clear()

            Dim sIdentificationNos As IList
            Dim sIdentificationNo As IdentificationNo

            'ICMBに台帳に存在する様式を追加
            sIdentificationNos = oInvoice.GetStyleNos()
            ' Item 0 is the all-styles entry, and its sub-item ALLSTYLE is the value every fetch
            ' method tests for. Each following item shows a style name and carries its style
            ' number as sub-item, in the order GetStyleNos returns. Calling GetStyleNos here also
            ' caches that order inside oInvoice.
            If sIdentificationNos.Count <> 0 Then
                Dim index As Integer
                index = .Items.Add(ALLSTYLEITEM)
                icmb_Style.SubItems.Add(index, ALLSTYLE)
                For Each sIdentificationNo In sIdentificationNos
                    index = .Items.Add(sIdentificationNo.GetStyleName())
                    icmb_Style.SubItems.Add(index, sIdentificationNo.GetStyleNo())
                Next
            End If

            '選択を全てに設定

            'ソート順「カナ」をチェックする
            rdo_Kana.Checked = True
            ' Index 0 picks the all-styles entry; with no styles the combo is left without a
            ' selection (-1).
            If sIdentificationNos.Count() = 0 Then
                icmb_Style.SelectedIndex = -1
            Else
                icmb_Style.SelectedIndex = 0
            End If

            ' Enabling follows the invoice count, not the style count, so the combo can be enabled
            ' yet empty when no style of the data passes the style filter.
            If invoiceList.Count() > 0 Then
                '様式選択ラジオボタン有効化
                rdo_Before.Enabled = True
                icmb_Style.Enabled = True
            Else
                rdo_Before.Enabled = False
                icmb_Style.Enabled = False
            End If
            ' Runs after Enabled is set because the color it applies depends on it: white when
            ' enabled, the system control color when disabled.
            SetComboBoxBackColor(Color.White, icmb_Style)
        End With

        '初期化
        With icmb_Style_After
            ' Same layout as the first combo, but the styles come from GetAfterStyleNos, which
            ' asks the controller and also caches allAfterStyleInfoList for GetAfterStyles.
            .BackColor = Color.White
            .Clear()

            '請求年月の様式を取得する
            Dim sIdentificationNos As IList = GetAfterStyleNos(afterClaimYearList)
            Dim sIdentificationNo As IdentificationNo

            'ICMBに台帳に存在する様式を追加
            If sIdentificationNos.Count <> 0 Then
                Dim index As Integer
                index = .Items.Add(ALLSTYLEITEM)
                icmb_Style_After.SubItems.Add(index, ALLSTYLE)
                For Each sIdentificationNo In sIdentificationNos
                    index = .Items.Add(sIdentificationNo.GetStyleName())
                    icmb_Style_After.SubItems.Add(index, sIdentificationNo.GetStyleNo())
                Next
            End If

            '選択を全てに設定
            If sIdentificationNos.Count = 0 Then
                icmb_Style_After.SelectedIndex = -1
            Else
                icmb_Style_After.SelectedIndex = 0
            End If

            ' Enabling follows the number of sent claim years, independent of whether any style
            ' was found for them.
            If afterClaimYearList.Count() > 0 Then
                '様式選択ラジオボタン有効化
                rdo_After.Enabled = True
                icmb_Style_After.Enabled = True
            Else
                rdo_After.Enabled = False
                icmb_Style_After.Enabled = False
            End If
            SetComboBoxBackColor(Color.White, icmb_Style_After)
        End With

        ' Prefers the not-yet-sent mode when both are available; if neither radio is enabled,
        ' neither is checked or focused here.
        If rdo_Before.Enabled Then
            rdo_Before.Checked = True
            rdo_Before.Focus()
        ElseIf rdo_After.Enabled Then
            rdo_After.Checked = True
            rdo_After.Focus()
        End If

        ' Kept for btn_select_Click, which turns each claim year into sent invoice info only when
        ' Select is pressed in the after mode, not when the dialog opens.
        afterClaimYears = afterClaimYearList
        ' Labels the sort radios before the form appears, so a controller failure here happens
        ' before the dialog is visible.
        SetDisplay()

        ' Blocks until the form closes; printing happens from btn_select_Click while this dialog
        ' stays open, and the dialog is not closed by a print.
        dialogResult = MyBase.ShowDialog(owner)

        Return dialogResult
    End Function

    ''' <summary>
    ''' Checks that the chosen mode's combo has a value, gathers the after-mode data if needed, then
    ''' prints on a worker thread while the preview form is shown modally on this thread. Validation
    ''' and business failures are shown in message boxes and no print starts.
    ''' </summary>
    Private Sub btn_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_select.Click
        Try
            If rdo_Before.Checked Then
                icmb_Style.BackColor = Color.White
                UIDataValidator.CheckRequire(icmb_Style)
            ElseIf rdo_After.Checked Then
                '送付ファイル作成済みの請求台帳を取得する
                icmb_Style_After.BackColor = Color.White
                UIDataValidator.CheckRequire(icmb_Style_After)

                Dim StyleNo As String = String.Empty

                ' The selected entry's sub-item is either ALLSTYLE or a style number; it goes to
                ' the controller together with each claim year.
                StyleNo = CStr(icmb_Style_After.SubItems.Item(icmb_Style_After.SelectedIndex))
                Dim senderCtrl As New Controller.Sender.SenderController()
                Dim infos As IList = New ArrayList

                ' One info object per claim year, in claim-year order. Exchange identification
                ' "7111" is fetched with GetSenderInvoiceInfo, and every other value with
                ' GetSenderSOInvoiceInfo.
                For Each afterClaimYear As ClaimYear In afterClaimYears
                    Dim info As ISenderInvoiceInfo
                    If afterClaimYear.GetExchangeInfoIdentificationNo().Equals("7111") Then
                        info = senderCtrl.GetSenderInvoiceInfo(afterClaimYear, StyleNo)
                    Else
                        info = senderCtrl.GetSenderSOInvoiceInfo(afterClaimYear, StyleNo)
                    End If
                    infos.Add(info)
                Next
                ' The list is replaced only after every claim year is fetched, so an exception
                ' from the controller leaves the previous afterInvoiceInfoList in place and skips
                ' printing.
                afterInvoiceInfoList = infos
            End If

            ' Reading Handle forces the preview form's window handle to be created on this UI
            ' thread. Without a handle, InvokeRequired would report False from the worker and
            ' BeginInvoke could not marshal the close and error calls back.
            Dim previewHandle As IntPtr = PrintPreviewForm.Handle
            ' The worker must start before ShowDialog, because ShowDialog blocks this thread until
            ' PrintReport closes the preview form through BeginInvoke.
            Dim threadPrint As New Threading.Thread(AddressOf PrintReport)
            threadPrint.Start()
            PrintPreviewForm.ShowDialog()
        Catch exp As InvalidDataException
            MessageBoxViewer.ShowDialog(exp.GetCode, exp.GetParams)
            If Not exp.GetControl Is Nothing Then
                exp.GetControl.Focus()
            End If
        Catch exp As Business.BusinessException
            ' Business exceptions whose message begins with the "[WKB046]" code are shown as
            ' warnings and all others as errors; either way nothing is printed.
            If exp.Message.StartsWith("[WKB046]") Then
                MessageBoxViewer.ShowWarningDialog(exp)
            Else
                MessageBoxViewer.ShowErrorDialog(exp)
            End If
            Return
        End Try

    End Sub
    ''' <summary>
    ''' Signatures for the worker's BeginInvoke calls: this one carries the caught exception to
    ''' onThrowException, and the next one closes the preview form.
    ''' </summary>
    Private Delegate Sub ThrowExceptionsDelegate(ByVal ex As Exception)
    Private Delegate Sub VoidDelegate()
    ''' <summary>
    ''' Runs on the worker thread started by btn_select_Click. It maps the sort radio to a code,
    ''' fetches the three lists for the chosen mode and combo sub-item, and passes them together to
    ''' InvoiceListReportPrint.Print. The arguments are evaluated left to right, so style invoices
    ''' are gathered first, then the "12"/"24" records, then the style-28 records.
    ''' </summary>
    Private Sub PrintReport()
        Try
            ' Codes as the key builders use them: "1" orders by kana reading, insured number and
            ' insurance number; "2" by insured number then insurance number; "3" by insurance
            ' number then insured number.
            If rdo_Kana.Checked Then
                sortItem = "1"
            ElseIf rdo_HiHokensyaNo.Checked Then
                sortItem = "2"
            ElseIf rdo_SyokisaiHokensyaNo.Checked Then
                sortItem = "3"
            End If
            Dim InvoiceListReportPrint As New Print.InvoiceListReportPrint
            ' rdo_Before selects the in-memory invoice list through oInvoice. Anything else is
            ' treated as the after mode, whose fetches read afterInvoiceInfoList as
            ' btn_select_Click filled it just before starting this thread.
            If rdo_Before.Checked Then
                '選択されている情報を印刷する
                InvoiceListReportPrint.Print(oInvoice.GetStyles(icmb_Style.SubItems.Item(icmb_Style.SelectedIndex), sortItem), _
                                            oInvoice.GetStyleInvoiceSevens(icmb_Style.SubItems.Item(icmb_Style.SelectedIndex), sortItem), _
                                            oInvoice.GetStyleInvoiceSevenSos(icmb_Style.SubItems.Item(icmb_Style.SelectedIndex), sortItem))
            Else
                '請求年月の請求台帳を印刷する
                InvoiceListReportPrint.Print(Me.GetAfterStyles(icmb_Style_After.SubItems.Item(icmb_Style_After.SelectedIndex), sortItem), _
                                            Me.GetStyleInvoiceSevens(icmb_Style_After.SubItems.Item(icmb_Style_After.SelectedIndex), sortItem), _
                                            Me.GetStyleInvoiceSevenSos(icmb_Style_After.SubItems.Item(icmb_Style_After.SelectedIndex), sortItem))
            End If
            Application.DoEvents()
        Catch ex As Exception
            ' A failure is forwarded to the preview form's thread through BeginInvoke, where
            ' onThrowException raises it again; the worker itself then carries on to close the
            ' form.
            If PrintPreviewForm.InvokeRequired Then
                PrintPreviewForm.BeginInvoke(New ThrowExceptionsDelegate(AddressOf onThrowException), New Object() {ex})
            Else
                Throw ex
            End If
        End Try
        ' Closes the preview form on its own thread, which ends its ShowDialog in
        ' btn_select_Click; this runs after a successful print and after a forwarded failure.
        If PrintPreviewForm.InvokeRequired Then
            PrintPreviewForm.BeginInvoke(New VoidDelegate(AddressOf PrintPreviewFormClose))
        Else
            PrintPreviewForm.Close()
        End If

    End Sub
    ''' <summary>
    ''' Runs on the preview form's thread and raises a new Exception carrying only the original
    ''' message, so the original exception type and stack trace are not kept.
    ''' </summary>
    Public Sub onThrowException(ByVal ex As Exception)
        Throw New Exception(ex.Message)
    End Sub

    ''' <summary>
    ''' Target of the worker's close request; it must run on the thread that owns PrintPreviewForm,
    ''' which the BeginInvoke call ensures.
    ''' </summary>
    Public Sub PrintPreviewFormClose()
        PrintPreviewForm.Close()
    End Sub

    ''' <summary>
    ''' Closing the modal form ends ShowDialog; since no DialogResult is set here, Windows Forms
    ''' reports Cancel to the caller.
    ''' </summary>
    Private Sub btn_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Cancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' 送付ファイル対象を選択された場合、送付ファイル作成済のチェックを外す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo_Before_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_Before.CheckedChanged
        ' Unchecking the other radio keeps the two modes exclusive. PrintReport relies on this
        ' because it treats every state except rdo_Before checked as the after mode.
        If rdo_Before.Checked Then
            rdo_After.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' 送付ファイル作成済を選択された場合、送付ファイル対象のチェックを外す
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub rdo_After_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdo_After.CheckedChanged
        ' The mirror of rdo_Before_CheckedChanged: checking the after mode clears the not-yet-sent
        ' mode, so only one data source is ever selected.
        If rdo_After.Checked Then
            rdo_Before.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' 全ての様式アイテム
    ''' </summary>
    ''' <remarks></remarks>
    Private Const ALLSTYLEITEM As String = "全ての様式"

    ''' <summary>
    ''' 全ての様式
    ''' </summary>
    ''' <remarks></remarks>
    Private Const ALLSTYLE As String = "allStyle"

    ''' <summary>
    ''' Claim years passed to ShowDialog; btn_select_Click resolves each into sent invoice info
    ''' through the controller when the after mode is printed.
    ''' </summary>
    Dim afterClaimYears As IList = New ArrayList
    ''' <summary>
    ''' 送付ファイル作成済みの台帳を取得し、様式一覧を返却する
    ''' </summary>
    ''' <param name="afterClaimYearList"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetAfterStyleNos(ByVal afterClaimYearList As IList) As IList

        ' Gets all identification numbers for the sent claim years from the controller, keeps one
        ' per style number, and returns them in the fixed display order below. The result also
        ' becomes allAfterStyleInfoList, which the all-styles choice of GetAfterStyles depends on.
        Dim sCtrl As New Controller.Sender.SenderController
        Dim SortedIdentificationNo As New SortedList
        Dim IdentificationNoArray As New ArrayList
        Dim allAfterIdentificationNos As IList

        allAfterIdentificationNos = sCtrl.GetAfterIdentificationNos(afterClaimYearList)

        ' Every identification number is tested against every claim year. Styles "12" and "24" are
        ' kept if at least one claim year has a service month that, read as an integer, is 200904
        ' or more; other styles are kept as soon as there is any claim year. An empty claim-year
        ' list therefore gives an empty result, and CInt fails on a service month that is not
        ' numeric.
        For Each afterClaimYear As ClaimYear In afterClaimYearList

            For Each IdentificationNo As IdentificationNo In allAfterIdentificationNos
                If CInt(afterClaimYear.GetServiceMonth()) >= 200904 OrElse Not ( _
                    IdentificationNo.GetStyleNo().Equals("12") OrElse _
                    IdentificationNo.GetStyleNo().Equals("24") _
                    ) Then
                    ' Keyed by style number, so only the first identification number met for each
                    ' style is kept and later duplicates are ignored.
                    If Not SortedIdentificationNo.Contains(IdentificationNo.GetStyleNo) Then
                        SortedIdentificationNo.Add(IdentificationNo.GetStyleNo, IdentificationNo)
                    End If
                End If
            Next
        Next

        ' 最新順に再度ソート
        Dim SortedIdentificationNo3 As IList = New ArrayList
        ' Fixed display order; a style number missing from this list is never returned, whatever
        ' the data holds.
        Dim SortOrderdStyle As IList = New ArrayList({"03", "14", "27", "04", "15", "05", "16", "29", "30", "06", "17", "07", "19", "20", "21", "22", "23", "25", "12", "24", "28", "08", "09", "31", "10", "99"})
        Dim SortedIdentificationValue As IList = SortedIdentificationNo.GetValueList()
        Dim UnyoReCommendStyle As String = "18"
        Dim HistoryStyle As String = "07"
        ' At the "07" slot the loop variable is replaced by "18" before the first comparison and
        ' stays "18" for that whole slot. Style "18" is therefore listed where "07" stands, and
        ' style "07" is never matched. Example: data holding styles "03", "07" and "18" yields
        ' "03" then "18".
        For Each StyleNo As String In SortOrderdStyle
            For Each IdentificationNo As IdentificationNo In SortedIdentificationValue
                If StyleNo.Equals(HistoryStyle) Then
                    StyleNo = UnyoReCommendStyle
                End If
                If StyleNo = IdentificationNo.GetStyleNo() Then
                    SortedIdentificationNo3.Add(IdentificationNo)
                End If
            Next
        Next

        ' Cached for GetAfterStyles, which walks this list when the all-styles entry is chosen in
        ' the after mode.
        allAfterStyleInfoList = SortedIdentificationNo3

        Return SortedIdentificationNo3

    End Function

    ''' <summary>送付ファイル作成済みの請求情報から様式情報を取得する</summary>
    ''' <param name="styleNo">様式No</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
    Friend Function GetAfterStyles(ByVal styleNo As String, ByVal sortItem As String) As IList
        ' Collects style invoices from afterInvoiceInfoList for one style number, or, for
        ' ALLSTYLE, for each style in allAfterStyleInfoList. Each invoice is stored in a
        ' SortedList, so the values come back in key order. The key is the style number
        ' (all-styles only), service month, the sort-dependent fields, then the ten-digit sequence
        ' number. SortedList.Add throws ArgumentException when two invoices produce the same key.
        Dim SortedInvoices As New SortedList

        For Each invoiceInfo As ISenderInvoiceInfo In Me.afterInvoiceInfoList
            If styleNo = ALLSTYLE Then
                '全ての様式を表示する
                For Each info As IdentificationNo In Me.allAfterStyleInfoList
                    For Each styleInvoice As IStyleInvoice In invoiceInfo.GetInvoiceStyles(info.GetStyleNo)
                        ' With all styles, the style-number prefix groups the output by style
                        ' before month; the single-style key below leaves it out because every
                        ' entry shares the same style.
                        Dim styleKey As New System.Text.StringBuilder
                        Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo
                        styleKey.Append(basicInfo.GetStyleNo)
                        styleKey.Append(basicInfo.GetServiceYmm)
                        If sortItem.Equals("1") Then
                            styleKey.Append(basicInfo.GetUser.GetHurigana)
                            styleKey.Append(basicInfo.GetInsuredNo)
                            styleKey.Append(basicInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("2") Then
                            styleKey.Append(basicInfo.GetInsuredNo)
                            styleKey.Append(basicInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("3") Then
                            styleKey.Append(basicInfo.GetInsuranceNo)
                            styleKey.Append(basicInfo.GetInsuredNo)
                        End If

                        ' Zero padding makes the sequence number compare correctly as text: 9
                        ' becomes "0000000009" and sorts before 10, "0000000010".
                        styleKey.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                        SortedInvoices.Add(styleKey.ToString, styleInvoice)
                    Next
                Next
            Else
                '選択されている様式を表示する
                For Each styleInvoice As IStyleInvoice In invoiceInfo.GetInvoiceStyles(styleNo)
                    Dim styleKey As New System.Text.StringBuilder
                    Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo
                    styleKey.Append(basicInfo.GetServiceYmm)
                    If sortItem.Equals("1") Then
                        styleKey.Append(basicInfo.GetUser.GetHurigana)
                        styleKey.Append(basicInfo.GetInsuredNo)
                        styleKey.Append(basicInfo.GetInsuranceNo)
                    ElseIf sortItem.Equals("2") Then
                        styleKey.Append(basicInfo.GetInsuredNo)
                        styleKey.Append(basicInfo.GetInsuranceNo)
                    ElseIf sortItem.Equals("3") Then
                        styleKey.Append(basicInfo.GetInsuranceNo)
                        styleKey.Append(basicInfo.GetInsuredNo)
                    End If
                    styleKey.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                    SortedInvoices.Add(styleKey.ToString, styleInvoice)
                Next
            End If
        Next

        Dim SortedInvoicesStyle As IList = New ArrayList
        Dim SortedInvoicesPerServiceStyle As IList = New ArrayList
        ' Kana order is rebuilt with LINQ rather than taken from the key, after splitting the
        ' invoices into those with and without a kana reading. Both parts order by service month,
        ' kana, insured number, insurance number and sequence number. The style-number prefix of
        ' the all-styles key plays no part here, so styles mix within each month.
        If sortItem.Equals("1") Then
            'サービス提供年月ごとにソートする
            SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoice) Not obj.GetBasicInfo.GetUser.GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetServiceYmm()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList

            'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
            SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetServiceYmm()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList
            ' Each invoice without kana is inserted after the last entry of its service month,
            ' found where the next entry's month differs or at the end of the list. Example:
            ' months [m1, m1, m2] and an item of month m1: at i = 1 the next month differs and
            ' matches, so the item goes in at index 2. Items inserted earlier count as part of the
            ' list, so several items of one month keep their own order.
            For Each item As IStyleInvoice In SortedInvoicesPerServiceStyle
                Dim countBefore As Integer = SortedInvoicesStyle.Count
                For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                    Dim insertInvoice1 As IStyleInvoice = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoice)
                    If i < SortedInvoicesStyle.Count - 1 Then
                        Dim insertInvoice2 As IStyleInvoice = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoice)
                        If Not insertInvoice1.GetBasicInfo.GetServiceYmm().Equals(insertInvoice2.GetBasicInfo.GetServiceYmm()) Then
                            If item.GetBasicInfo.GetServiceYmm().Equals(insertInvoice1.GetBasicInfo.GetServiceYmm()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Else
                        If item.GetBasicInfo.GetServiceYmm().Equals(insertInvoice1.GetBasicInfo.GetServiceYmm()) Then
                            SortedInvoicesStyle.Insert(i + 1, item)
                            Exit For
                        End If
                    End If
                Next
                ' No entry of the same month was found: the item goes after every entry whose
                ' month compares less than or equal, that is, before the first later month.
                ' Example: months [m1, m3] and an item of m2 give pos 1. With no kana invoices at
                ' all, pos is 0 for the first item, and the later items are appended in their own
                ' order.
                If SortedInvoicesStyle.Count = countBefore Then
                    Dim pos As Integer = 0
                    While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoice).GetBasicInfo.GetServiceYmm(), item.GetBasicInfo.GetServiceYmm()) <= 0
                        pos += 1
                    End While
                    SortedInvoicesStyle.Insert(pos, item)
                End If
            Next

            ' This list is empty only when there are no invoices at all, because every invoice
            ' without kana was inserted into it above.
            If SortedInvoicesStyle.Count = 0 Then
                Return SortedInvoicesPerServiceStyle
            Else
                Return SortedInvoicesStyle
            End If
        End If

        ' For sort codes other than "1", the SortedList key order is the print order.
        Return SortedInvoices.GetValueList()

    End Function

#Region "ObjectInvoices"

    ''' <summary>
    ''' Serves the three print lists for the not-yet-sent mode from the invoice list given to
    ''' ShowDialog. GetStyleNos fills allStyleInfoList, which GetStyles reads for the all-styles
    ''' choice, so GetStyleNos must be called first.
    ''' </summary>
    Private Class ObjectInvoices
        Private invoiceInfoList As IList = Nothing
        ''' <summary>
        ''' Stays empty until GetStyleNos runs; before that, GetStyles with ALLSTYLE finds no styles
        ''' and returns an empty list.
        ''' </summary>
        Private allStyleInfoList As IList = New ArrayList

        ''' <summary>
        ''' Keeps the caller's list reference, so later changes to that list show through in every
        ''' fetch.
        ''' </summary>
        Friend Sub New(ByVal invoiceList As IList)
            invoiceInfoList = invoiceList
        End Sub

#Region "GetStyleNos"

        ''' <summary>台帳情報に含まれる様式一覧を取得する</summary>
        ''' <returns>識別No一覧</returns>
        ''' <remarks>台帳から様式一覧を取得する</remarks>
        Friend Function GetStyleNos() As IList
            ' Same selection as GetAfterStyleNos, except that the identification numbers come from
            ' each invoice info, and each invoice's numbers are tested only against that invoice's
            ' own claim year.
            Dim SortedIdentificationNo As New SortedList


            '台帳情報に含まれる様式情報一覧を取得する
            For Each invoiceInfo As ISenderInvoiceInfo In Me.invoiceInfoList
                ' Styles "12" and "24" are kept only from an invoice whose claim-year service
                ' month, read as an integer, is 200904 or more; other styles are always kept. The
                ' first identification number met for each style number wins.
                For Each identificationNo As IdentificationNo In invoiceInfo.GetIdentificationNos(invoiceInfo.GetClaimYear)
                    If CInt(invoiceInfo.GetClaimYear.GetServiceMonth) >= 200904 OrElse Not ( _
                            identificationNo.GetStyleNo().Equals("12") OrElse _
                            identificationNo.GetStyleNo().Equals("24") _
                    ) Then
                        If Not SortedIdentificationNo.Contains(identificationNo.GetStyleNo) Then
                            SortedIdentificationNo.Add(identificationNo.GetStyleNo, identificationNo)
                        End If
                    End If
                Next
            Next

            ' 最新順に再度ソート
            Dim SortedIdentificationNo3 As IList = New ArrayList
            ' Display order and the "07"-to-"18" substitution match GetAfterStyleNos: styles
            ' outside this list are dropped, and the "07" slot lists style "18".
            Dim SortOrderdStyle As IList = New ArrayList({"03", "14", "27", "04", "15", "05", "16", "29", "30", "06", "17", "07", "19", "20", "21", "22", "23", "25", "12", "24", "28", "08", "09", "31", "10", "99"})
            Dim SortedIdentificationValue As IList = SortedIdentificationNo.GetValueList()
            Dim UnyoReCommendStyle As String = "18"
            Dim HistoryStyle As String = "07"
            For Each StyleNo As String In SortOrderdStyle
                For Each IdentificationNo As IdentificationNo In SortedIdentificationValue
                    If StyleNo.Equals(HistoryStyle) Then
                        StyleNo = UnyoReCommendStyle
                    End If
                    If StyleNo = IdentificationNo.GetStyleNo() Then
                        SortedIdentificationNo3.Add(IdentificationNo)
                    End If
                Next
            Next

            ' Cached for GetStyles; this is the only place allStyleInfoList is filled.
            allStyleInfoList = SortedIdentificationNo3

            Return SortedIdentificationNo3

        End Function

#End Region

#Region "GetStyles"

        ''' <summary>請求情報から様式情報を取得する</summary>
        ''' <param name="styleNo">様式No</param>
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
        Friend Function GetStyles(ByVal styleNo As String, ByVal sortItem As String) As IList
            ' Works like GetAfterStyles but over the not-yet-sent invoice list and
            ' allStyleInfoList. It uses the same key layout, the same ArgumentException on a
            ' duplicate key, and the same kana reordering. Sort code "2" or "3" returns the
            ' SortedList values directly.
            Dim SortedInvoices As New SortedList

            For Each invoiceInfo As ISenderInvoiceInfo In Me.invoiceInfoList
                If styleNo = ALLSTYLE Then
                    '全ての様式を表示する
                    For Each info As IdentificationNo In Me.allStyleInfoList
                        For Each styleInvoice As IStyleInvoice In invoiceInfo.GetInvoiceStyles(info.GetStyleNo)
                            Dim styleKey As New System.Text.StringBuilder
                            Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo
                            ' The style-number prefix exists only in the all-styles key, so the
                            ' output is grouped by style first for that choice.
                            styleKey.Append(basicInfo.GetStyleNo)
                            styleKey.Append(basicInfo.GetServiceYmm)
                            If sortItem.Equals("1") Then
                                styleKey.Append(basicInfo.GetUser.GetHurigana)
                                styleKey.Append(basicInfo.GetInsuredNo)
                                styleKey.Append(basicInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("2") Then
                                styleKey.Append(basicInfo.GetInsuredNo)
                                styleKey.Append(basicInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("3") Then
                                styleKey.Append(basicInfo.GetInsuranceNo)
                                styleKey.Append(basicInfo.GetInsuredNo)
                            End If

                            ' Padded to ten digits so the sequence number sorts numerically within
                            ' equal key prefixes.
                            styleKey.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                            SortedInvoices.Add(styleKey.ToString, styleInvoice)
                        Next
                    Next
                Else
                    '選択されている様式を表示する
                    For Each styleInvoice As IStyleInvoice In invoiceInfo.GetInvoiceStyles(styleNo)
                        Dim styleKey As New System.Text.StringBuilder
                        Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo
                        styleKey.Append(basicInfo.GetServiceYmm)
                        If sortItem.Equals("1") Then
                            styleKey.Append(basicInfo.GetUser.GetHurigana)
                            styleKey.Append(basicInfo.GetInsuredNo)
                            styleKey.Append(basicInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("2") Then
                            styleKey.Append(basicInfo.GetInsuredNo)
                            styleKey.Append(basicInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("3") Then
                            styleKey.Append(basicInfo.GetInsuranceNo)
                            styleKey.Append(basicInfo.GetInsuredNo)
                        End If
                        styleKey.Append(basicInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                        SortedInvoices.Add(styleKey.ToString, styleInvoice)
                    Next
                End If
            Next

            Dim SortedInvoicesStyle As IList = New ArrayList
            Dim SortedInvoicesPerServiceStyle As IList = New ArrayList
            ' Invoices without a kana reading are placed after the last kana invoice of their
            ' service month, or before the first later month when no kana invoice shares it; see
            ' the worked example in GetAfterStyles.
            If sortItem.Equals("1") Then
                'サービス提供年月ごとにソートする
                SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoice) Not obj.GetBasicInfo.GetUser.GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetServiceYmm()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList

                'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
                SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetServiceYmm()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoice) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList
                For Each item As IStyleInvoice In SortedInvoicesPerServiceStyle
                    Dim countBefore As Integer = SortedInvoicesStyle.Count
                    For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                        Dim insertInvoice1 As IStyleInvoice = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoice)
                        If i < SortedInvoicesStyle.Count - 1 Then
                            Dim insertInvoice2 As IStyleInvoice = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoice)
                            If Not insertInvoice1.GetBasicInfo.GetServiceYmm().Equals(insertInvoice2.GetBasicInfo.GetServiceYmm()) Then
                                If item.GetBasicInfo.GetServiceYmm().Equals(insertInvoice1.GetBasicInfo.GetServiceYmm()) Then
                                    SortedInvoicesStyle.Insert(i + 1, item)
                                    Exit For
                                End If
                            End If
                        Else
                            If item.GetBasicInfo.GetServiceYmm().Equals(insertInvoice1.GetBasicInfo.GetServiceYmm()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Next
                    If SortedInvoicesStyle.Count = countBefore Then
                        Dim pos As Integer = 0
                        While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoice).GetBasicInfo.GetServiceYmm(), item.GetBasicInfo.GetServiceYmm()) <= 0
                            pos += 1
                        End While
                        SortedInvoicesStyle.Insert(pos, item)
                    End If
                Next


                ' Empty only when there were no invoices at all, so the returned fallback list is
                ' then empty too.
                If SortedInvoicesStyle.Count = 0 Then
                    Return SortedInvoicesPerServiceStyle
                Else
                    Return SortedInvoicesStyle
                End If
            End If

            ' For sort codes other than "1", the key order is the print order.
            Return SortedInvoices.GetValueList()

        End Function

#End Region
#Region "GetStyleInvoiceSevens"
        ''' <summary>請求情報から様式30給付管理情報を取得する</summary>
        ''' <param name="styleNo">様式No</param>
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
        Friend Function GetStyleInvoiceSevens(ByVal styleNo As String, ByVal sortItem As String) As IList
            ' Returns the IStyleInvoiceSeven2 records of invoices whose exchange identification is
            ' "7111" and whose claim-year service month, as an integer, is 200904 or more. Only
            ' the all-styles choice or style "12" or "24" collects anything; any other style gets
            ' an empty list. Keys start with the record's own style number and service month.
            Dim SortedInvoices As New SortedList
            If styleNo = ALLSTYLE OrElse styleNo.Equals("12") OrElse styleNo.Equals("24") Then
                For Each invoiceInfo As ISenderInvoiceInfo In Me.invoiceInfoList
                    ' IsNothing is tested first and AndAlso short-circuits, so an invoice without
                    ' these records is skipped before its service month is converted.
                    If Not IsNothing(invoiceInfo.GetInvoiceSevenStyles) AndAlso CInt(invoiceInfo.GetClaimYear.GetServiceMonth) >= 200904 Then
                        If invoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo.Equals("7111") Then
                            For Each styleInvoiceSevenInfo As IStyleInvoiceSeven2 In invoiceInfo.GetInvoiceSevenStyles
                                Dim styleKey As New System.Text.StringBuilder
                                Dim filterInfo As InvoiceSevenBasicInfo2 = styleInvoiceSevenInfo.GetInvoiceSevenBasicInfo
                                styleKey.Append(filterInfo.GetStyleNo)
                                styleKey.Append(filterInfo.GetServiceMonth)
                                If sortItem.Equals("1") Then
                                    styleKey.Append(filterInfo.GetUser().GetHurigana)
                                    styleKey.Append(filterInfo.GetInsuredNo)
                                    styleKey.Append(filterInfo.GetInsuranceNo)
                                ElseIf sortItem.Equals("2") Then
                                    styleKey.Append(filterInfo.GetInsuredNo)
                                    styleKey.Append(filterInfo.GetInsuranceNo)
                                ElseIf sortItem.Equals("3") Then
                                    styleKey.Append(filterInfo.GetInsuranceNo)
                                    styleKey.Append(filterInfo.GetInsuredNo)
                                End If
                                styleKey.Append(filterInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                                ' The same key built twice makes SortedList.Add throw
                                ' ArgumentException.
                                SortedInvoices.Add(styleKey.ToString, styleInvoiceSevenInfo)
                            Next
                        End If
                    End If
                Next
            End If

            ' An empty collection returns at once, so the kana step below only runs with data.
            If SortedInvoices.Count = 0 Then
                Return SortedInvoices.GetValueList()
            End If

            Dim SortedInvoicesStyle As IList = New ArrayList
            Dim SortedInvoicesPerServiceStyle As IList = New ArrayList

            ' Kana step as in GetStyles, but ordering and month grouping use the record's
            ' GetServiceMonth rather than the month field in its key.
            If sortItem.Equals("1") Then
                'サービス提供年月ごとにソートする
                SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSeven2) Not obj.GetInvoiceSevenBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSeven2) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInvoiceYmmSeqNo()).ToList

                'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
                SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSeven2) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInvoiceYmmSeqNo()).ToList
                For Each item As IStyleInvoiceSeven2 In SortedInvoicesPerServiceStyle
                    Dim countBefore As Integer = SortedInvoicesStyle.Count
                    For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                        Dim insertInvoice1 As IStyleInvoiceSeven2 = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoiceSeven2)
                        If i < SortedInvoicesStyle.Count - 1 Then
                            Dim insertInvoice2 As IStyleInvoiceSeven2 = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoiceSeven2)
                            If Not insertInvoice1.GetServiceMonth().Equals(insertInvoice2.GetServiceMonth()) Then
                                If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                    SortedInvoicesStyle.Insert(i + 1, item)
                                    Exit For
                                End If
                            End If
                        Else
                            If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Next
                    If SortedInvoicesStyle.Count = countBefore Then
                        Dim pos As Integer = 0
                        While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoiceSeven2).GetServiceMonth(), item.GetServiceMonth()) <= 0
                            pos += 1
                        End While
                        SortedInvoicesStyle.Insert(pos, item)
                    End If
                Next

                If SortedInvoicesStyle.Count = 0 Then
                    Return SortedInvoicesPerServiceStyle
                Else
                    Return SortedInvoicesStyle
                End If
            End If

            ' Sort codes other than "1" print in key order: style number, service month, sort
            ' fields, sequence number.
            Return SortedInvoices.GetValueList()
        End Function
#End Region
#Region "GetStyleInvoiceSevenSos"
        ''' <summary>請求情報から高額介護サービス費支給申請様式情報を取得する</summary>
        ''' <param name="styleNo">様式No</param>
        <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
        Friend Function GetStyleInvoiceSevenSos(ByVal styleNo As String, ByVal sortItem As String) As IList

            ' Collects records only for the all-styles choice or style "28", and only from
            ' invoices whose exchange identification is "7113". Each element of
            ' GetInvoiceSevenStyles is taken as IStyleInvoiceSevenSO. The key has no style-number
            ' prefix even for all styles, so records order by service month, then the sort fields
            ' and sequence number.
            Dim SortedInvoices As New SortedList
            If styleNo = ALLSTYLE OrElse styleNo.Equals("28") Then
                Dim styleInvoiceSevenSOInfo As IStyleInvoiceSevenSO
                For Each invoiceInfo As ISenderInvoiceInfo In Me.invoiceInfoList
                    If invoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo.Equals("7113") Then
                        For Each styleInvoiceSevenSOInfo In invoiceInfo.GetInvoiceSevenStyles()
                            Dim styleKey As New System.Text.StringBuilder
                            Dim filterInfo As BasicInfo = styleInvoiceSevenSOInfo.GetBasicInfo()
                            styleKey.Append(filterInfo.GetServiceYmm)
                            If sortItem.Equals("1") Then
                                styleKey.Append(filterInfo.GetUser().GetHurigana)
                                styleKey.Append(filterInfo.GetInsuredNo)
                                styleKey.Append(filterInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("2") Then
                                styleKey.Append(filterInfo.GetInsuredNo)
                                styleKey.Append(filterInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("3") Then
                                styleKey.Append(filterInfo.GetInsuranceNo)
                                styleKey.Append(filterInfo.GetInsuredNo)
                            End If
                            styleKey.Append(filterInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                            SortedInvoices.Add(styleKey.ToString, styleInvoiceSevenSOInfo)
                        Next
                    End If
                Next
            End If

            ' No matching invoice or no records: returns the empty value list without running the
            ' kana step.
            If SortedInvoices.Count = 0 Then
                Return SortedInvoices.GetValueList()
            End If

            Dim SortedInvoicesStyle As IList = New ArrayList
            Dim SortedInvoicesPerServiceStyle As IList = New ArrayList

            ' Kana step groups and orders by GetServiceMonth of each record; records without kana
            ' are placed after the last kana record of their month.
            If sortItem.Equals("1") Then
                'サービス提供年月ごとにソートする
                SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSevenSO) Not obj.GetBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSevenSO) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList

                'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
                SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSevenSO) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList
                For Each item As IStyleInvoiceSevenSO In SortedInvoicesPerServiceStyle
                    Dim countBefore As Integer = SortedInvoicesStyle.Count
                    For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                        Dim insertInvoice1 As IStyleInvoiceSevenSO = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoiceSevenSO)
                        If i < SortedInvoicesStyle.Count - 1 Then
                            Dim insertInvoice2 As IStyleInvoiceSevenSO = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoiceSevenSO)
                            If Not insertInvoice1.GetServiceMonth().Equals(insertInvoice2.GetServiceMonth()) Then
                                If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                    SortedInvoicesStyle.Insert(i + 1, item)
                                    Exit For
                                End If
                            End If
                        Else
                            If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Next
                    If SortedInvoicesStyle.Count = countBefore Then
                        Dim pos As Integer = 0
                        While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoiceSevenSO).GetServiceMonth(), item.GetServiceMonth()) <= 0
                            pos += 1
                        End While
                        SortedInvoicesStyle.Insert(pos, item)
                    End If
                Next

                If SortedInvoicesStyle.Count = 0 Then
                    Return SortedInvoicesPerServiceStyle
                Else
                    Return SortedInvoicesStyle
                End If
            End If

            ' Sort codes other than "1" keep key order.
            Return SortedInvoices.GetValueList()
        End Function
#End Region

    End Class

#End Region
    ''' <summary>
    ''' Filled by GetAfterStyleNos during ShowDialog; GetAfterStyles walks it for the after mode's
    ''' all-styles choice.
    ''' </summary>
    Dim allAfterStyleInfoList As IList = New ArrayList
    ''' <summary>
    ''' Checking rdo_Before fires its CheckedChanged handler, which clears rdo_After, so touching
    ''' this combo switches to the not-yet-sent mode.
    ''' </summary>
    Private Sub icmb_Style_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdo_Before.Checked = True
    End Sub
    ''' <summary>
    ''' The mirror of icmb_Style_Click: checking rdo_After clears rdo_Before through its handler.
    ''' </summary>
    Private Sub icmb_Style_After_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        rdo_After.Checked = True
    End Sub
    ''' <summary>
    ''' Labels the three sort radios from the controller's sort kinds. Entries 0, 1 and 2 go, in
    ''' that order, to the kana, insured-number and insurance-number radios with "で印刷" appended.
    ''' Extra entries are ignored, and with fewer entries the remaining radios keep their existing
    ''' text.
    ''' </summary>
    Public Sub SetDisplay()
        Dim sCtrl As New Controller.Sender.SenderController
        Dim SortKinds As IList = sCtrl.GetUserListSorts()
        Dim SortEnd As String = "で印刷"
        For i As Integer = 0 To SortKinds.Count - 1
            ' DirectCast throws InvalidCastException if an entry is not a CodeName.
            Dim info As ControlMaster.TO.CodeName = DirectCast(SortKinds(i), ControlMaster.TO.CodeName)
            Select Case i
                Case 0
                    rdo_Kana.Text = info.GetName & SortEnd
                Case 1
                    rdo_HiHokensyaNo.Text = info.GetName & SortEnd
                Case 2
                    rdo_SyokisaiHokensyaNo.Text = info.GetName & SortEnd
                Case Else
            End Select
        Next

    End Sub

    ''' <summary>請求情報から様式30給付管理情報を取得する</summary>
    ''' <param name="styleNo">様式No</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
    Friend Function GetStyleInvoiceSevens(ByVal styleNo As String, ByVal sortItem As String) As IList
        ' Same filter, key and kana step as the ObjectInvoices version, but it reads
        ' afterInvoiceInfoList. It therefore relies on btn_select_Click having filled that list
        ' for the current selection; while the list is still Nothing the loop cannot run.
        Dim SortedInvoices As New SortedList
        If styleNo = ALLSTYLE OrElse styleNo.Equals("12") OrElse styleNo.Equals("24") Then
            For Each invoiceInfo As ISenderInvoiceInfo In Me.afterInvoiceInfoList
                If Not IsNothing(invoiceInfo.GetInvoiceSevenStyles) AndAlso CInt(invoiceInfo.GetClaimYear.GetServiceMonth) >= 200904 Then
                    If invoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo.Equals("7111") Then
                        For Each styleInvoiceSevenInfo As IStyleInvoiceSeven2 In invoiceInfo.GetInvoiceSevenStyles
                            Dim styleKey As New System.Text.StringBuilder
                            Dim filterInfo As InvoiceSevenBasicInfo2 = styleInvoiceSevenInfo.GetInvoiceSevenBasicInfo
                            styleKey.Append(filterInfo.GetStyleNo)
                            styleKey.Append(filterInfo.GetServiceMonth)
                            If sortItem.Equals("1") Then
                                styleKey.Append(filterInfo.GetUser().GetHurigana)
                                styleKey.Append(filterInfo.GetInsuredNo)
                                styleKey.Append(filterInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("2") Then
                                styleKey.Append(filterInfo.GetInsuredNo)
                                styleKey.Append(filterInfo.GetInsuranceNo)
                            ElseIf sortItem.Equals("3") Then
                                styleKey.Append(filterInfo.GetInsuranceNo)
                                styleKey.Append(filterInfo.GetInsuredNo)
                            End If
                            styleKey.Append(filterInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                            SortedInvoices.Add(styleKey.ToString, styleInvoiceSevenInfo)
                        Next
                    End If
                End If
            Next
        End If

        ' Returns the empty value list when nothing matched, skipping the kana step.
        If SortedInvoices.Count = 0 Then
            Return SortedInvoices.GetValueList()
        End If

        Dim SortedInvoicesStyle As IList = New ArrayList
        Dim SortedInvoicesPerServiceStyle As IList = New ArrayList

        ' Kana step groups by the record's GetServiceMonth; records without kana join the end of
        ' their month's run or go before the first later month.
        If sortItem.Equals("1") Then
            'サービス提供年月ごとにソートする
            SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSeven2) Not obj.GetInvoiceSevenBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSeven2) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInvoiceYmmSeqNo()).ToList

            'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
            SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSeven2) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSeven2) obj.GetInvoiceSevenBasicInfo().GetInvoiceYmmSeqNo()).ToList
            For Each item As IStyleInvoiceSeven2 In SortedInvoicesPerServiceStyle
                Dim countBefore As Integer = SortedInvoicesStyle.Count
                For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                    Dim insertInvoice1 As IStyleInvoiceSeven2 = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoiceSeven2)
                    If i < SortedInvoicesStyle.Count - 1 Then
                        Dim insertInvoice2 As IStyleInvoiceSeven2 = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoiceSeven2)
                        If Not insertInvoice1.GetServiceMonth().Equals(insertInvoice2.GetServiceMonth()) Then
                            If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Else
                        If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                            SortedInvoicesStyle.Insert(i + 1, item)
                            Exit For
                        End If
                    End If
                Next
                If SortedInvoicesStyle.Count = countBefore Then
                    Dim pos As Integer = 0
                    While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoiceSeven2).GetServiceMonth(), item.GetServiceMonth()) <= 0
                        pos += 1
                    End While
                    SortedInvoicesStyle.Insert(pos, item)
                End If
            Next

            If SortedInvoicesStyle.Count = 0 Then
                Return SortedInvoicesPerServiceStyle
            Else
                Return SortedInvoicesStyle
            End If
        End If

        Return SortedInvoices.GetValueList()
    End Function


    ''' <summary>請求情報から高額介護サービス費支給申請様式情報を取得する</summary>
    ''' <param name="styleNo">様式No</param>
    <System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Performance", "CA1809")> _
    Friend Function GetStyleInvoiceSevenSos(ByVal styleNo As String, ByVal sortItem As String) As IList

        ' After-mode counterpart of the ObjectInvoices style-28 fetch. It collects only for
        ' ALLSTYLE or "28" and only from "7113" invoices, reading afterInvoiceInfoList as
        ' btn_select_Click set it.
        Dim SortedInvoices As New SortedList
        If styleNo = ALLSTYLE OrElse styleNo.Equals("28") Then
            Dim styleInvoiceSevenSOInfo As IStyleInvoiceSevenSO
            For Each invoiceInfo As ISenderInvoiceInfo In Me.afterInvoiceInfoList
                If invoiceInfo.GetClaimYear.GetExchangeInfoIdentificationNo.Equals("7113") Then
                    For Each styleInvoiceSevenSOInfo In invoiceInfo.GetInvoiceSevenStyles()
                        Dim styleKey As New System.Text.StringBuilder
                        Dim filterInfo As BasicInfo = styleInvoiceSevenSOInfo.GetBasicInfo()
                        styleKey.Append(filterInfo.GetServiceYmm)
                        If sortItem.Equals("1") Then
                            styleKey.Append(filterInfo.GetUser().GetHurigana)
                            styleKey.Append(filterInfo.GetInsuredNo)
                            styleKey.Append(filterInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("2") Then
                            styleKey.Append(filterInfo.GetInsuredNo)
                            styleKey.Append(filterInfo.GetInsuranceNo)
                        ElseIf sortItem.Equals("3") Then
                            styleKey.Append(filterInfo.GetInsuranceNo)
                            styleKey.Append(filterInfo.GetInsuredNo)
                        End If
                        styleKey.Append(filterInfo.GetInvoiceYmmSeqNo.ToString("0000000000"))
                        SortedInvoices.Add(styleKey.ToString, styleInvoiceSevenSOInfo)
                    Next
                End If
            Next
        End If

        If SortedInvoices.Count = 0 Then
            Return SortedInvoices.GetValueList()
        End If

        Dim SortedInvoicesStyle As IList = New ArrayList
        Dim SortedInvoicesPerServiceStyle As IList = New ArrayList

        ' Same placement rule as the other kana steps, compared on GetServiceMonth of each
        ' IStyleInvoiceSevenSO record.
        If sortItem.Equals("1") Then
            'サービス提供年月ごとにソートする
            SortedInvoicesStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSevenSO) Not obj.GetBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSevenSO) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList

            'カナがないデータをソートし、その位置データにあるサービス提供年月と同じデータなら上に、そうでなく新しいものなら下に設置する
            SortedInvoicesPerServiceStyle = SortedInvoices.GetValueList().Cast(Of Object)().Where(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser().GetHurigana().Equals(String.Empty)).OrderBy(Function(obj As IStyleInvoiceSevenSO) obj.GetServiceMonth()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetUser.GetHurigana()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuredNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInsuranceNo()).ThenBy(Function(obj As IStyleInvoiceSevenSO) obj.GetBasicInfo.GetInvoiceYmmSeqNo()).ToList
            For Each item As IStyleInvoiceSevenSO In SortedInvoicesPerServiceStyle
                Dim countBefore As Integer = SortedInvoicesStyle.Count
                For i As Integer = 0 To SortedInvoicesStyle.Count - 1
                    Dim insertInvoice1 As IStyleInvoiceSevenSO = DirectCast(SortedInvoicesStyle.Item(i), IStyleInvoiceSevenSO)
                    If i < SortedInvoicesStyle.Count - 1 Then
                        Dim insertInvoice2 As IStyleInvoiceSevenSO = DirectCast(SortedInvoicesStyle.Item(i + 1), IStyleInvoiceSevenSO)
                        If Not insertInvoice1.GetServiceMonth().Equals(insertInvoice2.GetServiceMonth()) Then
                            If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                                SortedInvoicesStyle.Insert(i + 1, item)
                                Exit For
                            End If
                        End If
                    Else
                        If item.GetServiceMonth().Equals(insertInvoice1.GetServiceMonth()) Then
                            SortedInvoicesStyle.Insert(i + 1, item)
                            Exit For
                        End If
                    End If
                Next
                If SortedInvoicesStyle.Count = countBefore Then
                    Dim pos As Integer = 0
                    While pos < SortedInvoicesStyle.Count AndAlso System.Collections.Comparer.Default.Compare(DirectCast(SortedInvoicesStyle.Item(pos), IStyleInvoiceSevenSO).GetServiceMonth(), item.GetServiceMonth()) <= 0
                        pos += 1
                    End While
                    SortedInvoicesStyle.Insert(pos, item)
                End If
            Next

            If SortedInvoicesStyle.Count = 0 Then
                Return SortedInvoicesPerServiceStyle
            Else
                Return SortedInvoicesStyle
            End If
        End If

        Return SortedInvoices.GetValueList()
    End Function
    ''' <summary>
    ''' Applies the given color only to an enabled combo; a disabled one gets SystemColors.Control
    ''' whatever color is passed.
    ''' </summary>
    Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)
        If ComboBox.Enabled Then
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If
    End Sub

End Class
End Namespace
