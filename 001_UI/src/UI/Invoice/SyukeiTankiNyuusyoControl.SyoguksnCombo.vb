' Fills the three addition combo boxes and their labels for one total row: it picks entries from
' master lookups and preselects a position from the row's detail records, or from the office's
' service settings when a record is missing. The single method first detaches the three
' SelectedIndexChanged handlers and clears the combos. It leaves early when the row is not
' initialised or no addition applies. It then builds a sorted, distinct list of facility types,
' which decides the panel layout and how many combos are filled. Position 0, 1 and 2 of that list
' feed combo 1, 2 and 3 in turn, each taking Items from GetSyoguksnSubName and code-keyed SubItems
' from GetSyoguksnService. The handlers are reattached in Finally, so the programmatic selections
' made here reach none of them.
#Region "Option / Imports"

Option Strict On
Option Explicit On
Imports Boundary = Business.Invoice.BO.InvoiceBoundary
Imports UI.Common.ComboBox.Kasan
Imports Business.ControlMaster.TO
Imports Business.ControlMaster.BO
Imports Business.Master.TO
Imports Business.Common
Imports Business.Common.Resource

#End Region

Namespace UI.Invoice

    Partial Public Class SyukeiTankiNyuusyoControl
        Inherits UserControl
        Implements IInvoiceDataOperation

#Region "処遇改善コンボボックスに加算サービスコンボボックスのIndexをセットする処理"

        ''' <summary>
        ''' 処遇改善コンボボックスに加算サービスコンボボックスのIndexをセットする処理
        ''' </summary>
        Private Sub SetSyoguksnCombobox(ByVal i As Integer)
            ' Each of these may be Nothing. A Nothing record makes its combo take its default
            ' position from officeService instead of from a saved code.
            Dim jufuku As Business.Invoice.TO.DetailInfo
            Dim fukusi As Business.Invoice.TO.DetailInfo
            Dim saisei As Business.Invoice.TO.DetailInfo

            ' i indexes totalInfoList, flgScreenInitialize and the three inner detail lists in
            ' parallel, so each of them must hold an entry at position i for the casts below to
            ' succeed.
            Dim total As Business.Invoice.TO.TotalInfo = CType(totalInfoList.Item(i), Business.Invoice.TO.TotalInfo)
            ' The detail lists at positions 1, 2 and 3 pair with combo 1, 2 and 3 respectively;
            ' position 0 of detailInfoList is not read here.
            jufuku = CType(detailInfoList(1).Item(i), Business.Invoice.TO.DetailInfo)
            fukusi = CType(detailInfoList(2).Item(i), Business.Invoice.TO.DetailInfo)
            saisei = CType(detailInfoList(3).Item(i), Business.Invoice.TO.DetailInfo)

            ' kindCode drives both the label wording and both master lookups. The same service
            ' kind is passed again when resolving officeService below.
            Dim kindCode As String = total.GetServiceKindCode()
            Dim syoguksnKind As String = "" '算定する処遇区分
            ' Combos 2 and 3 reset this to -1 before their own pass. Any code that no mapping
            ' below recognises leaves the previous value in place, so the first unmatched service
            ' of a pass is keyed under -1.
            Dim syoguksnIndex As Integer = -1 'ComboBoxの処理改善区分
            ' Advanced by one before each of the three combo passes, so it reads 0, 1 and 2 as the
            ' formList position each pass uses.
            Dim listCount As Integer = -1
            Dim map1 As System.Collections.IList  '加算名称処遇改善加算づコンボボックスのリスト内容
            Dim map2 As System.Collections.IList  '加算名称処遇改善加算区コンボボックスのリスト内容
            ' Read only when a combo's detail record is Nothing, to supply a default position or
            ' name for that combo.
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService  '処遇改善加算区分を判定するために必要

            Try
                ' Handlers are detached before anything else because the code below clears the
                ' combos and assigns SelectedIndex, which would otherwise run the change handlers
                ' in the middle of setup. Finally reattaches them on every exit path, including
                ' the early Exit Sub returns and a rethrown exception.
                RemoveHandler Me.icmb_Kasan_m1.SelectedIndexChanged, AddressOf icmb_Kasan_m1_SelectedIndexChanged
                RemoveHandler Me.icmb_Kasan_m2.SelectedIndexChanged, AddressOf icmb_Kasan_m2_SelectedIndexChanged
                RemoveHandler Me.icmb_Kasan_m3.SelectedIndexChanged, AddressOf icmb_Kasan_m3_SelectedIndexChanged
                '当減算初期化済みでない場合
                If CBool(flgScreenInitialize(i)) = False Then
                    '処理しない
                    Exit Sub
                End If

                '加算をすべてクリア
                Me.icmb_Kasan_m1.Enabled = False
                ' The combos are emptied and disabled before any later early return, so a row that
                ' shows no addition never keeps the previous row's entries. The uninitialised-row
                ' exit above happens first, so such a row leaves the controls exactly as they
                ' were.
                Me.icmb_Kasan_m1.Clear()
                Me.icmb_Kasan_m2.Enabled = False
                Me.icmb_Kasan_m2.Clear()
                Me.icmb_Kasan_m3.Enabled = False
                Me.icmb_Kasan_m3.Clear()
                ' Labels are emptied too. For kind codes 23, 26 and 53, a facility type other than
                ' 1, 2 or 3 is matched by no label case, so its label stays empty.
                Me.lbl_Kasan_1.Text = String.Empty
                Me.lbl_Kasan_2.Text = String.Empty
                Me.lbl_Kasan_3.Text = String.Empty

                ' officeService is resolved from the office by service kind and service month. It
                ' is fetched even when every combo later gets a detail record and never consults
                ' it.
                Dim basicInfo As Business.Invoice.TO.BasicInfo = StyleInvoice.GetBasicInfo()
                officeService = basicInfo.GetOffice().GetOfficeService(total.GetServiceKindCode(), basicInfo.GetServiceYmm())

                ' Outside reference mode the office flag alone decides whether the combos are
                ' used. In reference mode IsOfficeSyoguksn is not consulted, and only the presence
                ' of at least one detail record decides.
                If currentMode <> PageMode.Reference Then
                    '事業所情報.処遇改善加算区分に1が設定されてない場合
                    If IsOfficeSyoguksn() = False Then
                        '加算名称1を処遇改善なしにする
                        Me.icmb_Kasan_m1.Enabled = False
                        ' Combo 1 stays disabled and empty under the fixed label.
                        ' OfficeNoSyoguksnDisplay sets up the panel for this case before the
                        ' method leaves, and Finally still reattaches the handlers.
                        Me.lbl_Kasan_1.Text = "処遇改善加算なし"
                        OfficeNoSyoguksnDisplay()
                        Exit Sub
                    End If
                Else
                    ' All three detail records must be Nothing for this exit; one existing record
                    ' is enough to continue. The non-short-circuit And evaluates all three
                    ' IsNothing checks, which have no side effects.
                    If (IsNothing(jufuku) And IsNothing(fukusi) And IsNothing(saisei)) = True Then
                        'かつ参照の場合
                        Me.icmb_Kasan_m1.Enabled = False
                        ' Same outcome as the edit-mode exit above: combo 1 disabled and one fixed
                        ' label, with the panel set for the no-addition layout.
                        Me.lbl_Kasan_1.Text = "処遇改善加算なし"
                        OfficeNoSyoguksnDisplay()
                        Exit Sub

                    End If

                End If


                ' This is the whole detail list from StyleInvoice, separate from the per-row
                ' detailInfoList read at the top. It is scanned in full rather than only at
                ' position i.
                Dim detailInfoList1 As IList = StyleInvoice.GetDetailInfoList()
                Dim detailInfo As Business.Invoice.TO.DetailInfo = Nothing
                Dim formList As New ArrayList
                ' When facility-type details exist, formList becomes the distinct facility types
                ' of the matching detail lines. Otherwise it holds a single empty string, so
                ' exactly one combo pass runs with an empty type.
                If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
                    For i1 As Integer = 0 To detailInfoList1.Count - 1
                        detailInfo = DirectCast(detailInfoList1(i1), Business.Invoice.TO.DetailInfo)
                        ' Only lines whose care service answers True to
                        ' IsFacilityTypeSyoguksnByFacilityType contribute a type; every other line
                        ' is skipped.
                        If detailInfo.GetCareService().IsFacilityTypeSyoguksnByFacilityType() Then
                            ' syoguksnKind is reused as scratch for the facility type of the
                            ' current line; nothing after the loop reads it.
                            syoguksnKind = detailInfo.GetCareService.GetSearchConfiguration.GetFacilityType

                            ' Contains keeps formList distinct, and sorting after each add keeps
                            ' it in ascending string order. Combo order therefore follows the type
                            ' values, not line order: lines with types "3", "1", "3" give {"1",
                            ' "3"}.
                            If formList.Contains(syoguksnKind) = False Then
                                formList.Add(syoguksnKind)
                                formList.Sort()
                            End If
                        End If
                    Next
                Else
                    formList.Add("")
                End If

                ' The number of distinct types chooses the panel layout and bounds how many of the
                ' three combo passes run.
                Dim syoguksnCount1 As Integer = formList.Count

                ' One entry, including the single empty-string entry, uses the no-addition layout
                ' but still goes on to fill combo 1 below.
                Select Case syoguksnCount1
                    Case 1
                        OfficeNoSyoguksnDisplay()

                    Case 2
                        ' Two entries fit without scrolling, so AutoScroll is turned off and the
                        ' panel gets a fixed size before OfficeSyoguksnDisplay lays out two rows.
                        Panel1.AutoScroll = False
                        Panel1.Size = New System.Drawing.Size(533, 127)
                        OfficeSyoguksnDisplay(formList.Count)

                    ' Three or more entries turn AutoScroll on with a slightly taller panel. A
                    ' count of zero also lands here, which happens when facility-type details
                    ' exist but no line matches. Only the first three entries are ever placed into
                    ' combos.
                    Case Else
                        Panel1.AutoScroll = True
                        Panel1.Size = New System.Drawing.Size(533, 130)
                        OfficeSyoguksnDisplay(formList.Count)

                End Select

                ' listCount moves from -1 to 0, so pass 1 reads formList(0).
                listCount += 1
                ' Each pass runs only if formList reaches its position. For example, with formList
                ' {"1", "3"} passes 1 and 2 run, and pass 3 is skipped because a Count of 2 is not
                ' greater than 2.
                If formList.Count > listCount Then
                    '集計単位加算項目名１からセットする。

                    '処遇改善加算１の項目名を処遇改善加算にする。
                    'サービス種類より処遇改善加算項目を作成する。
                    If kindCode = "23" OrElse kindCode = "26" OrElse kindCode = "53" Then
                        ' For these three kind codes the label names the facility type at this
                        ' position. For example, formList(0) = "2" selects the second of the three
                        ' texts.
                        Select Case CType(formList(listCount), String)
                            Case "1"
                                Me.lbl_Kasan_1.Text = "療養型 処遇改善"
                            Case "2"
                                Me.lbl_Kasan_1.Text = "診療所型 処遇改善"
                            Case "3"
                                Me.lbl_Kasan_1.Text = "認知症型 処遇改善"
                        End Select
                    Else
                        ' Every other kind code gets one generic text, and the same text appears
                        ' in each pass.
                        Me.lbl_Kasan_1.Text = "処遇改善"
                    End If

                    '介護給付明細情報.個々の加算情報より加算項目を作成する。
                    'サービス種類コード，処遇改善区分に合致したサービス種類項目名をサービス種類マスタから検索する。
                    map1 = GetSyoguksnSubName(kindCode, CStr(formList.Item(listCount)))
                    ' map1 supplies the display names placed into Items, and map2 supplies the
                    ' CareService records placed into SubItems. Both lookups use the same kind
                    ' code and facility type, and either may return Nothing, in which case that
                    ' half is skipped.
                    map2 = GetSyoguksnService(kindCode, CStr(formList.Item(listCount)))

                    '項目名称が取得できた場合
                    If Not IsNothing(map1) Then
                        '加算を追加する
                        For k As Integer = 0 To map1.Count - 1
                            ' Items keep map1's order. The selection steps below assign
                            ' SelectedIndex by position in this list, so map1's order determines
                            ' which name a computed position shows.
                            Me.icmb_Kasan_m1.Items.Add(CType(map1.Item(k), Business.ControlMaster.TO.CodeName).GetName)
                        Next
                    End If
                    '加算項目（サービス種類又はマスタより取得）が作成できた場合
                    If Not IsNothing(map2) Then
                        ' Each service's code becomes a SubItems key. Four month boundaries are
                        ' compared, earliest to latest, and the month range chooses the mapping
                        ' table. The same tables reappear when the detail's position is selected
                        ' further down.
                        For l As Integer = 0 To map2.Count - 1
                            '2015/04改正対応
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                                ' Any other code matches no case, so syoguksnIndex keeps the
                                ' previous service's key, or -1 on the first one.
                                Dim syoguksn As String = DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                Select Case syoguksn
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "S"
                                        syoguksnIndex = 1
                                    Case "8"
                                        syoguksnIndex = 2
                                    Case "T"
                                        syoguksnIndex = 3
                                    Case "9"
                                        syoguksnIndex = 4
                                    Case "A"
                                        syoguksnIndex = 5
                                End Select
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                ' Between the second and third boundaries, "6" and "5" take keys 0
                                ' and 1, and any other code is converted with CInt and used as is,
                                ' so "3" becomes key 3. A non-numeric code makes CInt throw, and
                                ' the Catch passes that to the caller.
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "6" Then
                                    syoguksnIndex = 0
                                ElseIf DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                ' Only months from the earliest to the second boundary reach this
                                ' branch, because later ones were taken above. "5" maps to 0 and
                                ' other numeric codes are shifted down by one, so "4" becomes key
                                ' 3.
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()) - 1
                                End If
                            Else
                                ' Months before the earliest boundary, and months from the third
                                ' boundary up to the latest, use the long table. It runs 7, 8, 9
                                ' and then letters that skip I, O and Q, so 7→0 through R→17.
                                Select Case DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "8"
                                        syoguksnIndex = 1
                                    Case "9"
                                        syoguksnIndex = 2
                                    Case "A"
                                        syoguksnIndex = 3
                                    Case "B"
                                        syoguksnIndex = 4
                                    Case "C"
                                        syoguksnIndex = 5
                                    Case "D"
                                        syoguksnIndex = 6
                                    Case "E"
                                        syoguksnIndex = 7
                                    Case "F"
                                        syoguksnIndex = 8
                                    Case "G"
                                        syoguksnIndex = 9
                                    Case "H"
                                        syoguksnIndex = 10
                                    Case "J"
                                        syoguksnIndex = 11
                                    Case "K"
                                        syoguksnIndex = 12
                                    Case "L"
                                        syoguksnIndex = 13
                                    Case "M"
                                        syoguksnIndex = 14
                                    Case "N"
                                        syoguksnIndex = 15
                                    Case "P"
                                        syoguksnIndex = 16
                                    Case "R"
                                        syoguksnIndex = 17
                                End Select
                            End If

                            ' A key already present is skipped, so when two services resolve to
                            ' the same key, the first one in map2's order is kept.
                            If Me.icmb_Kasan_m1.SubItems.ContainsKey(syoguksnIndex) = False Then
                                '加算をSubItemsに追加する
                                Me.icmb_Kasan_m1.SubItems.Add(syoguksnIndex, map2.Item(l))
                            End If

                        Next
                    End If

                    ' With a detail record for this row, combo 1 selects the position derived from
                    ' that record's code, using the same month ranges as the key loop.
                    If Not IsNothing(jufuku) Then

                        ' Before the third boundary, two sub-ranges convert the code as the key
                        ' loop does. For months before the earliest boundary, neither sub-range
                        ' assigns, so SelectedIndex receives the value the key loop left in
                        ' syoguksnIndex.
                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            '処遇改善コンボボックスのIndexを設定する
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                ' Example for the second-to-third-boundary range: code "6" selects
                                ' position 0, "5" selects position 1 and "2" selects position 2.
                                If jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                ' Example for the earliest-to-second-boundary range: code "5"
                                ' selects position 0 and code "3" selects position 2.
                                If jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                                End If
                            End If

                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m1.SelectedIndex = syoguksnIndex
                            '2015/04改正対応
                        ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                            Select Case jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn()
                                Case "7"
                                    'indexを０にする
                                    syoguksnIndex = 0

                                Case "S"
                                    'indexを１にする
                                    syoguksnIndex = 1

                                Case "8"
                                    'indexを2にする
                                    syoguksnIndex = 2

                                Case "T"
                                    'indexを3にする
                                    syoguksnIndex = 3

                                Case "9"
                                    'indexを4にする
                                    syoguksnIndex = 4

                                Case "A"
                                    'indexを5にする
                                    syoguksnIndex = 5
                            End Select
                            ' Assigned while the change handlers are detached, so no handler runs
                            ' for this programmatic selection.
                            Me.icmb_Kasan_m1.SelectedIndex = syoguksnIndex
                        Else
                            ' Only months from the third boundary up to the latest reach this
                            ' table. It sets SelectedIndex directly, and an unrecognised code
                            ' leaves the selection untouched.
                            Select Case jufuku.GetCareService().GetSearchConfiguration().GetSyoguksn()
                                Case "7"
                                    'indexを０にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 0

                                Case "8"
                                    'indexを１にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 1

                                Case "9"
                                    'indexを2にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 2

                                Case "A"
                                    'indexを3にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 3

                                Case "B"
                                    'indexを4にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 4

                                Case "C"
                                    'indexを5にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 5

                                Case "D"
                                    'indexを6にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 6

                                Case "E"
                                    'indexを7にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 7

                                Case "F"
                                    'indexを8にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 8

                                Case "G"
                                    'indexを9にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 9

                                Case "H"
                                    'indexを10にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 10

                                Case "J"
                                    'indexを11にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 11

                                Case "K"
                                    'indexを12にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 12
                                Case "L"
                                    'indexを13にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 13
                                Case "M"
                                    'indexを14にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 14
                                Case "N"
                                    'indexを15にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 15
                                Case "P"
                                    'indexを16にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 16
                                Case "R"
                                    'indexを17にする
                                    Me.icmb_Kasan_m1.SelectedIndex = 17
                            End Select
                        End If

                    Else
                        '従前の設定項目の場合
                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            '処遇改善コンボボックスのIndexを設定する
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                ' Without a detail record, the office's code is converted with the
                                ' same rules a detail code gets, so the office setting supplies
                                ' the default position.
                                If officeService.GetSyogukaizen() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf officeService.GetSyogukaizen() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                If officeService.GetSyogukaizen() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    ' Example for the earliest-to-second-boundary range: office
                                    ' code "2" gives position 1.
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen()) - 1
                                End If
                            End If
                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m1.SelectedIndex = syoguksnIndex
                        Else
                            ' From the third boundary on, the office setting is matched by name
                            ' against the display texts in Items, not by code. The first equal
                            ' text wins, and with no match the selection is left as it was.
                            For j As Integer = 0 To Me.icmb_Kasan_m1.Items.Count - 1
                                ' Items hold the strings added from map1's GetName, so the cast to
                                ' String holds for each entry added in this method.
                                Dim name As String = CType(Me.icmb_Kasan_m1.Items.Item(j), String)
                                If officeService.GetSyogukaizenName().Equals(name) = True Then
                                    Me.icmb_Kasan_m1.SelectedIndex = j
                                    Exit For
                                End If
                            Next

                        End If

                    End If

                    '項目が１件以上あり、モードが参照でない場合
                    If Me.icmb_Kasan_m1.Items.Count > 0 And currentMode <> PageMode.Reference Then
                        '使用可能にする
                        Me.icmb_Kasan_m1.Enabled = True
                    End If
                End If
                '項目２の設定
                listCount += 1

                ' Pass 2 repeats pass 1 for formList(1): it fills combo 2 and its label and
                ' selects from the fukusi record. It runs only when formList has at least two
                ' entries.
                If formList.Count > listCount Then
                    ' Reset so that combo 2's keys and selection never inherit a value left over
                    ' from pass 1.
                    syoguksnIndex = -1

                    'サービス種類より処遇改善加算項目を作成する。
                    '処遇改善加算１の項目名を処遇改善加算にする。
                    If kindCode = "23" OrElse kindCode = "26" OrElse kindCode = "53" Then
                        ' Example: formList {"1", "3"} with kind code "26" gives label 2 the text
                        ' for case "3".
                        Select Case CType(formList(listCount), String)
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

                    '介護給付明細情報.個々の加算情報より加算項目を作成する。
                    map2 = GetSyoguksnService(kindCode, CStr(formList(listCount)))
                    '項目名称が取得できた場合

                    map1 = GetSyoguksnSubName(kindCode, CStr(formList(listCount)))

                    ' Items for combo 2 come from the same lookup as pass 1, but with this
                    ' position's facility type, so each combo lists only the entries for its own
                    ' type.
                    If Not IsNothing(map1) Then
                        '加算を追加する
                        For k As Integer = 0 To map1.Count - 1
                            Me.icmb_Kasan_m2.Items.Add(CType(map1.Item(k), Business.ControlMaster.TO.CodeName).GetName)
                        Next
                    End If

                    '加算項目（サービス種類又はマスタより取得）が作成できた場合
                    If Not IsNothing(map2) Then
                        ' Keys use the same four month ranges and tables as pass 1. The call order
                        ' differs only in that map2 was fetched before map1 here.
                        For l As Integer = 0 To map2.Count - 1
                            '2015/04改正対応
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                                Dim syoguksn As String = DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                Select Case syoguksn
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "S"
                                        syoguksnIndex = 1
                                    Case "8"
                                        syoguksnIndex = 2
                                    Case "T"
                                        syoguksnIndex = 3
                                    Case "9"
                                        syoguksnIndex = 4
                                    Case "A"
                                        syoguksnIndex = 5
                                End Select
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "6" Then
                                    syoguksnIndex = 0
                                ElseIf DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()) - 1
                                End If
                            Else
                                Select Case DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "8"
                                        syoguksnIndex = 1
                                    Case "9"
                                        syoguksnIndex = 2
                                    Case "A"
                                        syoguksnIndex = 3
                                    Case "B"
                                        syoguksnIndex = 4
                                    Case "C"
                                        syoguksnIndex = 5
                                    Case "D"
                                        syoguksnIndex = 6
                                    Case "E"
                                        syoguksnIndex = 7
                                    Case "F"
                                        syoguksnIndex = 8
                                    Case "G"
                                        syoguksnIndex = 9
                                    Case "H"
                                        syoguksnIndex = 10
                                    Case "J"
                                        syoguksnIndex = 11
                                    Case "K"
                                        syoguksnIndex = 12
                                    Case "L"
                                        syoguksnIndex = 13
                                    Case "M"
                                        syoguksnIndex = 14
                                    Case "N"
                                        syoguksnIndex = 15
                                    Case "P"
                                        syoguksnIndex = 16
                                    Case "R"
                                        syoguksnIndex = 17
                                End Select
                            End If

                            ' As in pass 1, the first service to reach a key is kept and later
                            ' ones are dropped.
                            If Me.icmb_Kasan_m2.SubItems.ContainsKey(syoguksnIndex) = False Then
                                '加算をSubItemsに追加する
                                Me.icmb_Kasan_m2.SubItems.Add(syoguksnIndex, map2.Item(l))
                            End If

                        Next
                    End If

                    ' The fukusi record pairs with combo 2 by list position only; its own facility
                    ' type is never compared with formList(1).
                    If Not IsNothing(fukusi) Then

                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                If fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn())
                                End If
                                '処遇改善コンボボックスのIndexを設定する
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                If fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    ' Example for the earliest-to-second-boundary range: code "1"
                                    ' gives position 0 and code "4" gives position 3.
                                    syoguksnIndex = CInt(fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                                End If
                            End If

                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m2.SelectedIndex = syoguksnIndex
                            '2015/04改正対応
                        ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                            ' Example from the latest boundary on: code "T" selects position 3 and
                            ' code "A" selects position 5.
                            Select Case fukusi.GetCareService.GetSearchConfiguration.GetSyoguksn
                                Case "7"
                                    syoguksnIndex = 0
                                Case "S"
                                    syoguksnIndex = 1
                                Case "8"
                                    syoguksnIndex = 2
                                Case "T"
                                    syoguksnIndex = 3
                                Case "9"
                                    syoguksnIndex = 4
                                Case "A"
                                    syoguksnIndex = 5
                            End Select
                            ' Assigned with handlers detached, like every other selection in this
                            ' method.
                            Me.icmb_Kasan_m2.SelectedIndex = syoguksnIndex
                        Else
                            '処遇改善コンボボックスのIndexを設定する
                            Select Case fukusi.GetCareService().GetSearchConfiguration().GetSyoguksn()
                                ' Example for the months from the third boundary up to the latest:
                                ' code "D" selects position 6.
                                Case "7"
                                    'indexを０にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 0

                                Case "8"
                                    'indexを１にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 1

                                Case "9"
                                    'indexを2にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 2

                                Case "A"
                                    'indexを3にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 3

                                Case "B"
                                    'indexを4にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 4

                                Case "C"
                                    'indexを5にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 5

                                Case "D"
                                    'indexを6にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 6

                                Case "E"
                                    'indexを7にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 7

                                Case "F"
                                    'indexを8にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 8

                                Case "G"
                                    'indexを9にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 9

                                Case "H"
                                    'indexを10にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 10

                                Case "J"
                                    'indexを11にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 11

                                Case "K"
                                    'indexを12にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 12

                                Case "L"
                                    'indexを13にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 13
                                Case "M"
                                    'indexを14にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 14
                                Case "N"
                                    'indexを15にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 15
                                Case "P"
                                    'indexを16にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 16
                                Case "R"
                                    'indexを17にする
                                    Me.icmb_Kasan_m2.SelectedIndex = 17
                            End Select
                        End If
                    Else
                        '従前の設定項目の場合
                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            '処遇改善コンボボックスのIndexを設定する
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                ' Office fallback for combo 2, converted with the same rules as
                                ' pass 1's fallback.
                                If officeService.GetSyogukaizen() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf officeService.GetSyogukaizen() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                If officeService.GetSyogukaizen() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen()) - 1
                                End If
                            End If
                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m2.SelectedIndex = syoguksnIndex
                        Else
                            ' Name match against combo 2's own Items; with no equal text, combo 2
                            ' keeps its current selection.
                            For j As Integer = 0 To Me.icmb_Kasan_m2.Items.Count - 1
                                Dim name As String = CType(Me.icmb_Kasan_m2.Items.Item(j), String)
                                If officeService.GetSyogukaizenName().Equals(name) = True Then
                                    Me.icmb_Kasan_m2.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If

                    End If

                    ' Combo 2 becomes editable only when it received at least one item and the
                    ' screen is not in reference mode. Otherwise it stays disabled from the
                    ' clearing step at the top, as combo 1 does under the same rule.
                    If Me.icmb_Kasan_m2.Items.Count > 0 And currentMode <> PageMode.Reference Then
                        '使用可能にする
                        Me.icmb_Kasan_m2.Enabled = True
                    End If
                End If
                '項目3の設定
                listCount += 1

                ' Pass 3 needs at least three entries in formList. Any fourth or later entry
                ' widens the scrolled panel but never gets a combo.
                If formList.Count > listCount Then
                    ' Reset so combo 3 starts from -1 as the other passes do.
                    syoguksnIndex = -1

                    'サービス種類より処遇改善加算項目を作成する。
                    '処遇改善加算１の項目名を処遇改善加算にする。
                    If kindCode = "23" OrElse kindCode = "26" OrElse kindCode = "53" Then
                        ' Example: formList {"1", "2", "3"} with kind code "53" gives label 3 the
                        ' text for case "3".
                        Select Case CType(formList(listCount), String)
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

                    '介護給付明細情報.個々の加算情報より加算項目を作成する。
                    map2 = GetSyoguksnService(kindCode, CStr(formList.Item(listCount)))
                    ' The display names for combo 3 come from the third facility type's lookup;
                    ' map2 for the same type was fetched on the line above.
                    map1 = GetSyoguksnSubName(kindCode, CStr(formList.Item(listCount)))

                    '項目名称が取得できた場合
                    If Not IsNothing(map1) Then
                        '加算を追加する
                        For k As Integer = 0 To map1.Count - 1
                            Me.icmb_Kasan_m3.Items.Add(CType(map1.Item(k), Business.ControlMaster.TO.CodeName).GetName)
                        Next
                    End If

                    '加算項目（サービス種類又はマスタより取得）が作成できた場合
                    If Not IsNothing(map2) Then
                        ' Keys for combo 3 use the same month ranges and tables as the first two
                        ' passes.
                        For l As Integer = 0 To map2.Count - 1
                            '2015/04改正対応
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                                Dim syoguksn As String = DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                Select Case syoguksn
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "S"
                                        syoguksnIndex = 1
                                    Case "8"
                                        syoguksnIndex = 2
                                    Case "T"
                                        syoguksnIndex = 3
                                    Case "9"
                                        syoguksnIndex = 4
                                    Case "A"
                                        syoguksnIndex = 5
                                End Select
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "6" Then
                                    syoguksnIndex = 0
                                ElseIf DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 AndAlso _
                                   StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                                If DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()) - 1
                                End If
                            Else
                                Select Case DirectCast(map2.Item(l), Business.Master.TO.CareService).GetSearchConfiguration.GetSyoguksn()
                                    Case "7"
                                        syoguksnIndex = 0
                                    Case "8"
                                        syoguksnIndex = 1
                                    Case "9"
                                        syoguksnIndex = 2
                                    Case "A"
                                        syoguksnIndex = 3
                                    Case "B"
                                        syoguksnIndex = 4
                                    Case "C"
                                        syoguksnIndex = 5
                                    Case "D"
                                        syoguksnIndex = 6
                                    Case "E"
                                        syoguksnIndex = 7
                                    Case "F"
                                        syoguksnIndex = 8
                                    Case "G"
                                        syoguksnIndex = 9
                                    Case "H"
                                        syoguksnIndex = 10
                                    Case "J"
                                        syoguksnIndex = 11
                                    Case "K"
                                        syoguksnIndex = 12
                                    Case "L"
                                        syoguksnIndex = 13
                                    Case "M"
                                        syoguksnIndex = 14
                                    Case "N"
                                        syoguksnIndex = 15
                                    Case "P"
                                        syoguksnIndex = 16
                                    Case "R"
                                        syoguksnIndex = 17
                                End Select
                            End If

                            ' The first service per key is kept, as in the other passes.
                            If Me.icmb_Kasan_m3.SubItems.ContainsKey(syoguksnIndex) = False Then
                                '加算をSubItemsに追加する
                                Me.icmb_Kasan_m3.SubItems.Add(syoguksnIndex, map2.Item(l))
                            End If

                        Next
                    End If

                    ' The saisei record pairs with combo 3 by position, in the same way fukusi
                    ' pairs with combo 2.
                    If Not IsNothing(saisei) Then

                        ' For months before the earliest boundary, neither sub-range assigns, so
                        ' the key loop's last value is applied, as in passes 1 and 2.
                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                If saisei.GetCareService().GetSearchConfiguration().GetSyoguksn() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf saisei.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(saisei.GetCareService().GetSearchConfiguration().GetSyoguksn())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                If saisei.GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(saisei.GetCareService().GetSearchConfiguration().GetSyoguksn()) - 1
                                End If
                            End If

                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m3.SelectedIndex = syoguksnIndex
                        ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202606") >= 0 Then
                            ' From the latest boundary on, only the six alternating codes move the
                            ' index; for example, code "S" selects position 1.
                            Select Case saisei.GetCareService.GetSearchConfiguration.GetSyoguksn
                                Case "7"
                                    syoguksnIndex = 0
                                Case "S"
                                    syoguksnIndex = 1
                                Case "8"
                                    syoguksnIndex = 2
                                Case "T"
                                    syoguksnIndex = 3
                                Case "9"
                                    syoguksnIndex = 4
                                Case "A"
                                    syoguksnIndex = 5
                            End Select
                            ' Applied with handlers detached.
                            Me.icmb_Kasan_m3.SelectedIndex = syoguksnIndex
                        Else
                            '処遇改善コンボボックスのIndexを設定する
                            Select Case saisei.GetCareService().GetSearchConfiguration().GetSyoguksn()
                                ' Example: code "R" selects position 17, the last entry of the
                                ' long table.
                                Case "7"
                                    'indexを０にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 0

                                Case "8"
                                    'indexを１にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 1

                                Case "9"
                                    'indexを2にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 2

                                Case "A"
                                    'indexを3にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 3

                                Case "B"
                                    'indexを4にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 4

                                Case "C"
                                    'indexを5にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 5

                                Case "D"
                                    'indexを6にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 6

                                Case "E"
                                    'indexを7にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 7

                                Case "F"
                                    'indexを8にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 8

                                Case "G"
                                    'indexを9にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 9

                                Case "H"
                                    'indexを10にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 10

                                Case "J"
                                    'indexを11にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 11

                                Case "K"
                                    'indexを12にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 12
                                Case "L"
                                    'indexを13にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 13
                                Case "M"
                                    'indexを14にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 14
                                Case "N"
                                    'indexを15にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 15
                                Case "P"
                                    'indexを16にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 16
                                Case "R"
                                    'indexを17にする
                                    Me.icmb_Kasan_m3.SelectedIndex = 17
                            End Select
                        End If
                    Else
                        '従前の設定項目の場合
                        If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("202406") < 0 Then
                            '処遇改善コンボボックスのIndexを設定する
                            If StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201704") >= 0 Then
                                ' Office fallback for combo 3, using the same code conversion as
                                ' the other two passes.
                                If officeService.GetSyogukaizen() = "6" Then
                                    'indexを０にする
                                    syoguksnIndex = 0
                                ElseIf officeService.GetSyogukaizen() = "5" Then
                                    'indexを１にする
                                    syoguksnIndex = 1
                                Else
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen())
                                End If
                            ElseIf StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                                If officeService.GetSyogukaizen() = "5" Then
                                    syoguksnIndex = 0
                                Else
                                    syoguksnIndex = CInt(officeService.GetSyogukaizen()) - 1
                                End If
                            End If
                            '処遇改善コンボボックスのIndexを設定する
                            Me.icmb_Kasan_m3.SelectedIndex = syoguksnIndex
                        Else
                            ' Name match for combo 3; the first equal text wins.
                            For j As Integer = 0 To Me.icmb_Kasan_m3.Items.Count - 1
                                Dim name As String = CType(Me.icmb_Kasan_m3.Items.Item(j), String)
                                If officeService.GetSyogukaizenName().Equals(name) = True Then
                                    Me.icmb_Kasan_m3.SelectedIndex = j
                                    Exit For
                                End If
                            Next
                        End If

                    End If

                    ' Combo 3 becomes editable under the same rule as the other two: at least one
                    ' item and not in reference mode.
                    If Me.icmb_Kasan_m3.Items.Count > 0 And currentMode <> PageMode.Reference Then
                        '使用可能にする
                        Me.icmb_Kasan_m3.Enabled = True
                    End If
                End If
            Catch ex As Exception
                ' An exception from the lookups, a cast or a CInt conversion goes to the caller.
                ' Finally runs first and reattaches the handlers.
                Throw ex
            Finally

                ' Reattached only after every programmatic selection, so from here on user changes
                ' to the combos reach the handlers again. Each call removes and re-adds one
                ' subscription per handler, so the count is unchanged when one was attached on
                ' entry.
                AddHandler Me.icmb_Kasan_m1.SelectedIndexChanged, AddressOf icmb_Kasan_m1_SelectedIndexChanged
                AddHandler Me.icmb_Kasan_m2.SelectedIndexChanged, AddressOf icmb_Kasan_m2_SelectedIndexChanged
                AddHandler Me.icmb_Kasan_m3.SelectedIndexChanged, AddressOf icmb_Kasan_m3_SelectedIndexChanged

            End Try
        End Sub

#End Region

    End Class
End Namespace
