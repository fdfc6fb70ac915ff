Option Strict On
Option Explicit On

Imports System.Drawing
Imports UI.Common
Imports Business.Common.ApplicationConst
Imports Business.ControlMaster.DAO
Imports Business.Master.DAO
Imports Business.Ledger.MOffice.DAO
Imports Business.ControlMaster.TO
Imports Business.Master.TO
Imports Business
Imports Business.Common.ResourceText
Imports Business.Invoice.TO
Imports Business.Common
Imports Business.Invoice


Namespace UI.Invoice

    Partial Public Class SyukeiShisetsuControl
        Inherits System.Windows.Forms.UserControl
        Implements IInvoiceDataOperation

        ''' <summary>
        ''' 処遇改善加算の内容を表示する
        ''' </summary>
        Private Sub SetSyoguksnCombobox(ByVal i As Integer)

            '明細の様式１、１４
            Dim f1Total As Business.Invoice.TO.TotalInfo = CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo)
            ' Forms 1 to 3 of the member list feed the first, second and third drop-down in turn.
            ' A Nothing entry means that list is preselected from the office setting instead.
            Dim f2Detail As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(1).Item(i), Business.Invoice.TO.DetailInfo)
            ' detailInfoList on these three lines is the control's own list of lists, read as form
            ' and then row. The local of the same name declared inside the Try is a different
            ' object: the flat list from StyleInvoice.GetDetailInfoList that the facility-type
            ' loop walks. These reads run before the Try, so an error raised here leaves the three
            ' handlers attached.
            Dim f3Detail As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(2).Item(i), Business.Invoice.TO.DetailInfo)
            ' f4Detail feeds the third list. Each of f2Detail, f3Detail and f4Detail can be
            ' Nothing on its own, and each list falls back to the office setting separately.
            Dim f4Detail As Business.Invoice.TO.DetailInfo = CType(detailInfoList.Item(3).Item(i), Business.Invoice.TO.DetailInfo)
            ' The service kind of row i picks the labels and goes to both lookups, so all three
            ' lists share one service kind and differ only by facility type.
            Dim strServKindCd As String = f1Total.GetServiceKindCode
            ' The loop below overwrites this with the facility type of each qualifying line, and
            ' only that loop reads it. The headings and lookups further down read list.Item
            ' instead.
            Dim strFcltTypeKnd As String = ""
            ' selectedIndex is shared by all three lists and is never reset between them, so a
            ' code that matches no case carries the previous value forward.
            Dim selectedIndex As Integer = -1 '選択インデックス
            ' Starts at -1 and is raised before each of the three blocks, so they read list
            ' entries 0, 1 and 2. A block runs only if the list has that entry.
            Dim service_cnt As Integer = -1 '事業所、リスト件数カウント

            ' The three handlers are detached while the lists are cleared and reselected, so these
            ' index changes don't reach them. The early Exit Sub paths are inside the Try, so
            ' Finally reattaches the handlers on every exit, an exception included.
            Try
                'SelectedIndexChangedイベントを一時的に外す
                RemoveHandler icmb_Kasan_m1.SelectedIndexChanged, AddressOf icmb_Kasan_m1_SelectedIndexChanged
                ' RemoveHandler on a handler that is not attached does nothing, so this sequence
                ' also works on a call made before the handlers were first added.
                RemoveHandler icmb_Kasan_m2.SelectedIndexChanged, AddressOf icmb_Kasan_m2_SelectedIndexChanged
                RemoveHandler icmb_Kasan_m3.SelectedIndexChanged, AddressOf icmb_Kasan_m3_SelectedIndexChanged

                '初期化の起動前だったら処理中止
                If CType(flgScreenInitialize(i), Boolean) = False Then
                    ' Leaves the lists and labels as they were, since clearing happens only after
                    ' this check. The Finally block still reattaches the handlers.
                    Exit Sub
                End If

                ' All three lists start disabled and empty. Each is enabled again only at the end
                ' of its own block, if it got items and the page is not in Reference mode. An
                ' early exit below therefore leaves them empty and disabled.
                Me.icmb_Kasan_m1.Enabled = False
                ' Each list is cleared here and filled at most once further down, in its own
                ' block. A list whose block does not run stays as it is left here.
                Me.icmb_Kasan_m1.Clear()
                Me.icmb_Kasan_m2.Enabled = False
                Me.icmb_Kasan_m2.Clear()
                Me.icmb_Kasan_m3.Enabled = False
                Me.icmb_Kasan_m3.Clear()

                ' Because of this reset, a list whose block is skipped for a short facility-type
                ' list shows no heading. On the no-surcharge exits below, only lbl_Kasan_1 gets
                ' text.
                lbl_Kasan_1.Text = String.Empty
                lbl_Kasan_2.Text = String.Empty
                lbl_Kasan_3.Text = String.Empty

                '事業所の請求書情報問い合わせ
                Dim OS As Business.Ledger.MOffice.TO.OfficeService = Nothing
                ' Only the office lookup uses biSK1. The month tests further down call
                ' StyleInvoice.GetBasicInfo() again each time.
                Dim biSK1 As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo
                ' OS is the office setting for this service kind in the invoice's service month.
                ' It is read only when a list has no invoice line and the month needs the office's
                ' code or name.
                OS = biSK1.GetOffice.GetOfficeService(CType(f1Total.GetServiceKindCode, String), biSK1.GetServiceYmm)

                ' Outside Reference mode, the office's setting decides whether the surcharge
                ' applies. In Reference mode only the invoice lines count, and the surcharge is
                ' treated as absent when all three are Nothing.
                If Me.currentMode <> PageMode.Reference Then
                    If IsOfficeSyoguksn() = False Then
                        Me.icmb_Kasan_m1.Enabled = False
                        ' Only lbl_Kasan_1 gets the no-surcharge text. lbl_Kasan_2 and lbl_Kasan_3
                        ' stay empty from the reset above, and all three lists stay empty and
                        ' disabled, because this exit comes before any filling.
                        lbl_Kasan_1.Text = "処遇改善加算なし"
                        '事業所の処遇改善加算なし場合
                        OfficeNoSyoguksnDisplay()
                        ' This return comes before the facility-type scan, so none of the three
                        ' lists is built even if the invoice has matching lines.
                        ' OfficeNoSyoguksnDisplay is the only layout change on this path.
                        Exit Sub
                    End If

                Else
                    '詳細がすべてNothingの場合
                    If IsNothing(f2Detail) = True And IsNothing(f3Detail) = True And IsNothing(f4Detail) = True Then
                        ' Reference mode never asks IsOfficeSyoguksn. If even one of the three
                        ' lines exists, the method goes on, and a list whose line is Nothing is
                        ' preselected from the office setting OS.
                        Me.icmb_Kasan_m1.Enabled = False
                        lbl_Kasan_1.Text = "処遇改善加算なし"
                        '事業所の処遇改善加算なし場合
                        OfficeNoSyoguksnDisplay()
                        Exit Sub
                    End If
                End If

                '２：施設系サービスの配分明細リストに表示対象の「明細－配分」が存在する
                Dim detailInfoList As System.Collections.IList = StyleInvoice.GetDetailInfoList
                ' Holds the line under test inside the loop. It is declared outside the loop but
                ' is not read after it.
                Dim S2DetailInfo As Business.Invoice.TO.DetailInfo = Nothing
                ' An ArrayList of facility-type strings. Its count picks the panel layout, and its
                ' entries 0 to 2 give the three lists their headings and lookup keys.
                Dim list As New ArrayList '重複なしサービス種類
                ' Facility types come from every qualifying detail line on the invoice, not only
                ' row i. Each type appears once and the list is kept ascending. Types found as "3"
                ' then "1" give ["1", "3"], so the first list shows type "1" and the second type
                ' "3" whatever the line order. If the flag is true but no line qualifies, the list
                ' stays empty, the Case Else layout is used and none of the three lists is filled.
                If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() = True Then

                    For i2 As Integer = 0 To detailInfoList.Count - 1
                        ' Each entry is cast explicitly to DetailInfo, as Option Strict requires.
                        ' An entry of another type raises InvalidCastException, and the Finally
                        ' block still reattaches the handlers.
                        S2DetailInfo = CType(detailInfoList(i2), Business.Invoice.TO.DetailInfo)
                        '以下の全てを満たす
                        '加算種別＝「配分」
                        '加算サービス種類.「処遇改善対象サービス」属性＝True
                        If S2DetailInfo.GetCareService.IsFacilityTypeSyoguksnByFacilityType Then
                            ' Only lines whose care service passes
                            ' IsFacilityTypeSyoguksnByFacilityType reach here. Their facility type
                            ' comes from the service's search configuration, not from the line
                            ' itself.
                            strFcltTypeKnd = S2DetailInfo.GetCareService.GetSearchConfiguration.GetFacilityType

                            '加算サービス事業所があるかを調べる
                            If list.Contains(strFcltTypeKnd) = False Then
                                ' ArrayList.Contains compares with Equals, so two lines with the
                                ' same type text add a single entry.
                                list.Add(strFcltTypeKnd)
                                ' Sort uses the default comparer, which orders strings as text.
                                ' Single characters such as "1", "2" and "3" come out in numeric
                                ' order, but "10" would sort before "2". Sorting after each add
                                ' keeps the list ordered at every step, though only the final
                                ' order is read.
                                list.Sort() '昇順にソート
                            End If
                        End If
                    Next
                Else
                    ' The single empty entry lets the first list still be filled once. For service
                    ' kinds "23", "26" and "53" its label stays blank, because "" matches no
                    ' facility-type case.
                    list.Add("") '存在しない場合は、１件のみダミーを追加
                End If

                ' Only the Select Case reads counts. OfficeSyoguksnDisplay receives list.Count,
                ' which is the same value.
                Dim counts As Integer = list.Count
                ' One entry, the empty dummy included, uses the no-surcharge layout even though
                ' the first list is still filled below. Only three lists exist, so entries past
                ' the third are never shown, even when the panel scrolls.
                Select Case counts
                    ' A single real facility type and the empty dummy both land here, so the
                    ' layout cannot tell them apart. The first list below is still filled and
                    ' given a heading.
                    Case 1
                        '事業所の処遇改善加算なし場合
                        OfficeNoSyoguksnDisplay()
                    Case 2
                        '添付ファイル２（複－単２の場合）
                        Me.Panel1.AutoScroll = False
                        ' Two entries fit the fixed panel with scrolling off; three or more turn
                        ' scrolling on.
                        Me.Panel1.Size = New System.Drawing.Size(533, 127)
                        ' Receives 2 here. In Case Else it receives the current count, which can
                        ' be 0 when the flag is set but no line qualifies.
                        OfficeSyoguksnDisplay(list.Count)
                    Case Else
                        '添付ファイル２（複数の場合）
                        Me.Panel1.AutoScroll = True
                        ' Case Else sets a height of 130, against 127 for two entries, and turns
                        ' AutoScroll on. A count of 0 also uses this layout.
                        Me.Panel1.Size = New System.Drawing.Size(533, 130)
                        OfficeSyoguksnDisplay(list.Count)
                End Select

                ' service_cnt becomes 0 here, and then 1 and 2 before the later blocks. The test
                ' below therefore needs at least 1, 2 or 3 entries.
                service_cnt = service_cnt + 1
                '選択の項目がリストの件数の場合
                If (list.Count >= service_cnt + 1) Then
                    '●処遇改善加算名称を表示（１段目）
                    '●サブ名称（処遇改善加算の内訳）名称を表示
                    '●候補サービスの入力欄を表示
                    '併設＋施設類型で分ける
                    If strServKindCd = "23" OrElse strServKindCd = "26" OrElse strServKindCd = "53" Then

                        ' For kinds "23", "26" and "53", the heading follows the facility type.
                        ' With list ["1", "3"], lbl_Kasan_1 reads "療養型 処遇改善". A type other than
                        ' "1" to "3" matches no case and leaves the heading empty.
                        Select Case CType(list.Item(service_cnt), String)
                            Case "1"
                                Me.lbl_Kasan_1.Text = "療養型 処遇改善"
                            Case "2"
                                Me.lbl_Kasan_1.Text = "診療所型 処遇改善"
                            Case "3"
                                Me.lbl_Kasan_1.Text = "認知症型 処遇改善"
                        End Select
                    Else
                        ' Every other service kind gets the same plain heading whatever the
                        ' facility type, yet the facility type still goes to both lookups below.
                        Me.lbl_Kasan_1.Text = "処遇改善"
                    End If

                    'サブ名称をコンボボックスにセットする
                    Dim syoguksnNameList1 As System.Collections.IList = GetSyoguksnSubName(strServKindCd, CType(list.Item(service_cnt), String))
                    ' Both lookups receive the same service kind and facility type. Names fill the
                    ' visible items, and services fill SubItems under keys computed from their
                    ' codes, using the same month tables that later choose SelectedIndex.
                    Dim syoguksnServiceList1 As System.Collections.IList = GetSyoguksnService(strServKindCd, CType(list.Item(service_cnt), String))
                    ' If either lookup returns Nothing, that part is skipped. Without names the
                    ' list has no items and stays disabled.
                    If IsNothing(syoguksnNameList1) = False Then
                        For j1 As Integer = 0 To syoguksnNameList1.Count - 1
                            ' Each CodeName contributes its GetName text, so item position k holds
                            ' the k-th name in the order the lookup returned them. The
                            ' SelectedIndex assignments below refer to these positions.
                            Me.icmb_Kasan_m1.Items.Add((CType(syoguksnNameList1.Item(j1), Business.ControlMaster.TO.CodeName)).GetName)
                        Next
                    End If

                    '処遇改善加算用のサービスコンボボックスにセット
                    If IsNothing(syoguksnServiceList1) = False Then
                        ' For each service, selectedIndex is set from its code by the table for
                        ' the invoice's service month and then used as the SubItems key. Months
                        ' are compared as text, which orders six-digit values such as "202405" and
                        ' "202406" the same way as their numbers.
                        For j1 As Integer = 0 To syoguksnServiceList1.Count - 1

                            '処遇改善加算用のインデックス再計算
                            'ex. 職員欠如が5,6に追加された場合はすべて一つ前にずらす
                            '置き換え文字列とインデックスのセット


                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                                ' From 202606 only six codes are recognised: "7", "S", "8", "T",
                                ' "9" and "A", giving 0 to 5 in that order. Any other code keeps
                                ' the previous index.
                                Select Case CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    Case "7"
                                        selectedIndex = 0 'A
                                    Case "S"
                                        selectedIndex = 1 'B
                                    Case "8"
                                        selectedIndex = 2 'C
                                    Case "T"
                                        selectedIndex = 3 'D
                                    Case "9"
                                        selectedIndex = 4 'E
                                    Case "A"
                                        selectedIndex = 5 'F
                                End Select

                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                                ' From 201704 up to 202405, "6" maps to 0 and "5" to 1. Every
                                ' other code is read as its own number, so "3" gives 3. A code
                                ' that is not numeric makes CInt throw.
                                If CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' In this table, "2", "3" and "4" keep their own value as the
                                    ' index. Services coded "6", "5", "2", "3" and "4" therefore
                                    ' get keys 0, 1, 2, 3 and 4.
                                    selectedIndex = CInt(CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn)
                                End If

                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then
                                ' From 201504 up to 201703, "5" maps to 0 and "1" to "4" map to 0
                                ' to 3, so "4" gives 3. The "< 202406" test keeps months from
                                ' 202406 to 202605 out of this table and sends them to the letter
                                ' table below.
                                If CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn) - 1
                                End If
                            Else

                                '置き換え文字列とインデックスのセット
                                Select Case CType(syoguksnServiceList1.Item(j1), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    ' This table serves two ranges: months before 201504, and
                                    ' months from 202406 up to 202605. The branches above take
                                    ' 202606 onward and 201504 to 202405. Codes map in the listed
                                    ' order to 0 to 17, with no case for I, O or Q, so "7" gives
                                    ' 0, "A" gives 3 and "R" gives 17. A code with no case keeps
                                    ' the index left from the previous pass.
                                    Case "7"
                                        '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                        selectedIndex = 0
                                    Case "8"
                                        selectedIndex = 1
                                    Case "9"
                                        selectedIndex = 2
                                    Case "A"
                                        selectedIndex = 3
                                    Case "B"
                                        selectedIndex = 4
                                    Case "C"
                                        selectedIndex = 5
                                    Case "D"
                                        selectedIndex = 6
                                    Case "E"
                                        selectedIndex = 7
                                    Case "F"
                                        selectedIndex = 8
                                    Case "G"
                                        selectedIndex = 9
                                    Case "H"
                                        selectedIndex = 10
                                    Case "J"
                                        selectedIndex = 11
                                    Case "K"
                                        selectedIndex = 12
                                    Case "L"
                                        selectedIndex = 13
                                    Case "M"
                                        selectedIndex = 14
                                    Case "N"
                                        selectedIndex = 15
                                    Case "P"
                                        selectedIndex = 16
                                    Case "R"
                                        selectedIndex = 17
                                End Select
                            End If

                            '重複データが存在しないことを確認してから追加
                            If Me.icmb_Kasan_m1.SubItems.ContainsKey(selectedIndex) = False Then
                                ' Several codes can yield the same index. An unmatched code keeps
                                ' the previous value, and in the 201704 table "1" maps to 1 just
                                ' as "5" does. Only the first service per index is stored; later
                                ' ones are dropped.
                                Me.icmb_Kasan_m1.SubItems.Add(selectedIndex, syoguksnServiceList1.Item(j1))
                            End If
                        Next
                    End If

                    '明細での表示
                    '候補サービスのコンボボックスを表示
                    If IsNothing(f2Detail) = False Then

                        ' The preselection takes the code from this list's invoice line. From
                        ' 201504 up to 202405 it uses the same numeric tables as the loop above.
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then
                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                ' f2Detail's code is read through its care service's search
                                ' configuration. As in the loop, "6" gives 0 and "5" gives 1, so
                                ' an invoice line coded "6" selects the first name.
                                If CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' Codes "1" to "4" select their own number here, so "2"
                                    ' selects item 2, the third name.
                                    selectedIndex = CInt(CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String))
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then

                                ' For months from 201504 up to 201703, "5" selects item 0 and "3"
                                ' selects item 2.
                                If CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)) - 1
                                End If
                            End If
                            ' SelectedIndex is assigned while the handlers are detached, so this
                            ' preselection reaches none of the three SelectedIndexChanged
                            ' handlers.
                            Me.icmb_Kasan_m1.SelectedIndex = selectedIndex
                        ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                            ' This is the same six-code table the loop uses, so "T" selects item
                            ' 3. A code outside the six leaves selectedIndex unchanged, and the
                            ' next line applies that value.
                            Select Case CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                Case "7"
                                    selectedIndex = 0 'A
                                Case "S"
                                    selectedIndex = 1 'B
                                Case "8"
                                    selectedIndex = 2 'C
                                Case "T"
                                    selectedIndex = 3 'D
                                Case "9"
                                    selectedIndex = 4 'E
                                Case "A"
                                    selectedIndex = 5 'F
                            End Select

                            Me.icmb_Kasan_m1.SelectedIndex = selectedIndex
                        Else
                            '置き換え文字列とインデックスのセット
                            Select Case CType(f2Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                ' The Else here is reached only for months from 202406 up to
                                ' 202605, because every earlier month takes the first branch. Each
                                ' case writes SelectedIndex directly, so "K" selects item 12, and
                                ' a code with no case changes neither the selection nor
                                ' selectedIndex.
                                Case "7"
                                    '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                    Me.icmb_Kasan_m1.SelectedIndex = 0
                                Case "8"
                                    Me.icmb_Kasan_m1.SelectedIndex = 1
                                Case "9"
                                    Me.icmb_Kasan_m1.SelectedIndex = 2
                                Case "A"
                                    Me.icmb_Kasan_m1.SelectedIndex = 3
                                Case "B"
                                    Me.icmb_Kasan_m1.SelectedIndex = 4
                                Case "C"
                                    Me.icmb_Kasan_m1.SelectedIndex = 5
                                Case "D"
                                    Me.icmb_Kasan_m1.SelectedIndex = 6
                                Case "E"
                                    Me.icmb_Kasan_m1.SelectedIndex = 7
                                Case "F"
                                    Me.icmb_Kasan_m1.SelectedIndex = 8
                                Case "G"
                                    Me.icmb_Kasan_m1.SelectedIndex = 9
                                Case "H"
                                    Me.icmb_Kasan_m1.SelectedIndex = 10
                                Case "J"
                                    Me.icmb_Kasan_m1.SelectedIndex = 11
                                Case "K"
                                    Me.icmb_Kasan_m1.SelectedIndex = 12
                                Case "L"
                                    Me.icmb_Kasan_m1.SelectedIndex = 13
                                Case "M"
                                    Me.icmb_Kasan_m1.SelectedIndex = 14
                                Case "N"
                                    Me.icmb_Kasan_m1.SelectedIndex = 15
                                Case "P"
                                    Me.icmb_Kasan_m1.SelectedIndex = 16
                                Case "R"
                                    Me.icmb_Kasan_m1.SelectedIndex = 17
                            End Select

                        End If

                    Else
                        '明細がNothingの場合、事業所情報を表示
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                            ' With no line for this list, the office's own code OS.GetSyogukaizen
                            ' picks the item. OS was read for row i's service kind and the invoice
                            ' month, so all three lists fall back to the same office code.
                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                ' Office code "6" selects item 0 and "5" selects item 1, matching
                                ' the numeric tables used for services and lines.
                                If OS.GetSyogukaizen = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf OS.GetSyogukaizen = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' CInt throws on a code that is not a number, so the office
                                    ' code has to be numeric in this period. Code "2" gives index
                                    ' 2.
                                    selectedIndex = CInt(OS.GetSyogukaizen)
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then


                                ' Between 201504 and 201703, office code "5" gives 0 and "1" to
                                ' "4" give 0 to 3.
                                If OS.GetSyogukaizen = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(OS.GetSyogukaizen) - 1
                                End If

                            End If

                            ' Before 202406, the fallback selects by position. From 202406 it
                            ' selects by name in the loop below instead, so the office fallback
                            ' never uses the letter tables.
                            Me.icmb_Kasan_m1.SelectedIndex = selectedIndex
                        Else
                            'リストのコンボの中から処遇改善加算を選択していく
                            For lp As Integer = 0 To Me.icmb_Kasan_m1.Items.Count - 1

                                '処遇改善加算対応後は、処遇改善加算がなくなる
                                Dim itemList As String = CType(Me.icmb_Kasan_m1.Items(lp), String)
                                ' From 202406, the office's name text is compared with each item.
                                ' The first equal item is selected and the loop stops. If no item
                                ' matches, this code sets no selection.
                                If OS.GetSyogukaizenName.Equals(itemList) Then
                                    Me.icmb_Kasan_m1.SelectedIndex = lp
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    'コンボボックスの活性化
                    If Me.icmb_Kasan_m1.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                        ' The list is enabled only when it got at least one name and the page is
                        ' not in Reference mode. In Reference mode it shows its preselection but
                        ' stays disabled.
                        Me.icmb_Kasan_m1.Enabled = True
                    End If
                End If

                ' The second list takes the second facility type and is preselected from f3Detail,
                ' or from the office setting when that is Nothing.
                service_cnt = service_cnt + 1
                '選択の項目がリストの件数の場合
                If (list.Count >= service_cnt + 1) Then

                    ' These are the same kinds "23", "26" and "53" as in the first block. With
                    ' list ["1", "3"] and kind "26", lbl_Kasan_2 reads "認知症型 処遇改善".
                    If strServKindCd = "23" OrElse strServKindCd = "26" OrElse strServKindCd = "53" Then

                        Select Case CType(list.Item(service_cnt), String)
                            Case "1"
                                Me.lbl_Kasan_2.Text = "療養型 処遇改善"
                            Case "2"
                                Me.lbl_Kasan_2.Text = "診療所型 処遇改善"
                            Case "3"
                                Me.lbl_Kasan_2.Text = "認知症型 処遇改善"
                        End Select
                    Else
                        Me.lbl_Kasan_2.Text = "処遇改善"
                    End If

                    'サブ名称をコンボボックスにセットする
                    Dim syoguksnServiceList2 As System.Collections.IList = GetSyoguksnService(strServKindCd, CType(list.Item(service_cnt), String))
                    Dim syoguksnNameList2 As System.Collections.IList = GetSyoguksnSubName(strServKindCd, CType(list.Item(service_cnt), String))

                    ' A Nothing name list leaves icmb_Kasan_m2 with no items, so the enable test
                    ' at the end of this block keeps it disabled.
                    If IsNothing(syoguksnNameList2) = False Then
                        For j2 As Integer = 0 To syoguksnNameList2.Count - 1
                            Me.icmb_Kasan_m2.Items.Add((CType(syoguksnNameList2.Item(j2), Business.ControlMaster.TO.CodeName)).GetName)
                        Next
                    End If

                    '処遇改善加算用のサービスコンボボックスにセット
                    If IsNothing(syoguksnServiceList2) = False Then
                        ' icmb_Kasan_m2 keeps its own SubItems, so the same key can appear in the
                        ' first and second lists for different services.
                        For j2 As Integer = 0 To syoguksnServiceList2.Count - 1
                            '処遇改善加算用のインデックス再計算
                            'ex. 職員欠如が5,6に追加された場合はすべて一つ前にずらす
                            '置き換え文字列とインデックスのセット

                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                                ' From 202606, a master listing services coded "7", "8" and "S" in
                                ' that loop order stores them under keys 0, 2 and 1.
                                Select Case CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    Case "7"
                                        selectedIndex = 0 'A
                                    Case "S"
                                        selectedIndex = 1 'B
                                    Case "8"
                                        selectedIndex = 2 'C
                                    Case "T"
                                        selectedIndex = 3 'D
                                    Case "9"
                                        selectedIndex = 4 'E
                                    Case "A"
                                        selectedIndex = 5 'F
                                End Select


                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                                ' For months from 201704 up to 202405, a service coded "6" goes
                                ' under key 0. A later "1" and "5" both compute key 1, and only
                                ' the first of them is stored.
                                If CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    selectedIndex = CInt(CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn)
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                                ' For months from 201504 up to 201703, "5" gives key 0 and "1"
                                ' also gives 0, so these two codes compete for one key as well.
                                If CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn) - 1
                                End If

                            Else

                                '置き換え文字列とインデックスのセット
                                Select Case CType(syoguksnServiceList2.Item(j2), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    ' This is the letter table for the second list. Codes "7", "9"
                                    ' and "R" give keys 0, 2 and 17.
                                    Case "7"
                                        '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                        selectedIndex = 0
                                    Case "8"
                                        selectedIndex = 1
                                    Case "9"
                                        selectedIndex = 2
                                    Case "A"
                                        selectedIndex = 3
                                    Case "B"
                                        selectedIndex = 4
                                    Case "C"
                                        selectedIndex = 5
                                    Case "D"
                                        selectedIndex = 6
                                    Case "E"
                                        selectedIndex = 7
                                    Case "F"
                                        selectedIndex = 8
                                    Case "G"
                                        selectedIndex = 9
                                    Case "H"
                                        selectedIndex = 10
                                    Case "J"
                                        selectedIndex = 11
                                    Case "K"
                                        selectedIndex = 12
                                    Case "L"
                                        selectedIndex = 13
                                    Case "M"
                                        selectedIndex = 14
                                    Case "N"
                                        selectedIndex = 15
                                    Case "P"
                                        selectedIndex = 16
                                    Case "R"
                                        selectedIndex = 17
                                End Select
                            End If

                            '重複データが存在しないことを確認してから追加
                            If Me.icmb_Kasan_m2.SubItems.ContainsKey(selectedIndex) = False Then
                                ' ContainsKey runs before Add, so the first service to produce a
                                ' key keeps it. Later services with the same key are skipped, not
                                ' swapped in.
                                Me.icmb_Kasan_m2.SubItems.Add(selectedIndex, syoguksnServiceList2.Item(j2))
                            End If
                        Next
                    End If

                    '明細での表示
                    '候補サービスのコンボボックスを表示
                    If IsNothing(f3Detail) = False Then
                        ' The second list is preselected from f3Detail through the same month
                        ' branches the first list used for f2Detail.
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then
                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                If CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' In the numeric table, an f3Detail code "4" selects item 4.
                                    selectedIndex = CInt(CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String))
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then
                                ' For months from 201504 up to 201703, "5" selects item 0 and "1"
                                ' also selects item 0, so either code gives the first name.
                                If CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)) - 1
                                End If
                            End If
                            Me.icmb_Kasan_m2.SelectedIndex = selectedIndex
                        ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                            ' From 202606, an f3Detail code "A" selects item 5.
                            Select Case CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                Case "7"
                                    selectedIndex = 0 'A
                                Case "S"
                                    selectedIndex = 1 'B
                                Case "8"
                                    selectedIndex = 2 'C
                                Case "T"
                                    selectedIndex = 3 'D
                                Case "9"
                                    selectedIndex = 4 'E
                                Case "A"
                                    selectedIndex = 5 'F
                            End Select

                            Me.icmb_Kasan_m2.SelectedIndex = selectedIndex

                        Else

                            '置き換え文字列とインデックスのセット
                            Select Case CType(f3Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                ' In the letter table for f3Detail, "8" selects item 1. An
                                ' unmatched code leaves the second list's selection as it is.
                                Case "7"
                                    '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                    Me.icmb_Kasan_m2.SelectedIndex = 0
                                Case "8"
                                    Me.icmb_Kasan_m2.SelectedIndex = 1
                                Case "9"
                                    Me.icmb_Kasan_m2.SelectedIndex = 2
                                Case "A"
                                    Me.icmb_Kasan_m2.SelectedIndex = 3
                                Case "B"
                                    Me.icmb_Kasan_m2.SelectedIndex = 4
                                Case "C"
                                    Me.icmb_Kasan_m2.SelectedIndex = 5
                                Case "D"
                                    Me.icmb_Kasan_m2.SelectedIndex = 6
                                Case "E"
                                    Me.icmb_Kasan_m2.SelectedIndex = 7
                                Case "F"
                                    Me.icmb_Kasan_m2.SelectedIndex = 8
                                Case "G"
                                    Me.icmb_Kasan_m2.SelectedIndex = 9
                                Case "H"
                                    Me.icmb_Kasan_m2.SelectedIndex = 10
                                Case "J"
                                    Me.icmb_Kasan_m2.SelectedIndex = 11
                                Case "K"
                                    Me.icmb_Kasan_m2.SelectedIndex = 12
                                Case "L"
                                    Me.icmb_Kasan_m2.SelectedIndex = 13
                                Case "M"
                                    Me.icmb_Kasan_m2.SelectedIndex = 14
                                Case "N"
                                    Me.icmb_Kasan_m2.SelectedIndex = 15
                                Case "P"
                                    Me.icmb_Kasan_m2.SelectedIndex = 16
                                Case "R"
                                    Me.icmb_Kasan_m2.SelectedIndex = 17
                            End Select
                        End If

                    Else
                        '明細がNothingの場合、事業所情報を表示
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                ' This reads the same office code as the first list's fallback.
                                ' When both lines are missing before 202406, both lists get the
                                ' same position.
                                If OS.GetSyogukaizen = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf OS.GetSyogukaizen = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' CInt on the office code turns "3" into item 3. CInt runs
                                    ' inside the Try, so a non-numeric code still lets Finally
                                    ' reattach the handlers before the error leaves.
                                    selectedIndex = CInt(OS.GetSyogukaizen)
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then


                                If OS.GetSyogukaizen = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(OS.GetSyogukaizen) - 1
                                End If
                            End If

                            Me.icmb_Kasan_m2.SelectedIndex = selectedIndex
                        Else
                            'リストのコンボの中から処遇改善加算を選択していく
                            For lp As Integer = 0 To Me.icmb_Kasan_m2.Items.Count - 1

                                '処遇改善加算対応後は、処遇改善加算がなくなる
                                Dim itemList2 As String = CType(Me.icmb_Kasan_m2.Items(lp), String)
                                ' From 202406, the second list's fallback matches the office name
                                ' against its own items, which come from the second facility type.
                                ' A name present only among the first list's items is not found
                                ' here.
                                If OS.GetSyogukaizenName.Equals(itemList2) Then
                                    Me.icmb_Kasan_m2.SelectedIndex = lp
                                    Exit For
                                End If
                            Next

                        End If
                    End If

                    'コンボボックスの活性化
                    If Me.icmb_Kasan_m2.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                        ' The second list is enabled by the same rule as the first. Its block runs
                        ' only when the facility-type list has at least two entries.
                        Me.icmb_Kasan_m2.Enabled = True
                    End If
                End If

                ' The third list takes the third facility type and is preselected from f4Detail,
                ' or from the office setting when that is Nothing.
                service_cnt = service_cnt + 1
                '選択の項目がリストの件数の場合
                If (list.Count >= service_cnt + 1) Then

                    ' This third heading is reached only with three or more facility types. With
                    ' ["1", "2", "3"] and kind "23", lbl_Kasan_3 reads "認知症型 処遇改善".
                    If strServKindCd = "23" OrElse strServKindCd = "26" OrElse strServKindCd = "53" Then

                        Select Case CType(list.Item(service_cnt), String)
                            Case "1"
                                Me.lbl_Kasan_3.Text = "療養型 処遇改善"
                            Case "2"
                                Me.lbl_Kasan_3.Text = "診療所型 処遇改善"
                            Case "3"
                                Me.lbl_Kasan_3.Text = "認知症型 処遇改善"
                        End Select
                    Else
                        Me.lbl_Kasan_3.Text = "処遇改善"
                    End If

                    'サブ名称をコンボボックスにセットする
                    Dim syoguksnServiceList3 As System.Collections.IList = GetSyoguksnService(strServKindCd, CType(list.Item(service_cnt), String))
                    ' These lookups use the third facility type, list.Item(2). A fourth or later
                    ' type in the list never reaches a lookup.
                    Dim syoguksnNameList3 As System.Collections.IList = GetSyoguksnSubName(strServKindCd, CType(list.Item(service_cnt), String))

                    ' As in the other blocks, no names means no items, and the third list stays
                    ' disabled.
                    If IsNothing(syoguksnNameList3) = False Then
                        For j3 As Integer = 0 To syoguksnNameList3.Count - 1
                            Me.icmb_Kasan_m3.Items.Add((CType(syoguksnNameList3.Item(j3), Business.ControlMaster.TO.CodeName)).GetName)
                        Next
                    End If

                    '処遇改善加算用のサービスコンボボックスにセット
                    If IsNothing(syoguksnServiceList3) = False Then
                        ' Each service in the third lookup gets a key from its own code. The month
                        ' tests repeat for every service but depend only on the value
                        ' GetServiceYmm returns.
                        For j3 As Integer = 0 To syoguksnServiceList3.Count - 1
                            '処遇改善加算用のインデックス再計算
                            'ex. 職員欠如が5,6に追加された場合はすべて一つ前にずらす
                            '置き換え文字列とインデックスのセット

                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                                ' From 202606, a code "9" gives key 4 in the third list.
                                Select Case CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    Case "7"
                                        selectedIndex = 0 'A
                                    Case "S"
                                        selectedIndex = 1 'B
                                    Case "8"
                                        selectedIndex = 2 'C
                                    Case "T"
                                        selectedIndex = 3 'D
                                    Case "9"
                                        selectedIndex = 4 'E
                                    Case "A"
                                        selectedIndex = 5 'F
                                End Select

                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                                ' For months from 201704 up to 202405, codes "6" and "2" give keys
                                ' 0 and 2.
                                If CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    selectedIndex = CInt(CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn)
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 _
                            AndAlso StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then
                                ' For months from 201504 up to 201703, code "2" gives key 1 and
                                ' "4" gives key 3.
                                If CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn) - 1
                                End If

                            Else

                                '置き換え文字列とインデックスのセット
                                Select Case CType(syoguksnServiceList3.Item(j3), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn
                                    ' In the letter table for the third list, "M" gives key 14.
                                    Case "7"
                                        '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                        selectedIndex = 0
                                    Case "8"
                                        selectedIndex = 1
                                    Case "9"
                                        selectedIndex = 2
                                    Case "A"
                                        selectedIndex = 3
                                    Case "B"
                                        selectedIndex = 4
                                    Case "C"
                                        selectedIndex = 5
                                    Case "D"
                                        selectedIndex = 6
                                    Case "E"
                                        selectedIndex = 7
                                    Case "F"
                                        selectedIndex = 8
                                    Case "G"
                                        selectedIndex = 9
                                    Case "H"
                                        selectedIndex = 10
                                    Case "J"
                                        selectedIndex = 11
                                    Case "K"
                                        selectedIndex = 12
                                    Case "L"
                                        selectedIndex = 13
                                    Case "M"
                                        selectedIndex = 14
                                    Case "N"
                                        selectedIndex = 15
                                    Case "P"
                                        selectedIndex = 16
                                    Case "R"
                                        selectedIndex = 17
                                End Select
                            End If

                            '重複データが存在しないことを確認してから追加
                            If Me.icmb_Kasan_m3.SubItems.ContainsKey(selectedIndex) = False Then
                                ' As in the first two lists, only the first service per key is
                                ' kept, and a later duplicate neither replaces it nor raises an
                                ' error.
                                Me.icmb_Kasan_m3.SubItems.Add(selectedIndex, syoguksnServiceList3.Item(j3))
                            End If
                        Next
                    End If

                    '明細での表示
                    '候補サービスのコンボボックスを表示
                    If IsNothing(f4Detail) = False Then

                        ' When f4Detail is present, it selects the third list's item through the
                        ' same month branches as the other two lines.
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then
                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                If CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' An f4Detail code "3" selects item 3 for months from 201704
                                    ' up to 202405.
                                    selectedIndex = CInt(CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String))
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then
                                If CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String) = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)) - 1
                                End If
                            End If
                            Me.icmb_Kasan_m3.SelectedIndex = selectedIndex
                        ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202606") >= 0 Then

                            ' From 202606, code "8" selects item 2.
                            Select Case CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                Case "7"
                                    selectedIndex = 0 'A
                                Case "S"
                                    selectedIndex = 1 'B
                                Case "8"
                                    selectedIndex = 2 'C
                                Case "T"
                                    selectedIndex = 3 'D
                                Case "9"
                                    selectedIndex = 4 'E
                                Case "A"
                                    selectedIndex = 5 'F
                            End Select

                            Me.icmb_Kasan_m3.SelectedIndex = selectedIndex

                        Else

                            '置き換え文字列とインデックスのセット
                            Select Case CType(f4Detail.GetCareService.GetSearchConfiguration.GetSyoguksn, String)
                                ' In the letter table, "P" selects item 16. An unmatched code
                                ' leaves the selection as it is.
                                Case "7"
                                    '9,A,B,C,D,E,F,G,H,J,K,L,M,N,P,R
                                    Me.icmb_Kasan_m3.SelectedIndex = 0
                                Case "8"
                                    Me.icmb_Kasan_m3.SelectedIndex = 1
                                Case "9"
                                    Me.icmb_Kasan_m3.SelectedIndex = 2
                                Case "A"
                                    Me.icmb_Kasan_m3.SelectedIndex = 3
                                Case "B"
                                    Me.icmb_Kasan_m3.SelectedIndex = 4
                                Case "C"
                                    Me.icmb_Kasan_m3.SelectedIndex = 5
                                Case "D"
                                    Me.icmb_Kasan_m3.SelectedIndex = 6
                                Case "E"
                                    Me.icmb_Kasan_m3.SelectedIndex = 7
                                Case "F"
                                    Me.icmb_Kasan_m3.SelectedIndex = 8
                                Case "G"
                                    Me.icmb_Kasan_m3.SelectedIndex = 9
                                Case "H"
                                    Me.icmb_Kasan_m3.SelectedIndex = 10
                                Case "J"
                                    Me.icmb_Kasan_m3.SelectedIndex = 11
                                Case "K"
                                    Me.icmb_Kasan_m3.SelectedIndex = 12
                                Case "L"
                                    Me.icmb_Kasan_m3.SelectedIndex = 13
                                Case "M"
                                    Me.icmb_Kasan_m3.SelectedIndex = 14
                                Case "N"
                                    Me.icmb_Kasan_m3.SelectedIndex = 15
                                Case "P"
                                    Me.icmb_Kasan_m3.SelectedIndex = 16
                                Case "R"
                                    Me.icmb_Kasan_m3.SelectedIndex = 17
                            End Select
                        End If
                    Else
                        '明細がNothingの場合、事業所情報を表示
                        If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("202406") < 0 Then

                            If StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201704") >= 0 Then
                                ' All three fallbacks read OS.GetSyogukaizen. Outside Reference
                                ' mode with no lines at all, the three lists get the same position
                                ' for months before 202406.
                                If OS.GetSyogukaizen = "6" Then
                                    '6は5にする
                                    selectedIndex = 0
                                ElseIf OS.GetSyogukaizen = "5" Then
                                    '5は4にする
                                    selectedIndex = 1
                                Else
                                    ' CInt on the office code turns "4" into item 4.
                                    selectedIndex = CInt(OS.GetSyogukaizen)
                                End If
                            ElseIf StyleInvoice.GetBasicInfo().GetServiceYmm().CompareTo("201504") >= 0 Then

                                ' Office code "5" selects item 0 and "2" selects item 1.
                                If OS.GetSyogukaizen = "5" Then
                                    '5は0にする
                                    selectedIndex = 0
                                Else
                                    '1～4は0～3にする
                                    selectedIndex = CInt(OS.GetSyogukaizen) - 1
                                End If
                            End If

                            Me.icmb_Kasan_m3.SelectedIndex = selectedIndex
                        Else
                            'リストのコンボの中から処遇改善加算を選択していく
                            For lp As Integer = 0 To Me.icmb_Kasan_m3.Items.Count - 1

                                '処遇改善加算対応後は、処遇改善加算がなくなる
                                Dim itemList3 As String = CType(Me.icmb_Kasan_m3.Items(lp), String)
                                ' The third list uses the same name-match rule: the first item
                                ' equal to the office's name is selected.
                                If OS.GetSyogukaizenName.Equals(itemList3) Then
                                    Me.icmb_Kasan_m3.SelectedIndex = lp
                                    Exit For
                                End If
                            Next
                        End If
                    End If

                    'コンボボックスの活性化
                    If Me.icmb_Kasan_m3.Items.Count > 0 And Me.currentMode <> PageMode.Reference Then
                        ' The third list is enabled by the same rule as the others. As the last
                        ' block, it is followed only by the Finally.
                        Me.icmb_Kasan_m3.Enabled = True
                    End If
                End If

            Catch ex As Exception
                ' The caught exception goes to the caller as the same object. Finally runs first
                ' and reattaches the handlers.
                Throw ex
            Finally
                'SelectedIndexChangedイベントを付加
                AddHandler icmb_Kasan_m1.SelectedIndexChanged, AddressOf icmb_Kasan_m1_SelectedIndexChanged
                ' Each call removes one subscription per list at the start and adds one here. A
                ' handler attached once before the call is attached once after it, and a list with
                ' none before ends up with one.
                AddHandler icmb_Kasan_m2.SelectedIndexChanged, AddressOf icmb_Kasan_m2_SelectedIndexChanged
                AddHandler icmb_Kasan_m3.SelectedIndexChanged, AddressOf icmb_Kasan_m3_SelectedIndexChanged

            End Try

        End Sub


    End Class

End Namespace
