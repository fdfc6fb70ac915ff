' Drives a screen on which the user picks a fiscal year and a service kind, builds a municipality
' promotion for them, and then reviews and adjusts its monthly figures. SetComboData fills both
' combos on load, and SetControl puts the screen back in its selection state. The Settei button
' asks PromotionController for the promotion, which is stored in municipalityPromotion and used by
' every later action. ShowMonthlyOfficeSituation fills the monthly grid and keeps each row's
' MonthlyOfficeSituation in hidden column 6, and the municipality grid reads that column to show
' the breakdown for the selected month. The toolbar, the edit button and double-clicks all act on
' the active row of that grid.
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion
Imports Solratra.Zalvaria.Jigyosyo.Business.Promotion.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller
Imports Solratra.Zalvaria.Jigyosyo.Controller.Promotion

Namespace UI.Promotion
''' <summary>
''' 画面制御クラス
''' </summary>
''' <remarks></remarks>
Public Class JoseihiControl
    Implements IMenuClosingHandler

    ''' <summary>
    ''' Holds the observers registered through the constructor; DoReturn uses it to tell them to
    ''' show the menu again.
    ''' </summary>
    Private observable As New UIObservable

    ''' <summary>
    ''' Stays Nothing until btn_Settei_Click succeeds, and is reset to Nothing at the start of each
    ''' Settei attempt. Clear, edit, print and the row-selection handlers all call it, and those
    ''' controls are enabled only by SetEditMode after a successful Settei.
    ''' </summary>
    Private municipalityPromotion As IMunicipalityPromotion
    ''' <summary>
    ''' 最小年
    ''' </summary>
    ''' <remarks></remarks>
    Private Const MinYear As Integer = 2005

    ''' <summary>
    ''' Default constructor for the forms designer; it only builds the designer components.
    ''' </summary>
    Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub
    ''' <summary>
    ''' コンストラクタ
    ''' </summary>
    ''' <param name="observer"></param>
    ''' <remarks></remarks>
    Public Sub New(ByVal observer As IUIObserver)
        ' Chains to the default constructor so the designer components exist before the observer
        ' is registered.
        MyClass.New()
        ' This observer is later notified by DoReturn through NotifyMenu.
        Me.observable.AddObserver(observer)
    End Sub
    ''' <summary>
    ''' メニューFormから閉じられた時に実行する
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Public Sub DoHandle(ByVal e As System.Windows.Forms.FormClosingEventArgs) Implements IMenuClosingHandler.DoHandle
        'なにもしない
    End Sub
    ''' <summary>
    ''' ツールバーボタン押下イベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub tlb_Menu_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles tlb_Menu.ButtonClick
        ' Dispatch is by the clicked button's position in the toolbar. Indexes not listed here do
        ' nothing, so inserting or reordering buttons shifts these numbers.
        Select Case Me.tlb_Menu.Buttons.IndexOf(e.Button)
            Case 0  '戻る
                DoReturn()
            Case 2  'クリア
                DoClear()
            Case 4  '助成費
                DoPrint()
            Case 6  '社福一覧表
                DoUserPrint()
        End Select
    End Sub
    ''' <summary>
    ''' 　戻る処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoReturn()
        ' Observers are notified before Dispose, so they can show the menu while this control is
        ' still alive.
        Me.observable.NotifyMenu()
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' クリア処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoClear()

        ' Stops the clear when the user answers No to the C028 confirmation.
        If MessageBoxViewer.ShowDialog("C028") = DialogResult.No Then Return

        Try
            ' Removes the monthly info for the claim month of the active row, read from the object
            ' stored in hidden column 6.
            municipalityPromotion.RemoveMonthlyInfo( _
            CType(spr_MonthlyList_Sheet1.Cells(spr_MonthlyList_Sheet1.ActiveRowIndex, 6).Value, _
                    MonthlyOfficeSituation).GetClaimMonth())

            ' The list is fetched again after the removal so the grid shows the promotion's
            ' current state, not the copy shown before.
            Dim officeList As IList = municipalityPromotion.GetMonthlyOfficeSituationList()

            ' Redraws the grid and keeps the same row selected, which also refreshes the
            ' municipality grid and the delete button.
            ShowMonthlyOfficeSituation(officeList, spr_MonthlyList_Sheet1.ActiveRowIndex)

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' 　印刷処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoPrint()
        Try
            ' The wait cursor covers only the expense creation; the print dialog that follows runs
            ' with the default cursor.
            Cursor.Current = Cursors.WaitCursor
            municipalityPromotion.CreateMunicipalityPromotionExpense()
            Cursor.Current = Cursors.Default

            Dim form As New JoseihiPrintForm
            ' The dialog receives the same promotion object whose expense was just created.
            form.ShowDialog(Me, municipalityPromotion)
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' 社福一覧処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub DoUserPrint()
        Try
            Dim form As New UserPrintForm
            ' Uses the promotion built by Settei; this toolbar button is enabled only after
            ' SetEditMode.
            form.ShowDialog(Me, municipalityPromotion)

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' 月情報ダブルクリックイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_MonthlyList_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_MonthlyList.CellDoubleClick
        ' Header double-clicks are ignored. A cell double-click runs the same code as the edit
        ' button and is then cancelled, so the grid's own double-click handling does not run.
        If Not e.ColumnHeader Then
            Call btn_Edit_Click(sender, e)
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' 市町村ダブルクリックイベントをキャンセル
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_Municipality_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_Municipality.CellDoubleClick
        ' Cancels double-clicks on data cells of the municipality grid, so the grid's own
        ' double-click handling does not run there.
        If Not e.ColumnHeader Then
            '抑止
            e.Cancel = True
        End If
    End Sub
    ''' <summary>
    ''' 編集ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Edit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Edit.Click
        Try
            ' Opens the edit dialog for the claim month of the active row, taken from the object
            ' in column 6.
            Dim form As New RiyousyaFutangakuForm
            Dim selectedInfo As MonthlyOfficeSituation = _
                   CType(spr_MonthlyList_Sheet1.Cells(spr_MonthlyList_Sheet1.ActiveRowIndex, 6).Value, MonthlyOfficeSituation)

            form.ShowDialog(Me, municipalityPromotion, selectedInfo.GetClaimMonth())

            ' After the dialog closes, the list is read again, because the dialog works on the
            ' same promotion and may have changed its figures.
            Dim officeList As IList = municipalityPromotion.GetMonthlyOfficeSituationList()

            ShowMonthlyOfficeSituation(officeList, spr_MonthlyList_Sheet1.ActiveRowIndex)

        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
    ''' <summary>
    ''' OnLoadイベント
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub JoseihiControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The combos are filled first because SetControl selects index 0 only when a combo already
        ' has items.
        Call SetComboData()
        Call SetControl()
    End Sub
    ''' <summary>
    ''' コントロールの設定（画面のレイアウト）
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetControl()
        ' Loads the guide page, then returns every control to the selection state; btn_Reset_Click
        ' reuses this.
        Call SetGuide()
        '作成情報タブを表示
        Me.tab_Info.SelectedTab = tab_p_CreationInfo

        ' Only the year and service kind combos and the Settei button are usable until a promotion
        ' is built.
        icmb_ClaimYear.Enabled = True
        icmb_ServiceKind.Enabled = True
        btn_Settei.Enabled = True
        btn_Reset.Enabled = False
        btn_Edit.Enabled = False

        ' Both grids are emptied and disabled, so no stale rows from an earlier promotion remain
        ' visible.
        spr_MonthlyList_Sheet1.RowCount = 0
        spr_MonthlyList.Enabled = False
        spr_Municipality_Sheet1.RowCount = 0
        spr_Municipality.Enabled = False

        ' Index 0 is the newest fiscal year, because SetComboData adds years in descending order.
        If icmb_ClaimYear.Items.Count > 0 Then
            icmb_ClaimYear.SelectedIndex = 0
        End If
        If icmb_ServiceKind.Items.Count > 0 Then
            icmb_ServiceKind.SelectedIndex = 0
        End If
        tlb_btn_Delete.Enabled = False
        tlb_btn_Print.Enabled = False
        tlb_btn_UserPrint.Enabled = False
    End Sub
    ''' <summary>
    ''' 入力のヒントの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetGuide()
        ' Shows the hint page from the application's HTML directory in the embedded browser.
        WebBrowser.Navigate(Info.ApplicationInfo.GetInstance().GetHtmlDirectory() & "Promotion/Joseihi.html")
        ' Stops files dropped on the browser from being opened in it and replacing the hint page.
        WebBrowser.RegisterAsDropTarget = False
    End Sub
    ''' <summary>
    ''' 編集状態にする
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetEditMode()
        ' Locks the year and service kind choice while a promotion is open, so it can only be
        ' changed through Reset.
        icmb_ClaimYear.Enabled = False
        icmb_ServiceKind.Enabled = False
        btn_Settei.Enabled = False
        btn_Reset.Enabled = True
        btn_Edit.Enabled = True

        spr_MonthlyList.Enabled = True
        spr_Municipality.Enabled = True

        ' The print button is not enabled here; ShowMonthlyOfficeSituation decides it from the row
        ' data.
        tlb_btn_UserPrint.Enabled = True
    End Sub
    ''' <summary>
    '''　コンボの設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetComboData()
        Dim endYear As Integer
        Dim nowDate As DateTime = Now
        ' The current year and month are formatted as six digits, so Substring(4, 2) is the month
        ' and Substring(0, 4) is the year.
        Dim nowYear As String = nowDate.ToString("yyyyMM")
        Select Case nowYear.Substring(4, 2)
            'まだ年度が切り替わっていない場合
            Case "01", "02", "03", "04"
                ' In months 01 to 04 the newest year offered is the previous calendar year. For
                ' example, in month 04 of year Y, endYear is Y − 1, and from month 05 it is Y.
                endYear = Integer.Parse(nowYear.Substring(0, 4)) - 1
            Case Else
                endYear = Integer.Parse(nowYear.Substring(0, 4))
        End Select
        ' Counts down from endYear to MinYear inclusive, so the combo lists years from newest to
        ' oldest.
        For fiscalYear As Integer = endYear To MinYear Step -1
            Dim index As Integer = Me.icmb_ClaimYear.Items.Add( _
                     DateUtil.ToJapaneseFiscalYear(fiscalYear.ToString() & "05"))
            ' Sub-item 1 keeps the plain four-digit year; btn_Settei_Click reads it from there,
            ' not from the displayed text.
            Me.icmb_ClaimYear.Items.Item(index).SubItems.Add(fiscalYear)
        Next

        Dim promotionController As New PromotionController()
        For Each kind As ServiceKind In promotionController.GetServiceKindList()
            Dim index As Integer = Me.icmb_ServiceKind.Items.Add( _
                    kind.GetServiceKindCode() & "：" & kind.GetServiceKindName())
            ' Sub-item 1 keeps the bare service kind code that btn_Settei_Click passes to the
            ' controller; the displayed text is "code：name".
            Me.icmb_ServiceKind.Items.Item(index).SubItems.Add(kind.GetServiceKindCode())
        Next
    End Sub
    ''' <summary>
    ''' 設定ボタンクリック処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Settei_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Settei.Click
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Removes the pink highlight a previous validation failure may have left on the combo.
            Me.icmb_ServiceKind.BackColor = Color.White
            ' Cleared first, so if anything below throws, the field holds no promotion from an
            ' earlier selection.
            municipalityPromotion = Nothing

            Dim selectYear As String = CStr(Me.icmb_ClaimYear.SelectedItem.SubItems(1).Value)   '年
            Dim selectServiceKind As String = CStr(Me.icmb_ServiceKind.SelectedItem.SubItems(1).Value)  'サービス種類

            ' For fiscal year 2005 only service kinds 11, 15, 21 and 51 are accepted; any other
            ' kind raises N126 against the service kind combo.
            If selectYear.Equals("2005") Then
                Select Case selectServiceKind
                    Case "11", "15", "21", "51"
                        '処理なし
                    Case Else
                        Throw New InvalidDataException("N126", Me.icmb_ServiceKind)
                End Select
            End If

            Dim additionalOrSpecificalRowFlg As Boolean = False

            Dim promotionController As New PromotionController()
            municipalityPromotion = promotionController.CreateMunicipalityPromotion(selectYear, selectServiceKind)

            Dim officeList As IList = municipalityPromotion.GetMonthlyOfficeSituationList()

            Dim i As Integer
            '通常行のみの場合に加算・特定レコードを作成する
            For i = 0 To officeList.Count - 1
                If CType(officeList(i), MonthlyOfficeSituation).GetUserWeightedCount() = 0 Then

                    municipalityPromotion.CreateMonthlyInfo( _
                        CType(officeList(i), MonthlyOfficeSituation).GetClaimMonth())
                    additionalOrSpecificalRowFlg = True
                End If
            Next
            If additionalOrSpecificalRowFlg = True Then
                officeList = municipalityPromotion.GetMonthlyOfficeSituationList()
            End If

            ' Edit mode is entered only after the promotion and its monthly records exist; on any
            ' exception above this line the screen stays in selection mode.
            SetEditMode()

            ' Starts with the first month selected.
            ShowMonthlyOfficeSituation(officeList, 0)

            Dim infoMonthlyOfficeSituation As MonthlyOfficeSituation = _
                   CType(spr_MonthlyList_Sheet1.Cells(0, 6).Value, MonthlyOfficeSituation)

            spr_MonthlyList.Focus()

        Catch ex As InvalidDataException
            ' Shows the exception's message code, then marks and focuses the control it names,
            ' such as the service kind combo for N126.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If Not ex.GetControl Is Nothing Then
                ex.GetControl().BackColor = Color.Pink
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        Finally
            ' The default cursor is restored here whether the setup succeeded or failed.
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' リセットボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_Reset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Reset.Click
        ' Returns to selection mode and empties both grids; municipalityPromotion keeps its value
        ' until the next Settei.
        SetControl()
        icmb_ClaimYear.Focus()
    End Sub
    ''' <summary>
    ''' 月情報をシートにセット
    ''' </summary>
    ''' <param name="officeList"></param>
    ''' <remarks></remarks>
    Private Sub ShowMonthlyOfficeSituation(ByVal officeList As IList, ByVal selectRow As Integer)

        Dim officeModel As FarPoint.Win.Spread.Model.ISheetDataModel = _
                spr_MonthlyList_Sheet1.Models.Data
        Dim printOrExportFlg As Boolean = False

        ' Setting RowCount to 0 and then to the list size drops every old cell value before the
        ' rows are refilled.
        officeModel.RowCount = 0
        officeModel.RowCount = officeList.Count
        Dim i As Integer
        For i = 0 To officeList.Count - 1
            Dim office As MonthlyOfficeSituation = CType(officeList(i), MonthlyOfficeSituation)
            '請求年月
            officeModel.SetValue(i, 0, DateUtil.ToJapaneseMonth(office.GetClaimMonth()))
            '件数
            officeModel.SetValue(i, 1, office.GetUserWeightedCount())
            ' The print button ends up enabled only if at least one month has a weighted count
            ' above 0.
            If office.GetUserWeightedCount() > 0 Then
                printOrExportFlg = True
            End If
            '利用者負担総額
            officeModel.SetValue(i, 2, office.GetUserWeightedTotal())
            '通常サービス
            officeModel.SetValue(i, 3, office.GetUserWeighted())
            '食費・居住費
            officeModel.SetValue(i, 4, office.GetFoodCostUserWeightedTotal())
            '特定入所者
            officeModel.SetValue(i, 5, office.GetSpecificUserWeighted())

            ' The whole object goes in column 6 so selection, edit and clear handlers can get back
            ' its claim month and count.
            officeModel.SetValue(i, 6, office)
        Next
        If officeModel.RowCount > 0 Then
            'Sheet内の選択解除
            Me.spr_MonthlyList_Sheet1.ClearSelection()
            spr_MonthlyList_Sheet1.ActiveRowIndex = selectRow
            ' Selects columns 0 through 5 of selectRow, which makes it the visible current month.
            Me.spr_MonthlyList_Sheet1.AddSelection(selectRow, 0, 1, 6)
            ' The municipality grid is filled for the selected month first, because that call
            ' enables the delete button whenever it shows rows.
            ShowMonthlyMunicipalitySituation(municipalityPromotion.GetMonthlyMunicipalitySituationList( _
             CType(officeModel.GetValue(selectRow, 6), MonthlyOfficeSituation).GetClaimMonth()))
            ' This runs after that call and so sets the final delete button state: enabled only
            ' when the selected month's weighted count is above 0.
            If CType(officeModel.GetValue(selectRow, 6), MonthlyOfficeSituation).GetUserWeightedCount() > 0 Then
                tlb_btn_Delete.Enabled = True
            Else
                tlb_btn_Delete.Enabled = False
            End If
        End If
        tlb_btn_Print.Enabled = printOrExportFlg
    End Sub
    ''' <summary>
    ''' 市町村別情報を表示する
    ''' </summary>
    ''' <param name="municipalityList"></param>
    ''' <remarks></remarks>
    Private Sub ShowMonthlyMunicipalitySituation(ByVal municipalityList As IList)
        Dim dataModel As FarPoint.Win.Spread.Model.ISheetDataModel = _
            spr_Municipality_Sheet1.Models.Data
        Dim promotionController As New PromotionController()

        ' The grid is emptied before the checks, so a Nothing or empty list leaves it blank and
        ' the delete button unchanged.
        dataModel.RowCount = 0

        If municipalityList Is Nothing Then
            Exit Sub
        End If

        If municipalityList.Count = 0 Then Exit Sub

        dataModel.RowCount = municipalityList.Count
        Dim i As Integer
        For i = 0 To municipalityList.Count - 1
            Dim municipalitySituation As MonthlyMunicipalitySituation = _
                CType(municipalityList(i), MonthlyMunicipalitySituation)
            '請求先保険者番号
            dataModel.SetValue(i, 0, municipalitySituation.GetClaimInsuranceNo.Substring(2, 6))
            '保険者名称
            dataModel.SetValue(i, 1, promotionController.GetClaimInsuranceName(municipalitySituation.GetClaimInsuranceNo))
            '軽減件数
            dataModel.SetValue(i, 2, municipalitySituation.GetAmountReductionCount())
            '軽減額
            dataModel.SetValue(i, 3, municipalitySituation.GetAmountReduction())
        Next
        ' Enabled whenever rows were shown; callers that need a stricter rule set the button again
        ' afterwards.
        tlb_btn_Delete.Enabled = True
    End Sub
    ''' <summary>
    ''' 行選択時の処理
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub spr_MonthlyList_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles spr_MonthlyList.SelectionChanged
        ' SetControl empties the sheet, so a selection change can arrive with no rows to read.
        ' A header or corner selection carries no row index, so there is no row to read.
        If spr_MonthlyList_Sheet1.RowCount <= 0 OrElse e.Range.Row < 0 Then
            Exit Sub
        End If
        ' The row comes from the selection range in the event, not from ActiveRowIndex, which the
        ' other handlers use.
        Dim selectedInfo As MonthlyOfficeSituation = _
               CType(spr_MonthlyList_Sheet1.Cells(e.Range.Row, 6).Value, MonthlyOfficeSituation)
        ShowMonthlyMunicipalitySituation(municipalityPromotion.GetMonthlyMunicipalitySituationList(selectedInfo.GetClaimMonth) _
            )
        ' Applies the same delete rule as ShowMonthlyOfficeSituation and overrides the enable done
        ' by ShowMonthlyMunicipalitySituation.
        If selectedInfo.GetUserWeightedCount() > 0 Then
            tlb_btn_Delete.Enabled = True
        Else
            tlb_btn_Delete.Enabled = False
        End If
    End Sub

End Class
End Namespace
