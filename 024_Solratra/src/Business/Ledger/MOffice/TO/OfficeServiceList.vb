' Keeps an office's service entries grouped under a key of service kind code joined with service
' type. Each group is a list that AddOfficeService fills with later start months toward the front,
' replacing or splitting overlapping periods as it inserts. Every query walks the groups in the
' SortedList's key order and then each list in order, testing start month <= target <= end month
' on yyyymm strings, so the first match returned depends on that order. The style-info methods
' turn matching entries into IdentificationNo objects, either built from fixed numbers chosen by
' month or taken from IdentificationNoMaster.
Option Strict On
Option Explicit On
Imports Business.Master.TO
Namespace Business.Ledger.MOffice.TO
    Friend Class OfficeServiceList
        Implements IOfficeServiceList
        ''' <summary>
        ''' Key is the service kind code joined with the service type as a string; value is an IList
        ''' of OfficeService. A list here is never empty: AddOfficeService creates it with one item,
        ''' and RemoveOfficeService drops the key rather than removing a group's last entry.
        ''' </summary>
        Dim officeServices As SortedList

        Sub New()
            Me.officeServices = New SortedList
        End Sub

        Public Sub AddOfficeService(ByVal officeService As OfficeService, ByVal serviceKinds As IList) Implements IOfficeServiceList.AddOfficeService
            '検索キーは「サービス種類コード＋サービス種類」
            Dim key As String = officeService.GetServiceKindCode & CType(officeService.GetServiceKind.GetServiceType(), String)
            Dim services As IList
            services = CType(officeServices.Item(key), IList)

            ' First entry for this key: a new one-item list, with no period adjustment.
            If services Is Nothing Then
                services = New ArrayList()
                services.Add(officeService)
                officeServices.Add(key, services)
            Else
                ' Since group lists are never empty, this test always holds here. serviceKinds is
                ' read only at this point, for its Count, and is not touched at all when the key
                ' is new.
                If services.Count >= 1 Then
                    If serviceKinds.Count > 1 Then
                        'serviceKinds数が2以上の時、差込前のデータは事業所指定日より前のデータを優先する（2014/06/13事務所でコピーを作れるようにしたため）
                        DivideOfficeServiceForHistory(services, officeService)
                    Else
                        ' A single-kind call replaces an entry with the same start month, whereas
                        ' the history variant keeps both.
                        DivideOfficeService(services, officeService)
                    End If
                End If
            End If
        End Sub


        ''' <summary>
        ''' Pass one scans from the end for the last entry starting after the new one and inserts
        ''' right after it, first removing the neighbour there if it has the same start month.
        ''' Example: starts [202104, 202004, 201904] and new start 202004. At i=0 the start is
        ''' later, index 1 has an equal start, so it is removed and the new entry takes index 1. The
        ''' 201904 entry's end month is left as it was.
        ''' </summary>
        Private Sub DivideOfficeService(ByVal services As IList, ByVal officeService As OfficeService)
            Dim i As Integer

            For i = services.Count - 1 To 0 Step -1
                If CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) > 0 Then
                    'そのデータの開始年月より新しいデータなら無条件に挿入
                    If i + 1 < services.Count AndAlso CType(services.Item(i + 1), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) = 0 Then
                        services.RemoveAt(i + 1)
                    End If
                    services.Insert(i + 1, officeService)
                    Exit Sub
                End If
            Next

            ' Reached only when no entry starts after the new one. Example: [201904 ending 202112]
            ' and new start 202004. The old entry's end becomes what GetPreMonth returns for
            ' "202004", and the new entry goes in at index 0. If no entry matches either test,
            ' because every entry starts earlier and ends before the new start, the new entry goes
            ' to the front.
            For i = 0 To services.Count - 1
                If CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) = 0 Then
                    '既存データに同開始年月があれば、それを削除して新しいデータを挿入
                    services.RemoveAt(i)
                    services.Insert(i, officeService)
                    Exit Sub
                ElseIf CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) < 0 AndAlso CType(services.Item(i), OfficeService).GetEndMonth.CompareTo(officeService.GetStartMonth) >= 0 Then
                    '既存データの開始・終了の範囲内に新データの開始年月があったら、既存データを分割
                    CType(services.Item(i), OfficeService).SetEndMonth(Util.DateUtil.GetPreMonth(officeService.GetStartMonth))
                    services.Insert(i, officeService)
                    Exit Sub
                End If
            Next

            '挿入位置が見つからなかった場合はリストの先頭に挿入(この判定は必要ないかもしれない)
            services.Insert(0, officeService)
        End Sub

        ''' <summary>
        ''' Same as DivideOfficeService, except that pass one never removes a neighbour with an
        ''' equal start month. Example: starts [202104, 202004] and new start 202004. It is inserted
        ''' at index 1, giving [202104, new 202004, old 202004], so month lookups meet the newer
        ''' entry before the older one with the same start.
        ''' </summary>
        Private Sub DivideOfficeServiceForHistory(ByVal services As IList, ByVal officeService As OfficeService)
            Dim i As Integer

            For i = services.Count - 1 To 0 Step -1
                If CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) > 0 Then
                    'そのデータの開始年月より新しいデータなら無条件に挿入
                    services.Insert(i + 1, officeService)
                    Exit Sub
                End If
            Next

            ' Pass two still replaces an equal start month. It is reached only when no entry
            ' starts later, so an equal start is kept in pass one but replaced here.
            For i = 0 To services.Count - 1
                If CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) = 0 Then
                    '既存データに同開始年月があれば、それを削除して新しいデータを挿入
                    services.RemoveAt(i)
                    services.Insert(i, officeService)
                    Exit Sub
                ElseIf CType(services.Item(i), OfficeService).GetStartMonth.CompareTo(officeService.GetStartMonth) < 0 AndAlso CType(services.Item(i), OfficeService).GetEndMonth.CompareTo(officeService.GetStartMonth) >= 0 Then
                    '既存データの開始・終了の範囲内に新データの開始年月があったら、既存データを分割
                    CType(services.Item(i), OfficeService).SetEndMonth(Util.DateUtil.GetPreMonth(officeService.GetStartMonth))
                    services.Insert(i, officeService)
                    Exit Sub
                End If
            Next

            '挿入位置が見つからなかった場合はリストの先頭に挿入(この判定は必要ないかもしれない)
            services.Insert(0, officeService)
        End Sub

        ''' <summary>
        ''' A missing key makes the lookup return Nothing, and reading Count then throws a
        ''' NullReferenceException. With one entry in the group, the whole key is removed whether or
        ''' not that entry is the one passed in. With more, the list's Remove drops the first
        ''' element Equal to it, and does nothing if there is none. The remaining entries' periods
        ''' are not widened back.
        ''' </summary>
        Public Sub RemoveOfficeService(ByVal officeService As OfficeService) Implements IOfficeServiceList.RemoveOfficeService
            Dim services As IList
            Dim key As String = officeService.GetServiceKindCode & CType(officeService.GetServiceKind.GetServiceType(), String)
            services = CType(officeServices(key), IList)

            If services.Count = 1 Then
                '唯一のデータを削除する場合はキーごと削除する
                officeServices.Remove(key)
            ElseIf services.Count > 1 Then
                services.Remove(officeService)
            End If
        End Sub

        ''' <summary>
        ''' Flattens every group into a new ArrayList, taking groups in key order and each group's
        ''' entries in stored order. Adding to or removing from the result leaves this collection as
        ''' it is.
        ''' </summary>
        Public Function GetOfficeServices() As IList Implements IOfficeServiceList.GetOfficeServices
            Dim result As IList = New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    result.Add(service)
                Next
            Next
            Return result

        End Function

        ''' <summary>
        ''' Both ends are inclusive and compared as strings, which orders correctly only for
        ''' equal-length yyyymm values. Example: start 202004 and end 202103 include "202010" and
        ''' "202103" but not "202104".
        ''' </summary>
        Public Function GetOfficeServices(ByVal yyyymm As String) As IList Implements IOfficeServiceList.GetOfficeServices
            Dim result As IList = New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    Dim st As String = service.GetStartMonth
                    Dim et As String = service.GetEndMonth
                    '間の日付のみリストに追加
                    If st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Each entry's IdentificationNo must be set, because its style number is read for every
        ''' entry before the month test.
        ''' </summary>
        Public Function GetOfficeServices(ByVal yyyymm As String, ByVal styleNo As String) As IList Implements IOfficeServiceList.GetOfficeServices
            Dim result As IList = New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    Dim id As Business.ControlMaster.TO.IdentificationNo = service.GetIdentificationNo
                    Dim st As String = service.GetStartMonth
                    Dim et As String = service.GetEndMonth
                    '間の日付のみリストに追加
                    If id.GetStyleNo.Equals(styleNo) AndAlso st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Returns the first active entry with this code in GetOfficeServices order, or Nothing
        ''' when none match. If the code is active under several service types in that month, the
        ''' group whose key sorts first wins.
        ''' </summary>
        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
            Dim services As IList = Me.GetOfficeServices(yyyymm)
            If services Is Nothing Then
                Return Nothing
            End If
            Dim item As OfficeService

            For Each item In services
                If item.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return item
                End If
            Next
            Return Nothing

        End Function

        ''' <summary>
        ''' Also filters on service type, so the result no longer depends on key order across types.
        ''' Within one group, the earliest list position among active entries wins.
        ''' </summary>
        Public Function GetOfficeService(ByVal serviceType As Master.TO.ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
            Dim services As IList = Me.GetOfficeServices(yyyymm)
            If services Is Nothing Then
                Return Nothing
            End If
            Dim item As OfficeService

            For Each item In services
                If item.GetServiceKind.GetServiceType = serviceType AndAlso item.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return item
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' AndAlso reads the IdentificationNo only after the code matches, so only entries with the
        ''' wanted code need one.
        ''' </summary>
        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
            Dim services As IList = Me.GetOfficeServices(yyyymm)
            If services Is Nothing Then
                Return Nothing
            End If
            Dim item As OfficeService

            For Each item In services
                If item.GetServiceKindCode.Equals(serviceKindCode) AndAlso item.GetIdentificationNo.GetStyleNo.Equals(styleNo) Then
                    Return item
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Ignores periods, so an entry that ended long ago still counts. The two-argument overload
        ''' adds a month check.
        ''' </summary>
        Public Function HasOfficeService(ByVal serviceKindCode As String) As Boolean Implements IOfficeServiceList.HasOfficeService
            For Each item As OfficeService In Me.GetOfficeServices
                If item.GetServiceKindCode.Equals(serviceKindCode) Then
                    Return True
                End If
            Next
            Return False
        End Function

        ''' <summary>
        ''' Every entry whose IsSocialWelfareReduction is true, across all periods.
        ''' </summary>
        Public Function GetSocialWelfareReductionServices() As IList Implements IOfficeServiceList.GetSocialWelfareReductionServices
            Dim result As IList = New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    If service.IsSocialWelfareReduction Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' The flag is tested last, so the style number is read for every entry, and every entry
        ''' needs an IdentificationNo.
        ''' </summary>
        Public Function GetSocialWelfareReductionServices(ByVal yyyymm As String, ByVal styleNo As String) As IList Implements IOfficeServiceList.GetSocialWelfareReductionServices
            Dim result As IList = New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    Dim id As Business.ControlMaster.TO.IdentificationNo = service.GetIdentificationNo
                    Dim st As String = service.GetStartMonth
                    Dim et As String = service.GetEndMonth
                    '間の日付のみリストに追加
                    If id.GetStyleNo.Equals(styleNo) AndAlso st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 AndAlso service.IsSocialWelfareReduction Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' 指定ヶ月に有効な給付管理様式番号(４３)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAvailableBenefitStyleInfo(ByVal yyyymm As String) As IList Implements IOfficeServiceList.GetAvailableBenefitStyleInfo
            ' Stops at the first entry, in key then list order, whose code is one of the six
            ' listed, that is active in yyyymm and has an IdentificationNo. It returns a two-item
            ' list: a newly built IdentificationNo first, then the entry's own IdentificationNo.
            ' An empty list comes back when nothing matches.
            For Each list As IList In Me.officeServices.GetValueList
                For Each elem As OfficeService In list
                    Dim kind As String = elem.GetServiceKindCode
                    If kind.Equals("43") OrElse kind.Equals("46") OrElse kind.Equals("73") _
                            OrElse kind.Equals("75") OrElse kind.Equals("77") OrElse kind.Equals("AF") Then
                        Dim st As String = elem.GetStartMonth
                        Dim et As String = elem.GetEndMonth
                        Dim id As Business.ControlMaster.TO.IdentificationNo = elem.GetIdentificationNo
                        '間の日付のみリストに追加
                        If st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 AndAlso Not (id Is Nothing) Then
                            Dim result As New ArrayList
                            Dim style As Business.ControlMaster.TO.IdentificationNo = New Business.ControlMaster.TO.IdentificationNo
                            ' CInt needs a numeric yyyymm and throws an InvalidCastException
                            ' otherwise. Example: "200403" gets "8221", while "200404" and later
                            ' get "8222".
                            If CInt(yyyymm) < 200404 Then
                                style.SetNo("8221")
                            Else
                                style.SetNo("8222")
                            End If
                            ' The built style takes its start and end from the entry's
                            ' IdentificationNo, not from the office service's own months.
                            style.SetEndMonth(id.GetEndMonth)
                            style.SetStartMonth(id.GetStartMonth)
                            style.SetStyleName("給付管理票")
                            style.SetStyleNo("13")
                            result.Add(style)
                            result.Add(id)
                            Return result
                        End If
                    End If
                Next
            Next
            Return New ArrayList
        End Function

        ''' <summary>
        ''' 指定ヶ月に有効な請求書用様式番号(２８)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm"></param>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Function GetAvailableInvoicesSevenStyleInfo(ByVal yyyymm As String) As IList Implements IOfficeServiceList.GetAvailableInvoicesSevenStyleInfo
            ' Only codes "43" and "46" produce a result. The first active one with an
            ' IdentificationNo, in key then list order, wins, so if both are active the one whose
            ' key sorts first is returned. The result is the built style followed by the entry's
            ' IdentificationNo, or an empty list.
            For Each list As IList In Me.officeServices.GetValueList
                For Each elem As OfficeService In list
                    Dim kind As String = elem.GetServiceKindCode
                    If kind.Equals("43") Then
                        Dim st As String = elem.GetStartMonth
                        Dim et As String = elem.GetEndMonth
                        Dim id As Business.ControlMaster.TO.IdentificationNo = elem.GetIdentificationNo
                        '間の日付のみリストに追加
                        If st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 AndAlso Not (id Is Nothing) Then
                            Dim result As New ArrayList
                            Dim style As Business.ControlMaster.TO.IdentificationNo = New Business.ControlMaster.TO.IdentificationNo
                            ' Three month bands. Example: "200603" gives "8121", "200805" gives
                            ' "8122" and "200904" gives "8124".
                            If CInt(yyyymm) < 200604 Then
                                style.SetNo("8121")
                            ElseIf CInt(yyyymm) < 200904 Then
                                style.SetNo("8122")
                            Else
                                style.SetNo("8124")
                            End If
                            style.SetEndMonth(id.GetEndMonth)
                            style.SetStartMonth(id.GetStartMonth)
                            style.SetStyleName("様式第七")
                            style.SetStyleNo("12")
                            result.Add(style)
                            result.Add(id)
                            Return result
                        End If
                    ElseIf kind.Equals("46") Then
                        Dim st As String = elem.GetStartMonth
                        Dim et As String = elem.GetEndMonth
                        Dim id As Business.ControlMaster.TO.IdentificationNo = elem.GetIdentificationNo
                        '間の日付のみリストに追加
                        If st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 AndAlso Not (id Is Nothing) Then
                            Dim result As New ArrayList
                            Dim style As Business.ControlMaster.TO.IdentificationNo = New Business.ControlMaster.TO.IdentificationNo
                            ' Two bands: months before "200904" give "8123", and that month onward
                            ' gives "8125".
                            If CInt(yyyymm) < 200904 Then
                                style.SetNo("8123")
                            Else
                                style.SetNo("8125")
                            End If
                            style.SetEndMonth(id.GetEndMonth)
                            style.SetStartMonth(id.GetStartMonth)
                            style.SetStyleName("様式第七の二")
                            style.SetStyleNo("24")
                            result.Add(style)
                            result.Add(id)
                            Return result
                        End If
                    End If
                Next
            Next
            Return New ArrayList
        End Function

        ''' <summary>
        ''' 指定ヶ月に有効な請求書用様式番号(２０以外の様式)の様式情報を返す
        ''' </summary>
        ''' <param name="yyyymm">対象年月</param>
        ''' <returns></returns>
        ''' <remarks>指定月において最後の開始年月を持つ提供実績記録票サービスの請求書の様式情報を返す</remarks>
        Public Function GetAvailableInvoiceStyleInfo(ByVal yyyymm As String) As IList Implements IOfficeServiceList.GetAvailableInvoiceStyleInfo
            ' Maps a style number to whatever IdentificationNoMaster returns for that style number
            ' and yyyymm. The first active entry for each style number fills it, and since the
            ' value depends only on those two inputs, which entry does so makes no difference.
            Dim lastStyles As New SortedList
            Dim master As Business.ControlMaster.IdentificationNoMaster = Business.ControlMaster.IdentificationNoMaster.GetInstance

            For Each list As IList In Me.officeServices.GetValueList
                For Each elem As OfficeService In list
                    Dim kind As String = elem.GetServiceKindCode
                    ' Exit For leaves only the inner loop, so it skips the rest of this group's
                    ' entries, which were filed under the same key.
                    If kind.Equals("43") OrElse kind.Equals("46") Then
                        'これらの場合は請求書用と明示的に分かるため除外
                        Exit For
                    End If
                    If kind.Equals("AF") Then
                        'この場合は請求書を出さないため除外
                        Exit For
                    End If

                    Dim st As String = elem.GetStartMonth
                    Dim et As String = elem.GetEndMonth
                    ' Entries without an IdentificationNo are skipped, as are entries not active
                    ' in yyyymm.
                    If st.CompareTo(yyyymm) <= 0 AndAlso et.CompareTo(yyyymm) >= 0 AndAlso Not (elem.GetIdentificationNo Is Nothing) Then
                        Dim style As String
                        style = elem.GetIdentificationNo.GetStyleNo
                        If Not lastStyles.ContainsKey(style) Then
                            ' The master's answer is stored as returned, Nothing included, and
                            ' later added to the result as it is.
                            lastStyles.Add(style, master.GetIdentificationNoFromStyleNo(elem.GetIdentificationNo.GetStyleNo, yyyymm))
                        End If
                    End If
                Next
            Next
            ' Output follows this fixed sequence, not SortedList order. A style number outside the
            ' sequence is collected but never returned, and an empty list comes back when no entry
            ' qualifies. Example: collected styles "02", "14" and "01" come out as 01, 02, 14.
            Dim result As New ArrayList
            Dim i As Business.ControlMaster.TO.IdentificationNo
            If lastStyles.ContainsKey("01") Then
                i = CType(lastStyles.Item("01"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("02") Then
                i = CType(lastStyles.Item("02"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("26") Then
                i = CType(lastStyles.Item("26"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("03") Then
                i = CType(lastStyles.Item("03"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("14") Then
                i = CType(lastStyles.Item("14"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("27") Then
                i = CType(lastStyles.Item("27"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("04") Then
                i = CType(lastStyles.Item("04"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("15") Then
                i = CType(lastStyles.Item("15"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("05") Then
                i = CType(lastStyles.Item("05"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("16") Then
                i = CType(lastStyles.Item("16"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("29") Then
                i = CType(lastStyles.Item("29"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("30") Then
                i = CType(lastStyles.Item("30"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("06") Then
                i = CType(lastStyles.Item("06"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("17") Then
                i = CType(lastStyles.Item("17"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("07") Then
                i = CType(lastStyles.Item("07"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("18") Then
                i = CType(lastStyles.Item("18"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("19") Then
                i = CType(lastStyles.Item("19"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("20") Then
                i = CType(lastStyles.Item("20"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("21") Then
                i = CType(lastStyles.Item("21"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("22") Then
                i = CType(lastStyles.Item("22"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("23") Then
                i = CType(lastStyles.Item("23"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("25") Then
                i = CType(lastStyles.Item("25"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("12") Then
                i = CType(lastStyles.Item("12"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("24") Then
                i = CType(lastStyles.Item("24"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("28") Then
                i = CType(lastStyles.Item("28"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("08") Then
                i = CType(lastStyles.Item("08"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("09") Then
                i = CType(lastStyles.Item("09"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("31") Then
                i = CType(lastStyles.Item("31"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("10") Then
                i = CType(lastStyles.Item("10"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("11") Then
                i = CType(lastStyles.Item("11"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("13") Then
                i = CType(lastStyles.Item("13"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            If lastStyles.ContainsKey("99") Then
                i = CType(lastStyles.Item("99"), Business.ControlMaster.TO.IdentificationNo)
                result.Add(i)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Style number only, with no period filter, so expired entries are included. Every entry
        ''' needs an IdentificationNo.
        ''' </summary>
        Public Function GetOfficeEnterpriseServices(ByVal styleNo As String) As IList Implements IOfficeServiceList.GetOfficeEnterpriseServices
            Dim result As IList = New ArrayList
            Dim result2 As New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    Dim id As Business.ControlMaster.TO.IdentificationNo = service.GetIdentificationNo
                    Dim st As String = service.GetStartMonth
                    Dim et As String = service.GetEndMonth
                    If id.GetStyleNo.Equals(styleNo) Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Matches with the VB Like operator, so styleNo is a pattern: for example, "0?" matches
        ''' any two-character style number starting with 0, such as "01". Only GROUP_HOME entries
        ''' active in serviceYmm qualify, and the style number is read only after the type matches.
        ''' </summary>
        Public Function GetOfficeStyleTwoServices(ByVal styleNo As String, ByVal serviceYmm As String) As IList Implements IOfficeServiceList.GetOfficeStyleTwoServices
            Dim result As IList = New ArrayList
            Dim result2 As New ArrayList
            Dim item As IList
            Dim service As OfficeService

            For Each item In officeServices.GetValueList()
                For Each service In item
                    Dim Kind As Master.TO.ServiceKind = service.GetServiceKind
                    Dim id As Business.ControlMaster.TO.IdentificationNo = service.GetIdentificationNo
                    '指定年月が開始年月・終了年月の範囲に入っている場合はリストに追加
                    If Kind.GetServiceType.Equals(Business.Master.TO.ServiceType.GROUP_HOME) AndAlso id.GetStyleNo Like styleNo _
                        AndAlso serviceYmm.CompareTo(service.GetStartMonth) >= 0 AndAlso serviceYmm.CompareTo(service.GetEndMonth) <= 0 Then
                        result.Add(service)
                    End If
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' Like the one-argument overload, plus an inclusive month test: an entry matches only if
        ''' its period contains serviceYmm.
        ''' </summary>
        Public Function HasOfficeService(ByVal serviceKindCode As String, ByVal serviceYmm As String) As Boolean Implements IOfficeServiceList.HasOfficeService
            For Each item As OfficeService In Me.GetOfficeServices
                If item.GetServiceKindCode.Equals(serviceKindCode) AndAlso item.GetStartMonth.CompareTo(serviceYmm) <= 0 AndAlso item.GetEndMonth.CompareTo(serviceYmm) >= 0 Then
                    Return True
                End If
            Next
            Return False
        End Function
    End Class
End Namespace
