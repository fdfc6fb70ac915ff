' Screen-side logic for the office service information control. It builds the warning text that
' lists untransmitted claim data, sets up the service grid's scrollbar, and sets the enabled
' state, colour and label text of the service, area-class and addition fields. The field states
' depend on the service kind returned by GetSelectedServiceKind and on the state member compared
' with EdittingState. SetServiceDefMode locks the inputs. The start-month handler re-enables the
' specific treatment-improvement and base-up fields only for start months up to 202405 and only
' outside reference mode. Inactive labels use a light cyan background with a regular font, and
' editable ones use lime with a bold font.
Imports Business.ControlMaster
Imports Business.Master
Imports Business.Master.TO
Imports Business.Sender
Imports Business.Sender.TO
Imports Controller.Ledger
Imports Business.Ledger.MOffice.TO
Imports Util

Namespace UI.Ledger
Partial Public Class OfficeServiceInfoControl
    Inherits System.Windows.Forms.UserControl

#Region "変数"

#End Region

#Region "状態取得"

    ''' <summary>
    ''' 編集状態
    ''' </summary>
    Private Enum EdittingState

        ''' <summary>なし</summary>
        Normal

        ''' <summary>編集中</summary>
        Editting

        ''' <summary>参照</summary>
        Reference

    End Enum

#End Region

    Public Delegate Sub SetCtrolGridStyleListEventHandler(ByVal list As IList)

#Region "事業所基本情報取得メッセージ"

    ''' <summary>
    ''' 未送信をメッセージとして返します。
    ''' </summary>
    ''' <param name="claimYearList">年度請求管理情報のリスト</param>
    ''' <returns>メッセージ</returns>
    Private Function GetHasUntransmissionMessage(ByVal claimYearList As IList) As String
        ' 戻り値を用意する
        Dim message As String = String.Empty
        ' 改行コード
        Dim SL As String = Environment.NewLine

        ' 項目のプレフィックス
        Dim preFormatItem As String = "・"
        ' サービス年月分と区切り
        Dim preFormatTyusyakuType As String = "："
        ' サービス事業所と区切り
        Dim preFormatOffice As String = "◆"

        ' メッセージの本数
        Dim cnt As Integer = 0
        ' メッセージ数
        Dim max As Integer = 10

        ' 選択中の事業所
        Dim office As OfficeServiceStyle = GetSelectedOffice(0)
        ' 給付管理票の様式番号は"18"で返ってくる仕様 
        Dim dummyStyleNo18 As String = "18"
        ' Style "18" is counted under the slot of "07" so that both are grouped together in the
        ' message.
        Dim dummyStyleNo07 As String = "07"

        ' 要素の型判定で用いるタイプ名
        Dim strType As String = "String"

        'TreeDictionaryのキーとして使用する中抜き可能なForeach用コレクション(サービス抽出年月)
        Dim serviceYmmArrayList As New ArrayList
        '項目表示に添え字すために使用する削除識別用キーリスト
        Dim keyListIdentificationStyleNo As New ArrayList({"03", "14", "27", "04", "15", "05", "16", "29", "30",
                                                           "06", "17", "07", "19", "20", "21", "22", "23", "25",
                                                           "12", "24", "28", "08", "09", "31", "10", "13", "11", ""})
        'TreeDictionary（事業所名称をキー、サービス種類をキーとしたkeyListIdentificationStyleNoと同じ数のArrayListをTreeDictionaryの子要素とする）
        Dim treeDictionaryOfficeNameStyleNo As IDictionary(Of String, ArrayList) = New Dictionary(Of String, ArrayList)
        ' 項目を抽出していく ArrayList
        Dim addMsgItems As New ArrayList
        ' Each office entry starts as a copy of keyListIdentificationStyleNo, which has 28 string
        ' elements. A slot still holding a String means no items for it yet, and the first item
        ' replaces that slot with an ArrayList. The order of the key list sets the display order
        ' of the styles.
        Dim identificationStyleNoIndex As Integer
        ' First pass: sort the records into style slots, collect the distinct item texts and the
        ' distinct service months, and count in cnt one per office entry plus one per distinct
        ' item.
        For Each claimYear As HasUntransmission In claimYearList
            ' The key is built from the selected office, not from each claim record, so every
            ' record is placed under that one office entry.
            If (Not treeDictionaryOfficeNameStyleNo.ContainsKey(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName)) Then
                treeDictionaryOfficeNameStyleNo.Add(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName,
                                                    New ArrayList(keyListIdentificationStyleNo))
                cnt += 1
            End If

            Dim styleName As String = String.Empty
            ' Style "13" gets a fixed name. Any other style name is looked up by style number and
            ' service month, and the check happens before "18" is remapped.
            If claimYear.GetStyleNo = "13" Then
                styleName = "給付管理票"
            Else
                styleName = IdentificationNoMaster.GetInstance().GetIdentificationNoFromStyleNo(claimYear.GetStyleNo, claimYear.GetServiceMonth).GetStyleName()
            End If

            ' Each item reads "・", then the Japanese month, then "：", then the style name. The
            ' month text is what the second pass later matches on.
            Dim item As String =
                preFormatItem & DateUtil.ToJapaneseMonth(claimYear.GetServiceMonth) & preFormatTyusyakuType & styleName

            Dim identificationStyleNo As String = claimYear.GetStyleNo()
            If identificationStyleNo.Equals(dummyStyleNo18) Then
                identificationStyleNo = dummyStyleNo07
            End If

            ' The slot is one after the style's position in the key list. For example, "07", or
            ' "18" after remapping, sits at position 11, so its items go to slot 12. A style not
            ' in the list gets IndexOf -1 and so lands in slot 0.
            identificationStyleNoIndex = keyListIdentificationStyleNo.IndexOf(identificationStyleNo) + 1
            ' The slot is replaced with a fresh list when it is empty or still holds a placeholder
            ' String. Later records with the same style then add to that same list.
            If IsNothing(treeDictionaryOfficeNameStyleNo.Item(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName)(identificationStyleNoIndex)) _
            OrElse treeDictionaryOfficeNameStyleNo.Item(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName)(identificationStyleNoIndex).GetType.Name.Equals(strType) Then
                treeDictionaryOfficeNameStyleNo.Item(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName)(identificationStyleNoIndex) = New ArrayList
            End If
            CType(treeDictionaryOfficeNameStyleNo.Item(office.GetOfficeNo & preFormatTyusyakuType & office.GetOfficeName)(identificationStyleNoIndex), ArrayList).Add(item)

            ' The same text can arise from several records, so cnt only counts text it has not
            ' seen before.
            If Not addMsgItems.Contains(item) Then
                cnt += 1
                ' 項目の値を保持
                addMsgItems.Add(item)
            End If

            If Not serviceYmmArrayList.Contains(claimYear.GetServiceMonth) Then
                serviceYmmArrayList.Add(claimYear.GetServiceMonth)
            End If
        Next

        '事業所ごとのメッセージ件数
        Dim count As Integer = 0
        ' addMsgItems is reused here as the set of lines already written, so that a text is
        ' printed once even if it matches more than one month pass.
        addMsgItems = New ArrayList
        ' The months are sorted ascending as strings, so the lines appear month by month, and
        ' within each month in key-list style order.
        Dim singleList As IList = serviceYmmArrayList.Cast(Of Object)() _
                                                     .Select(Function(serviceYmm) serviceYmm) _
                                                     .OrderBy(Function(serviceYmm) serviceYmm).ToList()
        For Each treeDictionaryOfficeNameStyleNoKey As String In treeDictionaryOfficeNameStyleNo.Keys
            '事業所
            message &= preFormatOffice & treeDictionaryOfficeNameStyleNoKey & SL
            ' The office header line counts toward the limit of 10, so at most 9 item lines follow
            ' it.
            count += 1
            For Each serviceYmm As String In singleList
                For Each dynamicStyleNoElemnt As Object In treeDictionaryOfficeNameStyleNo.Item(treeDictionaryOfficeNameStyleNoKey)
                    ' Placeholder String slots are skipped. Once count reaches max, no further
                    ' slot is opened for any month.
                    If (Not dynamicStyleNoElemnt.GetType.Name.Equals(strType)) AndAlso count < max Then
                        For Each addMsgItem As String In CType(dynamicStyleNoElemnt, ArrayList)
                            ' An item belongs to the current month when its text contains that
                            ' month's Japanese form.
                            If (Not addMsgItems.Contains(addMsgItem) AndAlso addMsgItem.Contains(DateUtil.ToJapaneseMonth(serviceYmm))) Then
                                message &= addMsgItem & SL
                                count += 1
                                addMsgItems.Add(addMsgItem)
                                ' This exits only the item loop, and the count < max check above
                                ' then stops the remaining slots.
                                If count > 9 Then
                                    Exit For
                                End If
                            End If
                        Next
                    End If
                Next
            Next
        Next

        ' For example, with 10 distinct items cnt is 1 + 10 = 11, so the header and 9 items are
        ' printed and "他" is appended. With 9 items cnt is 10, all of them print and nothing is
        ' appended.
        If cnt > max Then
            message &= "他"
        End If

        Return message
    End Function

#End Region

#Region "擬似スクロールバー追加処理"
    ''' <summary>
    ''' ・スクロールバー表示設定処理
    ''' </summary>
    Friend Sub Set_spr_ServiceList_ScrollBar()

        ' Takes the first vertical scrollbar inside the grid and keeps it in spr_ServiceListVsBar.
        ' Setspr_ServiceListColumnsVisible later reads that field.
        For Each childControl As Control In spr_ServiceList.Controls
            If TypeOf childControl Is VScrollBar Then
                spr_ServiceListVsBar = DirectCast(childControl, VScrollBar)
                ' The bar is shown but disabled, so it keeps its space while the user cannot
                ' scroll with it.
                spr_ServiceListVsBar.Visible = True   '表示
                spr_ServiceListVsBar.Enabled = False  '未使用
                Exit For
            End If
        Next


    End Sub
#End Region

#Region "画面制御"

    ''' <summary>
    ''' 画面モード入力設定を行う
    ''' </summary>
    Private Sub SetServiceDefMode()

        'サービス･地域区分
        lbl_Service.Enabled = False  'サービス ラベル
        ' All service, area and addition inputs are locked here. The combo colours are set at the
        ' end, after these enable flags, because the colour depends on them.
        Me.icmb_ServiceType.Enabled = False  'サービス種類 コンボボックス
        Me.icmb_ServiceKind.Enabled = False  'サービス種類 コンボボックス
        lbl_ServiceStartMonth.Enabled = False 'サービス開始月 ラベル
        Me.idt_StartNengetsu.Enabled = False 'サービス開始月  カスタムデートコントロール
        lbl_ServiceEndMonth.Enabled = False 'サービス終了月 ラベル
        Me.idt_EndNengetsu.Enabled = False 'サービス終了月  カスタムデートコントロール
        ' The area-class controls follow the selected service kind rather than a fixed disabled
        ' state, so SetChiikiKubunMode decides which area combo is visible.
        Dim selected_servicekind As ServiceKind = GetSelectedServiceKind()
        SetChiikiKubunMode(selected_servicekind)
        btn_ChiikiList.Enabled = False
        'サービス基本報酬画面項目
        lbl_Waribikiritsu.Enabled = False
        Me.inm_Waribiki.Enabled = False
        lbl_Percent.Enabled = False
        Me.icmb_TokuteiJigyousyo.Enabled = False 'カスタ－マイズドコンボボックス
        lbl_TokuteiJigyousyo.Enabled = False
        lbl_Syahuku.Enabled = False
        grp_SyahukuKeigen.Enabled = False
        Me.icmb_Syogukaizen.Enabled = False
        lbl_Syogukaizen.Enabled = False
        lbl_Tokuteisyogukaizen.Enabled = False
        Me.icmb_Tokuteisyogukaizen.Enabled = False
        lbl_BaseupSien.Enabled = False
        Me.icmb_BaseupSien.Enabled = False
        btn_Kijyunhoyiogaku.Enabled = False
        btn_Down.Enabled = False

        ' The light cyan background with the regular font is the inactive label look used
        ' throughout this control.
        lbl_Service.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_Service.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_ChiikiKubun.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_ChiikiKubun.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_ServiceStartMonth.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_ServiceStartMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_ServiceEndMonth.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_ServiceEndMonth.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_TokuteiJigyousyo.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_TokuteiJigyousyo.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_Syogukaizen.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_Syogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
        lbl_BaseupSien.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
        lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75)

        ' White is applied only to enabled combos, so the combos disabled above get
        ' SystemColors.Control instead.
        SetComboBoxBackColor(Color.White, icmb_ServiceType)
        SetComboBoxBackColor(Color.White, icmb_ServiceKind)
        SetComboBoxBackColor(Color.White, icmb_ChiikiKubun)
        SetComboBoxBackColor(Color.White, icmb_TokuteiJigyousyo)
        SetComboBoxBackColor(Color.White, icmb_Syogukaizen)
        SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
        SetComboBoxBackColor(Color.White, icmb_BaseupSien)

    End Sub

    ''' <summary>
    ''' spr_ServiceListのCellをクリックした場合、全体を選択するコードを追加
    ''' </summary>
    Private Sub spr_ServiceList_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles spr_ServiceList.CellClick

        '選択された行を格納
        If e.RowIndex <> -1 Then
            ' Header clicks report RowIndex -1 and are ignored; otherwise the first cell of the
            ' clicked row is selected.
            spr_ServiceList.Rows(e.RowIndex).Cells(0).Selected = True
        End If


    End Sub

    ''' <summary>
    ''' ComboBoxのバックカラー設定処理
    ''' </summary>
    Private Sub SetComboBoxBackColor(ByVal color As Color, ByVal ComboBox As CustomControl.CustomComboBox)
        '有効･無効制御

        If ComboBox.Enabled Then
            ' The colour argument takes effect only while the combo is enabled, so the Enabled
            ' flag must be set before this call.
            ComboBox.BackColor = color
        Else
            ComboBox.BackColor = SystemColors.Control
        End If

    End Sub

    ''' <summary>
    ''' 地域区分項目のコントロール制御
    ''' </summary>
    ''' <param name="serviceKind">サービス種類</param>
    Private Sub SetChiikiKubunMode(ByVal serviceKind As ServiceKind)

        ' サービス種類が未入力の場合(地域区分を使用不可にする)
        If IsNothing(serviceKind) Then
            ' With no service kind, the normal area combo stays visible but disabled, and neither
            ' help label is shown.
            lbl_ChiikiKubun.Visible = True
            lbl_ChiikiKubun_disable_hatena.Visible = False
            lbl_ChiikiKubun_able_hatena.Visible = False
            Me.icmb_ChiikiKubun.Visible = True

            Me.icmb_ChiikiKubunSougou.Visible = False
            lbl_ChiikiKubun.Enabled = False
            Me.icmb_ChiikiKubun.Enabled = False
            ' サービス種類が入力されている場合
        Else
            Const AreaUnitPriceType1 As String = "1"  ' 地域区分・単位数単価種類

            ' Area unit price type "1" keeps the normal area combo. Any other type switches to the
            ' comprehensive-program combo further down.
            If serviceKind.GetAreaUnitPriceType() = AreaUnitPriceType1 Then
                '予防ケアマネ
                If serviceKind.GetServiceKindCode() = "AF" Then
                    ' For kind "AF", the disabled help label with its tooltip replaces the plain
                    ' label, and the normal combo is shown disabled.
                    lbl_ChiikiKubun.Visible = False
                    lbl_ChiikiKubun_disable_hatena.Visible = True
                    lbl_ChiikiKubun_able_hatena.Visible = False
                    Me.icmb_ChiikiKubun.Visible = True

                    Me.icmb_ChiikiKubunSougou.Visible = False
                    Me.icmb_ChiikiKubun.Enabled = False
                    SetChiikiKubunToolTip(lbl_ChiikiKubun_disable_hatena)
                    '予防ケアマネ以外
                Else
                    ' Any other kind with type "1" shows the plain label and the normal combo,
                    ' both disabled.
                    lbl_ChiikiKubun.Visible = True
                    lbl_ChiikiKubun_disable_hatena.Visible = False
                    lbl_ChiikiKubun_able_hatena.Visible = False
                    Me.icmb_ChiikiKubun.Visible = True

                    Me.icmb_ChiikiKubunSougou.Visible = False
                    lbl_ChiikiKubun.Enabled = False
                    Me.icmb_ChiikiKubun.Enabled = False
                End If
                ' 地域区分・単位数単価種類が「1」以外の場合
            Else
                ' Here the normal combo is hidden and the comprehensive combo is shown disabled,
                ' with the help label and tooltip in place of the plain label.
                lbl_ChiikiKubun.Visible = False
                lbl_ChiikiKubun_disable_hatena.Visible = True
                lbl_ChiikiKubun_able_hatena.Visible = False
                Me.icmb_ChiikiKubun.Visible = False

                Me.icmb_ChiikiKubunSougou.Visible = True
                Me.icmb_ChiikiKubunSougou.Enabled = False
                SetChiikiKubunToolTip(lbl_ChiikiKubun_disable_hatena)
            End If
        End If
    End Sub

    ''' <summary>
    ''' LblChiikiKubunToolTipをセットします。
    ''' </summary>
    Private Sub SetChiikiKubunToolTip(ByVal Label As Label)

        ' This tooltip text is shown both for kind "AF" and for kinds whose area unit price type
        ' is not "1".
        lbl_ChiikiKubun_Tip.SetToolTip(Label, "以下のサービス種類は、保険者台帳で地域区分と単位数単価を設定します。" + vbCrLf +
                                               "■総合事業（独自）" + vbCrLf +
                                               "　A2：訪問型独自、A6：通所型独自" + vbCrLf +
                                               "■総合事業（定率／定額）" + vbCrLf +
                                               "　A3：訪問型定率、A4：訪問型定額、A7：通所型定率、A8：通所型定額、" + vbCrLf +
                                               "　A9：生活配食定率、AA：生活配食定額、AB：生活見守定率、" + vbCrLf +
                                               "　AC：生活見守定額、AD：生活・他定率、AE：生活・他定額" + vbCrLf +
                                               vbCrLf +
                                               "AF：予防ケアマネは、事業所台帳で地域区分を設定し、" + vbCrLf +
                                               "保険者台帳で地域区分と単位数単価を設定します。")

    End Sub

    ''' <summary>
    ''' spr_ServiceListの表示制御を行います。
    ''' </summary>
    Private Sub Setspr_ServiceListColumnsVisible()

        ' Set_spr_ServiceList_ScrollBar leaves the bar disabled, so after it runs column 18 is
        ' visible. This method relies on spr_ServiceListVsBar having been assigned first.
        If spr_ServiceListVsBar.Enabled = True Then
            spr_ServiceList.Columns(18).Visible = False
        Else
            spr_ServiceList.Columns(18).Visible = True
        End If
    End Sub

    ''' <summary>
    ''' スクロールバーの表示制御
    ''' </summary>
    Friend Sub Set_spr_ServiceList_HorizontalScrollBar()

        ' Scrolls the grid back to its leftmost column.
        spr_ServiceList.HorizontalScrollingOffset = 0
    End Sub
#End Region

    ''' <summary>
    ''' サービス開始(詳細/一覧共通）の日付が変更された時の処理です。
    ''' </summary>
    Private Sub idt_StartNengetsu_SetUserFutanDateChanged() Handles idt_StartNengetsu.SetUserFutanDateChanged

        ' 選択中サービス情報の取得
        Dim selected_servicekind As ServiceKind = GetSelectedServiceKind()
        ' サービス情報が未入力の場合は何もしない
        If IsNothing(selected_servicekind) Then Exit Sub

        ' If the era, year or month is empty, the handler leaves every field unchanged.
        Dim gengou As String = String.Empty

        'サービス開始年月(西暦)を保存
        Dim selectedGengou As String = Me.idt_StartNengetsu.Gengou.Text
        If Not String.IsNullOrEmpty(selectedGengou) Then
            ' Takes the two characters after the first two of the era text, so that text must be
            ' at least four characters long.
            gengou = selectedGengou.Substring(2, 2)
        End If

        Dim selectedYear As String = Me.idt_StartNengetsu.Year.Text
        Dim selectedMonth As String = Me.idt_StartNengetsu.Month.Text

        '西暦日に置き換え(売月末日を可変にする)
        Dim serviceDay As String = String.Empty
        Dim serviceYmm As String = String.Empty
        ' 年月が令和6年5月以前の場合、「特定処遇改善加算」と「ベースアップ等支援加算」を表示する
        If Not String.IsNullOrEmpty(gengou) AndAlso Not String.IsNullOrEmpty(selectedYear) AndAlso Not String.IsNullOrEmpty(selectedMonth) Then
            serviceYmm = DateUtil.ToDominicalMonth(gengou & selectedYear & "年" & selectedMonth & "月")

            ' SetSyogukaizen runs for every complete date, before the month-limited fields are
            ' handled.
            SetSyogukaizen(selected_servicekind, serviceYmm)

            ' Year-months are six-digit strings, so a string comparison orders them correctly. For
            ' example, "202404" is at or before "202405" and shows the fields, while "202406"
            ' clears them. A conversion that returns an empty string also falls to the clearing
            ' branch.
            If Not String.IsNullOrEmpty(serviceYmm) AndAlso serviceYmm <= "202405" Then

                lbl_Tokuteisyogukaizen.Text = "特定処遇改善加算"
                ' The field is editable only when the service kind allows this addition and the
                ' screen is not in reference mode; otherwise it gets the inactive look.
                If selected_servicekind.IsTokuteiSyogukaizen() AndAlso state <> EdittingState.Reference Then
                    '編集状態のときは選択可能
                    lbl_Tokuteisyogukaizen.Enabled = True
                    Me.icmb_Tokuteisyogukaizen.Enabled = True

                    SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
                    lbl_Tokuteisyogukaizen.BackColor = Color.Lime
                    lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    '参照状態のときは使用不可
                    lbl_Tokuteisyogukaizen.Enabled = False
                    Me.icmb_Tokuteisyogukaizen.Enabled = False

                    lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)
                End If

                lbl_BaseupSien.Text = "ベースアップ等支援加算"
                ' Base-up support follows the same rule as the field above, using its own flag on
                ' the service kind.
                If selected_servicekind.IsBaseupSien AndAlso state <> EdittingState.Reference Then
                    '編集状態のときは選択可能
                    lbl_BaseupSien.Enabled = True
                    Me.icmb_BaseupSien.Enabled = True

                    SetComboBoxBackColor(Color.White, icmb_BaseupSien)
                    lbl_BaseupSien.BackColor = Color.Lime
                    lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75, FontStyle.Bold)
                Else
                    '参照状態のときは使用不可
                    lbl_BaseupSien.Enabled = False
                    Me.icmb_BaseupSien.Enabled = False

                    lbl_BaseupSien.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                    lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75)
                End If

                ' SetTokuteiSyogukaizen and SetBaseupSien run only after both fields have been
                ' enabled or disabled.
                Call SetTokuteiSyogukaizen()
                Call SetBaseupSien()
            Else
                ' After 202405 both fields lose their label text, their items and their selection,
                ' and are disabled. Because they are disabled before SetComboBoxBackColor runs,
                ' the combos get the system control colour.
                lbl_Tokuteisyogukaizen.Enabled = False
                lbl_Tokuteisyogukaizen.Text = String.Empty
                icmb_Tokuteisyogukaizen.Clear()
                Me.icmb_Tokuteisyogukaizen.SelectedIndex = -1
                Me.icmb_Tokuteisyogukaizen.Enabled = False
                SetComboBoxBackColor(Color.White, icmb_Tokuteisyogukaizen)
                lbl_Tokuteisyogukaizen.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                lbl_Tokuteisyogukaizen.Font = New Font("ＭＳ ゴシック", 9.75)

                lbl_BaseupSien.Enabled = False
                lbl_BaseupSien.Text = String.Empty
                icmb_BaseupSien.Clear()
                Me.icmb_BaseupSien.SelectedIndex = -1
                Me.icmb_BaseupSien.Enabled = False
                SetComboBoxBackColor(Color.White, icmb_BaseupSien)
                lbl_BaseupSien.BackColor = Color.FromArgb(&HC0, &HFF, &HFF)
                lbl_BaseupSien.Font = New Font("ＭＳ ゴシック", 9.75)
            End If
        End If

    End Sub

End Class
End Namespace
