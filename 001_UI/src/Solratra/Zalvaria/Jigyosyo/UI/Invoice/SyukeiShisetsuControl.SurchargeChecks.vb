' Copies trading-volume and public-expense amounts from the screen into the selected row's
' TotalInfo, moves focus to the first enabled amount field, and runs the surcharge checks and the
' unit-count revise flow. The row being worked on is the combo's SelectedIndex, which indexes
' totalInfoList and the per-slot detailInfoList, while masterInfoList slots 1 to 3 are read at
' element 0. The revise button works as a two-step toggle keyed on its caption. On the second
' step, ValidateData12 must finish without throwing before the enable-state changes, recalculation
' and redisplay run. The surcharge warning uses the parallel lists flgScreenInitialize and
' flgSyoguksnNothing, both indexed by row.
Imports Solratra.Zalvaria.Jigyosyo.UI.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Sender.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Common
Imports Solratra.Zalvaria.Jigyosyo.Business.Receiver.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Common.DA
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.Insurance.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.User.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "メンバー宣言"

#End Region

#Region "コントロール"

#End Region

#Region "画面独自項目"

    '項目説明
    ' TO=BusinessObject Controls

#Region "取引明細情報関連項目"

    '保険請求額　=> totalInfo.StyleInvoiceの属性
    Private Sub SetInputDataToTO2(ByVal i As Integer)

        '取引明細情報を取得および作成(単位の有，無に依存しない)
        If Me.inm_insuranceTradingVolumeAmountClaimed.Enabled Then
            ' Fields that are disabled are skipped, so TotalInfo keeps whatever it already held
            ' for them. Empty text is stored as Nothing, not zero. IIf evaluates both of its
            ' arguments, so Value is read even when Text is empty. The result is typed Object.
            DirectCast(totalInfoList(i), TotalInfo).SetInsuranceTradingVolumeAmountClaimed(IIf(Me.inm_insuranceTradingVolumeAmountClaimed.Text = "", Nothing, Me.inm_insuranceTradingVolumeAmountClaimed.Value))
        End If

        '利用者負担額　=> totalInfo.StyleInvoiceの属性
        If Me.inm_insuranceTradingVolumeUserWeightedAmount.Enabled Then
            ' This follows the same rule as the claimed amount above: only an enabled field
            ' writes, and an empty field writes Nothing.
            DirectCast(totalInfoList(i), TotalInfo).SetInsuranceTradingVolumeUserWeightedAmount(IIf(Me.inm_insuranceTradingVolumeUserWeightedAmount.Text = "", Nothing, Me.inm_insuranceTradingVolumeUserWeightedAmount.Value))
        End If

#Region "公費請求額・利用者負担額"

        '公費請求額01　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeAmountClaimed1.Enabled Then
            ' The final argument picks the public-expense slot. Here it is 1, and the blocks below
            ' pass 2 and 3 for the second and third public-expense field pairs.
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed1.Value), 1)
        End If
        '利用者負担額01　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled Then
            ' This is the user-weighted amount for public-expense slot 1. An empty field stores
            ' Nothing, just as the claimed amount does.
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Value), 1)
        End If
        '公費請求額02　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeAmountClaimed2.Enabled Then
            ' This is slot 2 of the public-expense claimed amount. Each slot is written on its
            ' own, so an enabled slot 2 field is stored even when slot 1 is disabled.
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed2.Value), 2)
        End If
        '利用者負担額02　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled Then
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Value), 2)
        End If
        '公費請求額03　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeAmountClaimed3.Enabled Then
            ' This is slot 3. These six public-expense calls and the two insurance calls are the
            ' only values this method writes into the row.
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeAmountClaimed(IIf(Me.inm_publicExpenseTradingVolumeAmountClaimed3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeAmountClaimed3.Value), 3)
        End If
        '利用者負担額03　=> totalInfo.TotalPublicExpense.PublicExpenseの属性
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled Then
            DirectCast(totalInfoList(i), TotalInfo).SetPublicExpenseTradingVolumeUserWeightedAmount(IIf(Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Text = "", Nothing, Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Value), 3)
        End If

#End Region

    End Sub

#End Region

#End Region

#Region "フォーカス設定"

    ''' <summary>
    ''' 各コントロールへのフォーカス設定
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetFocasInputArea()

        '請求項目　保険
        If Me.inm_InsuranceAmountClaimed.Enabled Then
            ' Focus goes to the first enabled field in a fixed order: the insurance pair, then
            ' public-expense pairs 1 to 3, and then the same sequence for the trading-volume
            ' fields. Each Exit Sub stops at the first match. If no field is enabled, focus stays
            ' where it was.
            Me.inm_InsuranceAmountClaimed.Focus()
            Exit Sub
        End If
        If Me.inm_InsuranceUserWeightedAmount.Enabled Then
            Me.inm_InsuranceUserWeightedAmount.Focus()
            Exit Sub
        End If

        '請求項目　公費１
        If Me.inm_PublicExpenseAmountClaimed1.Enabled Then
            Me.inm_PublicExpenseAmountClaimed1.Focus()
            Exit Sub
        End If
        If Me.inm_PublicExpenseUserWeightedAmount1.Enabled Then
            Me.inm_PublicExpenseUserWeightedAmount1.Focus()
            Exit Sub
        End If

        '請求項目　公費２
        If Me.inm_PublicExpenseAmountClaimed2.Enabled Then
            Me.inm_PublicExpenseAmountClaimed2.Focus()
            Exit Sub
        End If
        If Me.inm_PublicExpenseUserWeightedAmount2.Enabled Then
            Me.inm_PublicExpenseUserWeightedAmount2.Focus()
            Exit Sub
        End If

        '請求項目　公費３
        If Me.inm_PublicExpenseAmountClaimed3.Enabled Then
            Me.inm_PublicExpenseAmountClaimed3.Focus()
            Exit Sub
        End If
        If Me.inm_PublicExpenseUserWeightedAmount3.Enabled Then
            Me.inm_PublicExpenseUserWeightedAmount3.Focus()
            Exit Sub
        End If

        '取扱数量　保険
        If Me.inm_insuranceTradingVolumeAmountClaimed.Enabled Then
            ' Trading-volume fields are only reached when every billing-item field above them is
            ' disabled.
            Me.inm_insuranceTradingVolumeAmountClaimed.Focus()
            Exit Sub
        End If
        If Me.inm_insuranceTradingVolumeUserWeightedAmount.Enabled Then
            Me.inm_insuranceTradingVolumeUserWeightedAmount.Focus()
            Exit Sub
        End If

        '取扱数量　公費１
        If Me.inm_publicExpenseTradingVolumeAmountClaimed1.Enabled Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed1.Focus()
            Exit Sub
        End If
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount1.Focus()
            Exit Sub
        End If

        '取扱数量　公費２
        If Me.inm_publicExpenseTradingVolumeAmountClaimed2.Enabled Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed2.Focus()
            Exit Sub
        End If
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount2.Focus()
            Exit Sub
        End If

        '取扱数量　公費３
        If Me.inm_publicExpenseTradingVolumeAmountClaimed3.Enabled Then
            Me.inm_publicExpenseTradingVolumeAmountClaimed3.Focus()
            Exit Sub
        End If
        If Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled Then
            Me.inm_publicExpenseTradingVolumeUserWeightedAmount3.Focus()
            Exit Sub
        End If

    End Sub

#End Region

#Region "画面項目の入力可否設定"

    ''' <summary>
    ''' スタイルが取扱数量かチェック
    ''' </summary>
    ''' <param name="style"></param>
    ''' <returns></returns>
    ''' <remarks>障害給付費(09)、又は重度包括支援サービス(10)なら、TRUE</remarks>
    Private Function IsTradingVolume(ByVal style As String) As Boolean
        ' The match is an exact string comparison. For example, "09" or "10" returns True, while
        ' "9", " 09" or Nothing returns False.
        If style = "09" Or style = "10" Then
            Return True
        End If
        Return False
    End Function

#End Region

#Region "「障害個別支援特別加算」対象者かどうかのチェック処理"

    ''' <summary>
    '''  サービス提供年月が201204以降の事業所の事業所指定(サービス)情報を取得し、加算項目(Kasan_m1〜m3)にデータがない場合
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub CheckSyoguksnService()

        ' In reference mode the method returns before any lookup, so no warning dialog can appear.
        If Me.currentMode = PageMode.Reference Then
            Exit Sub
        End If

        '基本情報を取得
        Dim bsinfo As BasicInfo
        ' The basic info supplies both the office and the service year-month used below.
        bsinfo = StyleInvoice.GetBasicInfo()

        Dim totalInfo As TotalInfo
        Dim detailInfo1, detailInfo2, detailInfo3 As DetailInfo
        Dim officeService As OfficeService

        ' All three detail slots and the total are taken for the row currently selected in the
        ' combo. A detail slot that holds Nothing means that surcharge slot has no detail row.
        totalInfo = DirectCast(totalInfoList(Me.icmb_Code.SelectedIndex), TotalInfo)

        detailInfo1 = DirectCast(detailInfoList(1)(Me.icmb_Code.SelectedIndex), DetailInfo)
        detailInfo2 = DirectCast(detailInfoList(2)(Me.icmb_Code.SelectedIndex), DetailInfo)
        detailInfo3 = DirectCast(detailInfoList(3)(Me.icmb_Code.SelectedIndex), DetailInfo)

        '指定サービス=>取得
        officeService = bsinfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), bsinfo.GetServiceYmm())

        ' The year-month is compared as an integer in yyyymm form. For example, "201203" gives
        ' 201203 < 201204 and exits, while "201204" continues. The office service lookup above has
        ' already run by this point, even for earlier months.
        If CInt(bsinfo.GetServiceYmm()) < 201204 Then
            Exit Sub
        End If

        ' While the selected row is in its initial-display state, flgSyoguksnNothing is rebuilt
        ' with one True per entry in totalInfoList. This re-arms the flag for every row, not only
        ' the current one.
        If CBool(flgScreenInitialize(Me.icmb_Code.SelectedIndex)) Then
            flgSyoguksnNothing.Clear()
            Dim index As Integer
            For index = 0 To totalInfoList.Count - 1 Step 1
                flgSyoguksnNothing.Add(True)
            Next
        End If

        '処遇改善区分が2〜5の場合
        If officeService.GetSyogukaizen() = "2" Or officeService.GetSyogukaizen() = "3" Or
           officeService.GetSyogukaizen() = "4" Or officeService.GetSyogukaizen() = "5" Then

            '初期起動時
            If CBool(flgScreenInitialize(Me.icmb_Code.SelectedIndex)) Then
                ' The warning needs all of these: a category of "2" to "5", the row initializing,
                ' at least one slot whose combo is enabled but whose detail is Nothing, and the
                ' row's flag still True. For example, if slot 2 has no detail and icmb_Kasan_m2 is
                ' enabled, N158 is shown. Plain And and Or evaluate every operand.
                If ((IsNothing(detailInfo1) And Me.icmb_Kasan_m1.Enabled = True) Or
                    (IsNothing(detailInfo2) And Me.icmb_Kasan_m2.Enabled = True) Or
                    (IsNothing(detailInfo3) And Me.icmb_Kasan_m3.Enabled = True)) And
                    CBool(flgSyoguksnNothing(Me.icmb_Code.SelectedIndex)) Then
                    MessageBoxViewer.ShowDialog("N158")
                    ' The row's flag is cleared after the dialog. The rebuild above sets it back
                    ' to True on any later call where this row's initialize flag is set.
                    flgSyoguksnNothing(Me.icmb_Code.SelectedIndex) = False
                End If
            End If

        End If
    End Sub

#End Region

    ''' <summary>
    ''' 単位数 補正ボタン
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub btn_SyGuReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SyGuReviseButton.Click
        ' Focus moves to the first insurance unit field only when CheckProcess11 returns normally.
        ' Catch clauses are tried from top to bottom, so the first matching exception type decides
        ' which dialog is shown.
        Try
            '計算処理実行
            CheckProcess11(Me.icmb_Code.SelectedIndex)
            '単位数　のフォーカス設定
            inm_Hoken_KasanTani_m1.Focus()
        Catch ex As InvalidDataException
            ' The exception carries a message code, its parameters, and optionally the control to
            ' focus, which ValidateData12 sets to the offending field.
            MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
            If ex.GetControl() IsNot Nothing Then
                ex.GetControl().Focus()
            End If
        Catch ex As InvoiceException
            MessageBoxViewer.ShowWarningDialog(ex)
        Catch ex As Exception
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The button caption selects the step. An exact match on "単位数 補正", including its space,
    ''' applies mode 11 only. Any other caption validates, then applies modes 12 and 1, recalculates
    ''' and redisplays. If ValidateData12 throws, none of the later steps run.
    ''' </summary>
    Private Sub CheckProcess11(ByVal i As Integer)
        'チェックして良ければ値を取得
        If Me.btn_SyGuReviseButton.Text = "単位数 補正" Then
            SetControlsEnableValue(11, i)
        Else
            'バリデートチェック
            ValidateData12(i)
            SetControlsEnableValue(12, i)
            SetControlsEnableValue(1, i)
            CalcTotalInfo(i)
            ' Redisplay uses the combo's current SelectedIndex rather than the parameter i.
            SetDataToControl2(Me.icmb_Code.SelectedIndex)
        End If
    End Sub

    ''' <summary>
    ''' 相関チェック〜エラー表示
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ValidateData12(ByVal i As Integer)

        ' The checks run in order, and the first failure throws. Insurance units are checked
        ' against billable units (N152), then each public-expense unit is checked against the
        ' insurance unit of the same slot (N052). Slot 1 is checked fully before slot 2, and slot
        ' 2 before slot 3. Data is stored only when no check throws.
        Dim syoguDetail1 As DetailInfo
        Dim syoguDetail2 As DetailInfo
        Dim syoguDetail3 As DetailInfo
        Dim BillableTensuTotal As Long = 0
        Dim ErrorCheckSensyu As Boolean = True
        ' This array has two elements, upper bound 1: the surcharge label text and the formatted
        ' billable total, used by N152.
        Dim ErrorParams As String() = New String(1) {}

        Dim tInfo As TotalInfo = DirectCast(totalInfoList(i), TotalInfo)
        ' Master details always come from element 0 of each slot, whatever the value of i. The
        ' parameter i only selects the TotalInfo and the target row for storing.
        syoguDetail1 = DirectCast(masterInfoList(1)(0), DetailInfo)
        syoguDetail2 = DirectCast(masterInfoList(2)(0), DetailInfo)
        syoguDetail3 = DirectCast(masterInfoList(3)(0), DetailInfo)

        '背景色を白に戻す
        Me.inm_Hoken_KasanTani_m1.BackColor = Color.White
        ' Together with the line above, this clears any pink left by an earlier failed run, so
        ' only the current failure stays highlighted.
        Me.inm_Hoken_KasanTani_m2.BackColor = Color.White
        Me.inm_Hoken_KasanTani_m3.BackColor = Color.White
        Me.inm_Kouhi1_KasanTani_m1.BackColor = Color.White
        Me.inm_Kouhi1_KasanTani_m2.BackColor = Color.White
        Me.inm_Kouhi1_KasanTani_m3.BackColor = Color.White
        Me.inm_Kouhi2_KasanTani_m1.BackColor = Color.White
        Me.inm_Kouhi2_KasanTani_m2.BackColor = Color.White
        Me.inm_Kouhi2_KasanTani_m3.BackColor = Color.White
        Me.inm_Kouhi3_KasanTani_m1.BackColor = Color.White
        Me.inm_Kouhi3_KasanTani_m2.BackColor = Color.White
        Me.inm_Kouhi3_KasanTani_m3.BackColor = Color.White

#Region "対象限度額より保険請求額が高い場合エラー"  '事業所明細の請求単位数を合計し、保険請求額と比較する。

        If Not IsNothing(syoguDetail1) Then
            ' Missing master slots add nothing. For example, unitages of 300 and 150 with slot 3
            ' absent give BillableTensuTotal = 450.
            BillableTensuTotal = BillableTensuTotal + syoguDetail1.GetServiceUnitage()
        End If

        If Not IsNothing(syoguDetail2) Then
            BillableTensuTotal = BillableTensuTotal + syoguDetail2.GetServiceUnitage()
        End If

        If Not IsNothing(syoguDetail3) Then
            BillableTensuTotal = BillableTensuTotal + syoguDetail3.GetServiceUnitage()
        End If

        '対象額保険

        Dim TotalGetDutyardimit As Long = 0
        ' Empty inputs have a Value of Nothing and are skipped. Others are converted with CInt.
        ' For example, inputs of 200, 300 and empty give 500.
        If IsNothing(Me.inm_Hoken_KasanTani_m1.Value) = False Then
            TotalGetDutyardimit = TotalGetDutyardimit + CInt(Me.inm_Hoken_KasanTani_m1.Value)
        End If
        If IsNothing(Me.inm_Hoken_KasanTani_m2.Value) = False Then
            TotalGetDutyardimit = TotalGetDutyardimit + CInt(Me.inm_Hoken_KasanTani_m2.Value)
        End If
        If IsNothing(Me.inm_Hoken_KasanTani_m3.Value) = False Then
            TotalGetDutyardimit = TotalGetDutyardimit + CInt(Me.inm_Hoken_KasanTani_m3.Value)
        End If

#End Region

        If Not IsNothing(syoguDetail1) Then
            '介護保険請求額と請求単位数を比較する
            If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m1.Text) = False Then
                ' Both sides of And are evaluated. The comparison uses the totals across all three
                ' slots, not this slot's own value. With the earlier examples, 450 < 500 fails
                ' with N152, and the message shows "450" (the format "#,##0" turns 1234 into
                ' "1,234"). Facility-type details skip this check.
                If syoguDetail1.IsFacilityTypeSyoguksnByServiceKindCode() = False _
                   And BillableTensuTotal < TotalGetDutyardimit Then
                    ErrorCheckSensyu = False
                    ' On an N152 failure all three insurance fields are turned pink, because the
                    ' compared total is their sum.
                    Me.inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    ErrorParams(0) = Me.lbl_Hoken_Kasan.Text
                    ErrorParams(1) = BillableTensuTotal.ToString("#,##0")
                    Throw New InvalidDataException("N152", ErrorParams, Me.inm_Hoken_KasanTani_m1)
                End If
            End If

            '公費請求額が高い場合
            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi1_KasanTani_m1.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m1.Text) = False Then
                    ' The empty Then branch means the check passes. Insurance must be at least the
                    ' public-expense value of the same slot, and equal values pass. For example,
                    ' insurance 300 with public-expense 350 throws N052 and focuses that
                    ' public-expense field. The check only runs when both texts are non-empty.
                    If CInt(Me.inm_Hoken_KasanTani_m1.Value) >= CInt(Me.inm_Kouhi1_KasanTani_m1.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi1_KasanTani_m1)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi2_KasanTani_m1.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m1.Text) = False Then
                    ' This is the same rule for public-expense 2 against slot 1 insurance. Each
                    ' public-expense column is compared with insurance on its own, never with the
                    ' other public-expense values.
                    If CInt(Me.inm_Hoken_KasanTani_m1.Value) >= CInt(Me.inm_Kouhi2_KasanTani_m1.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi2_KasanTani_m1)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi3_KasanTani_m1.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m1.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m1.Value) >= CInt(Me.inm_Kouhi3_KasanTani_m1.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi3_KasanTani_m1)
                    End If
                End If
            End If
        End If

        ' Slot 2 is reached only if every slot 1 check passed. Its N152 check reuses the same two
        ' totals, so it differs from slot 1 only in its facility-type flag, its own text check and
        ' the focused field.
        If Not IsNothing(syoguDetail2) Then
            '介護保険請求額と請求単位数を比較する
            If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m2.Text) = False Then
                If syoguDetail2.IsFacilityTypeSyoguksnByServiceKindCode() = False _
                   And BillableTensuTotal < TotalGetDutyardimit Then
                    ErrorCheckSensyu = False
                    Me.inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    ErrorParams(0) = Me.lbl_Hoken_Kasan.Text
                    ErrorParams(1) = BillableTensuTotal.ToString("#,##0")
                    Throw New InvalidDataException("N152", ErrorParams, Me.inm_Hoken_KasanTani_m2)
                End If
            End If

            '公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi1_KasanTani_m2.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m2.Text) = False Then
                    ' This compares public-expense 1 for slot 2 with slot 2 insurance, following
                    ' the same rule as slot 1.
                    If CInt(Me.inm_Hoken_KasanTani_m2.Value) >= CInt(Me.inm_Kouhi1_KasanTani_m2.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi1_KasanTani_m2)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi2_KasanTani_m2.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m2.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m2.Value) >= CInt(Me.inm_Kouhi2_KasanTani_m2.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi2_KasanTani_m2)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi3_KasanTani_m2.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m2.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m2.Value) >= CInt(Me.inm_Kouhi3_KasanTani_m2.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi3_KasanTani_m2)
                    End If
                End If
            End If
        End If

        ' Slot 3 repeats the slot 2 checks using the m3 fields and is reached only if both earlier
        ' slots passed.
        If Not IsNothing(syoguDetail3) Then
            '介護保険請求額と請求単位数を比較する
            If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m3.Text) = False Then
                If syoguDetail3.IsFacilityTypeSyoguksnByServiceKindCode() = False _
                   And BillableTensuTotal < TotalGetDutyardimit Then
                    ErrorCheckSensyu = False
                    Me.inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    Me.inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    ErrorParams(0) = Me.lbl_Hoken_Kasan.Text
                    ErrorParams(1) = BillableTensuTotal.ToString("#,##0")
                    Throw New InvalidDataException("N152", ErrorParams, Me.inm_Hoken_KasanTani_m3)
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi1_KasanTani_m3.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m3.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m3.Value) >= CInt(Me.inm_Kouhi1_KasanTani_m3.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi1_KasanTani_m3)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi2_KasanTani_m3.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m3.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m3.Value) >= CInt(Me.inm_Kouhi2_KasanTani_m3.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi2_KasanTani_m3)
                    End If
                End If
            End If

            '介護保険請求額と公費請求額を比較する
            If String.IsNullOrEmpty(Me.inm_Kouhi3_KasanTani_m3.Text) = False Then
                If String.IsNullOrEmpty(Me.inm_Hoken_KasanTani_m3.Text) = False Then
                    If CInt(Me.inm_Hoken_KasanTani_m3.Value) >= CInt(Me.inm_Kouhi3_KasanTani_m3.Value) Then
                    Else
                        ErrorCheckSensyu = False
                        Me.inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", Me.inm_Kouhi3_KasanTani_m3)
                    End If
                End If
            End If
        End If

        ' Storing happens only after every check above has passed. The public-expense combination
        ' check then runs after the data has been stored.
        SetInputSyoguDataToTO1(i)

        CheckPublicExpenseCombination()

    End Sub

End Class
End Namespace
