' Builds and reacts to the three surcharge combo boxes icmb_Kasan_m1 to m3 for one row of the
' control. SetSyoguksnCombobox fills each box with names from GetSyoguksnSubName, attaches the
' CareService entries from GetSyoguksnService to those names by position, and preselects an entry
' from the row's stored detail or from the office master. It shares per-row state with the rest of
' the class: totalInfoList, detailInfoList indexed by slot 1 to 3 and then by row,
' flgScreenInitialize and currentMode. The selection handlers are detached while filling. A user
' change then replaces the slot's detail in StyleInvoice, recalculates it and refreshes the
' display.
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
''' <summary>
''' 集計施設コントロール
''' </summary>
''' <remarks></remarks>
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "インスタンス変数定義部"

#End Region

#Region "摘要"

    ''' <summary>情報をスクリーン上のセットします。</summary>
    ''' <param name="i">情報を表示する行のインデックス</param>
    Private Sub SetSyoguksnCombobox(ByVal i As Integer)

        Dim detailInfo_Kasan_m1 As DetailInfo
        Dim detailInfo_Kasan_m2 As DetailInfo
        Dim detailInfo_Kasan_m3 As DetailInfo
        Dim serviceItemCode As String
        ' Zero-based combo position derived from a surcharge code; it is reassigned for every
        ' attached service and for every preselection below.
        Dim syoordr As Integer
        Dim serviceKindCode As String
        Dim subName As IList
        ' Index into facilityTypeSyoguksnList; it starts at -1 and is raised once before each
        ' slot, so slot 1 reads entry 0, slot 2 entry 1 and slot 3 entry 2.
        Dim cnt As Integer

        '合計情報の取得
        Dim targetTotalInfo As TotalInfo
        ' Row i must be a valid index into totalInfoList; the row's service kind code drives every
        ' master lookup below.
        targetTotalInfo = CType(Me.totalInfoList(i), TotalInfo)

        ' These reads use the class field detailInfoList (slot, then row); inside the Try block
        ' below, the same name is a local holding all details of StyleInvoice.
        detailInfo_Kasan_m1 = CType(detailInfoList(1)(i), DetailInfo)
        detailInfo_Kasan_m2 = CType(detailInfoList(2)(i), DetailInfo)
        detailInfo_Kasan_m3 = CType(detailInfoList(3)(i), DetailInfo)
        serviceKindCode = targetTotalInfo.GetServiceKindCode()


        serviceItemCode = ""
        subName = Nothing
        syoordr = -1
        cnt = -1

        Try

            ' Detached before any Items or SelectedIndex change so that filling and preselecting
            ' never run SyoguksnChanged, which removes and re-adds invoice details; the Finally
            ' block reattaches them on every exit, including the early Exit Sub paths.
            RemoveHandler Me.icmb_Kasan_m1.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m1_SelectedIndexChanged
            RemoveHandler Me.icmb_Kasan_m2.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m2_SelectedIndexChanged
            RemoveHandler Me.icmb_Kasan_m3.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m3_SelectedIndexChanged

            '画面初期化フラグがFalseであれば処理を行わない
            If CType(Me.flgScreenInitialize(i), Boolean) = False Then
                ' Returning here leaves the boxes with whatever items and enabled state they
                ' already had, because the clearing below happens only after this check.
                Exit Sub
            End If

            ' All three boxes start empty and disabled; each one is re-enabled only if it receives
            ' items outside reference mode.
            With Me.icmb_Kasan_m1
                .Enabled = False
                .Items.Clear()
            End With

            With Me.icmb_Kasan_m2
                .Enabled = False
                .Items.Clear()
            End With

            With Me.icmb_Kasan_m3
                .Enabled = False
                .Items.Clear()
            End With

            Dim currentBasicInfo As BasicInfo = Me.StyleInvoice.GetBasicInfo
            Dim offiService As OfficeService
            ' The office's service entry for the row's kind and service year-month supplies the
            ' fallback type text and the default surcharge code used when a slot has no detail.
            offiService = currentBasicInfo.GetOffice.GetOfficeService(targetTotalInfo.GetServiceKindCode, currentBasicInfo.GetServiceYmm)

            '参照モード以外であれば事業所マスタの情報を設定する
            If currentMode <> PageMode.Reference Then
                ' Outside reference mode, when IsOfficeSyoguksn returns False or the service
                ' year-month is below the threshold, slot 1 shows only the office's type text and
                ' stays disabled, and slots 2 and 3 stay empty.
                If IsOfficeSyoguksn() = False Or CInt(currentBasicInfo.GetServiceYmm()) < 201204 Then
                    Me.icmb_Kasan_m1.Items.Add(offiService.GetSyogukaizenType)
                    Me.icmb_Kasan_m1.SelectedIndex = 0
                    Me.icmb_Kasan_m1.Enabled = False
                    Exit Sub
                End If

            Else
                ' In reference mode the same fixed single-entry display is used when the row has
                ' no detail in any of the three slots.
                If (IsNothing(detailInfo_Kasan_m1) And IsNothing(detailInfo_Kasan_m2) And IsNothing(detailInfo_Kasan_m3)) Then
                    Me.icmb_Kasan_m1.Items.Add(offiService.GetSyogukaizenType)
                    Me.icmb_Kasan_m1.SelectedIndex = 0
                    Me.icmb_Kasan_m1.Enabled = False
                    Exit Sub
                End If
            End If

            ' Local list of every detail in StyleInvoice, scanned only to collect facility types.
            Dim detailInfoList As IList = StyleInvoice.GetDetailInfoList()
            Dim currentDetailInfo As DetailInfo = Nothing

            ' Distinct facility types in ascending order; entry k feeds slot k+1, so at most three
            ' types can be shown.
            Dim facilityTypeSyoguksnList As New ArrayList

            '===null回避のため、通い、訪問、泊まりについて事前に専門を取得
            '通い/訪問/泊まりの種類が存在するか？
            If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then

                For j As Integer = 0 To detailInfoList.Count - 1

                    currentDetailInfo = CType(detailInfoList.Item(j), DetailInfo)

                    ' Only details whose care service is flagged by facility type contribute; for
                    ' example, details with types 3, 1 and 3 give the list 1, 3, so slot 1 gets
                    ' type 1, slot 2 gets type 3 and slot 3 stays empty.
                    If currentDetailInfo.GetCareService.IsFacilityTypeSyoguksnByFacilityType() Then
                        ' serviceItemCode here holds a facility type, not an item code.
                        serviceItemCode = currentDetailInfo.GetCareService.GetSearchConfiguration.GetFacilityType()
                        If facilityTypeSyoguksnList.Contains(serviceItemCode) = False Then
                            facilityTypeSyoguksnList.Add(serviceItemCode)
                            ' Sorting after each insertion makes the slot order independent of the
                            ' order in which details appear.
                            facilityTypeSyoguksnList.Sort()
                        End If
                    End If

                Next

            Else

                ' Without facility-type details a single empty type is used, so only slot 1 can be
                ' filled; for kinds 23, 26 and 53 GetSyoguksnSubName then matches no type-specific
                ' list and returns an empty list.
                facilityTypeSyoguksnList.Add("")

            End If

            cnt += 1

            '既に取得対象が存在すれば名称リストを取得
            If facilityTypeSyoguksnList.Count >= cnt + 1 AndAlso Me.GetSyoguksnSubName(serviceKindCode, facilityTypeSyoguksnList.Item(cnt)).Count > 0 Then

                subName = Me.GetSyoguksnSubName(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                'サービスの取得
                Dim list As IList
                ' Services for the same kind and facility type; each one is mapped to a name
                ' position by its own surcharge code.
                list = Me.GetSyoguksnService(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                If (IsNothing(subName) = False) Then
                    For j As Integer = 0 To subName.Count - 1

                        ' Names are added in master order, so each name's position must agree with
                        ' the syoordr mapping used to attach services and to preselect.
                        Me.icmb_Kasan_m1.Items.Add(CType(subName(j), CodeName).GetName())

                    Next
                End If

                If IsNothing(list) = False Then

                    ' Each service becomes a subitem of the name at the position its surcharge
                    ' code maps to; SyoguksnChanged reads it back from SubItems(1).
                    For j As Integer = 0 To list.Count - 1

                        'DBデータに基づく順番の場合(杖の画面用)
                        If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                            ' From the threshold year-month on, code 5 maps to position 0 and any
                            ' other code n maps to n-1, so code 2 gives 1 and code 3 gives 2;
                            ' before the threshold, code n maps to n-2, so code 3 gives 1.
                            If CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn() = "5" Then
                                '201504より、5は0とする。
                                syoordr = 0
                            Else
                                syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 1
                            End If

                        Else
                            '旧加算式コードの場合(2:要1 3:要2 4:要3)
                            syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 2
                        End If
                        ' Every service whose code maps to the same position is added to the same
                        ' item.
                        Me.icmb_Kasan_m1.Items(syoordr).SubItems.Add(list.Item(j))

                    Next
                End If
                '摘要の取得及び設定
                If (IsNothing(detailInfo_Kasan_m1) = False) Then
                    '介護サービスマスタの摘要に基づいて、当コントロールの摘要の順番を取得し、設定する。
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        ' An existing detail in slot 1 decides the preselection, using the same
                        ' code-to-position mapping as the services above.
                        If detailInfo_Kasan_m1.GetCareService().GetSearchConfiguration.GetSyoguksn() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(detailInfo_Kasan_m1.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 1
                        End If
                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(detailInfo_Kasan_m1.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 2
                    End If
                    '摘要の設定
                    Me.icmb_Kasan_m1.SelectedIndex = syoordr

                Else
                    '事業所マスタに登録されている摘要の場合、事業所マスタの摘要コードで上書き
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        ' Without a detail, the office master's surcharge code is preselected
                        ' instead; for example, office code 3 selects position 2 from the
                        ' threshold on and position 1 before it.
                        If offiService.GetSyogukaizen() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(offiService.GetSyogukaizen(), Integer) - 1
                        End If

                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(offiService.GetSyogukaizen(), Integer) - 2
                    End If
                    ' Set while the handlers are detached, so this preselection creates no invoice
                    ' detail.
                    Me.icmb_Kasan_m1.SelectedIndex = syoordr

                End If

                ' `And` evaluates both sides; the box becomes editable only when it has names and
                ' the page is not in reference mode.
                If Me.icmb_Kasan_m1.Items.Count > 0 And currentMode <> PageMode.Reference Then
                    Me.icmb_Kasan_m1.Enabled = True
                End If

            End If

            ' Slot 2 repeats the slot 1 steps for the second facility type, but without the
            ' non-empty name-list condition.
            cnt += 1

            '既に取得対象が存在すれば名称リストを取得
            If facilityTypeSyoguksnList.Count >= cnt + 1 Then

                'サービスの取得
                Dim list As IList
                list = Me.GetSyoguksnService(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                '名称リストの取得
                subName = Me.GetSyoguksnSubName(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                ' An empty name list leaves the box without items, so it stays disabled below.
                If (IsNothing(subName) = False) Then

                    For j As Integer = 0 To subName.Count - 1

                        Me.icmb_Kasan_m2.Items.Add(CType(subName(j), CodeName).GetName())

                    Next
                End If

                If IsNothing(list) = False Then

                    For j As Integer = 0 To list.Count - 1

                        'DBデータに基づく順番の場合(杖の画面用)
                        If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                            If CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn() = "5" Then
                                '201504より、5は0とする。
                                syoordr = 0
                            Else
                                syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 1
                            End If

                        Else
                            '旧加算式コードの場合(2:要1 3:要2 4:要3)
                            syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 2
                        End If
                        ' Same position mapping as slot 1, applied to the slot 2 box.
                        Me.icmb_Kasan_m2.Items(syoordr).SubItems.Add(list.Item(j))

                    Next
                End If
                '摘要の取得及び設定
                If (IsNothing(detailInfo_Kasan_m2) = False) Then
                    '介護サービスマスタの摘要に基づいて、当コントロールの摘要の順番を取得し、設定する。
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        ' Slot 2's stored detail decides its preselection, as for slot 1.
                        If detailInfo_Kasan_m2.GetCareService().GetSearchConfiguration.GetSyoguksn() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(detailInfo_Kasan_m2.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 1
                        End If
                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(detailInfo_Kasan_m2.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 2
                    End If
                    '摘要の設定
                    Me.icmb_Kasan_m2.SelectedIndex = syoordr

                Else
                    '事業所マスタに登録されている摘要の場合、事業所マスタの摘要コードで上書き
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        If offiService.GetSyogukaizen() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(offiService.GetSyogukaizen(), Integer) - 1
                        End If

                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(offiService.GetSyogukaizen(), Integer) - 2
                    End If
                    ' Office master fallback for slot 2, computed the same way as for slot 1.
                    Me.icmb_Kasan_m2.SelectedIndex = syoordr

                End If

                If Me.icmb_Kasan_m2.Items.Count > 0 And currentMode <> PageMode.Reference Then
                    Me.icmb_Kasan_m2.Enabled = True
                End If

            End If

            ' Slot 3 runs only when at least three distinct facility types were collected.
            cnt += 1

            '既に取得対象が存在すれば名称リストを取得
            If facilityTypeSyoguksnList.Count >= cnt + 1 Then

                'サービスの取得
                Dim list As IList
                list = Me.GetSyoguksnService(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                '名称リストの取得
                subName = Me.GetSyoguksnSubName(serviceKindCode, facilityTypeSyoguksnList.Item(cnt))

                If (IsNothing(subName) = False) Then

                    For j As Integer = 0 To subName.Count - 1

                        Me.icmb_Kasan_m3.Items.Add(CType(subName(j), CodeName).GetName())

                    Next
                End If

                If IsNothing(list) = False Then

                    For j As Integer = 0 To list.Count - 1

                        'DBデータに基づく順番の場合(杖の画面用)
                        If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                            If CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn() = "5" Then
                                '201504より、5は0とする。
                                syoordr = 0
                            Else
                                syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 1
                            End If

                        Else
                            '旧加算式コードの場合(2:要1 3:要2 4:要3)
                            syoordr = CType(CType(list.Item(j), CareService).GetSearchConfiguration().GetSyoguksn(), Integer) - 2
                        End If
                        ' Same position mapping, applied to the slot 3 box.
                        Me.icmb_Kasan_m3.Items(syoordr).SubItems.Add(list.Item(j))

                    Next
                End If
                '摘要の取得及び設定
                If (IsNothing(detailInfo_Kasan_m3) = False) Then
                    '介護サービスマスタの摘要に基づいて、当コントロールの摘要の順番を取得し、設定する。
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        ' Slot 3's stored detail decides its preselection.
                        If detailInfo_Kasan_m3.GetCareService().GetSearchConfiguration.GetSyoguksn() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(detailInfo_Kasan_m3.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 1
                        End If
                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(detailInfo_Kasan_m3.GetCareService().GetSearchConfiguration.GetSyoguksn(), Integer) - 2
                    End If
                    '摘要の設定
                    Me.icmb_Kasan_m3.SelectedIndex = syoordr

                Else
                    '事業所マスタに登録されている摘要の場合、事業所マスタの摘要コードで上書き
                    'DBデータに基づく順番の場合(杖の画面用)
                    If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then
                        If offiService.GetSyogukaizen() = "5" Then
                            syoordr = 0
                        Else
                            syoordr = CType(offiService.GetSyogukaizen(), Integer) - 1
                        End If

                    Else
                        '旧加算式コードの場合(2:要1 3:要2 4:要3)
                        syoordr = CType(offiService.GetSyogukaizen(), Integer) - 2
                    End If
                    ' Office master fallback for slot 3.
                    Me.icmb_Kasan_m3.SelectedIndex = syoordr

                End If

                If Me.icmb_Kasan_m3.Items.Count > 0 And currentMode <> PageMode.Reference Then
                    Me.icmb_Kasan_m3.Enabled = True
                End If

            End If

        Catch ex As Exception

            Throw ex

        Finally

            '摘要コントロールの値が変更されたときのイベントを拾うハンドラを登録する。
            AddHandler Me.icmb_Kasan_m1.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m1_SelectedIndexChanged
            ' This block runs whether the Try block finished, returned early or threw, so the
            ' handlers removed at its start are restored on every exit from it.
            AddHandler Me.icmb_Kasan_m2.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m2_SelectedIndexChanged
            AddHandler Me.icmb_Kasan_m3.SelectedIndexChanged, AddressOf Me.icmb_Kasan_m3_SelectedIndexChanged

        End Try

    End Sub

    ''' <summary>
    ''' 請求情報から摘要の名称を取得します。
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>請求情報から摘要の名称</returns>
    ''' <remarks>請求情報から摘要の名称を取得します。</remarks>
    Private Function GetSyoguksnSubName(ByVal serviceKindCode As String, ByVal facilityType As String) As IList

        ' subName receives the master's list; the method returns list, a copy of it.
        Dim subName As IList = Nothing
        Dim list As ArrayList = Nothing

        'DBデータに基づく順番の場合(杖の画面用)
        If Me.StyleInvoice.GetBasicInfo.GetServiceYmm.CompareTo("201504") >= 0 Then

            ' Kinds 23, 26 and 53 use one list per facility type 1, 2 or 3; any other facility
            ' type leaves subName as Nothing, and an empty list is returned.
            Select Case serviceKindCode
                Case "23"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_23_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        ' Cloning gives the caller its own ArrayList, so changes to it, such as
                        ' RemoveAt, do not alter the list held by CodeNameMaster.
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)

                    End If

                Case "26"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_26_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If

                Case "53"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType_53_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If

                ' Other service kinds ignore facilityType and share one generic list.
                Case Else

                    subName = CodeNameMaster.GetInstance().GetNewSyogukaizenType()
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If
                    ' The generic list's first entry is dropped, so combo position 0 corresponds
                    ' to the master's second entry.
                    list.RemoveAt(0)

            End Select

        Else
            '旧加算式コードの場合(2:要1 3:要2 4:要3)
            Select Case serviceKindCode
                ' Same selection as above, using the getters for the older code scheme, whose
                ' positions are the code minus 2.
                Case "23"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_23_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_23_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_23_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)

                    End If

                Case "26"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_26_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_26_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_26_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If

                Case "53"

                    'マスタから順に取得するようにする。
                    If facilityType = "1" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_53_1()
                    End If
                    If facilityType = "2" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_53_2()
                    End If
                    If facilityType = "3" Then
                        subName = CodeNameMaster.GetInstance().GetSyogukaizenType_53_3()
                    End If
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If

                Case Else

                    subName = CodeNameMaster.GetInstance().GetSyogukaizenType()
                    If IsNothing(subName) Then
                        list = New ArrayList()
                    Else
                        list = CType(CType(subName, ArrayList).Clone(), ArrayList)
                    End If
                    ' The first entry is dropped here as well, keeping positions aligned with the
                    ' older mapping.
                    list.RemoveAt(0)

            End Select

        End If

        ' Every branch assigns list, so the result is never Nothing; the callers' IsNothing checks
        ' therefore always pass.
        Return list

    End Function

    ''' <summary>
    ''' 請求情報からサービスを取得します
    ''' </summary>
    ''' <param name="serviceKindCode">サービス種類コード</param>
    ''' <returns>請求情報からサービスの取得した結果</returns>
    ''' <remarks>請求情報からサービスを取得します</remarks>
    Private Function GetSyoguksnService(ByVal serviceKindCode As String, ByVal facilityType As String) As IList
        'サービスの取得
        Dim serviceMasterInstance As ServiceMaster = ServiceMaster.GetInstance()
        Dim ServiceList As IList = Nothing
        Dim service As CareService = Nothing

        Dim currentBasicInfo As BasicInfo = StyleInvoice.GetBasicInfo()

        ' The service year-month selects which master services apply.
        Dim targetYmm As String = currentBasicInfo.GetServiceYmm()

        '実績リスト
        Dim syogukaizenList As ArrayList = New ArrayList


        ' Uses the same test as SetSyoguksnCombobox, so the facility-type filter applies exactly
        ' when the facility type list was built from details; otherwise the passed facilityType is
        ' not used.
        If StyleInvoice.ExistsFacilityTypeSyoguksnDetail() Then
            '通い/訪問/泊まりの種類が存在するか？
            ServiceList = serviceMasterInstance.GetCareServiceMasterForSyoguksn(targetYmm, serviceKindCode, facilityType)
        Else

            ServiceList = serviceMasterInstance.GetCareServiceMasterForSyoguksn(targetYmm, serviceKindCode)
        End If

        ' Copies the master's services into a new ArrayList, so the caller gets a list of its own.
        For i As Integer = 0 To ServiceList.Count - 1
            service = CType(ServiceList.Item(i), CareService)
            syogukaizenList.Add(service)
        Next

        '実績リストを返す
        Return syogukaizenList

    End Function

#End Region

#Region "イベントメソッド"

    ''' <summary>
    ''' 摘要１のon_changeイベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m1.SelectedIndexChanged

        ' The number passed is the slot index into detailInfoList, so box 1 edits slot 1 of the
        ' current row.
        Me.SyoguksnChanged(1, Me.icmb_Kasan_m1)

    End Sub

    ''' <summary>
    ''' 摘要２のon_changeイベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m2.SelectedIndexChanged

        ' Box 2 edits slot 2.
        Me.SyoguksnChanged(2, Me.icmb_Kasan_m2)

    End Sub

    ''' <summary>
    ''' 摘要３のon_changeイベントハンドラ
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub icmb_Kasan_m3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles icmb_Kasan_m3.SelectedIndexChanged

        ' Box 3 edits slot 3.
        Me.SyoguksnChanged(3, Me.icmb_Kasan_m3)

    End Sub

    ''' <summary>
    ''' 摘要１～３のon_changeイベントハンドラの共通処理です。
    ''' </summary>
    ''' <param name="no">摘要No</param>
    ''' <param name="comboBox">摘要Noに対応するコンボボックスコントロール</param>
    ''' <remarks>摘要１～３のon_changeイベントハンドラの共通処理です。</remarks>
    Private Sub SyoguksnChanged(ByVal no As Integer, ByVal comboBox As GrapeCity.Win.Editors.GcComboBox)

        '事業の状態
        Dim currentBasicInfo As BasicInfo


        Dim i As Integer
        ' The row is taken from icmb_Code's selection, not from a parameter; it must index
        ' totalInfoList and each slot list.
        i = icmb_Code.SelectedIndex
        currentBasicInfo = Me.StyleInvoice.GetBasicInfo
        '合計情報の取得
        Dim targetTotalInfo As TotalInfo = Me.totalInfoList(i)

        '明細情報の取得
        Dim targetDetailInfo As DetailInfo = detailInfoList(no)(i)

        '当コントロール上の情報(明細)を様式の明細情報より除去する。
        If (IsNothing(targetDetailInfo) = False) Then
            ' The slot's previous detail is removed from the invoice first, so a new choice
            ' replaces the earlier one instead of adding to it.
            Me.StyleInvoice.RemoveDetailInfo(targetDetailInfo)

            '明細情報を取得
            Dim detailList1 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(1)
            ' Per-slot lists as the invoice holds them after the removal.
            Dim detailList2 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(2)
            Dim detailList3 As IList = StyleInvoice.GetDetailInfoListForSyoguksn(3)

            'SEQを更新
            If Not IsNothing(detailList1(i)) Then
                ' Copies the invoice's current sequence numbers into this row's cached slot
                ' details, keeping them aligned with StyleInvoice after the removal.
                CType(detailInfoList(1)(i), DetailInfo).SetDetailSeq(CType(detailList1(i), DetailInfo).GetDetailSeq)
            End If

            If Not IsNothing(detailList2(i)) Then
                CType(detailInfoList(2)(i), DetailInfo).SetDetailSeq(CType(detailList2(i), DetailInfo).GetDetailSeq)
            End If

            If Not IsNothing(detailList3(i)) Then
                CType(detailInfoList(3)(i), DetailInfo).SetDetailSeq(CType(detailList3(i), DetailInfo).GetDetailSeq)
            End If

            ' The slot is emptied before the new detail is built; if the new selection carries no
            ' service, it stays empty.
            Me.detailInfoList(no)(i) = Nothing

        Else

            'nop

        End If

        '摘要コンボボックスからサービスコードを取得する。
        Dim service As CareService = Nothing
        ' An item carries a service only when SetSyoguksnCombobox attached one as a further
        ' subitem; otherwise the slot is simply cleared.
        If (comboBox.SelectedItem.SubItems.Count > 1) Then


            service = CType(comboBox.SelectedItem.SubItems(1).Value, CareService)
            '詳細情報が取得できない場合、新規作成する
            If (IsNothing(targetDetailInfo) = True) Then
                ' The removed detail object is reused when there was one, so only the fields set
                ' below are overwritten.
                targetDetailInfo = New DetailInfo()
            End If

            'サービスより詳細情報を作成する
            targetDetailInfo.SetCareService(service)
            targetDetailInfo.SetServiceKindCode(service.GetServiceKindCode())
            targetDetailInfo.SetServiceItemCode(service.GetServiceItemCode())
            targetDetailInfo.SetUnitage(service.GetUnitage())
            ' The count is fixed at 1, so the service unitage equals the unit value; for example,
            ' unitage 120 gives 120.
            targetDetailInfo.SetServiceCount(CType(1, Short))
            targetDetailInfo.SetServiceUnitage(service.GetUnitage())

            ' Added to the invoice before calculation; if calculation fails it is removed again
            ' below.
            StyleInvoice.AddDetailInfo(targetDetailInfo)

            'データを計算する
            Try

                ' DirectCast requires StyleInvoice to be an OptionStyleInvoice; a failed cast is
                ' handled like any other calculation failure.
                Dim optionInvoice As Solratra.Zalvaria.Jigyosyo.Business.Invoice.OptionStyleInvoice = DirectCast(StyleInvoice, Solratra.Zalvaria.Jigyosyo.Business.Invoice.OptionStyleInvoice)
                ' The slot stores the object CalcSyoguksn returns, not targetDetailInfo itself.
                Me.detailInfoList(no)(i) = optionInvoice.CalcSyoguksn(targetTotalInfo, targetDetailInfo)

            Catch ex As Exception

                ' Undoes the AddDetailInfo, so the invoice does not keep an uncalculated detail;
                ' the slot is still Nothing from the earlier step, and Throw rethrows the original
                ' exception.
                Me.StyleInvoice.RemoveDetailInfo(targetDetailInfo)
                Throw

            End Try

        Else

            'nop

        End If


        '摘要以外の入力項目を計算式に基づき計算する。
        Me.TurningExpenseCombination(CType(detailInfoList(no)(i), DetailInfo))

        '計算した結果をコントロールにセットする。
        Me.SetDataToControl3(i)

        '摘要の順番を更新する
        Me.SetSyoguksnMaster(i)

        'メッセージを表示する
        If Not IsNothing(service) Then
            ' The message key depends only on whether the chosen item carried a service; the
            ' recalculation, control refresh and reordering have already run in either case.
            MessageBoxViewer.ShowDialog("I017")
        Else
            MessageBoxViewer.ShowDialog("N158")
        End If

        '明細件数を項目に設定(合計)
        Me.CalcTotalInfo(i)

        '項目に表示
        Me.SetDataToControl2(i)

    End Sub

#End Region

End Class
End Namespace
