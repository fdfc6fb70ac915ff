' Part of an invoice-entry user control that handles the surcharge unit fields, reading and
' writing totals, details and flags kept in fields shared across the class. When the office
' service qualifies and the selected entry is being set up, it warns once per entry if a surcharge
' row has no detail but its combo is enabled. A two-step button switches between editing the units
' and confirming them. Confirming first checks the inputs against master unit totals and the
' insurance value on each row, then writes the accepted values into the selected entry's detail
' objects. Other routines move focus to the first enabled amount field, classify style codes,
' recalculate surcharges and reload the whole screen.
Option Strict Off
Option Explicit On
Imports Solratra.ExceptionProcess.ExceptionManager
Imports Solratra.VisualBasic
Imports Microsoft.Win32
Imports System.IO
Imports System.Runtime.InteropServices
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.Const


Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

#Region "ロジック処理"

#Region "入力エリアコントロールのフォーカス遷移先を返す処理"

        ''' <summary>
        ''' 入力エリアコントロールのフォーカス遷移先を返す処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetFocasInputArea()
            ' Fields are tried in a fixed order: the unit field, then the insurance claimed and
            ' user amounts, the three public expense pairs, then the trading-volume versions of
            ' the same fields. The first enabled one gets focus and the method returns, so a field
            ' is reached only when every field before it is disabled. If none is enabled, focus
            ' does not move.
            If inm_IKeikakuTani.Enabled Then
                inm_IKeikakuTani.Focus()
                Return
            End If

            If inm_InsuranceAmountClaimed.Enabled Then
                inm_InsuranceAmountClaimed.Focus()
                Return
            End If
            If inm_InsuranceUserWeightedAmount.Enabled Then
                inm_InsuranceUserWeightedAmount.Focus()
                Return
            End If

            If inm_PublicExpenseAmountClaimed1.Enabled Then
                inm_PublicExpenseAmountClaimed1.Focus()
                Return
            End If
            If inm_PublicExpenseUserWeightedAmount1.Enabled Then
                inm_PublicExpenseUserWeightedAmount1.Focus()
                Return
            End If

            If inm_PublicExpenseAmountClaimed2.Enabled Then
                inm_PublicExpenseAmountClaimed2.Focus()
                Return
            End If
            If inm_PublicExpenseUserWeightedAmount2.Enabled Then
                inm_PublicExpenseUserWeightedAmount2.Focus()
                Return
            End If

            If inm_PublicExpenseAmountClaimed3.Enabled Then
                inm_PublicExpenseAmountClaimed3.Focus()
                Return
            End If
            If inm_PublicExpenseUserWeightedAmount3.Enabled Then
                inm_PublicExpenseUserWeightedAmount3.Focus()
                Return
            End If

            If inm_insuranceTradingVolumeAmountClaimed.Enabled Then
                inm_insuranceTradingVolumeAmountClaimed.Focus()
                Return
            End If
            If inm_insuranceTradingVolumeUserWeightedAmount.Enabled Then
                inm_insuranceTradingVolumeUserWeightedAmount.Focus()
                Return
            End If

            If inm_publicExpenseTradingVolumeAmountClaimed1.Enabled Then
                inm_publicExpenseTradingVolumeAmountClaimed1.Focus()
                Return
            End If
            If inm_publicExpenseTradingVolumeUserWeightedAmount1.Enabled Then
                inm_publicExpenseTradingVolumeUserWeightedAmount1.Focus()
                Return
            End If

            If inm_publicExpenseTradingVolumeAmountClaimed2.Enabled Then
                inm_publicExpenseTradingVolumeAmountClaimed2.Focus()
                Return
            End If
            If inm_publicExpenseTradingVolumeUserWeightedAmount2.Enabled Then
                inm_publicExpenseTradingVolumeUserWeightedAmount2.Focus()
                Return
            End If

            If inm_publicExpenseTradingVolumeAmountClaimed3.Enabled Then
                inm_publicExpenseTradingVolumeAmountClaimed3.Focus()
                Return
            End If
            If inm_publicExpenseTradingVolumeUserWeightedAmount3.Enabled Then
                inm_publicExpenseTradingVolumeUserWeightedAmount3.Focus()
                Return
            End If
        End Sub
#End Region

#Region "給付率区分が負担額区分かを返す関数"

        ''' <summary>
        ''' 負担額区分か(金額自動計算項目か)を返す
        ''' </summary>
        ''' <param name="style"></param>
        ''' <returns>
        ''' 金額自動計算項目(True)
        ''' それ以外(False)
        ''' </returns>
        ''' <remarks></remarks>
        Private Function IsTradingVolume(ByVal style As String) As Boolean
            ' True only for the four exact codes "05", "16", "06" and "17"; any other value gives
            ' False. The comparison is a plain string match, so a code with extra spaces or a
            ' different length does not match.
            If style = "05" Or _
               style = "16" Or _
               style = "06" _
               Or style = "17" Then
                Return True
            Else
                Return False
            End If
        End Function
#End Region

#Region "処遇改善加算の算定対象チェック"

        ''' <summary>
        ''' 処遇改善加算の算定対象チェック
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub CheckSyoguksnService()
            ' All three detail rows, the total and the basic info are read for the entry chosen in
            ' icmb_Code, so the result always refers to the entry on screen.
            Dim detailInfo1 As DetailInfo
            Dim detailInfo2 As DetailInfo
            Dim detailInfo3 As DetailInfo
            Dim totalInfo As TotalInfo
            Dim basicInfo As BasicInfo
            Dim offSvc As Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO.OfficeService

            '参照モードの場合は処理を行わない
            If currentMode = PageMode.Reference Then
                Return
            End If

            ' detailInfoList is indexed first by surcharge row (1 to 3) and then by entry. A row
            ' with no detail for this entry gives Nothing, which the check below treats as a row
            ' with no calculation target.
            basicInfo = StyleInvoice.GetBasicInfo()
            totalInfo = totalInfoList(Me.icmb_Code.SelectedIndex)
            detailInfo1 = detailInfoList(1)(Me.icmb_Code.SelectedIndex)
            detailInfo2 = detailInfoList(2)(Me.icmb_Code.SelectedIndex)
            detailInfo3 = detailInfoList(3)(Me.icmb_Code.SelectedIndex)

            ' The office service is looked up from the total's service kind code and the service
            ' year-month. This runs before the date check, so the lookup happens even for months
            ' that exit right after.
            offSvc = basicInfo.GetOffice().GetOfficeService(totalInfo.GetServiceKindCode(), basicInfo.GetServiceYmm())

            'サービス提供年月が2012年4月より前の場合は処理を行わない
            If CInt(basicInfo.GetServiceYmm) < 201204 Then
                ' The service year-month is compared as a yyyymm number. For example "201203"
                ' becomes 201203, which is below 201204, so the method ends here. "201204" goes on
                ' to the checks below.
                Exit Sub
            End If

            '初期設定中の場合、「算定対象なし」通知フラグを初期化する。
            If flgScreenInitialize(icmb_Code.SelectedIndex) Then
                ' While the selected entry is being set up, the one-shot flag list is rebuilt with
                ' one True per entry in totalInfoList. This lets every entry show the warning
                ' once. The rebuild happens on each call made while that entry's setup flag is
                ' still set.
                flgSyoguksnNothing.Clear()
                For i As Integer = 0 To totalInfoList.Count - 1
                    flgSyoguksnNothing.Add(True)
                Next
            End If

            '処遇改善区分が「2」「3」「4」「5」のいずれでもない場合
            If Not (offSvc.GetSyogukaizen() = "2" Or _
                    offSvc.GetSyogukaizen() = "3" Or _
                    offSvc.GetSyogukaizen() = "4" Or _
                    offSvc.GetSyogukaizen() = "5") Then
                ' Offices whose value is not one of "2" to "5" get no warning at all.
                Exit Sub

                '初期設定中でない場合
            ElseIf flgScreenInitialize(icmb_Code.SelectedIndex) = False Then
                ' Once the entry is past setup nothing more happens, so the warning can only
                ' appear while the selected entry is being set up.
                Exit Sub

                '算定対象なしの場合
            ElseIf (IsNothing(detailInfo1) And icmb_Kasan_m1.Enabled = True) _
                Or (IsNothing(detailInfo2) And icmb_Kasan_m2.Enabled = True) _
                Or (IsNothing(detailInfo3) And icmb_Kasan_m3.Enabled = True) Then
                ' The warning fires when any row lacks a detail while its surcharge combo is
                ' enabled. For example, detailInfo2 is Nothing and icmb_Kasan_m2 is enabled: N158
                ' is shown and this entry's flag is set to False. Later calls skip the dialog
                ' until the flags are rebuilt.
                If flgSyoguksnNothing(icmb_Code.SelectedIndex) Then
                    MessageBoxViewer.ShowDialog("N158")
                    flgSyoguksnNothing(icmb_Code.SelectedIndex) = False
                End If
            End If
        End Sub
#End Region

#Region "「単位数 補正」ボタンのイベントハンドラ"

        ''' <summary>
        ''' 「単位数 補正」ボタンのイベントハンドラ
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        ''' <remarks></remarks>
        Private Sub btn_SyGuReviseButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_SyGuReviseButton.Click
            ' CheckProcess11 chooses its action from the button caption. Focus goes to the first
            ' insurance surcharge unit field only when no exception was thrown.
            Try
                CheckProcess11(Me.icmb_Code.SelectedIndex)
                Me.inm_Hoken_KasanTani_m1.Focus()
            Catch exc As InvalidDataException
                ' A validation failure carries a message code, its parameters and the control at
                ' fault, which gets focus so the user can correct it. InvoiceException shows a
                ' warning and anything else shows an error. The specific Catch blocks must stay
                ' ahead of the one for Exception, because a Catch for the base type placed first
                ' would take every exception.
                MessageBoxViewer.ShowDialog(exc.GetCode, exc.GetParams)
                If Not exc.GetControl Is Nothing Then
                    exc.GetControl.Focus()
                End If
            Catch exc As Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.InvoiceException
                MessageBoxViewer.ShowWarningDialog(exc)
            Catch exc As Exception
                MessageBoxViewer.ShowErrorDialog(exc)
            End Try
        End Sub
#End Region

#Region "「単位数 補正」ボタンの制御関数"

        ''' <summary>
        ''' 「単位数 補正」ボタンの制御関数
        ''' </summary>
        ''' <param name="i"></param>
        ''' <remarks></remarks>
        Private Sub CheckProcess11(ByVal i As Integer)
            Dim totalInfo As TotalInfo
            totalInfo = totalInfoList(i)
            ' The exact caption "単位数 補正" selects mode 11, which opens the fields for editing. Any
            ' other caption is treated as the confirm step.
            If Me.btn_SyGuReviseButton.Text = "単位数 補正" Then

                SetControlsEnableValue(11, i)

            Else
                ' ValidateData12 throws on the first bad value, so the enable-state changes and
                ' the redisplay below run only when every check passes. The exception goes up to
                ' the click handler. The redisplay uses the combo's selected index rather than i.
                ValidateData12(i)

                SetControlsEnableValue(12, i)
                SetControlsEnableValue(0, i)
                SetDataToControl1(Me.icmb_Code.SelectedIndex)
            End If

        End Sub
#End Region

#Region "情報有りの場合のチェック"

        ''' <summary>
        ''' 情報有りの場合のチェック
        ''' </summary>
        ''' <param name="i"></param>
        ''' <remarks></remarks>
        Private Sub ValidateData12(ByVal i As Integer)
            ' The details here come from element 0 of each masterInfoList row list, not from the
            ' entry at i. So the limit being checked is the master unit count for each row.
            Dim detailInfo1 As DetailInfo
            Dim detailInfo2 As DetailInfo
            Dim detailInfo3 As DetailInfo
            Dim totalSyugaku As Long '「加算等」欄の処遇改善加算の単位数
            Dim inputTotalSyugaku As Long '入力されている処遇改善加算単位の合計単位数
            Dim enThreeDigitCommas As Boolean = True '3桁区切のカンマ
            Dim errMesParams(1) As String
            Dim totalInfo As TotalInfo
            totalInfo = CType(Me.totalInfoList(i), TotalInfo)
            'マスタ明細の取得
            detailInfo1 = masterInfoList(1)(0)
            detailInfo2 = masterInfoList(2)(0)
            detailInfo3 = masterInfoList(3)(0)

            '背景色白
            inm_Hoken_KasanTani_m1.BackColor = Color.White
            ' All twelve unit fields are first reset to white so that only the fields failing this
            ' run turn pink. Each failed check throws at once, so at most one failure is marked
            ' per run.
            inm_Hoken_KasanTani_m2.BackColor = Color.White
            inm_Hoken_KasanTani_m3.BackColor = Color.White
            inm_Kouhi1_KasanTani_m1.BackColor = Color.White
            inm_Kouhi1_KasanTani_m2.BackColor = Color.White
            inm_Kouhi1_KasanTani_m3.BackColor = Color.White
            inm_Kouhi2_KasanTani_m1.BackColor = Color.White
            inm_Kouhi2_KasanTani_m2.BackColor = Color.White
            inm_Kouhi2_KasanTani_m3.BackColor = Color.White
            inm_Kouhi3_KasanTani_m1.BackColor = Color.White
            inm_Kouhi3_KasanTani_m2.BackColor = Color.White
            inm_Kouhi3_KasanTani_m3.BackColor = Color.White

            '///////////////////////////////////////////////////////////////////////////////
            '■必須チェック
            '「加算等」欄の処遇改善加算の単位数が、入力されている処遇改善加算単位の合計単位数より小さい場合エラー
            '
            '  メッセージ：N152
            '///////////////////////////////////////////////////////////////////////////////
            '「加算等」欄の処遇改善加算の単位数
            totalSyugaku = 0
            ' The limit adds up the master units of the rows that exist. For example, rows of 120
            ' and 80 with no third row give 200.
            If Not IsNothing(detailInfo1) Then
                totalSyugaku = totalSyugaku + detailInfo1.GetServiceUnitage()
            End If
            If Not IsNothing(detailInfo2) Then
                totalSyugaku = totalSyugaku + detailInfo2.GetServiceUnitage()
            End If
            If Not IsNothing(detailInfo3) Then
                totalSyugaku = totalSyugaku + detailInfo3.GetServiceUnitage()
            End If
            '入力されている処遇改善加算単位の合計単位数
            inputTotalSyugaku = 0
            ' The insurance inputs are added up as Integers, and a field whose Value is Nothing
            ' adds nothing. For example, 150, 60 and an empty field give 210. Against a limit of
            ' 200 the check below fails.
            If Not IsNothing(inm_Hoken_KasanTani_m1.Value) Then inputTotalSyugaku = inputTotalSyugaku + CType(inm_Hoken_KasanTani_m1.Value, Integer)
            If Not IsNothing(inm_Hoken_KasanTani_m2.Value) Then inputTotalSyugaku = inputTotalSyugaku + CType(inm_Hoken_KasanTani_m2.Value, Integer)
            If Not IsNothing(inm_Hoken_KasanTani_m3.Value) Then inputTotalSyugaku = inputTotalSyugaku + CType(inm_Hoken_KasanTani_m3.Value, Integer)
            ' The sum check runs for a row only when that row has a master detail, its insurance
            ' field has text and its detail is not flagged by
            ' IsFacilityTypeSyoguksnByServiceKindCode. All three insurance fields turn pink
            ' because the error is about their total. The message gets the label text and the
            ' limit with thousand separators, for example 1200 becomes "1,200". The sum is the
            ' same for every row, so the first qualifying row decides which field gets focus.
            If Not IsNothing(detailInfo1) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) AndAlso Not detailInfo1.IsFacilityTypeSyoguksnByServiceKindCode _
                    And totalSyugaku < inputTotalSyugaku Then
                    '背景色
                    inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    'メッセージ
                    errMesParams(0) = lbl_Hoken_Kasan.Text
                    errMesParams(1) = totalSyugaku.ToString("#,##0")
                    Throw New InvalidDataException("N152", errMesParams, inm_Hoken_KasanTani_m1)
                End If

                '公費1
                If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m1.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) Then
                    ' On each row, every public expense unit must not exceed the insurance unit on
                    ' that row. The check runs only when both fields have text. For example,
                    ' insurance 100 and public expense 1 at 120 turns the public field pink and
                    ' throws N052. Public expense 1, 2 and 3 are checked in that order.
                    If CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi1_KasanTani_m1.Value, Integer) Then
                        inm_Kouhi1_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi1_KasanTani_m1)
                    End If
                End If

                '公費2
                If Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m1.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) Then
                    If CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi2_KasanTani_m1.Value, Integer) Then
                        inm_Kouhi2_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi2_KasanTani_m1)
                    End If
                End If

                '公費3
                If Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m1.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) Then
                    If CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi3_KasanTani_m1.Value, Integer) Then
                        inm_Kouhi3_KasanTani_m1.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi3_KasanTani_m1)
                    End If
                End If

            End If

            ' Row 2 follows the same rules as row 1, with focus going to the row 2 fields.
            If Not IsNothing(detailInfo2) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) AndAlso Not detailInfo2.IsFacilityTypeSyoguksnByServiceKindCode _
                    And totalSyugaku < inputTotalSyugaku Then
                    '背景色
                    inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    'メッセージ
                    errMesParams(0) = lbl_Hoken_Kasan.Text
                    errMesParams(1) = totalSyugaku.ToString("#,##0")
                    Throw New InvalidDataException("N152", errMesParams, inm_Hoken_KasanTani_m2)
                End If

                '公費1
                If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m2.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) Then
                    If CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi1_KasanTani_m2.Value, Integer) Then
                        inm_Kouhi1_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi1_KasanTani_m2)
                    End If
                End If

                '公費2
                If Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m2.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) Then
                    If CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi2_KasanTani_m2.Value, Integer) Then
                        inm_Kouhi2_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi2_KasanTani_m2)
                    End If
                End If

                '公費3
                If Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m2.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) Then
                    If CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi3_KasanTani_m2.Value, Integer) Then
                        inm_Kouhi3_KasanTani_m2.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi3_KasanTani_m2)
                    End If
                End If
            End If

            ' Row 3 follows the same rules, with focus going to the row 3 fields.
            If Not IsNothing(detailInfo3) Then
                If Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) AndAlso Not detailInfo3.IsFacilityTypeSyoguksnByServiceKindCode _
                    And totalSyugaku < inputTotalSyugaku Then
                    '背景色
                    inm_Hoken_KasanTani_m1.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m2.BackColor = Color.Pink
                    inm_Hoken_KasanTani_m3.BackColor = Color.Pink
                    'メッセージ
                    errMesParams(0) = lbl_Hoken_Kasan.Text
                    errMesParams(1) = totalSyugaku.ToString("#,##0")
                    Throw New InvalidDataException("N152", errMesParams, inm_Hoken_KasanTani_m3)
                End If

                '公費1
                If Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m3.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) Then
                    If CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi1_KasanTani_m3.Value, Integer) Then
                        inm_Kouhi1_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi1_KasanTani_m3)
                    End If
                End If

                '公費2
                If Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m3.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) Then
                    If CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi2_KasanTani_m3.Value, Integer) Then
                        inm_Kouhi2_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi2_KasanTani_m3)
                    End If
                End If

                '公費3
                If Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m3.Text) AndAlso Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) Then
                    If CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi3_KasanTani_m3.Value, Integer) Then
                        inm_Kouhi3_KasanTani_m3.BackColor = Color.Pink
                        Throw New InvalidDataException("N052", inm_Kouhi3_KasanTani_m3)
                    End If
                End If
            End If

            'TOへセット
            SetInputSyoguDataToTO1(i)
            'チェック
            CheckPublicExpenseCombination()
        End Sub
#End Region

#Region "入力データのセット"

        ''' <summary>
        ''' 入力データのセット
        ''' </summary>
        ''' <param name="i"></param>
        ''' <remarks></remarks>
        Private Sub SetInputSyoguDataToTO1(ByVal i As Integer)
            ' The values are written into the detail objects of entry i in detailInfoList, while
            ' ValidateData12 read its limits from masterInfoList. This must run only after
            ' validation passes so that rejected input is never stored.
            Dim detailInfo1 As DetailInfo
            Dim detailInfo2 As DetailInfo
            Dim detailInfo3 As DetailInfo
            Dim totalInfo As TotalInfo

            '明細情報の取得
            totalInfo = Me.totalInfoList(i)
            ' A row with no detail for this entry is skipped. For rows that exist, an empty field
            ' stores 0 and otherwise the control's Value is stored, converted implicitly because
            ' Option Strict is Off. The second argument of SetPublicExpenseServiceUnitage selects
            ' public expense slot 1, 2 or 3.
            detailInfo1 = Me.detailInfoList(1)(i)
            detailInfo2 = Me.detailInfoList(2)(i)
            detailInfo3 = Me.detailInfoList(3)(i)

            If Not IsNothing(detailInfo1) Then
                '入力された基本の場合
                If String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text) Then
                    '入力なしの場合
                    detailInfo1.SetServiceUnitage(0)
                Else
                    '入力ありの場合
                    detailInfo1.SetServiceUnitage(inm_Hoken_KasanTani_m1.Value)
                End If

                '入力された公費1の場合
                If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m1.Text) Then
                    '入力なしの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(0, 1)
                Else
                    '入力ありの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(inm_Kouhi1_KasanTani_m1.Value, 1)
                End If

                '入力された公費2の場合
                If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m1.Text) Then
                    '入力なしの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(0, 2)
                Else
                    '入力ありの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(inm_Kouhi2_KasanTani_m1.Value, 2)
                End If

                '入力された公費3の場合
                If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m1.Text) Then
                    '入力なしの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(0, 3)
                Else
                    '入力ありの場合
                    detailInfo1.SetPublicExpenseServiceUnitage(inm_Kouhi3_KasanTani_m1.Value, 3)
                End If
            End If

            ' Row 2 is written the same way from the m2 fields.
            If Not IsNothing(detailInfo2) Then
                '入力された基本の場合
                If String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text) Then
                    '入力なしの場合
                    detailInfo2.SetServiceUnitage(0)
                Else
                    '入力ありの場合
                    detailInfo2.SetServiceUnitage(inm_Hoken_KasanTani_m2.Value)
                End If

                '入力された公費1の場合
                If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m2.Text) Then
                    '入力なしの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(0, 1)
                Else
                    '入力ありの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(inm_Kouhi1_KasanTani_m2.Value, 1)
                End If

                '入力された公費2の場合
                If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m2.Text) Then
                    '入力なしの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(0, 2)
                Else
                    '入力ありの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(inm_Kouhi2_KasanTani_m2.Value, 2)
                End If

                '入力された公費3の場合
                If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m2.Text) Then
                    '入力なしの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(0, 3)
                Else
                    '入力ありの場合
                    detailInfo2.SetPublicExpenseServiceUnitage(inm_Kouhi3_KasanTani_m2.Value, 3)
                End If
            End If

            ' Row 3 is written the same way from the m3 fields.
            If Not IsNothing(detailInfo3) Then
                '入力された基本の場合
                If String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text) Then
                    '入力なしの場合
                    detailInfo3.SetServiceUnitage(0)
                Else
                    '入力ありの場合
                    detailInfo3.SetServiceUnitage(inm_Hoken_KasanTani_m3.Value)
                End If

                '入力された公費1の場合
                If String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m3.Text) Then
                    '入力なしの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(0, 1)
                Else
                    '入力ありの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(inm_Kouhi1_KasanTani_m3.Value, 1)
                End If

                '入力された公費2の場合
                If String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m3.Text) Then
                    '入力なしの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(0, 2)
                Else
                    '入力ありの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(inm_Kouhi2_KasanTani_m3.Value, 2)
                End If

                '入力された公費3の場合
                If String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m3.Text) Then
                    '入力なしの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(0, 3)
                Else
                    '入力ありの場合
                    detailInfo3.SetPublicExpenseServiceUnitage(inm_Kouhi3_KasanTani_m3.Value, 3)
                End If
            End If
        End Sub
#End Region

        ''------------------------------------------------------------
        ''<summary>
        ''処遇改善加算の計算を行います
        ''</summary>
        ''<remarks>
        ''</remarks>
        ''------------------------------------------------------------
        Private Sub TradingVolumeForSyoguksn()
            ' The cast to OptionStyleInvoice sits inside the Try, so a failed cast is swallowed
            ' just like a failure in CalcSyoguksn. The detail lists are then reloaded whether or
            ' not the calculation ran.
            Dim index As Integer '現在表示中の画面のインデックス
            Dim invoice As OptionStyleInvoice
            Dim ex As Exception

            Try
                invoice = CType(Me.StyleInvoice, OptionStyleInvoice)

                '処遇改善加算の計算
                invoice.CalcSyoguksn(Me.totalInfoList)
            Catch ex
                '例外が発生した場合は、そのまま後続の処理を続ける
            End Try

            '処遇改善加算の明細を取得する。
            detailInfoList(1) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(1)
            ' Each of the three row lists is replaced with a fresh list from StyleInvoice, which
            ' drops any references to the old detail objects.
            detailInfoList(2) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(2)
            detailInfoList(3) = Me.StyleInvoice.GetDetailInfoListForSyoguksn(3)
            index = icmb_Code.SelectedIndex

            ' TurningExpenseCombination is applied only to the three details of the entry shown on
            ' screen. Other entries' details are reloaded but not adjusted here.
            TurningExpenseCombination(CType(detailInfoList(1)(index), DetailInfo))
            TurningExpenseCombination(CType(detailInfoList(2)(index), DetailInfo))
            TurningExpenseCombination(CType(detailInfoList(3)(index), DetailInfo))
        End Sub
#End Region

#Region "画面全体の再表示処理"

        ''' <summary>
        ''' 画面全体の再表示処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ScreenRefresh()
            ' Any mode other than reference is reset to Open before SetData reloads everything
            ' from StyleInvoice with maxPage, so no editing mode carries over the refresh.
            ' Reference mode stays as it is.
            If currentMode <> PageMode.Reference Then
                currentMode = PageMode.Open
            End If
            SetData(StyleInvoice, maxPage)
        End Sub
#End Region

    End Class
End Namespace
