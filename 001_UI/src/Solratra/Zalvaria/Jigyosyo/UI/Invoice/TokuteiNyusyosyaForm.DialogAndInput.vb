' Runs the modal dialog for entering the detail rows of the specific-resident part of an invoice,
' and controls its input panel. ShowDialog takes the invoice object, keeps its current detail list
' and total, and fills the list before showing the form. The add button fills the panel from the
' selected service-list row, and the edit button loads a row from the detail list. The register
' button validates the panel and writes it back through the invoice object. The seqNo field links
' these handlers: the edit button sets it to the chosen record's sequence number, so registering
' updates that record instead of adding a new one, and both the add and register paths reset it to
' zero.
Imports Solratra.Zalvaria.Jigyosyo.Business
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Controller.Invoice
Imports Solratra.Zalvaria.Common

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

''' <summary>
''' 特定入所者を表す画面クラスです
''' </summary>
''' <remarks></remarks>
Partial Public Class TokuteiNyusyosyaForm
    Inherits System.Windows.Forms.Form

    '*******************************************************************
    '**　フィールド定義
    '*******************************************************************

    Private observable As New InvoiceObservable() '保険請求請求
    ''' <summary>
    ''' Zero means the panel holds a new entry. A positive value is the record sequence number of
    ''' the detail row being edited; btn_Up_Click sets it and btn_Down_Click reads it.
    ''' </summary>
    Private seqNo As Short = 0 '入所者ごとの序列キー
    ''' <summary>
    ''' Holds the three total self-pay amounts read when registering; a blank field is stored as
    ''' zero.
    ''' </summary>
    Private selfFtn(2) As Long '本人負担額

    '*******************************************************************
    '**　コンストラクタメソッド
    '*******************************************************************

    ''' <summary>
    ''' 明細書を表すクラスのインスタンスを生成します
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()
        ' Opens the form on the second tab page (index 1).
        Me.tab_List.SelectedIndex = 1
    End Sub

    '*******************************************************************
    '**　デリゲートメソッド(イベント)
    '*******************************************************************

    ''' <summary>
    ''' 画面を初期化します
    ''' </summary>
    ''' <remarks>
    ''' 1.フィールドを初期化します
    ''' 2.対象データを表示します
    ''' </remarks>
    Public Overloads Function ShowDialog(ByVal owner As IWin32Window, ByRef inputStyleInvoice As IStyleInvoice, _
                                         ByVal mode As PageMode) As DialogResult

        'フィールドの初期化
        Me.StyleInvoice = DirectCast(inputStyleInvoice, OptionStyleInvoice)
        ' The detail list and total are read from the invoice and stored in form fields before
        ' anything is shown.
        Me.saveList = Me.StyleInvoice.GetImprisonedPersonDetailList()
        Me.saveTotal = Me.StyleInvoice.GetImprisonedPerson()

        Me.currentMode = mode

        ' Totals are only pushed to the screen here when the invoice already has detail rows.
        Dim SaveSet As SpecificImprisonedPerson
        If saveList.Count > 0 Then
            SaveSet = Me.StyleInvoice.GetImprisonedPerson
            SetTotal(SaveSet)
        End If

        ' The list is filled before the base ShowDialog call because that call blocks until the
        ' form closes.
        ShowList() '一覧の表示

        Return MyBase.ShowDialog(owner)
    End Function

#Region "入力制御"

    ''' <summary>編集欄表示制御を行う</summary>
    Private Sub SetEditControl()
        '初期化
        Me.lbl_ServiceCodeItem.Text = String.Empty
        Me.lbl_ServiceName.Text = String.Empty

        ' Every input in the panel is disabled and cleared, so nothing can be typed after this
        ' call until another step enables the fields.
        Me.inm_HiyoTnk.Enabled = False
        Me.inm_FtnGendoGaku.Enabled = False
        Me.inm_TeikyoDaysuu.Enabled = False
        Me.inm_Kohi1.Enabled = False
        Me.inm_Kohi2.Enabled = False
        Me.inm_Kohi3.Enabled = False

        Me.inm_HiyoTnk.Text = String.Empty
        Me.inm_FtnGendoGaku.Text = String.Empty
        Me.inm_TeikyoDaysuu.Text = String.Empty
        Me.inm_Kohi1.Text = String.Empty
        Me.inm_Kohi2.Text = String.Empty
        Me.inm_Kohi3.Text = String.Empty


    End Sub

    ''' <summary>初期状態の制御を行う</summary>
    Private Sub SetInitControl()

        'サービスリストにデータがある場合
        If Me.spr_ServiceList_Sheet1.RowCount > 0 Then
            ' Adding needs a selected service row, so the add button is only usable when the
            ' service list has rows.
            Me.btn_Right.Enabled = True '追加ボタン制御
        Else
            Me.btn_Right.Enabled = False '追加ボタン制御
        End If

        SetEditControl() '編集欄制御

        '生保の場合
        If Me.StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() Then

            ' For life-insurance users the disabled background and text share one gray, so a value
            ' in the disabled claim-amount field cannot be read.
            Me.inm_HokenSeikyuGaku.DisabledBackColor = Color.FromArgb(224, 224, 224)
            Me.inm_HokenSeikyuGaku.DisabledForeColor = Color.FromArgb(224, 224, 224)

        End If

        ' The three total self-pay fields start disabled.
        Me.inm_GokeiHnninFtnGk1.Enabled = False
        Me.inm_GokeiHnninFtnGk2.Enabled = False
        Me.inm_GokeiHnninFtnGk3.Enabled = False

        ' Registering stays disabled until the add or edit button prepares the panel.
        Me.btn_Down.Enabled = False

        '一覧にデータがある場合
        If Me.spr_TNIchiran_Sheet1.RowCount > 0 Then
            ' Edit, amount correction and row delete all act on an existing detail row, so they
            ' are enabled only when the detail list has rows.
            Me.btn_Up.Enabled = True '修正ボタン制御
            Me.btn_KingakuHosei.Enabled = True '金額補正ボタン制御
            Me.btn_RowDelete.Enabled = True '行削除ボタン制御
        Else
            Me.btn_Up.Enabled = False '修正ボタン制御
            Me.btn_KingakuHosei.Enabled = False '金額補正ボタン制御
            Me.btn_RowDelete.Enabled = False '行削除ボタン制御
        End If

        SetTotalControl() '集計項目制御

    End Sub

    ''' <summary>
    ''' サービスコードの追加処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Right_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Right.Click

        Try
            ' An enabled unit-cost field means the panel already holds an entry. The user must
            ' confirm before it is replaced, and answering No leaves the panel unchanged.
            If Me.inm_HiyoTnk.Enabled Then '次の行へボタンが押された場合

                If MessageBoxViewer.ShowDialog("C016") = Windows.Forms.DialogResult.No Then
                    Exit Try
                End If

            End If

            ' Public-fund days are zeroed before the new service is loaded, so values from the
            ' previous entry do not carry over.
            Me.inm_Kohi1.Value = 0
            Me.inm_Kohi2.Value = 0
            Me.inm_Kohi3.Value = 0
            SetInsertMode()
            '　画面入力時処理
            Me.lbl_ServiceCodeItem.Text = Me.spr_ServiceList_Sheet1.Cells(Me.spr_ServiceList_Sheet1.ActiveRowIndex, 0).Text
            ' Columns 0 and 1 of the active service-list row give the code and name shown. Column
            ' 3 holds the CareService object used for the lookups below.
            Me.lbl_ServiceName.Text = Me.spr_ServiceList_Sheet1.Cells(Me.spr_ServiceList_Sheet1.ActiveRowIndex, 1).Text
            Dim careSevice As CareService = DirectCast(Me.spr_ServiceList_Sheet1.Cells(Me.spr_ServiceList_Sheet1.ActiveRowIndex, 3).Value, CareService)
            ' The unit cost comes from the invoice's facility cost for that service.
            Me.inm_HiyoTnk.Value = Me.StyleInvoice.GetInprosonedOfficeCost(careSevice)

            '生保でない場合
            If Not Me.StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() Then
                'その他の食費・居住費の利用者別の情報を取得する
                If careSevice.GetServiceItemCode().Substring(2, 1) = "1" Then
                    ' The burden limit comes from the user's food and residence cost for the
                    ' service month, chosen by the service item code, which must be at least four
                    ' characters long. A third character of "1" selects the food limit; otherwise
                    ' the fourth character picks the room type. For example, a third character of
                    ' "0" and a fourth of "2" take the unit semi-private room limit. If no rule
                    ' matches, the field keeps whatever the panel already held.
                    Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetFoodLimitCost().GetCost()
                ElseIf careSevice.GetServiceItemCode().Substring(3, 1) = "1" Then
                    Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetUnitPrivateRoomLimitCost().GetCost()
                ElseIf careSevice.GetServiceItemCode().Substring(3, 1) = "2" Then
                    Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetUnitSemiprivateRoomLimitCost().GetCost()
                ElseIf careSevice.GetServiceItemCode().Substring(3, 1) = "3" Then
                    ' For room type "3", an item code starting with 21, 51, 24 or 54 takes
                    ' GetPrivateTokuyouLimitCost; any other start takes GetPrivateRoukenLimitCost.
                    If careSevice.GetServiceItemCode().Substring(0, 2) = "21" Or _
                        careSevice.GetServiceItemCode().Substring(0, 2) = "51" Or _
                        careSevice.GetServiceItemCode().Substring(0, 2) = "24" Or _
                        careSevice.GetServiceItemCode().Substring(0, 2) = "54" Then
                        Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetPrivateTokuyouLimitCost().GetCost()
                    Else
                        Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetPrivateRoukenLimitCost().GetCost()
                    End If
                ElseIf careSevice.GetServiceItemCode().Substring(3, 1) = "4" Then
                    Me.inm_FtnGendoGaku.Value = Me.StyleInvoice.GetBasicInfo().GetUser().GetUserFoodResidenceCost(Me.StyleInvoice.GetBasicInfo().GetServiceYmm()).GetLargeRoomLimitCost().GetCost()
                End If

            End If

            ' Days provided depend on the invoice style number. Styles 04, 05, 06, 15, 16 and 17
            ' take the service days, styles 08, 09 and 10 take hospitalization days, and any other
            ' style leaves the days field as it is.
            If Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("04") Or _
                Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("05") Or _
                Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("06") Or _
                Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("15") Or _
                Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("16") Or _
                Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("17") Then

                'サービス提供日数にサービス提供月の日数
                Me.inm_TeikyoDaysuu.Value = Me.StyleInvoice.GetBasicInfo().GetServiceDays()

            ElseIf Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("08") Or _
                    Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("09") Or _
                    Me.StyleInvoice.GetBasicInfo().GetStyleNo().Equals("10") Then
                'サービス提供日数に一時保険外のサービスコードの場合は一時保険外宿泊日数＋一時保険外宿泊日数
                If careSevice.GetServiceItemCode().Substring(2, 1) = "1" Then
                    ' A third code character of "1" counts hospitalization days only. Otherwise
                    ' overnight stays out are added, so 20 hospitalization days plus 3 nights out
                    ' give 23.
                    Me.inm_TeikyoDaysuu.Value = Me.StyleInvoice.GetBasicInfo().GetHospitalizationDays()
                Else
                    Me.inm_TeikyoDaysuu.Value = Me.StyleInvoice.GetBasicInfo().GetHospitalizationDays() + Me.StyleInvoice.GetBasicInfo().GetStayingOutOvernightDays()
                End If
            End If

            '一時保険外のサービスコードの公費欄を連動して表示する
            If careSevice.GetServiceItemCode().Substring(2, 1) = "1" OrElse Me.StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance Then

                ' This runs when the third code character is "1" or the user is on life insurance.
                ' Days are copied into a public-fund field only when exactly one of the three is
                ' enabled; with none or several enabled, none of them is filled from the days.
                If Me.inm_Kohi1.Enabled = True AndAlso Me.inm_Kohi2.Enabled = False AndAlso Me.inm_Kohi3.Enabled = False Then
                    Me.inm_Kohi1.Value = Me.inm_TeikyoDaysuu.Value
                ElseIf Me.inm_Kohi2.Enabled = True AndAlso Me.inm_Kohi1.Enabled = False AndAlso Me.inm_Kohi3.Enabled = False Then
                    Me.inm_Kohi2.Value = Me.inm_TeikyoDaysuu.Value
                ElseIf Me.inm_Kohi3.Enabled = True AndAlso Me.inm_Kohi1.Enabled = False AndAlso Me.inm_Kohi2.Enabled = False Then
                    Me.inm_Kohi3.Value = Me.inm_TeikyoDaysuu.Value
                End If

            End If

            ' Deleting rows and correcting amounts are blocked while an entry is open in the
            ' panel.
            Me.btn_RowDelete.Enabled = False '行削除ボタンの非活性化処理
            Me.btn_KingakuHosei.Enabled = False '金額補正ボタンの非活性化処理
            ' A zero sequence number makes the next register add a new detail row.
            Me.seqNo = 0

        Catch ex As InvalidDataException
            ' A validation failure shows its message code and moves focus to the control the
            ' exception names, if there is one.
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' 明細登録処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Down.Click
        Try
            ' The three total self-pay amounts are captured first, before the panel is switched to
            ' insert mode and validated.
            Me.selfFtn(0) = Me.inm_GokeiHnninFtnGk1.Value.GetValueOrDefault()
            Me.selfFtn(1) = Me.inm_GokeiHnninFtnGk2.Value.GetValueOrDefault()
            Me.selfFtn(2) = Me.inm_GokeiHnninFtnGk3.Value.GetValueOrDefault()

            SetInsertMode()

            '　画面入力時処理

            '　エラーチェック処理(Validatingと同じ
            UIDataValidator.CheckRequire(Me.inm_HiyoTnk) '未入力チェック
            '生保でない場合
            If Not Me.StyleInvoice.GetBasicInfo().GetUser().IsLifeInsurance() Then
                ' For users not on life insurance the burden limit is also required. The check
                ' runs when the value is empty or the field text is blank.
                Dim jitsuNissu As Decimal? = Me.inm_FtnGendoGaku.Value
                If jitsuNissu.Equals(Nothing) Or Me.inm_FtnGendoGaku.Text.Equals("") Then
                    UIDataValidator.CheckRequire(Me.inm_FtnGendoGaku) '未入力チェック
                End If
            End If
            UIDataValidator.CheckRequire(Me.inm_TeikyoDaysuu) '未入力チェック
            ' Days are checked against the three public-fund day fields before a detail object is
            ' built from the panel.
            InvoiceDataValidator.CheckOverLimit(Me.inm_TeikyoDaysuu, Me.inm_Kohi1, Me.inm_Kohi2, Me.inm_Kohi3)

            Dim detail As SpecificImprisonedPersonDetail = Me.CreateDetail()

            ' CheckTotal runs on the built detail before the day-limit check, so its exception
            ' stops registration before anything is written.
            CheckTotal(detail)

            '設定上限日数を超える
            If detail.GetDays() > Me.StyleInvoice.GetMaxImprisonedPersonDetailDays(detail.GetCareService()) Then
                ' Days above the service's maximum turn the days field pink and raise N107 with
                ' the maximum as its message parameter. The field returns to white once the check
                ' passes.
                Me.inm_TeikyoDaysuu.BackColor = Color.Pink
                Dim params(0) As String
                params(0) = (Me.StyleInvoice.GetMaxImprisonedPersonDetailDays(detail.GetCareService())).ToString
                Throw New InvalidDataException("N107", params, Me.inm_TeikyoDaysuu)
            End If

            Me.inm_TeikyoDaysuu.BackColor = Color.White

            ' A positive seqNo, set by the edit button, replaces the existing record; zero adds a
            ' new one.
            If Me.seqNo > 0 Then
                StyleInvoice.UpdateImprisonedPersonDetail(detail)
            Else
                StyleInvoice.AddImprisonedPersonDetail(detail)
            End If

            ' After the write, the list is redrawn, the panel is reset to its initial state and
            ' the totals are recalculated from the invoice.
            Me.ShowList()
            Me.SetInitControl()
            Me.SetTotal(StyleInvoice.CalcImprisonedPerson())
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel = spr_TNIchiran_Sheet1.Models.Data
            ' The edited row is reselected by treating seqNo as a one-based row position, so
            ' record 3 selects row index 2. A new row is the last one in the sheet.
            If seqNo > 0 Then
                Me.SelectTNRowIndex(seqNo - 1)
            Else
                Me.SelectTNRowIndex(model.RowCount - 1)
            End If

            ' seqNo is cleared only after the row selection above has used it.
            Me.seqNo = 0

            Me.tab_LeftSelected(1)

            Me.SetControl()

            ' Scrolls the detail sheet so the selected row is visible.
            Me.spr_TNIchiran.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Nearest, FarPoint.Win.Spread.HorizontalPosition.Nearest)

        Catch unex As InvalidDataException
            ' Unlike the other handlers, this one passes the exception's parameters to the
            ' message, so N107 can show the maximum days.
            MessageBoxViewer.ShowDialog(unex.GetCode(), unex.GetParams())
            If unex.GetControl IsNot Nothing Then
                unex.GetControl().Focus()
            End If
        Catch bex As BusinessException
            ' Business-rule failures here are shown as warnings, while the add and edit handlers
            ' show them as errors.
            MessageBoxViewer.ShowWarningDialog(bex)
        End Try
    End Sub

    ''' <summary>
    ''' 詳細呼び出し処理(修正ボタン)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub btn_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_Up.Click
        Try
            ' Same confirmation as the add button: an open entry is only replaced after the user
            ' agrees.
            If Me.inm_HiyoTnk.Enabled Then '次の行へボタンが押された場合

                If MessageBoxViewer.ShowDialog("C016") = Windows.Forms.DialogResult.No Then
                    Exit Try
                End If

            End If

            SetInsertMode()

            '　画面データ取得処理
            Dim Ctl As New DataController


            ' The panel is filled from the active detail row. Columns 0 to 3 give code, unit cost,
            ' burden limit and days, and columns 6, 8 and 10 give the three public-fund days.
            Me.lbl_ServiceCodeItem.Text = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 0).Text 'サービスコード
            Me.inm_HiyoTnk.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 1).Text '費用単価
            Me.inm_FtnGendoGaku.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 2).Text '負担限度額
            Me.inm_TeikyoDaysuu.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 3).Text '提供日数
            Me.inm_Kohi1.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 6).Text
            Me.inm_Kohi2.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 8).Text
            Me.inm_Kohi3.Value = Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 10).Text

            ' The service name is looked up for the invoice's service month from the displayed
            ' code. The lookup uses the code's first two characters and the four characters
            ' starting at index 3, so the third character is skipped.
            Me.lbl_ServiceName.Text = Ctl.GetCareService(Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 0).Text.Substring(0, 2), Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 0).Text.Substring(3, 4), Me.StyleInvoice.GetServiceYmm()).GetServiceName() 'サービス名

            ' Column 13 holds the detail object itself. Its record sequence number switches the
            ' register button from adding to updating.
            Me.seqNo = CType(Me.spr_TNIchiran_Sheet1.Cells(Me.spr_TNIchiran_Sheet1.ActiveRowIndex, 13).Value, SpecificImprisonedPersonDetail).GetRecordSeqNo '履歴
            Me.btn_RowDelete.Enabled = False '行削除ボタンの非活性化処理
            Me.btn_KingakuHosei.Enabled = False '金額補正ボタンの非活性化処理
        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode())
            If ex.GetControl IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As BusinessException
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try

    End Sub
#End Region

End Class
End Namespace
