' Handles the visit and day-care aggregate screen's per-step checks and calculations for the
' service kind currently selected in icmb_Code. Each ValidateDataN checks the screen fields
' through UIDataValidator or InvoiceDataValidator, and the matching CheckProcessN or
' SetInputDataToTO1 then writes the values into the TotalInfo entries. All methods share
' totalInfoList, detailInfoList, styleInvoice and the combo selection. They assume that
' totalInfoList, the combo items and the spread rows are in the same order, because they mix the
' index i with icmb_Code.SelectedIndex. CheckProcess1 sends screen values into a TotalInfo,
' recalculates it through styleInvoice, stores the result back at index i and then refreshes the
' controls and spread. The correction button and the reduced-service check handle the
' unit-correction and reduced-service flows on their own.
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' Partial Class SyukeiHoumonTsuusyoControl
''': 集計　訪問通所
''' </summary>
Partial Public Class SyukeiHoumonTsuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region " メンバー変数 "

#End Region

#Region "コントロール"
#End Region

#Region "画面項目"
    ''' <summary>
    ''' Checks the step-1 fields (service days and plan units) for the selected kind. The parameter
    ''' i is not read; every lookup goes through the combo selection.
    ''' </summary>
    Private Sub ValidateData1(ByVal i As Integer)
        Dim currentServiceKindCode As String
        Dim currentDetailInfo As DetailInfo

        currentServiceKindCode = CStr(icmb_Code.SelectedItem.SubItems(1).Value)

        currentDetailInfo = New DetailInfo

        ' 今処理中のサービス種類の請求明細情報を取得
        For idx As Integer = 0 To detailInfoList.Count - 1
            ' The loop has no Exit For, so if several details share the code, the last one wins;
            ' it starts from a fresh DetailInfo rather than Nothing.
            If Not IsNothing(CType(detailInfoList(idx), DetailInfo)) AndAlso
                                currentServiceKindCode = CType(detailInfoList(idx), DetailInfo).GetServiceKindCode Then
                currentDetailInfo = (CType(detailInfoList(idx), DetailInfo))
            End If
        Next

        ' サービス種類に応じてバリデートを行う
        Select Case CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetServiceKindCode()
            ' The listed kinds never require service days. Every other kind requires them unless
            ' the selected total's GetJitunisu is True.
            Case "81",
                 "71",
                 "73",
                 "61",
                 "65",
                 "66",
                 "75",
                 "76",
                 "77",
                 "68",
                 "69",
                 "79"
            Case Else
                If Not CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetJitunisu() Then
                    ' 日数が必須であること
                    UIDataValidator.CheckRequire(inm_ServiceDays)
                End If
        End Select

        ' サービス提供日数チェック
        InvoiceDataValidator.CheckMaxServiceDays(inm_ServiceDays, styleInvoice.GetBasicInfo.GetFromStartEnd)

        ' Plan units are required only when the kind is none of these nine codes and the total's
        ' GetTaminaru is False. For example, "31" skips the check entirely, while any unlisted
        ' code with GetTaminaru False makes inm_IKeikakuTani mandatory.
        If Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "31" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "34" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "81" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "A9" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "AA" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "AB" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "AC" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "AD" And
                    Not CStr(icmb_Code.SelectedItem.SubItems(1).Value) = "AE" Then
            If Not CType(totalInfoList(icmb_Code.SelectedIndex), TotalInfo).GetTaminaru Then
                ' 計画単位数
                UIDataValidator.CheckRequire(inm_IKeikakuTani)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs the step-1 calculation for row i. Styles 03, 14, 27 and 28 hand the work to
    ''' CalcTotalInfoProcess with the master service kind. Every other style copies the screen
    ''' values into the total, recalculates it and refreshes the screen. An InvalidDataException
    ''' raised anywhere inside shows its code; any other exception shows the generic error dialog.
    ''' </summary>
    Private Sub CheckProcess1(ByVal i As Integer)
        Try
            Dim stServiceKind As String
            Dim serviceKindMst As Solratra.Zalvaria.Jigyosyo.Business.Master.TO.ServiceKind
            Dim tempTotalInfo As TotalInfo
            Dim curServiceKindCode As String
            Dim curDetailInfo As DetailInfo
            Dim calcTotalInfo As TotalInfo
            Dim jutokuProcessor As JutokuInfoProcessor

            ' スタイルNo判定
            Select Case styleInvoice.GetBasicInfo.GetStyleNo
                Case "03",
                     "14",
                     "27",
                     "28"
                    ' The master lookup is keyed by kind code, service month and style number, so
                    ' the same code can resolve differently per month or style.
                    stServiceKind = CStr(icmb_Code.SelectedItem.SubItems(1).Value)

                    ' 該当サービス種類の合計情報を取得する
                    tempTotalInfo = CType(totalInfoList(i), TotalInfo)

                    ' サービス種類マスタから該当サービスコードのサービス種類を取得する
                    serviceKindMst = Solratra.Zalvaria.Jigyosyo.Business.Master.ServiceKindMaster.GetInstance.GetServiceKind(stServiceKind, styleInvoice.GetBasicInfo.GetServiceYmm, styleInvoice.GetBasicInfo.GetStyleNo)

                    Me.CalcTotalInfoProcess(i, tempTotalInfo, serviceKindMst)

                Case Else
                    tempTotalInfo = CType(totalInfoList(i), TotalInfo)

                    ' 明細情報取得
                    curServiceKindCode = CStr(icmb_Code.SelectedItem.SubItems(1).Value)
                    ' Stays Nothing when this kind has no detail row; the reduced-service
                    ' recalculation and CalcTotalInfo then receive Nothing, and message I017 is
                    ' skipped.
                    curDetailInfo = Nothing

                    ' 今処理中のサービス種類の請求明細情報を取得
                    For idx As Integer = 0 To detailInfoList.Count - 1
                        If Not IsNothing(CType(detailInfoList(idx), DetailInfo)) AndAlso
                                            curServiceKindCode = CType(detailInfoList(idx), DetailInfo).GetServiceKindCode Then
                            curDetailInfo = (CType(detailInfoList(idx), DetailInfo))
                        End If
                    Next

                    'サービス提供日数
                    tempTotalInfo.SetServiceDays(CShort(inm_ServiceDays.Value))

                    'サービス提供計画単位数
                    tempTotalInfo.SetPlanUnits(CLng(inm_IKeikakuTani.Value))

                    '単価設定
                    If icmb_GTanka.Items.Count > 0 Then
                        ' Unit prices are stored as integer hundredths, so combo text "10.72"
                        ' becomes 1072. The combo sets the price first; when inm_Tanka is enabled
                        ' its value overwrites it, e.g. 11.05 gives 1105.
                        tempTotalInfo.SetUnitPrice(CInt(CDbl(icmb_GTanka.Text) * 100))
                    End If

                    If inm_Tanka.Enabled = True Then
                        tempTotalInfo.SetUnitPrice(CInt(CDbl(inm_Tanka.Value) * 100))
                    End If

                    tempTotalInfo.SetFoodCostUserWeightedTotal(CLng(inm_foodCostUserWeightedTotal.Value))

                    ' The detail is recalculated before CalcTotalInfo, so the totals computed
                    ' below use the updated detail. SetDataToControl3 and SetDataToControl1 run
                    ' here because the applied unit price may have changed.
                    If IsReCalcSyoguksn() Then

                        styleInvoice.CalcDetailInfoForSyoguksnPtn1(tempTotalInfo, styleInvoice.GetBasicInfo, curDetailInfo)
                        '省略加算の場合、算定単価が変わる可能性があるのでコントロールを更新
                        SetDataToControl3(i)

                        '加算メッセージ
                        If Not IsNothing(curDetailInfo) Then
                            MessageBoxViewer.ShowDialog("I017")
                        End If
                        Call SetDataToControl1(i, Nothing)
                    End If

                    ' ◆合計情報の各金額項目を計算する
                    calcTotalInfo = styleInvoice.CalcTotalInfo(tempTotalInfo, curDetailInfo)

                    ' The calculated object replaces the list entry, so later reads of
                    ' totalInfoList(i), including the check after the Select, see the recalculated
                    ' values.
                    totalInfoList(i) = calcTotalInfo

                    ' スプレッドへの集計結果表示
                    SetDataToControl2(i)

                    Call SetDataToControl1(i, Nothing)

                    ' 入力を可能にするコントロールを設定する
                    Me.SetControlsEnableValue(1, i)

                    ' スプレッドに計算済マークをセット
                    spr_List_Sheet1.Cells(icmb_Code.SelectedIndex, 2).Value = "○"

                    ' サービス種目画面遷移欄のコントロールを設定する
                    Call SetScreenSwitchControl()

                    ' 計算ステータスに応じたメッセージを表示
                    Select Case calcTotalInfo.GetCalcStatus()
                        Case CalcStatus.Fusion    '併給
                            MessageBoxViewer.ShowDialog("N078")

                        Case CalcStatus.CalcFusion    '計算中併給

                            MessageBoxViewer.ShowDialog("N079")

                    End Select
            End Select

            ' This runs after both style branches and reads the total that is now stored at index
            ' i. N181 appears when more than one second-group total exists and the kind is not a
            ' sogo teigaku kind.
            jutokuProcessor = New JutokuInfoProcessor

            '総合確認を表示
            If jutokuProcessor.GetAllSecondGroupTotalInfoList(CType(totalInfoList(i), TotalInfo)).Count > 1 AndAlso
               Not ServiceKindInfo.IsSogoTeigaku(CType(totalInfoList(i), TotalInfo).GetServiceKindCode()) Then

                MessageBoxViewer.ShowDialog("N181")
            End If

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode)

        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub


    ''' <summary>
    ''' Step-2 check. The rate comes from inm_Tanka when it is visible, otherwise from parsing the
    ''' combo text, and it stays in plain units rather than hundredths. If the insurance-claimed
    ''' check throws, SetInputDataToTO1 is not reached and the total is left unchanged.
    ''' </summary>
    Private Sub ValidateData2(ByVal i As Integer)
        Dim tanka As Double

        ' 算定単価
        If inm_Tanka.Visible Then
            tanka = CDbl(inm_Tanka.Value)
        Else
            tanka = CDbl(icmb_GTanka.Text)
        End If

        ' 保険請求額チェック
        InvoiceDataValidator.CheckInsuranceAmountClaimed(inm_InsuranceAmountClaimed, CLng(lbl_TotalUnitage.Text), tanka, insuranceTotalMoney, styleInvoice.GetBasicInfo.GetStyleNo)

        '保険請求額画面セット
        SetInputDataToTO1(i)
    End Sub
    ''' <summary>
    ''' Follows a successful step 2 by switching the enabled controls to stage 2 and refreshing the
    ''' screen-switch area.
    ''' </summary>
    Private Sub CheckProcess2(ByVal i As Integer)
        ' 入力を可能にするコントロールを設定する
        Me.SetControlsEnableValue(2, i)

        ' サービス種目画面遷移欄のコントロールを設定する
        Call SetScreenSwitchControl()
    End Sub


    ''' <summary>
    ''' Step-3 check of the three public-expense claimed and user-share pairs against the insurance
    ''' amount, total units and rate, then writes the screen values into the total.
    ''' </summary>
    Private Sub ValidateData3(ByVal i As Integer)
        Dim tanka As Double

        ' 算定単価
        If inm_Tanka.Visible Then
            tanka = CDbl(inm_Tanka.Value)
        Else
            tanka = CDbl(icmb_GTanka.Text)
        End If

        ' 公費請求額
        InvoiceDataValidator.CheckExpenseAmountClaimed(inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, inm_InsuranceAmountClaimed, CLng(lbl_TotalUnitage.Text), tanka, insuranceTotalMoney, styleInvoice.GetBasicInfo.GetStyleNo)

        '保険請求額画面セット
        SetInputDataToTO1(i)
    End Sub
    ''' <summary>
    ''' Counterpart of CheckProcess2 for stage 3.
    ''' </summary>
    Private Sub CheckProcess3(ByVal i As Integer)
        ' 入力を可能にするコントロールを設定する
        Me.SetControlsEnableValue(3, i)

        ' サービス種目画面遷移欄のコントロールを設定する
        Call SetScreenSwitchControl()
    End Sub

    ''' <summary>
    ''' Step-4 check of the insurance user-share amount against the claimed amount, using the same
    ''' rate choice as the other steps.
    ''' </summary>
    Private Sub ValidateData4(ByVal i As Integer)
        Dim tanka As Double

        ' 算定単価
        If inm_Tanka.Visible Then
            tanka = CDbl(inm_Tanka.Value)
        Else
            tanka = CDbl(icmb_GTanka.Text)
        End If

        ' 保険内利用者負担額チェック
        InvoiceDataValidator.CheckInsuranceUserWeightedAmount(inm_InsuranceUserWeightedAmount, inm_InsuranceAmountClaimed, CLng(lbl_TotalUnitage.Text), tanka, insuranceTotalMoney, styleInvoice.GetBasicInfo.GetStyleNo)

        '保険請求額画面セット
        SetInputDataToTO1(i)
    End Sub

    ''' <summary>
    ''' Checks every amount field in one call, then writes them into the total; the rate is chosen
    ''' the same way as in steps 2 to 4.
    ''' </summary>
    Private Sub ValidateDataAll(ByVal i As Integer)
        Dim tanka As Double

        ' 算定単価
        If inm_Tanka.Visible Then
            tanka = CDbl(inm_Tanka.Value)
        Else
            tanka = CDbl(icmb_GTanka.Text)
        End If
        InvoiceDataValidator.CheckAmount(inm_InsuranceAmountClaimed, inm_InsuranceUserWeightedAmount, inm_PublicExpenseAmountClaimed1, inm_PublicExpenseUserWeightedAmount1, inm_PublicExpenseAmountClaimed2, inm_PublicExpenseUserWeightedAmount2, inm_PublicExpenseAmountClaimed3, inm_PublicExpenseUserWeightedAmount3, CLng(lbl_TotalUnitage.Text), tanka, insuranceTotalMoney, styleInvoice.GetBasicInfo.GetStyleNo)

        '保険請求額画面セット
        SetInputDataToTO1(i)

    End Sub

    ''' <summary>
    ''' Finds totals by the code of combo item i (not the selected item) and, with no Exit For,
    ''' updates every total carrying that code. Only enabled fields are written, so disabled fields
    ''' keep their stored values. Each matched total is flagged as changed.
    ''' </summary>
    Private Sub SetInputDataToTO1(ByVal i As Integer)
        Dim ServiceKinode As String
        Dim targetTotalInfo As New TotalInfo

        ServiceKinode = icmb_Code.Items(i).SubItems(1).Value.ToString()

        '入力したデータコントロールをTOにセットする
        For idx As Integer = 0 To totalInfoList.Count - 1
            If ServiceKinode = CType(totalInfoList(idx), TotalInfo).GetServiceKindCode Then
                targetTotalInfo = CType(totalInfoList(idx), TotalInfo)

                '保険請求額
                If inm_InsuranceAmountClaimed.Enabled Then
                    ' An empty field maps to Nothing, which CLng turns into 0, so a blank
                    ' insurance amount is stored as 0. IIf evaluates both branches, so Value is
                    ' read even when the text is empty.
                    targetTotalInfo.SetInsuranceAmountClaimed(CLng(IIf(inm_InsuranceAmountClaimed.Text = "", Nothing, inm_InsuranceAmountClaimed.Value)))
                End If

                '保険内利用者負担額
                If inm_InsuranceUserWeightedAmount.Enabled Then
                    targetTotalInfo.SetInsuranceUserWeightedAmount(CLng(IIf(inm_InsuranceUserWeightedAmount.Text = "", Nothing, inm_InsuranceUserWeightedAmount.Value)))
                End If

                '公費請求額１
                If inm_PublicExpenseAmountClaimed1.Enabled Then
                    targetTotalInfo.SetPublicExpenseAmountClaimed(CLng(IIf(inm_PublicExpenseAmountClaimed1.Text = "", Nothing, inm_PublicExpenseAmountClaimed1.Value)), 1)
                End If

                '公費内利用者負担額１
                If inm_PublicExpenseUserWeightedAmount1.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(CLng(IIf(inm_PublicExpenseUserWeightedAmount1.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount1.Value)), 1)
                End If

                '公費請求額２
                If inm_PublicExpenseAmountClaimed2.Enabled Then
                    targetTotalInfo.SetPublicExpenseAmountClaimed(CLng(IIf(inm_PublicExpenseAmountClaimed2.Text = "", Nothing, inm_PublicExpenseAmountClaimed2.Value)), 2)
                End If

                '公費内利用者負担額２
                If inm_PublicExpenseUserWeightedAmount2.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(CLng(IIf(inm_PublicExpenseUserWeightedAmount2.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount2.Value)), 2)
                End If

                '公費請求額３
                If inm_PublicExpenseAmountClaimed3.Enabled Then
                    targetTotalInfo.SetPublicExpenseAmountClaimed(CLng(IIf(inm_PublicExpenseAmountClaimed3.Text = "", Nothing, inm_PublicExpenseAmountClaimed3.Value)), 3)
                End If

                '公費内利用者負担額３
                If inm_PublicExpenseUserWeightedAmount3.Enabled Then
                    targetTotalInfo.SetPublicExpenseUserWeightedAmount(CLng(IIf(inm_PublicExpenseUserWeightedAmount3.Text = "", Nothing, inm_PublicExpenseUserWeightedAmount3.Value)), 3)
                End If

                '食費用負担額合計
                If inm_foodCostUserWeightedTotal.Enabled Then
                    targetTotalInfo.SetFoodCostUserWeightedTotal(CLng(IIf(inm_foodCostUserWeightedTotal.Text = "", Nothing, inm_foodCostUserWeightedTotal.Value)))
                End If
                targetTotalInfo.SetChangeFlag(True)
            End If
        Next

    End Sub
#End Region

#Region "スプレッドイベント"

    ''' <summary>
    ''' A header double-click is ignored. A row whose first column is non-empty selects the combo
    ''' item at the same index, so spread rows must stay aligned with combo items.
    ''' </summary>
    Private Sub spr_List_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles spr_List.CellDoubleClick
        If e.ColumnHeader Then Exit Sub
        ' クリックした所のデータがNothingじゃない時は移動
        If Not spr_List_Sheet1.Cells(spr_List_Sheet1.ActiveRowIndex, 0).Text = String.Empty Then

            ' サービス種類コンボボックスに行を移動する
            Me.icmb_Code.SelectedIndex = spr_List_Sheet1.ActiveRowIndex

        End If

        ' Cancels the spread's default double-click handling, whether or not the selection moved.
        e.Cancel = True
    End Sub

#End Region

#Region "省略用処理"
    ''' <summary>
    ''' 省略サービスかのチェックのみ行う
    ''' </summary>
    Private Sub CheckSyoguksnService()
        ' Reference mode never shows the reduced-service prompt.
        If currentMode = PageMode.Reference Then
            Return
        End If

        Dim invoiceBasicInfo As BasicInfo
        Dim detail As DetailInfo
        Dim office As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.OfficeService
        Dim serviceKindCode As String
        Dim work As TotalInfo
        Dim targetTotal As TotalInfo

        invoiceBasicInfo = styleInvoice.GetBasicInfo

        'コード検索
        serviceKindCode = CStr(icmb_Code.SelectedItem.SubItems(1).Value)

        '合計情報取得
        work = New TotalInfo()
        ' Takes the first total with the selected code, or an empty TotalInfo if none matches. For
        ' the detail, the last match wins and the default is Nothing.
        For idx As Integer = 0 To totalInfoList.Count - 1
            If serviceKindCode = CType(totalInfoList(idx), TotalInfo).GetServiceKindCode Then
                work = CType(totalInfoList(idx), TotalInfo)
                Exit For
            End If
        Next
        targetTotal = work
        detail = Nothing
        For idx As Integer = 0 To detailInfoList.Count - 1
            If Not IsNothing(CType(detailInfoList(idx), DetailInfo)) AndAlso
                serviceKindCode = CType(detailInfoList(idx), DetailInfo).GetServiceKindCode Then
                detail = (CType(detailInfoList(idx), DetailInfo))
            End If

        Next

        ' The office service is looked up before the month cutoff below, so this lookup runs even
        ' for months that exit early.
        office = invoiceBasicInfo.GetOffice.GetOfficeService(targetTotal.GetServiceKindCode, invoiceBasicInfo.GetServiceYmm)

        ' The service month is compared as a number; for example "201203" is below 201204 and
        ' exits without any prompt.
        If CInt(invoiceBasicInfo.GetServiceYmm) < 201204 Then
            Exit Sub
        End If

        '省略サービス再処理用フラグセット
        If CBool(flgScreenInitialize(icmb_Code.SelectedIndex)) Then
            ' When the current row is flagged for screen initialisation, the per-kind prompt flags
            ' are rebuilt with one True for each total, so N158 can be shown again.
            flgSyoguksnNothing.Clear()
            For idx As Integer = 0 To totalInfoList.Count - 1
                flgSyoguksnNothing.Add(True)
            Next
        End If

        '省略減算
        If Not (office.GetSyogukaizen = "2" Or office.GetSyogukaizen = "3" Or office.GetSyogukaizen = "4" Or office.GetSyogukaizen = "5") Then
            Exit Sub
        End If

        ' Shows N158 when the kind has no detail and the prompt has not been shown yet, then
        ' clears the flag so it stays silent until the next reset. The non-short-circuit And also
        ' reads the flag when a detail exists.
        If IsNothing(detail) And CBool(flgSyoguksnNothing(icmb_Code.SelectedIndex)) Then
            MessageBoxViewer.ShowDialog("N158")
            flgSyoguksnNothing(icmb_Code.SelectedIndex) = False
        End If
    End Sub
#End Region

#Region "単位数 補正"
    ''' <summary>
    ''' Focus moves to inm_Hoken_KasanTani only when CheckProcess11 completes. An
    ''' InvalidDataException shows its code and parameters and focuses the control it carries. An
    ''' InvoiceException shows as a warning.
    ''' </summary>
    Private Sub btn_SyGuReviseButton_Click(sender As Object, e As EventArgs) Handles btn_SyGuReviseButton.Click
        Try
            '処理実行
            CheckProcess11(icmb_Code.SelectedIndex)

            '処理完了後フォーカス設定
            inm_Hoken_KasanTani.Focus()

        Catch ex As InvalidDataException
            MessageBoxViewer.ShowDialog(ex.GetCode, ex.GetParams)

            If ex.GetControl IsNot Nothing Then
                ex.GetControl.Focus()
            End If

        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)

        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)

        End Try
    End Sub

    ''' <summary>
    ''' 単位数 補正ボタン押下処理
    ''' </summary>
    Private Sub CheckProcess11(ByVal i As Integer)
        ' The button caption acts as the state. While it reads "単位数 補正", a press only switches the
        ' controls to correction mode 11. Otherwise the plan units are checked first; if that
        ' throws, the stage 12 and 0 switches and the reload are skipped, and the handler shows
        ' the message.
        Dim wkServiceKind As String
        Dim tempTotalInfo As TotalInfo

        ' サービス種類コンボリスト
        wkServiceKind = CStr(icmb_Code.SelectedItem.SubItems(1).Value)

        ' 該当サービス種類の合計情報を取得する
        tempTotalInfo = New TotalInfo()
        For idx As Integer = 0 To totalInfoList.Count - 1
            If wkServiceKind = CType(totalInfoList(idx), TotalInfo).GetServiceKindCode Then
                tempTotalInfo = CType(totalInfoList(idx), TotalInfo)
                Exit For
            End If
        Next

        If btn_SyGuReviseButton.Text = "単位数 補正" Then
            ' 補正ボタン押下前処理
            SetControlsEnableValue(11, i)
        Else
            ' 計画単位数チェック
            ValidateData12(i)

            ' 補正ボタン押下後処理
            SetControlsEnableValue(12, i)

            ' 入力を不可にするコントロールを設定する
            Call Me.SetControlsEnableValue(0, i)

            ' コントロールにデータをセットする
            Call Me.SetDataToControl1(icmb_Code.SelectedIndex, Nothing)
        End If
    End Sub

#End Region
End Class
End Namespace
