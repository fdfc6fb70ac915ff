Option Explicit On

Namespace UI.Ledger
Partial Public Class UserLedgerControl
    Inherits System.Windows.Forms.Form
    Implements IMenuClosingHandler

#Region "日付決定処理"

#Region "共通"
    ''' <summary>
    ''' 日付決定処理
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ied_SNengetsu_Futan_SetDateChanged() Handles ied_SNengetsu_Futan.SetUserFutanDateChanged

        '画面入力制御 
        Dim strTmpGengou As String = String.Empty
        ' The era part stays empty when the era box is blank, and an empty era leads to the
        ' blank-input layout below rather than to a date comparison.
        If String.IsNullOrEmpty(ied_SNengetsu_Futan.Gengou.Text) = False Then
            ' Keeps the two characters at index 2 and 3 of the era text. A non-empty era text
            ' shorter than four characters makes Substring throw ArgumentOutOfRangeException
            ' before any layout change happens.
            strTmpGengou = ied_SNengetsu_Futan.Gengou.Text.Substring(2, 2)
        End If
        Dim strTmpYear As String = ied_SNengetsu_Futan.Year.Text
        Dim strTmpMonth As String = ied_SNengetsu_Futan.Month.Text

        Dim Fromnen As String = String.Empty

        ' The string is built before the emptiness check, so it is composed even when a part is
        ' missing, but it reaches the converter only once all three parts are present. For an era
        ' part E, year 3 and month 7 it reads E3年7月.
        Fromnen = strTmpGengou + strTmpYear + "年" + strTmpMonth + "月"
        '------------------------------------   年が入力されていない場合は以下のレイアウトにする
        If String.IsNullOrEmpty(strTmpGengou) = True _
            OrElse String.IsNullOrEmpty(strTmpYear) = True _
            OrElse String.IsNullOrEmpty(strTmpMonth) = True Then

            '---------------- 食費
            lbl_Syokuhi.Visible = False
            ' The combined food column is hidden, because this layout shows food as two columns,
            ' facility and short-stay.
            lbl_chk_Syokuhi.Visible = False
            chk_Syokuhi.Visible = False
            Me.inm_SyokuhiGaku.Visible = False
            '---------------- 食費（施設分）
            lbl_SyokuhiShisetsu.Visible = True
            ' In the narrow layout the six shown columns are 50 or 51 px wide and start at x=302,
            ' 354, 406, 457, 508 and 560. Each one starts one pixel past the previous column's
            ' right edge, for example 302+51+1=354.
            lbl_SyokuhiShisetsu.Location = New System.Drawing.Point(302, 16)
            lbl_SyokuhiShisetsu.Size = New System.Drawing.Size(51, 40)
            lbl_chk_SyokuhiShisetsu.Visible = True
            ' Every column uses the same four rows: the header label at y=16 with height 40, the
            ' check label at y=56 with height 21 (16+40=56), the checkbox at y=59 inside that
            ' label, and the amount box at y=78 with height 20, one pixel below the check label's
            ' bottom at 77.
            lbl_chk_SyokuhiShisetsu.Location = New System.Drawing.Point(302, 56)
            lbl_chk_SyokuhiShisetsu.Size = New System.Drawing.Size(51, 21)
            chk_SyokuhiShisetsu.Visible = True
            ' In the 51 px layout each checkbox sits 15 px in from its column's left edge
            ' (302+15=317, 354+15=369).
            chk_SyokuhiShisetsu.Location = New System.Drawing.Point(317, 59)
            ' The amount box shares the column's x and width, so header, check row and amount move
            ' together as one block.
            Me.inm_SyokuhiShisetsuGaku.Visible = True
            Me.inm_SyokuhiShisetsuGaku.Location = New System.Drawing.Point(302, 78)
            Me.inm_SyokuhiShisetsuGaku.Size = New System.Drawing.Size(51, 20)

            '----------------- 食費（短期分）
            lbl_SyokuhiTanki.Visible = True
            ' The short-stay food column follows the facility column: 302+51+1=354.
            lbl_SyokuhiTanki.Location = New System.Drawing.Point(354, 16)
            lbl_SyokuhiTanki.Size = New System.Drawing.Size(51, 40)
            lbl_chk_SyokuhiTanki.Visible = True
            lbl_chk_SyokuhiTanki.Location = New System.Drawing.Point(354, 56)
            lbl_chk_SyokuhiTanki.Size = New System.Drawing.Size(51, 21)
            chk_SyokuhiTanki.Visible = True
            chk_SyokuhiTanki.Location = New System.Drawing.Point(369, 59)
            Me.inm_SyokuhiTankiGaku.Visible = True
            Me.inm_SyokuhiTankiGaku.Location = New System.Drawing.Point(354, 78)
            Me.inm_SyokuhiTankiGaku.Size = New System.Drawing.Size(51, 20)

            '----------------- 他諸室
            lbl_Tasyoshitsu.Visible = False
            ' The single other-room column is hidden here, and the three numbered other-room
            ' columns are shown near the end of this branch.
            chk_Tasyoshitsu.Visible = False
            Me.inm_TasyoshitsuGaku.Visible = False
            ' Label139 is the check-row label of the single other-room column; the wide branches
            ' move it together with chk_Tasyoshitsu, so it is hidden and shown with that column.
            Me.Label139.Visible = False

            '------------------- ユニット個室
            Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(406, 16)
            ' This handler never sets Visible on the unit or conventional room columns. It only
            ' moves and resizes them, so they keep whatever visibility they already have. The unit
            ' columns are 50 px wide here, against 51 for the food columns.
            Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(50, 40)
            ' Label131 fills the check row of the unit private-room column, at the same y and
            ' height as the lbl_chk_* labels of the other columns.
            Me.Label131.Location = New System.Drawing.Point(406, 56)
            Me.Label131.Size = New System.Drawing.Size(50, 21)
            Me.chk_UnitKoshitsu.Location = New System.Drawing.Point(421, 59)
            Me.inm_UnitGaku.Location = New System.Drawing.Point(406, 78)
            Me.inm_UnitGaku.Size = New System.Drawing.Size(50, 20)

            '--------------- ユニット準個室
            Me.lbl_UnitJunkoshitsu.Location = New System.Drawing.Point(457, 16)
            ' The next column starts one pixel past the unit column: 406+50+1=457.
            Me.lbl_UnitJunkoshitsu.Size = New System.Drawing.Size(50, 40)
            Me.Label133.Location = New System.Drawing.Point(457, 56)
            Me.Label133.Size = New System.Drawing.Size(50, 21)
            Me.chk_UnitJunKoshitsu.Location = New System.Drawing.Point(472, 59)
            Me.inm_UnitJunGaku.Location = New System.Drawing.Point(457, 78)
            Me.inm_UnitJunGaku.Size = New System.Drawing.Size(50, 20)

            '----------------- 従来型 特養
            Me.lbl_JuraiTokuyou.Location = New System.Drawing.Point(508, 16)
            ' 508 = 457+50+1; the conventional columns go back to a width of 51 px.
            Me.lbl_JuraiTokuyou.Size = New System.Drawing.Size(51, 40)
            Me.Label135.Location = New System.Drawing.Point(508, 56)
            Me.Label135.Size = New System.Drawing.Size(51, 21)
            Me.chk_JuraiTokuyou.Location = New System.Drawing.Point(523, 59)
            Me.inm_JuraiTokuGaku.Location = New System.Drawing.Point(508, 78)
            Me.inm_JuraiTokuGaku.Size = New System.Drawing.Size(51, 20)

            '--------------- 従来型 老健
            Me.lbl_JuraiRouRyou.Location = New System.Drawing.Point(560, 16)
            ' The last column of the narrow layout starts at 560 = 508+51+1 and ends at 611.
            Me.lbl_JuraiRouRyou.Size = New System.Drawing.Size(51, 40)
            Me.Label137.Location = New System.Drawing.Point(560, 56)
            Me.Label137.Size = New System.Drawing.Size(51, 21)
            Me.chk_JuraiRouRyou.Location = New System.Drawing.Point(575, 59)
            Me.inm_JuraiRouRyouGaku.Location = New System.Drawing.Point(560, 78)
            Me.inm_JuraiRouRyouGaku.Size = New System.Drawing.Size(51, 20)

            '--------------他諸室（負担限度額申請書対応）
            lbl_Tasyoshitsu1.Visible = True
            ' The numbered other-room columns are only shown or hidden and never moved in any
            ' branch, so their positions come from the form designer.
            chk_Tasyoshitsu1.Visible = True
            Me.inm_TasyoshitsuGaku1.Visible = True
            Me.Label8.Visible = True

            lbl_Tasyoshitsu2.Visible = True
            chk_Tasyoshitsu2.Visible = True
            Me.inm_TasyoshitsuGaku2.Visible = True
            Me.Label9.Visible = True

            lbl_Tasyoshitsu3.Visible = True
            chk_Tasyoshitsu3.Visible = True
            Me.inm_TasyoshitsuGaku3.Visible = True
            Me.Label10.Visible = True

            '------------------------------------   年 月が入力されている場合は以下のレイアウトにする
        ElseIf String.IsNullOrEmpty(strTmpGengou) = False AndAlso String.IsNullOrEmpty(strTmpYear) = False AndAlso String.IsNullOrEmpty(strTmpMonth) = False Then


            If Util.DateUtil.ToDominicalMonth(Fromnen).CompareTo("202108") < 0 Then
                '------------------------------------   年 月が入力されている場合は以下のレイアウトにする 202107（令和3年7月）まで

                '-------------- 食費
                lbl_Syokuhi.Visible = True
                ' In the wide layout the columns are 62 px wide at a 63 px pitch (302, 365, 428,
                ' 491, 554, 617), leaving a one-pixel gap, for example 302+62+1=365.
                lbl_Syokuhi.Location = New System.Drawing.Point(302, 16)
                lbl_Syokuhi.Size = New System.Drawing.Size(62, 40)
                lbl_chk_Syokuhi.Visible = True
                lbl_chk_Syokuhi.Location = New System.Drawing.Point(302, 56)
                lbl_chk_Syokuhi.Size = New System.Drawing.Size(62, 21)
                chk_Syokuhi.Visible = True
                ' In the 62 px layouts each checkbox sits 21 px in from its column's edge
                ' (302+21=323).
                chk_Syokuhi.Location = New System.Drawing.Point(323, 59)
                Me.inm_SyokuhiGaku.Visible = True
                Me.inm_SyokuhiGaku.Location = New System.Drawing.Point(302, 78)
                Me.inm_SyokuhiGaku.Size = New System.Drawing.Size(62, 20)
                '---------------- 食費（施設分）
                lbl_SyokuhiShisetsu.Visible = False
                ' The split food columns are hidden in this period; the combined column at 302 is
                ' the only one showing food.
                lbl_chk_SyokuhiShisetsu.Visible = False
                chk_SyokuhiShisetsu.Visible = False
                Me.inm_SyokuhiShisetsuGaku.Visible = False
                '----------------- 食費（短期分）
                lbl_SyokuhiTanki.Visible = False
                lbl_chk_SyokuhiTanki.Visible = False
                chk_SyokuhiTanki.Visible = False
                Me.inm_SyokuhiTankiGaku.Visible = False
                '----------------- 他諸室
                lbl_Tasyoshitsu.Visible = True
                ' In this period the single other-room column is shown and the three numbered ones
                ' are hidden, the reverse of the blank-input layout.
                chk_Tasyoshitsu.Visible = True
                Me.inm_TasyoshitsuGaku.Visible = True
                Me.Label139.Visible = True

                '--------------他諸室（負担限度額申請書対応）
                lbl_Tasyoshitsu1.Visible = False
                chk_Tasyoshitsu1.Visible = False
                Me.inm_TasyoshitsuGaku1.Visible = False
                Me.Label8.Visible = False

                lbl_Tasyoshitsu2.Visible = False
                chk_Tasyoshitsu2.Visible = False
                Me.inm_TasyoshitsuGaku2.Visible = False
                Me.Label9.Visible = False

                lbl_Tasyoshitsu3.Visible = False
                chk_Tasyoshitsu3.Visible = False
                Me.inm_TasyoshitsuGaku3.Visible = False
                Me.Label10.Visible = False

                '------------------- ユニット個室
                Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(365, 16)
                ' One combined food column replaces two, so the unit column moves left from 406 to
                ' 365 and widens from 50 to 62.
                Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(62, 40)
                Me.Label131.Location = New System.Drawing.Point(365, 56)
                Me.Label131.Size = New System.Drawing.Size(62, 21)
                Me.chk_UnitKoshitsu.Location = New System.Drawing.Point(386, 59)
                Me.inm_UnitGaku.Location = New System.Drawing.Point(365, 78)
                Me.inm_UnitGaku.Size = New System.Drawing.Size(62, 20)

                '--------------- ユニット準個室
                Me.lbl_UnitJunkoshitsu.Location = New System.Drawing.Point(428, 16)
                ' The next column starts one pitch further on: 365+63=428.
                Me.lbl_UnitJunkoshitsu.Size = New System.Drawing.Size(62, 40)
                Me.Label133.Location = New System.Drawing.Point(428, 56)
                Me.Label133.Size = New System.Drawing.Size(62, 21)
                Me.chk_UnitJunKoshitsu.Location = New System.Drawing.Point(449, 59)
                Me.inm_UnitJunGaku.Location = New System.Drawing.Point(428, 78)
                Me.inm_UnitJunGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 従来型 特養
                Me.lbl_JuraiTokuyou.Location = New System.Drawing.Point(491, 16)
                Me.lbl_JuraiTokuyou.Size = New System.Drawing.Size(62, 40)
                Me.Label135.Location = New System.Drawing.Point(491, 56)
                Me.Label135.Size = New System.Drawing.Size(62, 21)
                Me.chk_JuraiTokuyou.Location = New System.Drawing.Point(512, 59)
                Me.inm_JuraiTokuGaku.Location = New System.Drawing.Point(491, 78)
                Me.inm_JuraiTokuGaku.Size = New System.Drawing.Size(62, 20)

                '--------------- 従来型 老健
                Me.lbl_JuraiRouRyou.Location = New System.Drawing.Point(554, 16)
                Me.lbl_JuraiRouRyou.Size = New System.Drawing.Size(62, 40)
                Me.Label137.Location = New System.Drawing.Point(554, 56)
                Me.Label137.Size = New System.Drawing.Size(62, 21)
                ' The checkbox lands at 575 (554+21), the same x it has in the narrow layouts,
                ' where 560+15 is also 575.
                Me.chk_JuraiRouRyou.Location = New System.Drawing.Point(575, 59)
                Me.inm_JuraiRouRyouGaku.Location = New System.Drawing.Point(554, 78)
                Me.inm_JuraiRouRyouGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 他諸室

                lbl_Tasyoshitsu.Location = New System.Drawing.Point(617, 16)
                ' The single other-room column becomes the seventh column at 617 (554+63) and ends
                ' at 679.
                lbl_Tasyoshitsu.Size = New System.Drawing.Size(62, 40)
                Label139.Location = New System.Drawing.Point(617, 56)
                Label139.Size = New System.Drawing.Size(62, 21)
                chk_Tasyoshitsu.Location = New System.Drawing.Point(638, 59)
                inm_TasyoshitsuGaku.Location = New System.Drawing.Point(617, 78)
                inm_TasyoshitsuGaku.Size = New System.Drawing.Size(62, 20)


                ''------------------------------------   年 月が入力されている場合は以下のレイアウトにする 202108（令和3年8月）から 202607 （令和8年7月）まで
            ElseIf Util.DateUtil.ToDominicalMonth(Fromnen).CompareTo("202108") >= 0 And Util.DateUtil.ToDominicalMonth(Fromnen).CompareTo("202607") <= 0 Then

                '-------------- 食費
                lbl_Syokuhi.Visible = False
                ' The food columns are split as in the blank-input layout, but each is 62 px wide,
                ' so every column after them shifts right.
                lbl_chk_Syokuhi.Visible = False
                chk_Syokuhi.Visible = False
                Me.inm_SyokuhiGaku.Visible = False
                '----------------- 食費（施設分）

                lbl_SyokuhiShisetsu.Visible = True
                ' This layout starts at 303 instead of 302, so each column sits one pixel further
                ' right than in the other wide layout: 303, 366, 429, 492, 555, 618, 680.
                lbl_SyokuhiShisetsu.Location = New System.Drawing.Point(303, 16)
                lbl_SyokuhiShisetsu.Size = New System.Drawing.Size(62, 40)
                lbl_chk_SyokuhiShisetsu.Visible = True
                lbl_chk_SyokuhiShisetsu.Location = New System.Drawing.Point(303, 56)
                lbl_chk_SyokuhiShisetsu.Size = New System.Drawing.Size(62, 21)
                chk_SyokuhiShisetsu.Visible = True
                ' The checkbox uses the 62 px offset: 303+21=324.
                chk_SyokuhiShisetsu.Location = New System.Drawing.Point(324, 59)
                Me.inm_SyokuhiShisetsuGaku.Visible = True
                Me.inm_SyokuhiShisetsuGaku.Location = New System.Drawing.Point(303, 78)
                Me.inm_SyokuhiShisetsuGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 食費（短期分）
                lbl_SyokuhiTanki.Visible = True
                ' The short-stay column starts one 63 px pitch after the facility column:
                ' 303+63=366.
                lbl_SyokuhiTanki.Location = New System.Drawing.Point(366, 16)
                lbl_SyokuhiTanki.Size = New System.Drawing.Size(62, 40)
                lbl_chk_SyokuhiTanki.Visible = True
                lbl_chk_SyokuhiTanki.Location = New System.Drawing.Point(366, 56)
                lbl_chk_SyokuhiTanki.Size = New System.Drawing.Size(62, 21)
                chk_SyokuhiTanki.Visible = True
                chk_SyokuhiTanki.Location = New System.Drawing.Point(387, 59)
                Me.inm_SyokuhiTankiGaku.Visible = True
                Me.inm_SyokuhiTankiGaku.Location = New System.Drawing.Point(366, 78)
                Me.inm_SyokuhiTankiGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 他諸室
                lbl_Tasyoshitsu.Visible = True
                ' This period shows both split food columns and the single other-room column,
                ' seven columns in all, while the numbered other-room columns stay hidden.
                chk_Tasyoshitsu.Visible = True
                Me.inm_TasyoshitsuGaku.Visible = True
                Me.Label139.Visible = True

                '--------------他諸室（負担限度額申請書対応）
                lbl_Tasyoshitsu1.Visible = False
                chk_Tasyoshitsu1.Visible = False
                Me.inm_TasyoshitsuGaku1.Visible = False
                Me.Label8.Visible = False

                lbl_Tasyoshitsu2.Visible = False
                chk_Tasyoshitsu2.Visible = False
                Me.inm_TasyoshitsuGaku2.Visible = False
                Me.Label9.Visible = False

                lbl_Tasyoshitsu3.Visible = False
                chk_Tasyoshitsu3.Visible = False
                Me.inm_TasyoshitsuGaku3.Visible = False
                Me.Label10.Visible = False

                '------------------- ユニット個室
                Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(429, 16)
                ' The unit column sits two pitches after the start of the food columns:
                ' 303+63*2=429.
                Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(62, 40)
                Me.Label131.Location = New System.Drawing.Point(429, 56)
                Me.Label131.Size = New System.Drawing.Size(62, 21)
                Me.chk_UnitKoshitsu.Location = New System.Drawing.Point(450, 59)
                Me.inm_UnitGaku.Location = New System.Drawing.Point(429, 78)
                Me.inm_UnitGaku.Size = New System.Drawing.Size(62, 20)

                '--------------- ユニット準個室
                Me.lbl_UnitJunkoshitsu.Location = New System.Drawing.Point(492, 16)
                Me.lbl_UnitJunkoshitsu.Size = New System.Drawing.Size(62, 40)
                Me.Label133.Location = New System.Drawing.Point(492, 56)
                Me.Label133.Size = New System.Drawing.Size(62, 21)
                Me.chk_UnitJunKoshitsu.Location = New System.Drawing.Point(513, 59)
                Me.inm_UnitJunGaku.Location = New System.Drawing.Point(492, 78)
                Me.inm_UnitJunGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 従来型 特養
                Me.lbl_JuraiTokuyou.Location = New System.Drawing.Point(555, 16)
                Me.lbl_JuraiTokuyou.Size = New System.Drawing.Size(62, 40)
                Me.Label135.Location = New System.Drawing.Point(555, 56)
                Me.Label135.Size = New System.Drawing.Size(62, 21)
                Me.chk_JuraiTokuyou.Location = New System.Drawing.Point(576, 59)
                Me.inm_JuraiTokuGaku.Location = New System.Drawing.Point(555, 78)
                Me.inm_JuraiTokuGaku.Size = New System.Drawing.Size(62, 20)

                '--------------- 従来型 老健
                Me.lbl_JuraiRouRyou.Location = New System.Drawing.Point(618, 16)
                ' 618 = 555+63, and this column's checkbox at 639 is 618+21.
                Me.lbl_JuraiRouRyou.Size = New System.Drawing.Size(62, 40)
                Me.Label137.Location = New System.Drawing.Point(618, 56)
                Me.Label137.Size = New System.Drawing.Size(62, 21)
                Me.chk_JuraiRouRyou.Location = New System.Drawing.Point(639, 59)
                Me.inm_JuraiRouRyouGaku.Location = New System.Drawing.Point(618, 78)
                Me.inm_JuraiRouRyouGaku.Size = New System.Drawing.Size(62, 20)

                '----------------- 他諸室
                lbl_Tasyoshitsu.Location = New System.Drawing.Point(680, 16)
                ' The other-room column starts at 680, a 62 px step from 618 rather than 63, so it
                ' meets the previous column's right edge with no gap. The strip now ends at 742.
                lbl_Tasyoshitsu.Size = New System.Drawing.Size(62, 40)
                Label139.Location = New System.Drawing.Point(680, 56)
                Label139.Size = New System.Drawing.Size(62, 21)
                chk_Tasyoshitsu.Location = New System.Drawing.Point(701, 59)
                inm_TasyoshitsuGaku.Location = New System.Drawing.Point(680, 78)
                inm_TasyoshitsuGaku.Size = New System.Drawing.Size(62, 20)

            ElseIf Util.DateUtil.ToDominicalMonth(Fromnen).CompareTo("202608") >= 0 Then

                '------------------------------------   年 月が入力されている場合は以下のレイアウトにする 202608（令和8年8月）以降
                '-------------- 食費
                lbl_Syokuhi.Visible = False
                ' From 202608 on, the form returns to exactly the coordinates and visibility of
                ' the blank-input layout.
                lbl_chk_Syokuhi.Visible = False
                chk_Syokuhi.Visible = False
                Me.inm_SyokuhiGaku.Visible = False
                '---------------- 食費（施設分）
                lbl_SyokuhiShisetsu.Visible = True
                ' These values match the blank-input block above line for line. Editing only one
                ' of the two blocks makes a blank date and a 202608-onward date lay out
                ' differently.
                lbl_SyokuhiShisetsu.Location = New System.Drawing.Point(302, 16)
                lbl_SyokuhiShisetsu.Size = New System.Drawing.Size(51, 40)
                lbl_chk_SyokuhiShisetsu.Visible = True
                lbl_chk_SyokuhiShisetsu.Location = New System.Drawing.Point(302, 56)
                lbl_chk_SyokuhiShisetsu.Size = New System.Drawing.Size(51, 21)
                chk_SyokuhiShisetsu.Visible = True
                chk_SyokuhiShisetsu.Location = New System.Drawing.Point(317, 59)
                Me.inm_SyokuhiShisetsuGaku.Visible = True
                Me.inm_SyokuhiShisetsuGaku.Location = New System.Drawing.Point(302, 78)
                Me.inm_SyokuhiShisetsuGaku.Size = New System.Drawing.Size(51, 20)

                '----------------- 食費（短期分）
                lbl_SyokuhiTanki.Visible = True
                lbl_SyokuhiTanki.Location = New System.Drawing.Point(354, 16)
                lbl_SyokuhiTanki.Size = New System.Drawing.Size(51, 40)
                lbl_chk_SyokuhiTanki.Visible = True
                lbl_chk_SyokuhiTanki.Location = New System.Drawing.Point(354, 56)
                lbl_chk_SyokuhiTanki.Size = New System.Drawing.Size(51, 21)
                chk_SyokuhiTanki.Visible = True
                chk_SyokuhiTanki.Location = New System.Drawing.Point(369, 59)
                Me.inm_SyokuhiTankiGaku.Visible = True
                Me.inm_SyokuhiTankiGaku.Location = New System.Drawing.Point(354, 78)
                Me.inm_SyokuhiTankiGaku.Size = New System.Drawing.Size(51, 20)

                '----------------- 他諸室
                lbl_Tasyoshitsu.Visible = False
                ' The single other-room column is hidden again, and the numbered ones at the end
                ' of this branch are shown instead.
                chk_Tasyoshitsu.Visible = False
                Me.inm_TasyoshitsuGaku.Visible = False
                Me.Label139.Visible = False

                '------------------- ユニット個室
                Me.lbl_UnitKoshitsu.Location = New System.Drawing.Point(406, 16)
                ' The unit columns go back to 50 px at 406 and 457, as in the blank-input layout.
                Me.lbl_UnitKoshitsu.Size = New System.Drawing.Size(50, 40)
                Me.Label131.Location = New System.Drawing.Point(406, 56)
                Me.Label131.Size = New System.Drawing.Size(50, 21)
                Me.chk_UnitKoshitsu.Location = New System.Drawing.Point(421, 59)
                Me.inm_UnitGaku.Location = New System.Drawing.Point(406, 78)
                Me.inm_UnitGaku.Size = New System.Drawing.Size(50, 20)

                '--------------- ユニット準個室
                Me.lbl_UnitJunkoshitsu.Location = New System.Drawing.Point(457, 16)
                Me.lbl_UnitJunkoshitsu.Size = New System.Drawing.Size(50, 40)
                Me.Label133.Location = New System.Drawing.Point(457, 56)
                Me.Label133.Size = New System.Drawing.Size(50, 21)
                Me.chk_UnitJunKoshitsu.Location = New System.Drawing.Point(472, 59)
                Me.inm_UnitJunGaku.Location = New System.Drawing.Point(457, 78)
                Me.inm_UnitJunGaku.Size = New System.Drawing.Size(50, 20)

                '----------------- 従来型 特養
                Me.lbl_JuraiTokuyou.Location = New System.Drawing.Point(508, 16)
                Me.lbl_JuraiTokuyou.Size = New System.Drawing.Size(51, 40)
                Me.Label135.Location = New System.Drawing.Point(508, 56)
                Me.Label135.Size = New System.Drawing.Size(51, 21)
                Me.chk_JuraiTokuyou.Location = New System.Drawing.Point(523, 59)
                Me.inm_JuraiTokuGaku.Location = New System.Drawing.Point(508, 78)
                Me.inm_JuraiTokuGaku.Size = New System.Drawing.Size(51, 20)

                '--------------- 従来型 老健
                Me.lbl_JuraiRouRyou.Location = New System.Drawing.Point(560, 16)
                ' As in the blank-input layout, the strip ends at 611 (560+51).
                Me.lbl_JuraiRouRyou.Size = New System.Drawing.Size(51, 40)
                Me.Label137.Location = New System.Drawing.Point(560, 56)
                Me.Label137.Size = New System.Drawing.Size(51, 21)
                Me.chk_JuraiRouRyou.Location = New System.Drawing.Point(575, 59)
                Me.inm_JuraiRouRyouGaku.Location = New System.Drawing.Point(560, 78)
                Me.inm_JuraiRouRyouGaku.Size = New System.Drawing.Size(51, 20)

                '--------------他諸室（負担限度額申請書対応）
                lbl_Tasyoshitsu1.Visible = True
                ' The numbered other-room columns are visible only in the blank-input and
                ' 202608-onward layouts, and the two periods before that hide them.
                chk_Tasyoshitsu1.Visible = True
                Me.inm_TasyoshitsuGaku1.Visible = True
                Me.Label8.Visible = True

                lbl_Tasyoshitsu2.Visible = True
                chk_Tasyoshitsu2.Visible = True
                Me.inm_TasyoshitsuGaku2.Visible = True
                Me.Label9.Visible = True

                lbl_Tasyoshitsu3.Visible = True
                chk_Tasyoshitsu3.Visible = True
                Me.inm_TasyoshitsuGaku3.Visible = True
                Me.Label10.Visible = True

            End If
        End If

    End Sub

#End Region

#End Region

End Class
End Namespace
