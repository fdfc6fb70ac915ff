' Fills the unit-count boxes for two kinds of addition on this control, a special addition and a
' base-pay addition. Each covers up to three detail rows, for the insurance column and three
' public-expense columns. Both methods follow the same path: blank every box, stop unless the
' office qualifies, recompute trading volume while editing, then read the totals, row and addition
' detail lists at slot i. A box gets "0" when its row's combo holds a choice other than "加算なし",
' and the addition detail's unitage replaces that "0" when both the row detail and the addition
' detail exist.
Imports UI.Common.Telegram
Imports Business.Invoice
Imports Business.Public.Common
Imports Business.Public.Common.CalculationResult
Imports Business.Import
Imports Business.Common.Telegram
Imports UI.Common

Namespace UI.Invoice
Partial Public Class SyukeiTankiNyuusyoControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "フィールド"
    ' 機能ユニット

    ' TotalInfoリスト
    ' 明細情報リスト(1～3行目)
    ' 特別加算明細情報リスト
    ' 基本報酬相当分明細情報リスト(1～3行目)
    ' 現在のモード
    '画面情報初期化中フラグ
#End Region

#Region "特別加算単位数設定"
    '(1~3行目）
    Private Sub SetTktSyoguksnTani(ByVal i As Integer)
        ' The three row selections are read once up front. SelectedIndex is -1 when nothing is
        ' chosen, and every check below treats that as no addition, so the box stays blank.
        Dim tktKasanIndex_m1 As Integer = icmb_TktKasan_m1.SelectedIndex
        Dim tktKasanIndex_m2 As Integer = icmb_TktKasan_m2.SelectedIndex
        Dim tktKasanIndex_m3 As Integer = icmb_TktKasan_m3.SelectedIndex

        '掛け率・単位数が特別加算の単位数であっても加算は有り得ないのでクリア
        inm_Hoken_TktKasanTani_m1.Text = ""
        ' Rows 2 and 3 are cleared together with row 1 so that no row keeps a value from a
        ' previously shown slot.
        inm_Hoken_TktKasanTani_m2.Text = ""
        inm_Hoken_TktKasanTani_m3.Text = ""

        ' The public-expense boxes are blanked as well. A column whose expense has no basic info,
        ' or whose service is not marked IsDetails, skips its block below and therefore stays
        ' empty.
        inm_Kouhi1_TktKasanTani_m1.Text = ""
        inm_Kouhi1_TktKasanTani_m2.Text = ""
        inm_Kouhi1_TktKasanTani_m3.Text = ""
        inm_Kouhi2_TktKasanTani_m1.Text = ""
        inm_Kouhi2_TktKasanTani_m2.Text = ""
        inm_Kouhi2_TktKasanTani_m3.Text = ""
        inm_Kouhi3_TktKasanTani_m1.Text = ""
        inm_Kouhi3_TktKasanTani_m2.Text = ""
        inm_Kouhi3_TktKasanTani_m3.Text = ""

        '介護事業所の場合のみ
        If IsOfficeTktSyoguksn() Then

            ' 画面編集時
            If CBool(flgScreenInitialize.Item(i)) And (currentMode <> PageMode.Reference) Then
                ' 取引量の算出
                TradingVolumeForSyoguksn()
            End If

            ' When flgScreenInitialize(i) is true and the page is not in Reference mode,
            ' TradingVolumeForSyoguksn has already run by this point. The And there evaluates both
            ' operands. i picks the same slot in every list.
            Dim totalInfo As Business.Invoice.TO.TotalInfo = totalInfoList(i)
            ' The row lists are indexed by row number 1 to 3, then by slot i. A row detail can be
            ' Nothing, and it is only null-checked here, never read.
            Dim detailInfo_1row As Business.Invoice.TO.DetailInfo = detailInfoList(1)(i)
            Dim detailInfo_2row As Business.Invoice.TO.DetailInfo = detailInfoList(2)(i)
            Dim detailInfo_3row As Business.Invoice.TO.DetailInfo = detailInfoList(3)(i)
            ' The special-addition detail for each row comes from tktDetailInfoList. If it is
            ' Nothing, that row keeps its "0" placeholder even when an addition is chosen.
            Dim tktDetailInfo_1row As Business.Invoice.TO.DetailInfo = tktDetailInfoList(1)(i)
            Dim tktDetailInfo_2row As Business.Invoice.TO.DetailInfo = tktDetailInfoList(2)(i)
            Dim tktDetailInfo_3row As Business.Invoice.TO.DetailInfo = tktDetailInfoList(3)(i)

            '公費リスト取得
            Dim kohiList As IList = StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)
            ' List positions 0 to 2 map to public expense 1 to 3. GetUsePublicExpenseServiceList
            ' must therefore return at least three entries, or these reads fail before any box is
            ' filled.
            Dim kohi1 As Business.Master.TO.PublicExpenseService = kohiList(0)
            Dim kohi2 As Business.Master.TO.PublicExpenseService = kohiList(1)
            Dim kohi3 As Business.Master.TO.PublicExpenseService = kohiList(2)

            '特別加算単位数を初期化する
            '保険特別加算単位数
            If tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                ' This is the placeholder step. An addition is chosen for row 1, so the box shows
                ' 0 when no detail data is found below, instead of staying blank.
                inm_Hoken_TktKasanTani_m1.Text = "0"
            End If
            If tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                inm_Hoken_TktKasanTani_m2.Text = "0"
            End If
            If tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                inm_Hoken_TktKasanTani_m3.Text = "0"
            End If

            ' The unitage is written only when both the row detail and the addition detail exist.
            ' This overwrites the "0" set just above.
            If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(tktDetailInfo_1row) AndAlso tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_TktKasanTani_m1.Text = tktDetailInfo_1row.GetServiceUnitage.ToString
            End If
            ' Example for row 2: the combo is on an item other than "加算なし" and
            ' tktDetailInfo_2row's unitage is 120, so the box shows "120". If tktDetailInfo_2row
            ' is Nothing, the box shows "0". If SelectedIndex is -1, the box stays "".
            If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(tktDetailInfo_2row) AndAlso tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_TktKasanTani_m2.Text = tktDetailInfo_2row.GetServiceUnitage.ToString
            End If
            ' Row 3 follows the same rule, keyed on icmb_TktKasan_m3 and tktDetailInfo_3row.
            If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(tktDetailInfo_3row) AndAlso tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_TktKasanTani_m3.Text = tktDetailInfo_3row.GetServiceUnitage.ToString
            End If

            ' 公費特別加算単位数を初期化する
            '公費1
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) AndAlso kohi1.IsDetails Then
                ' The expense-1 column uses the same two steps as the insurance column: a
                ' placeholder first, then the detail value.
                If tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m1.Text = "0"
                End If
                If tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m2.Text = "0"
                End If
                If tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m3.Text = "0"
                End If

                ' GetPublicExpenseServiceUnitage(1) reads expense 1's units from the addition
                ' detail. The row gate stays the same as in the insurance column.
                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(tktDetailInfo_1row) AndAlso tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m1.Text = tktDetailInfo_1row.GetPublicExpenseServiceUnitage(1).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(tktDetailInfo_2row) AndAlso tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m2.Text = tktDetailInfo_2row.GetPublicExpenseServiceUnitage(1).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(tktDetailInfo_3row) AndAlso tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi1_TktKasanTani_m3.Text = tktDetailInfo_3row.GetPublicExpenseServiceUnitage(1).ToString
                End If
            End If

            '公費2
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) AndAlso kohi2.IsDetails Then
                ' This block is reached only when expense 2 has basic info and kohi2, taken from
                ' list position 1, is marked IsDetails.
                If tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi2_TktKasanTani_m1.Text = "0"
                End If
                If tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi2_TktKasanTani_m2.Text = "0"
                End If
                If tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi2_TktKasanTani_m3.Text = "0"
                End If

                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(tktDetailInfo_1row) AndAlso tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    ' Passing 2 selects expense 2's units. The list position (1) and the expense
                    ' number (2) differ by one.
                    inm_Kouhi2_TktKasanTani_m1.Text = tktDetailInfo_1row.GetPublicExpenseServiceUnitage(2).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(tktDetailInfo_2row) AndAlso tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi2_TktKasanTani_m2.Text = tktDetailInfo_2row.GetPublicExpenseServiceUnitage(2).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(tktDetailInfo_3row) AndAlso tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi2_TktKasanTani_m3.Text = tktDetailInfo_3row.GetPublicExpenseServiceUnitage(2).ToString
                End If
            End If

            '公費3
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) AndAlso kohi3.IsDetails Then
                ' The expense-3 column depends on GetBasicPublicExpense(3) and on kohi3 from list
                ' position 2.
                If tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi3_TktKasanTani_m1.Text = "0"
                End If
                If tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi3_TktKasanTani_m2.Text = "0"
                End If
                If tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi3_TktKasanTani_m3.Text = "0"
                End If

                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(tktDetailInfo_1row) AndAlso tktKasanIndex_m1 >= 0 AndAlso Not icmb_TktKasan_m1.Text.Equals("加算なし") Then
                    ' This is where the expense-3 placeholder is overwritten for row 1.
                    inm_Kouhi3_TktKasanTani_m1.Text = tktDetailInfo_1row.GetPublicExpenseServiceUnitage(3).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(tktDetailInfo_2row) AndAlso tktKasanIndex_m2 >= 0 AndAlso Not icmb_TktKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi3_TktKasanTani_m2.Text = tktDetailInfo_2row.GetPublicExpenseServiceUnitage(3).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(tktDetailInfo_3row) AndAlso tktKasanIndex_m3 >= 0 AndAlso Not icmb_TktKasan_m3.Text.Equals("加算なし") Then
                    ' The expense-3 unitage for row 3 is the last value this method sets. The
                    ' boxes are filled in a fixed order: insurance, then expenses 1 to 3.
                    inm_Kouhi3_TktKasanTani_m3.Text = tktDetailInfo_3row.GetPublicExpenseServiceUnitage(3).ToString
                End If
            End If

        End If
    End Sub
#End Region

#Region "基本報酬分介護予防単位数設定"
    '(1~3行目）
    Private Sub SetBaseUpksnTani(ByVal i As Integer)
        ' The base-pay addition uses the same steps as the special addition above. It reads the
        ' BaseKasan combos, the BaseKasanTani boxes, baseUpDetailInfoList and the
        ' IsOfficeBaseUpksn check.
        Dim baseKasanIndex_m1 As Integer = icmb_BaseKasan_m1.SelectedIndex
        Dim baseKasanIndex_m2 As Integer = icmb_BaseKasan_m2.SelectedIndex
        Dim baseKasanIndex_m3 As Integer = icmb_BaseKasan_m3.SelectedIndex

        '掛け率・単位数が特別加算の単位数であっても加算は有り得ないのでクリア
        inm_Hoken_BaseKasanTani_m1.Text = ""
        ' Every base-pay box is blanked first, so if the office check fails, the whole base-pay
        ' section is empty.
        inm_Hoken_BaseKasanTani_m2.Text = ""
        inm_Hoken_BaseKasanTani_m3.Text = ""

        ' The public-expense base-pay boxes start blank. A column is only refilled if its expense
        ' exists and is marked IsDetails.
        inm_Kouhi1_BaseKasanTani_m1.Text = ""
        inm_Kouhi1_BaseKasanTani_m2.Text = ""
        inm_Kouhi1_BaseKasanTani_m3.Text = ""
        inm_Kouhi2_BaseKasanTani_m1.Text = ""
        inm_Kouhi2_BaseKasanTani_m2.Text = ""
        inm_Kouhi2_BaseKasanTani_m3.Text = ""
        inm_Kouhi3_BaseKasanTani_m1.Text = ""
        inm_Kouhi3_BaseKasanTani_m2.Text = ""
        inm_Kouhi3_BaseKasanTani_m3.Text = ""

        '介護事業所の場合のみ
        If IsOfficeBaseUpksn() Then

            ' 画面編集時
            If CBool(flgScreenInitialize.Item(i)) And (currentMode <> PageMode.Reference) Then
                ' 取引量の算出
                TradingVolumeForSyoguksn()
            End If

            ' The same trading-volume call as in the special-addition method runs above under the
            ' same flag and mode test, before these lists are read.
            Dim totalInfo As Business.Invoice.TO.TotalInfo = totalInfoList(i)
            Dim detailInfo_1row As Business.Invoice.TO.DetailInfo = detailInfoList(1)(i)
            Dim detailInfo_2row As Business.Invoice.TO.DetailInfo = detailInfoList(2)(i)
            Dim detailInfo_3row As Business.Invoice.TO.DetailInfo = detailInfoList(3)(i)
            ' The base-pay detail per row comes from baseUpDetailInfoList. It is indexed like the
            ' other lists: row number 1 to 3 first, then slot i.
            Dim BaseUpDetailInfo_1row As Business.Invoice.TO.DetailInfo = baseUpDetailInfoList(1)(i)
            Dim BaseUpDetailInfo_2row As Business.Invoice.TO.DetailInfo = baseUpDetailInfoList(2)(i)
            Dim BaseUpDetailInfo_3row As Business.Invoice.TO.DetailInfo = baseUpDetailInfoList(3)(i)

            '公費リスト取得
            Dim kohiList As IList = StyleInvoice.GetUsePublicExpenseServiceList(totalInfo.GetServiceKindCode)
            ' As in the special-addition method, kohiList needs at least three entries for these
            ' three reads to succeed.
            Dim kohi1 As Business.Master.TO.PublicExpenseService = kohiList(0)
            Dim kohi2 As Business.Master.TO.PublicExpenseService = kohiList(1)
            Dim kohi3 As Business.Master.TO.PublicExpenseService = kohiList(2)

            '特別加算単位数を初期化する
            '保険特別加算単位数
            If baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                ' Row 1 gets "0" when a base-pay item other than "加算なし" is selected. The detail
                ' value below may replace it.
                inm_Hoken_BaseKasanTani_m1.Text = "0"
            End If
            If baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                inm_Hoken_BaseKasanTani_m2.Text = "0"
            End If
            If baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                inm_Hoken_BaseKasanTani_m3.Text = "0"
            End If

            ' The base-pay unitage replaces the placeholder only when the row detail and the
            ' base-pay detail for row 1 both exist.
            If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(BaseUpDetailInfo_1row) AndAlso baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_BaseKasanTani_m1.Text = BaseUpDetailInfo_1row.GetServiceUnitage.ToString
            End If
            ' For row 2 with nothing selected in icmb_BaseKasan_m2 (index -1), both the
            ' placeholder and this write are skipped, so the box stays blank.
            If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(BaseUpDetailInfo_2row) AndAlso baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_BaseKasanTani_m2.Text = BaseUpDetailInfo_2row.GetServiceUnitage.ToString
            End If
            ' Row 3 follows the same rule, using BaseUpDetailInfo_3row.
            If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(BaseUpDetailInfo_3row) AndAlso baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                '単位数を設定
                inm_Hoken_BaseKasanTani_m3.Text = BaseUpDetailInfo_3row.GetServiceUnitage.ToString
            End If

            ' 公費基本報酬分介護予防単位数を初期化する
            '公費1
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) AndAlso kohi1.IsDetails Then
                ' The expense-1 base-pay column is filled only when GetBasicPublicExpense(1)
                ' exists and kohi1 is marked IsDetails.
                If baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m1.Text = "0"
                End If
                If baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m2.Text = "0"
                End If
                If baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m3.Text = "0"
                End If

                ' Expense 1's share is read through GetPublicExpenseServiceUnitage(1) on the
                ' base-pay detail.
                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(BaseUpDetailInfo_1row) AndAlso baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m1.Text = BaseUpDetailInfo_1row.GetPublicExpenseServiceUnitage(1).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(BaseUpDetailInfo_2row) AndAlso baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m2.Text = BaseUpDetailInfo_2row.GetPublicExpenseServiceUnitage(1).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(BaseUpDetailInfo_3row) AndAlso baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi1_BaseKasanTani_m3.Text = BaseUpDetailInfo_3row.GetPublicExpenseServiceUnitage(1).ToString
                End If
            End If

            '公費2
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) AndAlso kohi2.IsDetails Then
                ' Expense-2 base-pay boxes depend on kohi2, taken from list position 1.
                If baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi2_BaseKasanTani_m1.Text = "0"
                End If
                If baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi2_BaseKasanTani_m2.Text = "0"
                End If
                If baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi2_BaseKasanTani_m3.Text = "0"
                End If

                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(BaseUpDetailInfo_1row) AndAlso baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    ' Passing 2 reads expense 2's base-pay units for row 1.
                    inm_Kouhi2_BaseKasanTani_m1.Text = BaseUpDetailInfo_1row.GetPublicExpenseServiceUnitage(2).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(BaseUpDetailInfo_2row) AndAlso baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi2_BaseKasanTani_m2.Text = BaseUpDetailInfo_2row.GetPublicExpenseServiceUnitage(2).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(BaseUpDetailInfo_3row) AndAlso baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi2_BaseKasanTani_m3.Text = BaseUpDetailInfo_3row.GetPublicExpenseServiceUnitage(2).ToString
                End If
            End If

            '公費3
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) AndAlso kohi3.IsDetails Then
                ' The expense-3 base-pay boxes depend on GetBasicPublicExpense(3) and on kohi3.
                If baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    inm_Kouhi3_BaseKasanTani_m1.Text = "0"
                End If
                If baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi3_BaseKasanTani_m2.Text = "0"
                End If
                If baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    inm_Kouhi3_BaseKasanTani_m3.Text = "0"
                End If

                If Not IsNothing(detailInfo_1row) AndAlso Not IsNothing(BaseUpDetailInfo_1row) AndAlso baseKasanIndex_m1 >= 0 AndAlso Not icmb_BaseKasan_m1.Text.Equals("加算なし") Then
                    ' This overwrites the expense-3 placeholder for row 1 when both row details
                    ' exist.
                    inm_Kouhi3_BaseKasanTani_m1.Text = BaseUpDetailInfo_1row.GetPublicExpenseServiceUnitage(3).ToString
                End If
                If Not IsNothing(detailInfo_2row) AndAlso Not IsNothing(BaseUpDetailInfo_2row) AndAlso baseKasanIndex_m2 >= 0 AndAlso Not icmb_BaseKasan_m2.Text.Equals("加算なし") Then
                    inm_Kouhi3_BaseKasanTani_m2.Text = BaseUpDetailInfo_2row.GetPublicExpenseServiceUnitage(3).ToString
                End If
                If Not IsNothing(detailInfo_3row) AndAlso Not IsNothing(BaseUpDetailInfo_3row) AndAlso baseKasanIndex_m3 >= 0 AndAlso Not icmb_BaseKasan_m3.Text.Equals("加算なし") Then
                    ' The expense-3 unitage for row 3 is the last value this method sets. The
                    ' order is insurance, then expenses 1 to 3, matching the special-addition
                    ' method.
                    inm_Kouhi3_BaseKasanTani_m3.Text = BaseUpDetailInfo_3row.GetPublicExpenseServiceUnitage(3).ToString
                End If
            End If

        End If
    End Sub
#End Region

End Class
End Namespace
