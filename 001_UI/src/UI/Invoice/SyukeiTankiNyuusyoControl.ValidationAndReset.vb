' Checks and reset logic for the short-term stay totals screen of an invoice. Three validators
' compare additive-unit inputs for months one to three, once for each of three input groups: the
' regular additive units, the "Tkt" units and the "BaseUp" units. Each validator throws
' InvalidDataException when a public-expense value exceeds the insurance value in the same row.
' The reset button restores the selected service kind's total from StyleInvoice and rebuilds
' tableProcessTotal. It then calls SetReSetControl and a fixed chain of display and enable
' setters, ending with SetLabelColor and the screen-switch buttons. SetReSetControl reads
' tableProcessTotal, so the table must be rebuilt before it runs.
Option Strict On
Option Explicit On
Option Infer Off

Imports Common.Extensions
Imports Common.Const.ServiceKind
Imports Business.Invoice.TO
Imports Business.Invoice.DAO
Imports Common.Const
Imports Common.Util.ConvertUtil
Imports Controller.Invoice
Imports Business.ControlMaster.TO
Imports Business.Invoice
Imports ServiceAdditionUnitTO = Business.ControlMaster.TO.ServiceAdditionUnitTO
Imports Common.Util

Namespace UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        ''' <summary>
        ''' データ検証(13)：短期入所費-短期入所
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateTktData13()

            ' Takes the first entry of slots 1, 2 and 3 of tktMasterInfoList as the month-one to
            ' month-three masters; a month is checked only when its master is not Nothing.
            Dim m1TKT As DetailInfo = DirectCast(tktMasterInfoList(1)(0), DetailInfo)
            Dim m2TKT As DetailInfo = DirectCast(tktMasterInfoList(2)(0), DetailInfo)
            Dim m3TKT As DetailInfo = DirectCast(tktMasterInfoList(3)(0), DetailInfo)

            '（介護保険）
            If (Not IsNothing(m1TKT)) Then
                ' An empty insurance field skips all three public-expense checks for that month,
                ' so a blank insurance value never raises an error.
                If (Not String.IsNullOrEmpty(inm_Hoken_TktKasanTani_m1.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_TktKasanTani_m1.Text)) Then
                        ' The insurance value must be at least the public-expense value, and
                        ' equality passes: insurance 500 with public expense 1 of 600 throws
                        ' WK0061, while 500 against 500 does not. An empty public-expense field is
                        ' not compared.
                        If (CType(inm_Hoken_TktKasanTani_m1.Value, Integer) < CType(inm_Kouhi1_TktKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_TktKasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m1.Value, Integer) < CType(inm_Kouhi2_TktKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_TktKasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m1.Value, Integer) < CType(inm_Kouhi3_TktKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                End If
            End If


            '（介護保険）
            If (Not IsNothing(m2TKT)) Then
                ' Month two repeats the month-one rules on the _m2 fields. The first failing
                ' comparison throws at once, so later months are not examined after an error.
                If (Not String.IsNullOrEmpty(inm_Hoken_TktKasanTani_m2.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_TktKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m2.Value, Integer) < CType(inm_Kouhi1_TktKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_TktKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m2.Value, Integer) < CType(inm_Kouhi2_TktKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_TktKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m2.Value, Integer) < CType(inm_Kouhi3_TktKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                End If
            End If


            '（介護保険）
            If (Not IsNothing(m3TKT)) Then
                ' Month three applies the same rules to the _m3 fields and is reached only when
                ' months one and two raised nothing.
                If (Not String.IsNullOrEmpty(inm_Hoken_TktKasanTani_m3.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_TktKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m3.Value, Integer) < CType(inm_Kouhi1_TktKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_TktKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m3.Value, Integer) < CType(inm_Kouhi2_TktKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_TktKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_TktKasanTani_m3.Value, Integer) < CType(inm_Kouhi3_TktKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0061")
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' データ検証(13)：短期入所費-短期入所
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateBaseUpData13()

            ' Same structure as ValidateTktData13, but the masters come from baseUpDetailInfoList,
            ' the fields are the BaseKasanTani inputs, and every failure uses message code WK0085.
            Dim m1BaseUp As DetailInfo = DirectCast(baseUpDetailInfoList(1)(0), DetailInfo)
            Dim m2BaseUp As DetailInfo = DirectCast(baseUpDetailInfoList(2)(0), DetailInfo)
            Dim m3BaseUp As DetailInfo = DirectCast(baseUpDetailInfoList(3)(0), DetailInfo)

            '（介護保険）
            If (Not IsNothing(m1BaseUp)) Then
                ' As in the other validators, the month is skipped when its insurance field is
                ' blank, whatever the public-expense fields hold.
                If (Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m1.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m1.Text)) Then
                        ' Throws when insurance is strictly less than public expense 1; for
                        ' example, 300 against 250 passes and 300 against 301 fails with WK0085.
                        If (CType(inm_Hoken_BaseKasanTani_m1.Value, Integer) < CType(inm_Kouhi1_BaseKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m1.Value, Integer) < CType(inm_Kouhi2_BaseKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m1.Value, Integer) < CType(inm_Kouhi3_BaseKasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                End If
            End If

            '（介護保険）
            If (Not IsNothing(m2BaseUp)) Then
                ' Month two of the BaseUp group: the same three comparisons on the _m2 fields.
                If (Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m2.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m2.Value, Integer) < CType(inm_Kouhi1_BaseKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m2.Value, Integer) < CType(inm_Kouhi2_BaseKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m2.Value, Integer) < CType(inm_Kouhi3_BaseKasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                End If
            End If


            '（介護保険）
            If (Not IsNothing(m3BaseUp)) Then
                ' Month three of the BaseUp group: the same three comparisons on the _m3 fields.
                If (Not String.IsNullOrEmpty(inm_Hoken_BaseKasanTani_m3.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_BaseKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m3.Value, Integer) < CType(inm_Kouhi1_BaseKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_BaseKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m3.Value, Integer) < CType(inm_Kouhi2_BaseKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_BaseKasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_BaseKasanTani_m3.Value, Integer) < CType(inm_Kouhi3_BaseKasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WK0085")
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' データ検証(13)：短期入所費-短期入所
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ValidateData13()

            ' Checks the regular additive-unit inputs against masterInfoList slots 1 to 3, using
            ' message code WKN183. The three validators differ only in their master list, their
            ' field group and their message code.
            Dim m1 As DetailInfo = DirectCast(masterInfoList(1)(0), DetailInfo)
            Dim m2 As DetailInfo = DirectCast(masterInfoList(2)(0), DetailInfo)
            Dim m3 As DetailInfo = DirectCast(masterInfoList(3)(0), DetailInfo)

            '（介護保険）
            If (Not IsNothing(m1)) Then
                ' A non-empty Text gates the comparison; the values themselves are then read
                ' through Value and converted with CType to Integer.
                If (Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m1.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m1.Text)) Then
                        ' Each of the three public-expense columns is compared against the same
                        ' insurance value, so one insurance value caps all three.
                        If (CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi1_KasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi2_KasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m1.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m1.Value, Integer) < CType(inm_Kouhi3_KasanTani_m1.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                End If
            End If

            '（介護保険）
            If (Not IsNothing(m2)) Then
                ' Month two of the regular group, with the same gating and comparisons.
                If (Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m2.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi1_KasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi2_KasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m2.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m2.Value, Integer) < CType(inm_Kouhi3_KasanTani_m2.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                End If
            End If

            '（介護保険）
            If (Not IsNothing(m3)) Then
                ' Month three of the regular group, with the same gating and comparisons.
                If (Not String.IsNullOrEmpty(inm_Hoken_KasanTani_m3.Text)) Then
                    '（公費１）
                    If (Not String.IsNullOrEmpty(inm_Kouhi1_KasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi1_KasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費２）
                    If (Not String.IsNullOrEmpty(inm_Kouhi2_KasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi2_KasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                    '（公費３）
                    If (Not String.IsNullOrEmpty(inm_Kouhi3_KasanTani_m3.Text)) Then
                        If (CType(inm_Hoken_KasanTani_m3.Value, Integer) < CType(inm_Kouhi3_KasanTani_m3.Value, Integer)) Then
                            '（%1には%2以下の値を入力してください）
                            Throw New InvalidDataException("WKN183")
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' 事業所及び処理月の設定
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetInfo()
            ' Builds a CreationInfo that carries only the service year-month and hands it, with
            ' the invoice's user, to observable.SetInfo.
            Dim bi_obj As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo()
            Dim OInfo As New Business.Invoice.TO.CreationInfo
            '作成年月をセット
            OInfo.SetServiceYmd(bi_obj.GetServiceYmm())
            '事業者・事業所・ユーザー情報から出力用の事業所コードを取得してセット
            Me.observable.SetInfo(OInfo, bi_obj.GetUser())
        End Sub

        ''' <summary>
        ''' ラベル背景色制御 2010/01/25.
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetLabelColor()

            '参照モードの場合は、処理なし
            If (currentMode <> PageMode.Reference) Then

                'サービス種類コード
                If (icmb_Code.Enabled) Then
                    ' Outside reference mode, a label is shown lime and bold while its paired
                    ' input is enabled, and light cyan with regular weight while it is disabled.
                    ' In reference mode the labels keep whatever colors they already had.
                    lbl_ServiceKindCode.BackColor = System.Drawing.Color.Lime
                    lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    ' The light cyan is ARGB 192,255,255 with full alpha. The font is the same
                    ' face and size as the enabled case, only without bold, so only the weight and
                    ' color change.
                    lbl_ServiceKindCode.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_ServiceKindCode.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If

                '【計画単位数】 2010/01/25.
                If inm_IKeikakuTani.Enabled Then
                    ' The planned-units header follows the Enabled state of inm_IKeikakuTani with
                    ' the same lime-or-cyan rule.
                    lbl_IHeader2.BackColor = System.Drawing.Color.Lime
                    lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Bold)
                Else
                    lbl_IHeader2.BackColor = Color.FromArgb(192, 255, 255)
                    lbl_IHeader2.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!)
                End If
            End If

        End Sub

        ''' <summary>
        ''' Resets the selected service kind's total and redraws the screen from it, after the user
        ''' confirms. Answering No returns before any state has changed.
        ''' </summary>
        Private Sub btn_ReSetButton_Click(sender As Object, e As EventArgs) Handles btn_ReSetButton.Click

            Dim oldCode As String

            ' The service kind code of the current combo selection; the restore loop below finds
            ' both the working entry and the StyleInvoice entry by this code.
            oldCode = CStr(icmb_Code.SubItems(icmb_Code.SelectedIndex))
            Dim message() As String = New String() {"計画単位数"}

            ' QK0006 is shown with "計画単位数" as its substitution argument; any answer other than No
            ' goes on to the reset.
            If MessageBoxViewer.ShowDialog("QK0006", message) = System.Windows.Forms.DialogResult.No Then
                Return
            End If

            Me.StyleInvoice = Me.StyleInvoice
            '中項目(総単位数)-1780
            Dim tInfo As New Business.Invoice.TO.TotalInfo
            '管理費を取得する
            Dim iManagementOffice As Long = 0

            '計画単位数を取得する

            For list As Integer = 0 To Me.totalInfoList.Count - 1
                ' Finds the first working total whose service kind code matches the selection. If
                ' none matches, the loop ends and nothing in totalInfoList changes.
                If oldCode = DirectCast(Me.totalInfoList(list), TotalInfo).GetServiceKindCode Then
                    ' Saves the units-limit-amount-management-off value before the entry is
                    ' replaced, so that it survives the reset.
                    iManagementOffice = DirectCast(Me.totalInfoList(list), TotalInfo).GetUnitsLimitAmountManagementOff
                    For oldcount As Integer = 0 To Me.totalInfoList.Count - 1
                        ' Swaps the working entry for the StyleInvoice entry with the same code.
                        ' If no StyleInvoice entry matches, the working entry stays in place.
                        If (oldCode = CType(StyleInvoice.GetTotalInfoList(oldcount), Business.Invoice.TO.TotalInfo).GetServiceKindCode) Then
                            Me.totalInfoList(list) = StyleInvoice.GetTotalInfoList(oldcount)
                            Exit For
                        End If
                    Next
                    ' Writes the saved value back onto whichever entry now sits in the slot. The
                    ' reset therefore restores every total value from StyleInvoice except this
                    ' one, which keeps its pre-reset value.
                    DirectCast(Me.totalInfoList(list), TotalInfo).SetUnitsLimitAmountManagementOff(iManagementOffice)
                    Exit For
                End If
            Next

            ' Reallocates the table with one element per total entry (Count 4 gives indexes 0 to
            ' 3), so it stays aligned with totalInfoList and with the spr_List rows.
            tableProcessTotal = New ProcessTotal(Me.totalInfoList.Count - 1) {}

            'Total情報の数だけ処理する
            For intTotal As Integer = 0 To totalInfoList.Count - 1
                ' Every entry starts again at process 0. flgTerminate is True only in reference
                ' mode, and SetReSetControl turns it into the "○" mark in list column 2.
                tableProcessTotal(intTotal).process = 0
                If currentMode = PageMode.Reference Then
                    tableProcessTotal(intTotal).flgTerminate = True
                Else
                    tableProcessTotal(intTotal).flgTerminate = False
                End If
            Next

            'ReSet処理
            ResetClearDisplayData()
            ' Must run after the table rebuild above, because it reads flgTerminate for every
            ' index up to totalInfoList.Count - 1.
            SetReSetControl()
            ' These loaders and the enable setter all take the combo's selected index, so they
            ' redraw the same service kind that was restored above.
            SetDataToControl3(icmb_Code.SelectedIndex)
            SetReDataToControl1(icmb_Code.SelectedIndex)
            ResetDataControl(icmb_Code.SelectedIndex)

            'データ操作用コントールのEnabled制御
            SetControlsEnableValue(0, icmb_Code.SelectedIndex)

            '作成単位数エリア、残日数エリアの表示制御
            SetSyahukuArea(icmb_Code.SelectedIndex)

            ' Styles 05, 16, 29, 30, 06 and 17 show the Tokutei button, which stays disabled. Any
            ' other style hides both the Tokutei and the Kinkyu buttons.
            If StyleInvoice.GetBasicInfo.GetStyleNo() = "05" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "16" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "29" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "30" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "06" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "17" Then
                ' Within those styles, 06 and 17 hide Kinkyu, while 05, 16, 29 and 30 show it
                ' disabled; for example, style 16 shows both Kinkyu and Tokutei, neither of them
                ' clickable.
                If StyleInvoice.GetBasicInfo.GetStyleNo() = "06" Or
                   StyleInvoice.GetBasicInfo.GetStyleNo() = "17" Then
                    ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
                Else
                    ctrl_ScreenSwitchControl.btn_KinkyuVisible = True
                    ctrl_ScreenSwitchControl.btn_KinkyuEnabled = False
                End If
                ctrl_ScreenSwitchControl.btn_TokuteiVisible = True
                ctrl_ScreenSwitchControl.btn_TokuteiEnabled = False
            Else
                ctrl_ScreenSwitchControl.btn_KinkyuVisible = False
                ctrl_ScreenSwitchControl.btn_TokuteiVisible = False
            End If
            ' The TokuteiNyusyo button is shown for the six styles above plus 04 and 15. Style 15
            ' therefore shows only this button among the three.
            If StyleInvoice.GetBasicInfo.GetStyleNo() = "04" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "15" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "05" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "16" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "29" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "30" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "06" OrElse
                  StyleInvoice.GetBasicInfo.GetStyleNo() = "17" Then

                ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = True
                ' Life-insurance users never get the button enabled, whatever their food and
                ' residence costs are.
                If StyleInvoice.GetBasicInfo.GetUser.IsLifeInsurance Then
                    ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = False
                Else
                    ' Otherwise the button is enabled only when the user has a food and residence
                    ' cost record for the service month and at least one of its eight limit-cost
                    ' items is a target; a missing record disables it.
                    If Not StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm) Is Nothing AndAlso
                            (StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetFoodLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetFoodShisetsuLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetFoodTankiLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetUnitPrivateRoomLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetUnitSemiprivateRoomLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetPrivateTokuyouLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetPrivateRoukenLimitCost.IsTarget OrElse
                             StyleInvoice.GetBasicInfo.GetUser.GetUserFoodResidenceCost(StyleInvoice.GetServiceYmm).GetLargeRoomLimitCost.IsTarget) Then
                        ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = True
                    Else
                        ctrl_ScreenSwitchControl.btn_TokuteiNyusyoEnabled = False
                    End If
                End If
            Else
                ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible = False
            End If
            ' The screen-info label is shown when at least one of the three switch buttons is
            ' visible and hidden when none is, so it tracks the style rules above.
            If ctrl_ScreenSwitchControl.btn_TokuteiNyusyoVisible OrElse
                 ctrl_ScreenSwitchControl.btn_KinkyuVisible OrElse
                 ctrl_ScreenSwitchControl.btn_TokuteiVisible Then
                ctrl_ScreenSwitchControl.lab_gamenInfoVisible = True
            Else
                ctrl_ScreenSwitchControl.lab_gamenInfoVisible = False
            End If

            'フォーカス可能項目の設定
            SetFocasInputArea()

            ' SetLabelColor, two calls below, reads the Enabled state of icmb_Code and
            ' inm_IKeikakuTani, so it runs after the enable and focus settings have been applied.
            CheckSyoguksnService()

            'ラベル背景色制御 2010/01/25.
            SetLabelColor()


            ' Runs last, after the switch buttons' Visible and Enabled values have been set above.
            SetScreenSwitchControl()
        End Sub


        ''' <summary>
        ''' ReSet処理をコントロールにセット
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub SetReSetControl()

            'サービス提供年月をセット
            Dim objService As New Controller.Invoice.DataController
            ' Marks the list rows, fills the public-expense labels and disables every
            ' additive-unit input. It reads tableProcessTotal and assumes spr_List has at least as
            ' many rows as totalInfoList.
            Dim bi As BasicInfo = StyleInvoice.GetBasicInfo

            Dim max As Integer = Me.totalInfoList.Count - 1
            ' A row gets "○" in column 2 when its table entry is flagged as terminated; otherwise
            ' the cell is cleared, so marks from before the reset do not carry over.
            For index As Integer = 0 To max
                If (Me.tableProcessTotal(index).flgTerminate) Then
                    Me.spr_List.Rows(index).Cells(2).Value = "○"
                Else
                    Me.spr_List.Rows(index).Cells(2).Value = String.Empty
                End If
            Next

            Dim pe As Business.Invoice.TO.BasicPublicExpense
            'ラベルのセット（公費１）
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1) Is Nothing Then
                ' A public-expense slot updates its labels only when it exists and has a non-empty
                ' law number. Otherwise its labels keep their previous text, because nothing here
                ' clears them.
                pe = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)
                If pe.GetLawNo <> String.Empty Then
                    lbl_LawNo1.Text = "法:" + pe.GetLawNo
                    lbl_BenefitRate1.Text = pe.GetBenefitRate.ToString
                    ' The own-burden amount gets thousands separators, so 12345 displays as
                    ' "12,345".
                    lbl_OwnBurdenAmount1.Text = Format(pe.GetOwnBurdenAmount(), "#,0")
                    lbl_TotalLawNo1.Text = "法:" + pe.GetLawNo
                    lbl_TokuteiTotalLawNo1.Text = "法:" + pe.GetLawNo
                    ''（加算）
                    lbl_Kouhi1_Kasan.Text = "法:" + pe.GetLawNo
                End If
            End If

            'ラベルのセット（公費２）
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2) Is Nothing Then
                pe = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)
                If pe.GetLawNo <> String.Empty Then
                    lbl_LawNo2.Text = "法:" + pe.GetLawNo
                    lbl_BenefitRate2.Text = pe.GetBenefitRate.ToString
                    lbl_OwnBurdenAmount2.Text = Format(pe.GetOwnBurdenAmount(), "#,0")
                    lbl_TotalLawNo2.Text = "法:" + pe.GetLawNo
                    lbl_TokuteiTotalLawNo2.Text = "法:" + pe.GetLawNo
                    ''（加算）
                    lbl_Kouhi2_Kasan.Text = "法:" + pe.GetLawNo
                End If
            End If

            'ラベルのセット（公費３）
            If Not StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3) Is Nothing Then
                pe = StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)
                If pe.GetLawNo <> String.Empty Then
                    lbl_LawNo3.Text = "法:" + pe.GetLawNo
                    lbl_BenefitRate3.Text = pe.GetBenefitRate.ToString
                    lbl_OwnBurdenAmount3.Text = Format(pe.GetOwnBurdenAmount(), "#,0")
                    lbl_TotalLawNo3.Text = "法:" + pe.GetLawNo
                    lbl_TokuteiTotalLawNo3.Text = "法:" + pe.GetLawNo
                    ''（加算）
                    lbl_Kouhi3_Kasan.Text = "法:" + pe.GetLawNo
                End If
            End If

            'ドキュメント総単位数
            inm_Hoken_KasanTani_m1.Enabled = False
            ' Disables the insurance and public-expense additive-unit inputs for all three months,
            ' twelve fields in this group. Their values can then be read, for example by
            ' ValidateData13, but not edited.
            inm_Kouhi1_KasanTani_m1.Enabled = False
            inm_Kouhi2_KasanTani_m1.Enabled = False
            inm_Kouhi3_KasanTani_m1.Enabled = False

            inm_Hoken_KasanTani_m2.Enabled = False
            inm_Kouhi1_KasanTani_m2.Enabled = False
            inm_Kouhi2_KasanTani_m2.Enabled = False
            inm_Kouhi3_KasanTani_m2.Enabled = False


            inm_Hoken_KasanTani_m3.Enabled = False
            inm_Kouhi1_KasanTani_m3.Enabled = False
            inm_Kouhi2_KasanTani_m3.Enabled = False
            inm_Kouhi3_KasanTani_m3.Enabled = False

            ''（特定）
            inm_Hoken_TktKasanTani_m1.Enabled = False
            ' The twelve Tkt-group fields that ValidateTktData13 compares are disabled in the same
            ' month-by-column pattern.
            inm_Kouhi1_TktKasanTani_m1.Enabled = False
            inm_Kouhi2_TktKasanTani_m1.Enabled = False
            inm_Kouhi3_TktKasanTani_m1.Enabled = False

            inm_Hoken_TktKasanTani_m2.Enabled = False
            inm_Kouhi1_TktKasanTani_m2.Enabled = False
            inm_Kouhi2_TktKasanTani_m2.Enabled = False
            inm_Kouhi3_TktKasanTani_m2.Enabled = False

            inm_Hoken_TktKasanTani_m3.Enabled = False
            inm_Kouhi1_TktKasanTani_m3.Enabled = False
            inm_Kouhi2_TktKasanTani_m3.Enabled = False
            inm_Kouhi3_TktKasanTani_m3.Enabled = False

            ''（ベースアップ）
            inm_Hoken_BaseKasanTani_m1.Enabled = False
            ' The twelve BaseUp-group fields are disabled the same way, so after a reset none of
            ' the 36 additive-unit inputs accepts input.
            inm_Kouhi1_BaseKasanTani_m1.Enabled = False
            inm_Kouhi2_BaseKasanTani_m1.Enabled = False
            inm_Kouhi3_BaseKasanTani_m1.Enabled = False

            inm_Hoken_BaseKasanTani_m2.Enabled = False
            inm_Kouhi1_BaseKasanTani_m2.Enabled = False
            inm_Kouhi2_BaseKasanTani_m2.Enabled = False
            inm_Kouhi3_BaseKasanTani_m2.Enabled = False

            inm_Hoken_BaseKasanTani_m3.Enabled = False
            inm_Kouhi1_BaseKasanTani_m3.Enabled = False
            inm_Kouhi2_BaseKasanTani_m3.Enabled = False
            inm_Kouhi3_BaseKasanTani_m3.Enabled = False


        End Sub

    End Class

End Namespace
