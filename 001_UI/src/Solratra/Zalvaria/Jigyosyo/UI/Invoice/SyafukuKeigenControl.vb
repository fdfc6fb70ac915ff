' Drives one page of a multi-page invoice flow where the user enters social-welfare reduction rows
' per service kind. A grid lists the rows already held by the IStyleInvoice, and the form below it
' edits one row at a time. SetData must run after the observer-taking constructor, because it
' stores the IStyleInvoice that the handlers read and builds the combos, defaults and grid. The
' editting flag switches the form between add mode and update mode. Down commits the form into the
' invoice, Up or a double-click loads the active row, and Delete removes it by service kind code.
' Navigation buttons report to the observer through InvoiceObservable, and End saves the whole
' invoice.
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.[TO]
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.[TO]
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MInsurance.[TO]
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports FarPoint.Win.Spread
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports GrapeCity.Win.Editors

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Public Class SyafukuKeigenControl
    Implements IInvoiceDataOperation

#Region "MEMBER"
    ''' <summary>
    ''' Relays cancel, page-change and done notifications to the observer set in the second
    ''' constructor; the parameterless constructor never calls SetObserver.
    ''' </summary>
    Private observable As New InvoiceObservable
    ''' <summary>
    ''' Nothing until SetData runs; initialisation and most handlers read it, so the page cannot
    ''' work before SetData.
    ''' </summary>
    Private styleInvoice As IStyleInvoice

    Private currentMode As PageMode     '判処理モード（新規作成or参照）
    ''' <summary>
    ''' True while a grid row is loaded for update. It decides whether Down updates or adds, whether
    ''' the duplicate-service check runs, and whether leaving the row asks for confirmation.
    ''' </summary>
    Private editting As Boolean = False  'Falseは新規作成モード
#End Region

#Region "CONSTRUCTOR"
    Public Sub New()
        InitializeComponent()
    End Sub
    ''' <summary>
    ''' The mode is stored here because SetData and SetInitialControl read it later; the guide page
    ''' loads independently of any invoice data.
    ''' </summary>
    Public Sub New(ByVal observer As IInvoiceObserver, ByVal mode As PageMode)
        Me.New()
        Me.observable.SetObserver(observer)
        currentMode = mode
        SetGuide()
    End Sub
#End Region

#Region "IDataOperation"
    ''' <summary>
    ''' Called once after construction. The switch control receives the mode and page count before
    ''' SetInitialControl fills the page from styleInvoice.
    ''' </summary>
    Public Sub SetData(ByRef styleInvoice As IStyleInvoice, ByVal maxPage As Short) Implements IInvoiceDataOperation.SetData
        Me.styleInvoice = styleInvoice
        ctrl_ScreenSwitchControl.CurrentMode = currentMode
        ctrl_ScreenSwitchControl.MaxPage = maxPage
        SetInitialControl()     '[R05,06,07]
    End Sub
#End Region

#Region "PRIVATE"

#Region "EVENT"

    Private Sub ctrl_ScreenSwitchControl_ClickReturn() Handles ctrl_ScreenSwitchControl.ClickReturn
        ' Outside reference mode the user must confirm message C031 before cancelling; reference
        ' mode leaves without asking because nothing there can be edited.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", New String() {"利用者選択画面"}) = DialogResult.No Then Exit Sub
        End If
        observable.NotifyCancel()
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickBack() Handles ctrl_ScreenSwitchControl.ClickBack
        ' Outside reference mode, a Yes removes every reduction row from the invoice before moving
        ' to the previous page; a No leaves both the rows and the page untouched.
        If currentMode <> PageMode.Reference Then
            If MessageBoxViewer.ShowDialog("C031", New String() {"集計情報画面"}) = DialogResult.No Then Exit Sub
            styleInvoice.RemoveAllReductionInfo()
        End If
        observable.NotifyNextPage(PageTransition.PrePage)
    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext
        ' Moves forward without validation; form values not yet committed with Down are not
        ' carried into the invoice.
        observable.NotifyNextPage(PageTransition.NextPage)

    End Sub

    Private Sub ctrl_ScreenSwitchControl_ClickEnd() Handles ctrl_ScreenSwitchControl.ClickEnd
        Try

            ' Only an unfinished update asks confirmation C022. SaveStyle then persists the
            ' invoice, and the observer is told the flow is done; uncommitted form contents are
            ' not part of the save.
            If editting Then
                If MessageBoxViewer.ShowDialog("C022") = DialogResult.No Then Exit Sub  '[R05,06,07]        
            End If
            styleInvoice.SaveStyle()
            observable.NotifyDone()

        Catch ex As InvalidDataException

            ' A validation failure from SaveStyle shows its message code and focuses the attached
            ' control; NotifyDone is skipped because the exception leaves the Try first.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            If ex.GetControl IsNot Nothing Then ex.GetControl().Focus()

        Catch ex As BusinessException

            MessageBoxViewer.ShowErrorDialog(ex)

        End Try

    End Sub

#End Region

#Region "METHOD"
    'ガイド情報を設定する
    Private Sub SetGuide()
        WebBrowser.Navigate(Util.Info.ApplicationInfo.GetInstance.GetHtmlDirectory & "Invoice/SyafukuKeigen.html")
    End Sub

    '初期表示データの設定
    Private Sub SetInitialControl()     '[R05,06,07]
        Dim basicInfo As BasicInfo = styleInvoice.GetBasicInfo()

        ctrl_Title.SetProvisionMonth(basicInfo.GetServiceYmm)
        ctrl_Title.SetUserName(basicInfo.GetName)
        ctrl_Title.SetStyleName(styleInvoice.GetIdentificationNo.GetStyleName)  '[R05,06,07]
        ' Creation seeds fresh reduction info, and Open discards the stored rows and seeds again.
        ' Reference keeps whatever the invoice already holds, for display.
        If currentMode = PageMode.Creation Then
            styleInvoice.CreateReductionInfo()
        ElseIf currentMode = PageMode.Open Then
            styleInvoice.RemoveAllReductionInfo()
            styleInvoice.CreateReductionInfo()
        End If

        ' Both combos must be filled before SetDefaultMode, whose default-insurer lookup searches
        ' the insurer combo items.
        SetInsuranceData()
        SetServiceKinds()
        SetDefaultMode()
        ' This runs after SetDefaultMode because that method re-enables the service combo and
        ' amount fields. With no selectable service kind, the whole form is locked even outside
        ' reference mode.
        If currentMode = PageMode.Reference OrElse icmb_Service.Items.Count = 0 Then
            SetAllControlMode(False)
        Else
            SetAllControlMode(True)
        End If

        Dim reductionList As IList = Nothing
        reductionList = styleInvoice.GetReductionList()
        ' The grid is filled last, so its button enabling by row count and mode overrides what
        ' SetAllControlMode set for btn_Delete.
        SetReductionInfo(reductionList)
        ctrl_ScreenSwitchControl.Focus()

    End Sub

    '入力項目のチェックを行う
    Private Sub CheckData()
        ' Validation stops at the first failure by throwing InvalidDataException; colours are
        ' reset first so a field marked by an earlier attempt does not stay pink.
        SetAllControlBackColor(Color.White)

        UIDataValidator.CheckRequire(icmb_HKSeikyuHokensyaIchiran)

        UIDataValidator.CheckRequire(icmb_Service)

        ' A rate of 0, which ClearData leaves, fails here; rates above 100 never reach this check
        ' because the rate's ValueChanged handler resets them to 0.
        If Convert.ToSingle(inm_HKKeigenRitsu.Value) <= 0 Then
            inm_HKKeigenRitsu.BackColor = Color.Pink
            Throw New InvalidDataException("W020", inm_HKKeigenRitsu)
        End If
        inm_HKKeigenRitsu.BackColor = Color.White

        ' Each of the three reduction fields is checked against its matching user-cost field, all
        ' under message W035.
        UIDataValidator.CheckLowerThan(inm_TKKTsujoService, inm_TKRFTsujoService, "W035")
        UIDataValidator.CheckLowerThan(inm_TKKSyokuhiKyojuhi, inm_TKRFSyokuhiKyojuhi, "W035")
        UIDataValidator.CheckLowerThan(inm_TKKTokuteiNyusyosya, inm_TKRFTokuteiNyusyosya, "W035")

        ' Empty fields count as 0 in UserCostTotal, so a form whose three user costs are all empty
        ' or zero fails, and all three are marked.
        If UserCostTotal() <= 0 Then
            inm_TKRFTsujoService.BackColor = Color.Pink
            inm_TKRFSyokuhiKyojuhi.BackColor = Color.Pink
            inm_TKRFTokuteiNyusyosya.BackColor = Color.Pink
            Throw New InvalidDataException("N025", inm_TKRFTsujoService)
        Else
            inm_TKRFTsujoService.BackColor = Color.White
            inm_TKRFSyokuhiKyojuhi.BackColor = Color.White
            inm_TKRFTokuteiNyusyosya.BackColor = Color.White

        End If
        '同一サービスチェック
        If editting = False Then

            ' Only a new row is checked for duplicates, since update mode locks the service combo.
            ' Grid column 0 holds each row's service kind code; with rows for 11 and 15 listed,
            ' selecting 15 throws N066.
            Dim sheetData As Model.ISheetDataModel = spr_ReductionInfoList_Sheet1.Models.Data
            For i As Integer = 0 To sheetData.RowCount - 1
                If icmb_Service.SelectedItem.SubItems(1).Value.Equals(sheetData.GetValue(i, 0).ToString) Then
                    icmb_Service.BackColor = Color.Pink
                    Throw New InvalidDataException("N066")
                End If
                icmb_Service.BackColor = Color.White
            Next

        End If

    End Sub

    'データセットボタンの処理を行う
    Private Sub btn_Down_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        ' After validation the form becomes a new ReductionInfo that replaces the edited row or is
        ' appended. The grid is then rebuilt from the invoice and the form returns to add mode; a
        ' validation failure keeps the entered values for correction.
        Try
            CheckData()
            Dim reductionInfo As ReductionInfo = AssembleReductionInfo()
            If editting Then  '[R05,06,07]
                styleInvoice.UpdateReductionInfo(reductionInfo)    '[R05,06,07]            
            Else
                styleInvoice.AddReduction(reductionInfo)
            End If
            SetReductionInfo(styleInvoice.GetReductionList)
            SetDefaultMode()        '[R05,06,07]     
        Catch ex As InvalidDataException
                MessageBoxViewer.ShowDialog(ex.GetCode)
                If ex.GetControl IsNot Nothing Then ex.GetControl().Focus()
        Catch ex As Exception
                MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    'データ変更ボタンの処理
    Private Sub btn_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        If currentMode = PageMode.Reference Then      '参照モードの時は何もせず行情報だけ画面項目にセット   
            SetReductionInfoData()      '参照モード時
            Exit Sub
        End If
        ' Switching rows mid-update asks C002 first; a No keeps the current edit.
        If editting Then  '[R05,06,07]
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                SetUpdateMode()     'データ更新モード引数（データ更新入力モード）
            Else
                Exit Sub
            End If
        Else
            SetUpdateMode()     'データ更新モード引数（データ更新入力モード）
        End If
        ' Loading comes after SetUpdateMode because its ClearData would otherwise wipe the loaded
        ' values.
        SetReductionInfoData()
    End Sub

    '行削除ボタンの処理を行う
    Private Sub btn_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        If MessageBoxViewer.ShowDialog("C003") = DialogResult.Yes Then
            ' Rows are removed by service kind code, which the duplicate check keeps distinct
            ' among added rows; the form then resets to add mode.
            styleInvoice.RemoveReduction(GetSelectedReductionInfo().GetServiceKindCode)
            SetReductionInfo(styleInvoice.GetReductionList)
            SetDefaultMode()
        End If
    End Sub

    'サービス種類の値が選択された時の処理
    Private Sub icmb_Service_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles icmb_Service.SelectedIndexChanged
        ' No selection occurs when ClearData sets SelectedIndex to -1; in reference mode the
        ' fields keep the state SetAllControlMode gave them.
        If icmb_Service.SelectedItem Is Nothing Then Exit Sub
        If currentMode = PageMode.Reference Then Exit Sub

        '再編成計算票(12 ・13（第１、２、５、６、７、８欄に金額記載）禁止項目の動的制御)
        '   11, 61, 71, 76の場合
        If icmb_Service.SelectedItem.SubItems(1).Value.Equals("11") OrElse _
           icmb_Service.SelectedItem.SubItems(1).Value.Equals("61") OrElse _
           icmb_Service.SelectedItem.SubItems(1).Value.Equals("71") OrElse _
           icmb_Service.SelectedItem.SubItems(1).Value.Equals("76") Then

            ' For codes 11, 61, 71 and 76, both the food/housing and the specific fields are
            ' locked and set to 0.
            inm_TKRFSyokuhiKyojuhi.Enabled = False      '食費・居住費は空のまま集計しておきます。
            inm_TKRFTokuteiNyusyosya.Enabled = False    '特定入所者は空のまま集計しておきます。
            inm_TKKSyokuhiKyojuhi.Enabled = False
            inm_TKKTokuteiNyusyosya.Enabled = False
            inm_TKRFSyokuhiKyojuhi.Value = 0
            inm_TKRFTokuteiNyusyosya.Value = 0
            inm_TKKSyokuhiKyojuhi.Value = 0
            inm_TKKTokuteiNyusyosya.Value = 0

            '   15, 65, 72, 73, 74, 75, 77, 68, 69, 79の場合
        ElseIf icmb_Service.SelectedItem.SubItems(1).Value.Equals("15") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("65") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("72") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("73") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("74") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("75") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("77") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("68") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("69") OrElse _
                icmb_Service.SelectedItem.SubItems(1).Value.Equals("79") Then
            ' The second code group keeps food/housing editable but locks the specific fields and
            ' sets them to 0.
            inm_TKRFSyokuhiKyojuhi.Enabled = True
            inm_TKKSyokuhiKyojuhi.Enabled = True
            inm_TKRFTokuteiNyusyosya.Enabled = False
            inm_TKKTokuteiNyusyosya.Enabled = False

            inm_TKRFTokuteiNyusyosya.Value = 0
            inm_TKKTokuteiNyusyosya.Value = 0

        Else
            ' Any other code re-enables all four fields, undoing a lock left by an earlier
            ' selection.
            inm_TKRFSyokuhiKyojuhi.Enabled = True
            inm_TKRFTokuteiNyusyosya.Enabled = True
            inm_TKKSyokuhiKyojuhi.Enabled = True
            inm_TKKTokuteiNyusyosya.Enabled = True
        End If

    End Sub
    '軽減率の値が変更された時の処理
    Private Sub inm_HKKeigenRitsu_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inm_HKKeigenRitsu.ValueChanged

        ' A rate above 100 is rejected by resetting it to 0 rather than capping it at 100.
        If CDec(inm_HKKeigenRitsu.Value) > 100 Then
            inm_HKKeigenRitsu.Value = 0
        End If

        ' Each reduction is its user cost times rate/100, rounded down, and an empty user cost
        ' counts as 0. For example, a user cost of 1,234 at rate 25 gives Floor(308.5) = 308.
        inm_TKKTsujoService.Value = Math.Floor(CDec(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
        inm_TKKSyokuhiKyojuhi.Value = Math.Floor(CDec(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
        inm_TKKTokuteiNyusyosya.Value = Math.Floor(CDec(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
    End Sub

    '軽減率にてマイナスが入力された時の処理
    Private Sub inm_HKKeigenRitsu_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_HKKeigenRitsu.KeyPress
        ' Swallows the minus key so a negative sign cannot be typed into the rate; other keys
        ' reach the control.
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '利用者負担額の通常サービスの値が変更された時の処理
    Private Sub inm_TKRFTsujoService_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_TKRFTsujoService.ValueChanged
        ' Recomputes only the matching reduction from the current rate, overwriting any reduction
        ' typed by hand.
        inm_TKKTsujoService.Value = Math.Floor(CDec(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
    End Sub
    '利用者負担額の通常サービスにてマイナスが入力された時の処理
    Private Sub inm_TKRFTsujoService_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFTsujoService.KeyPress
        ' Same minus-key suppression as the rate field.
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '軽減額の通常サービスにてマイナスが入力された時の処理
    Private Sub inm_TKKTsujoService_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKTsujoService.KeyPress
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '利用者負担額の食費・居住費の値が変更された時の処理
    Private Sub inm_TKRFSyokuhiKyojuhi_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_TKRFSyokuhiKyojuhi.ValueChanged
        ' Same rounded-down recalculation for the food/housing pair.
        inm_TKKSyokuhiKyojuhi.Value = Math.Floor(CDec(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
    End Sub
    '利用者負担額の食費・居住費にてマイナスが入力された時の処理
    Private Sub inm_TKRFSyokuhiKyojuhi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFSyokuhiKyojuhi.KeyPress
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '軽減額の食費・居住費にてマイナスが入力された時の処理
    Private Sub inm_TKKSyokuhiKyojuhi_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKSyokuhiKyojuhi.KeyPress
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '利用者負担額の特定入所者の値が変更された時の処理
    Private Sub inm_TKRFTokuteiNyusyosya_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles inm_TKRFTokuteiNyusyosya.ValueChanged
        ' Same rounded-down recalculation for the specific pair.
        inm_TKKTokuteiNyusyosya.Value = Math.Floor(CDec(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value)) * (CDec(inm_HKKeigenRitsu.Value) / 100))
    End Sub
    '利用者負担額の特定入所者にてマイナスが入力された時の処理
    Private Sub inm_TKRFTokuteiNyusyosya_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKRFTokuteiNyusyosya.KeyPress
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub

    '軽減額の特定入所者にてマイナスが入力された時の処理
    Private Sub inm_TKKTokuteiNyusyosya_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles inm_TKKTokuteiNyusyosya.KeyPress
        Dim charInput As String = e.KeyChar.ToString
        Select Case charInput
            Case "-"
                e.Handled = True
        End Select
    End Sub
    'データ変更ボタンクリック
    Private Sub SetReductionInfoData()
        ' Reads the active grid row. Insurer, rate and remarks come from the ReductionInfo stored
        ' in column 7, and the service code and amounts from columns 0 to 6.
        Dim activeRowIndex As Integer = spr_ReductionInfoList_Sheet1.ActiveRowIndex
        Dim sheetData As Model.ISheetDataModel = spr_ReductionInfoList_Sheet1.Models.Data
        Dim reductionInfo As ReductionInfo = DirectCast(sheetData.GetValue(activeRowIndex, 7), ReductionInfo)
        '保険者名
        Dim insurance_no As String
        ' The row's claim insurance number is matched against sub-item 1, which holds the
        ' 00-prefixed number; no match leaves the selection as it was.
        For j As Integer = 0 To icmb_HKSeikyuHokensyaIchiran.Items.Count - 1
            insurance_no = icmb_HKSeikyuHokensyaIchiran.Items(j).SubItems(1).Value
            If reductionInfo.GetClaimInsuranceNo.Equals(insurance_no) Then
                icmb_HKSeikyuHokensyaIchiran.SelectedIndex = j
                Exit For
            End If
        Next
        ' Stored rates are tenfold, so 255 displays as 25.5.
        inm_HKKeigenRitsu.Value = CDec(reductionInfo.GetReductionRate / 10)
        imsk_HKBiko.Text = reductionInfo.GetRemarks

        '各コントロールに表示する
        Dim serviceKindCode As String
        ' Selecting the service runs its SelectedIndexChanged handler, which may set the locked
        ' fields to 0; the amounts are assigned afterwards so the stored values win.
        For i As Integer = 0 To icmb_Service.Items.Count - 1
            serviceKindCode = icmb_Service.Items(i).SubItems(1).Value
            If sheetData.GetValue(activeRowIndex, 0).ToString.Equals(serviceKindCode) Then
                icmb_Service.SelectedIndex = i
                Exit For
            End If
        Next
        inm_TKRFTsujoService.Value = CDec(sheetData.GetValue(activeRowIndex, 1))
        inm_TKRFSyokuhiKyojuhi.Value = CDec(sheetData.GetValue(activeRowIndex, 2))
        inm_TKRFTokuteiNyusyosya.Value = CDec(sheetData.GetValue(activeRowIndex, 3))
        ' Reductions are assigned after the user costs so the stored amounts replace any values
        ' recomputed from the rate.
        inm_TKKTsujoService.Value = CDec(sheetData.GetValue(activeRowIndex, 4))
        inm_TKKSyokuhiKyojuhi.Value = CDec(sheetData.GetValue(activeRowIndex, 5))
        inm_TKKTokuteiNyusyosya.Value = CDec(sheetData.GetValue(activeRowIndex, 6))
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from the invoice list. Columns 0 to 6 hold the service code, three user
    ''' costs and three reductions, and column 7 holds the ReductionInfo itself so that selection
    ''' and editing can retrieve it.
    ''' </summary>
    Private Sub SetReductionInfo(ByVal reductionList As IList)
        Dim sheetData As Model.ISheetDataModel = spr_ReductionInfoList_Sheet1.Models.Data
        ' Setting the count to 0 first drops the old cell values before the new row count is
        ' applied.
        sheetData.RowCount = 0
        sheetData.RowCount = reductionList.Count
        For i As Integer = 0 To reductionList.Count - 1
            Dim reductionInfo As ReductionInfo = DirectCast(reductionList(i), ReductionInfo)
            sheetData.SetValue(i, 0, reductionInfo.GetServiceKindCode)
            sheetData.SetValue(i, 1, reductionInfo.GetUserWeightedTotal)
            sheetData.SetValue(i, 2, reductionInfo.GetFoodCostUserWeightedTotal)
            sheetData.SetValue(i, 3, reductionInfo.GetSpecificUserWeightedTotal)
            sheetData.SetValue(i, 4, reductionInfo.GetAmountReduction)
            sheetData.SetValue(i, 5, reductionInfo.GetFoodCostAmountReduction)
            sheetData.SetValue(i, 6, reductionInfo.GetSpecificAmountReduction)
            sheetData.SetValue(i, 7, reductionInfo)    '[R05,06,07]
        Next

        ' With rows present, the first row becomes active so Up and Delete have a target; an empty
        ' list disables both.
        If sheetData.RowCount > 0 Then
            SelectReductionInfoRow(0)
            btn_Up.Enabled = True
            btn_Delete.Enabled = True
        Else
            btn_Up.Enabled = False
            btn_Delete.Enabled = False
        End If
        ' Reference mode disables Delete even when rows exist. Up stays available so a row can be
        ' viewed.
        If currentMode = PageMode.Reference Then
            btn_Delete.Enabled = False
            btn_Up.Enabled = (sheetData.RowCount > 0)
        End If

    End Sub

    '前画面へ渡すオブジェクトを組み立てる
    Private Function AssembleReductionInfo() As ReductionInfo
        ' Built only from the form; CheckData must run first because this reads the selected item
        ' of both combos. The rate is stored tenfold, so 25.5 becomes 255.
        Dim reductionInfo As New ReductionInfo
        reductionInfo.SetClaimInsuranceNo(icmb_HKSeikyuHokensyaIchiran.SelectedItem.SubItems(1).Value)
        reductionInfo.SetReductionRate(Convert.ToSingle(inm_HKKeigenRitsu.Value) * 10)
        reductionInfo.SetRemarks(imsk_HKBiko.Text)
        reductionInfo.SetServiceKindCode(icmb_Service.SelectedItem.SubItems(1).Value)
        ' Empty fields become Nothing instead of 0, so the setters receive no value for them.
        reductionInfo.SetUserWeightedTotal(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value))
        reductionInfo.SetFoodCostUserWeightedTotal(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value))
        reductionInfo.SetSpecificUserWeightedTotal(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value))
        reductionInfo.SetAmountReduction(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value))
        reductionInfo.SetFoodCostAmountReduction(IIf(inm_TKKSyokuhiKyojuhi.Text = "", Nothing, inm_TKKSyokuhiKyojuhi.Value))
        reductionInfo.SetSpecificAmountReduction(IIf(inm_TKKTokuteiNyusyosya.Text = "", Nothing, inm_TKKTokuteiNyusyosya.Value))

        ' The after-reduction amount uses only the first user-cost and reduction pair, with empty
        ' counting as 0: 1,234 − 308 = 926.
        Dim sashihiki As Long = (CLng(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value)) - CLng(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value)))
        reductionInfo.SetUserWeightedAmountAfterReduces(sashihiki)

        Return reductionInfo
    End Function

    '被保険者情報を設定する
    Private Sub SetInsuranceData()
        ' Fills the insurer combo from GetRecentInsurances, showing number:name and keeping a
        ' 00-prefixed number in sub-item 1. The item equal to the user's claim insurer for the
        ' service month is preselected.
        Dim dc As New DataController
        Dim insurances As IList

        insurances = dc.GetRecentInsurances

        Dim comboBoxItem As String

        icmb_HKSeikyuHokensyaIchiran.Items.Clear()
        Dim defaultInsuranceNo As String = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetClaimInsuranceNo()
        For i As Integer = 0 To insurances.Count - 1
            Dim insurance As Insurance = DirectCast(insurances(i), Insurance)
            comboBoxItem = insurance.GetInsuranceNo & ":" & insurance.GetInsuranceName
            Dim itemNo As Integer = icmb_HKSeikyuHokensyaIchiran.Items.Add(comboBoxItem)
            '被保険者利用者ﾏｽﾀｰ[社福軽減]の請求先保険者ＮＯ(INSURANCE_NO)に゙00゙を付加(6桁)修正20101008
            icmb_HKSeikyuHokensyaIchiran.Items(itemNo).SubItems.Add("00" & insurance.GetInsuranceNo)
            ' The comparison uses the prefixed value, so the user's stored claim number is
            ' preselected only if it includes the 00 prefix.
            If defaultInsuranceNo.Equals(Me.icmb_HKSeikyuHokensyaIchiran.Items(itemNo).SubItems(1).Value) Then
                Me.icmb_HKSeikyuHokensyaIchiran.SelectedIndex = itemNo
            End If
        Next
    End Sub

    'サービス種類の設定を行う
    Private Sub SetServiceKinds()
        ' Offers only service kinds that the office provides for this month and style and that
        ' also appear in the invoice's total info list. One item is added per matching pair, in
        ' office-service order, labelled code:name with the bare code in sub-item 1 for lookups.
        Dim dc As New DataController
        Dim totalInfoList As IList = styleInvoice.GetTotalInfoList
        Dim office As Office = styleInvoice.GetBasicInfo().GetOffice
        Dim officeServices As IList = office.GetSocialWelfareReductionServices(styleInvoice.GetServiceYmm, styleInvoice.GetBasicInfo.GetStyleNo)

        Me.icmb_Service.Items.Clear()

        Dim itemNo As Integer
        For Each officeService As OfficeService In officeServices
            For Each totalInfo As TotalInfo In totalInfoList
                If totalInfo.GetServiceKindCode().Equals(officeService.GetServiceKindCode) Then
                    itemNo = icmb_Service.Items.Add(totalInfo.GetServiceKindCode & ":" & _
                            dc.GetServiceKind(totalInfo.GetServiceKindCode, _
                                styleInvoice.GetBasicInfo.GetServiceYmm).GetServiceKindName)
                    Me.icmb_Service.Items(itemNo).SubItems.Add(totalInfo.GetServiceKindCode)
                End If

            Next
        Next
    End Sub

    '計総額の利用者負担額の計を取得する
    Private Function UserCostTotal() As Long
        ' Sums the three user-cost fields as Long, with empty counting as 0; CheckData rejects a
        ' total of 0 or less.
        Dim total As Long
        total = (CLng(IIf(inm_TKRFTsujoService.Text = "", Nothing, inm_TKRFTsujoService.Value)) + _
                 CLng(IIf(inm_TKRFSyokuhiKyojuhi.Text = "", Nothing, inm_TKRFSyokuhiKyojuhi.Value)) + _
                 CLng(IIf(inm_TKRFTokuteiNyusyosya.Text = "", Nothing, inm_TKRFTokuteiNyusyosya.Value)))
        Return total
    End Function

    '軽減額の合計をもとめる
    Private Function ReductionTotal() As Long
        ' Same summation over the three reduction fields.
        Dim total As Long
        total = (CLng(IIf(inm_TKKTsujoService.Text = "", Nothing, inm_TKKTsujoService.Value)) + _
                 CLng(IIf(inm_TKKSyokuhiKyojuhi.Text = "", Nothing, inm_TKKSyokuhiKyojuhi.Value)) + _
                 CLng(IIf(inm_TKKTokuteiNyusyosya.Text = "", Nothing, inm_TKKTokuteiNyusyosya.Value)))
        Return total
    End Function

    '行の選択を行う
    Private Sub SelectReductionInfoRow(ByVal rowIndex As Integer)
        ' Clears earlier highlights and makes rowIndex the active row read by
        ' GetSelectedReductionInfo and SetReductionInfoData. It then highlights seven columns
        ' starting at column 0.
        spr_ReductionInfoList_Sheet1.ClearSelection()
        spr_ReductionInfoList_Sheet1.ActiveRowIndex = rowIndex
        spr_ReductionInfoList_Sheet1.AddSelection(rowIndex, 0, 1, 7)    '[R05,06,07]
    End Sub

    '選択中の行に対応するインスタンス取得
    Private Function GetSelectedReductionInfo() As ReductionInfo
        ' Returns the object stored in column 7 of the active row; this depends on
        ' SetReductionInfo having filled that column and on a row existing, which is why Up and
        ' Delete are disabled on an empty grid.
        Dim activeRowIndex As Integer = spr_ReductionInfoList_Sheet1.ActiveRowIndex
        Dim sheetData As Model.ISheetDataModel = spr_ReductionInfoList_Sheet1.Models.Data
        Return DirectCast(sheetData.GetValue(activeRowIndex, 7), ReductionInfo)
    End Function


    '初期表示モード
    Private Sub SetDefaultMode()
        ' Returns the form to add mode: amounts cleared, the user's own insurer, rate and remarks
        ' for the service month restored, and fields that update mode or the service handler
        ' disabled enabled again.
        ClearData()
        SetUserSocialWelfareReductionData()
        SetAllControlBackColor(Color.White)
        icmb_Service.Enabled = True

        inm_TKRFSyokuhiKyojuhi.Enabled = True

        inm_TKRFTokuteiNyusyosya.Enabled = True

        inm_TKKSyokuhiKyojuhi.Enabled = True

        inm_TKKTokuteiNyusyosya.Enabled = True
        ' With editting False, the next Down adds a row and the duplicate check applies again.
        editting = False    '[R05,06,07]
        spr_ReductionInfoList.TabStop = True     '入力モード以外はタブストップ設定をONにする        
    End Sub

    '更新モード
    Private Sub SetUpdateMode()     '[R05,06,07]
        'データのクリアを行う
        ClearData()

        '背景色の変更を行う
        SetAllControlBackColor(Color.White)
        ' Focus goes to the insurer combo, the first field of the row being edited.
        icmb_HKSeikyuHokensyaIchiran.Focus()

        '更新時にはサービスの種類を変更できないようにする
        icmb_Service.Enabled = False

        btn_Delete.Enabled = False      'データを更新するため、ｸﾘｱすると削除ボタンが押せない時がある 

        ' While this is True, Down calls UpdateReductionInfo, and clicking another row or pressing
        ' Up asks for confirmation first.
        editting = True
        spr_ReductionInfoList.TabStop = False '入力モード時はタブストップ設定をOFFにする


    End Sub

    '全てのデータを削除する
    Private Sub ClearData()
        '請求保険者から備考まで削除
        icmb_HKSeikyuHokensyaIchiran.Text = ""
        ' User costs reset to 0, while reductions become Nothing and show empty; until a rate is
        ' entered again, a zero rate makes CheckData reject the form.
        inm_HKKeigenRitsu.Value = 0
        imsk_HKBiko.Text = ""
        '入力項目をクリアする
        Me.icmb_Service.SelectedIndex = -1
        inm_TKRFTsujoService.Value = 0
        inm_TKRFSyokuhiKyojuhi.Value = 0
        inm_TKRFTokuteiNyusyosya.Value = 0
        inm_TKKTsujoService.Value = Nothing
        inm_TKKSyokuhiKyojuhi.Value = Nothing
        inm_TKKTokuteiNyusyosya.Value = Nothing
    End Sub

    '入力項目の背景色を設定する
    Private Sub SetAllControlBackColor(ByVal color As Color)
        icmb_HKSeikyuHokensyaIchiran.BackColor = color
        inm_HKKeigenRitsu.BackColor = color
        imsk_HKBiko.BackColor = color

        icmb_Service.BackColor = color

        inm_TKRFTsujoService.BackColor = color
        inm_TKRFSyokuhiKyojuhi.BackColor = color
        inm_TKRFTokuteiNyusyosya.BackColor = color

        inm_TKKTsujoService.BackColor = color
        inm_TKKSyokuhiKyojuhi.BackColor = color
        inm_TKKTokuteiNyusyosya.BackColor = color
    End Sub

    Private Sub SetAllControlMode(ByVal mode As Boolean)
        ' Enables or disables every input field plus Down and Delete; Up is left to
        ' SetReductionInfo, which sets it by row count and mode.
        icmb_HKSeikyuHokensyaIchiran.Enabled = mode
        inm_HKKeigenRitsu.Enabled = mode
        imsk_HKBiko.Enabled = mode

        icmb_Service.Enabled = mode

        inm_TKRFTsujoService.Enabled = mode
        inm_TKRFSyokuhiKyojuhi.Enabled = mode
        inm_TKRFTokuteiNyusyosya.Enabled = mode

        inm_TKKTsujoService.Enabled = mode
        inm_TKKSyokuhiKyojuhi.Enabled = mode
        inm_TKKTokuteiNyusyosya.Enabled = mode

        btn_Delete.Enabled = mode
        btn_Down.Enabled = mode
    End Sub

    '利用者の社福軽減情報を初期表示する
    Private Sub SetUserSocialWelfareReductionData()

        ' Reads the user's reduction record for the service month. The insurer is selected by
        ' matching the 00-prefixed sub-item, and the tenfold stored rate is divided back, so 100
        ' shows as 10.
        Dim defaultInsuranceNo As String = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo.GetServiceYmm).GetClaimInsuranceNo()
        Dim insuranceNo As String

        For i As Integer = 0 To icmb_HKSeikyuHokensyaIchiran.Items.Count - 1
            insuranceNo = icmb_HKSeikyuHokensyaIchiran.Items(i).SubItems(1).Value

            If defaultInsuranceNo.Equals(insuranceNo) Then
                icmb_HKSeikyuHokensyaIchiran.SelectedIndex = i
                Exit For
            End If
        Next

        inm_HKKeigenRitsu.Value = CDec(styleInvoice.GetBasicInfo().GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo().GetServiceYmm).GetReductionRate / 10)
        imsk_HKBiko.Text = styleInvoice.GetBasicInfo.GetUser.GetUserSocialWelfareReduction(styleInvoice.GetBasicInfo().GetServiceYmm).GetReferenceColumn

    End Sub


#End Region

    Private Sub spr_ReductionInfoList_DoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ReductionInfoList.CellDoubleClick
        ' Reference mode cancels the double-click outright; rows there are viewed only through Up.
        If currentMode = PageMode.Reference Then
            e.Cancel = True
            Exit Sub
        End If

        ' A header double-click sends focus to Down; a cell double-click acts as Up and is
        ' cancelled so the grid's own double-click action does not run.
        If e.ColumnHeader Then
            Me.ActiveControl = btn_Down
        Else
            btn_Up_Click(sender, e)
            e.Cancel = True
        End If
    End Sub

    Private Sub spr_ReductionInfoList_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_ReductionInfoList.CellClick
        ' In reference mode, clicks are left entirely to the grid.
        If currentMode = PageMode.Reference Then Exit Sub

        If e.ColumnHeader Then  '[R05,06,07]
            Me.ActiveControl = btn_Down
        ElseIf editting Then
            If MessageBoxViewer.ShowDialog("C002") = DialogResult.Yes Then
                SetDefaultMode()
                SetReductionInfo(styleInvoice.GetReductionList)
                spr_ReductionInfoList_Sheet1.ClearSelection()
                spr_ReductionInfoList_Sheet1.ActiveRowIndex = e.Row
                spr_ReductionInfoList_Sheet1.AddSelection(e.Row, 0, 1, 7)   '[R05,06,07]
            Else
                e.Cancel = True
                Exit Sub
            End If
        Else
            ' Outside an update, any cell click resets the form to the user's defaults.
            SetDefaultMode()
        End If
        
    End Sub

#End Region

End Class
End Namespace
