' Holds an office's services grouped by service kind code plus service type, each group a history
' list running from the newest start month to the oldest. Adding a service slots it into its
' group's timeline, moving end months so neighbouring periods meet, and removing one passes its
' end month on to the next older entry. Every query walks the groups in ascending key order and
' each history newest first, filtering by month, style number, service type or the social welfare
' reduction flag. Two further queries assemble the style lists available in a given month, one of
' them in a fixed style-number order.
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster
Imports Solratra.Zalvaria.Jigyosyo.Business.ControlMaster.TO

Namespace Solratra.Zalvaria.Jigyosyo.Business.Ledger.MOffice.TO

	''' <summary>
	''' Months are compared with String.CompareTo throughout, so start, end and yyyymm values must
	''' all be six-digit yyyymm text for text order to follow the calendar.
	''' </summary>
	Friend Class OfficeServiceList
		Implements IOfficeServiceList

		''' <summary>
		''' The key is the kind code followed by the service type's integer value; each value is an
		''' ArrayList whose entries have distinct start months in descending order, and the
		''' SortedList's ascending key order fixes the output order of every query below.
		''' </summary>
		Private officeServices As New SortedList

		Public Sub AddOfficeService(ByVal officeService As OfficeService, ByVal serviceKinds As IList) Implements IOfficeServiceList.AddOfficeService

			Dim key As String
			Dim serviceKindCode As String = officeService.GetServiceKindCode
			' For a kind code "43" and a type whose integer value is 2, the key is "432", so the
			' same code under two service types forms two separate groups.
			key = serviceKindCode & CInt(officeService.GetServiceKind.GetServiceType)

			' SortedList's indexer returns Nothing for a missing key rather than throwing, which
			' is what lets the branch below start a new group.
			Dim services As IList = officeServices.Item(key)

			If (services Is Nothing) Then
				services = New ArrayList
				services.Add(officeService)
				officeServices.Add(key, services)
			Else
				' A group is created with one entry and Remove drops the key when only one is
				' left, so an existing group here has at least one entry.
				If (services.Count >= 1) Then
					' Only the count of serviceKinds is read: with more than one kind, an older
					' service inserted below a later one keeps its own end month instead of being
					' cut short.
					If (serviceKinds.Count > 1) Then
						DivideOfficeServiceForHistory(services, officeService)
					Else
						DivideOfficeService(services, officeService)
					End If
				End If

			End If

		End Sub

		Public Sub RemoveOfficeService(ByVal officeService As OfficeService) Implements IOfficeServiceList.RemoveOfficeService

			Dim key As String
			Dim serviceKindCode As String = officeService.GetServiceKindCode
			key = serviceKindCode & CInt(officeService.GetServiceKind.GetServiceType)

			' The key must already exist: for a service never added, services is Nothing and the
			' Count call below throws.
			Dim services As IList = officeServices.Item(key)

			' With a single entry the whole group is dropped, whether or not that entry equals the
			' argument.
			If (services.Count = 1) Then
				officeServices.Remove(key)
			ElseIf (services.Count > 1) Then
				' The index is taken before removal so the takeover below can find the older
				' neighbour; if the service is absent, index is -1, Remove does nothing and no end
				' month changes.
				Dim index As Integer = services.IndexOf(officeService)
				services.Remove(officeService)
				' The next older entry, now at the removed entry's position, takes over the
				' removed entry's end month.
				If (index >= 0 AndAlso index < services.Count) Then
					Dim service As OfficeService = services(index)
					service.SetEndMonth(officeService.GetEndMonth)
				End If
			End If

		End Sub

		''' <summary>
		''' Flattens every group into one new list, groups in key order and each from newest to
		''' oldest start; the list is new, though the entries in it are the stored ones.
		''' </summary>
		Public Function GetOfficeServices() As System.Collections.IList Implements IOfficeServiceList.GetOfficeServices
			Dim all As IList = New ArrayList
			Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
			Dim services As IList
			While (values.MoveNext)
				services = values.Current
				Dim iter As IEnumerator = services.GetEnumerator
				While (iter.MoveNext)
					Dim service As OfficeService = iter.Current
					all.Add(service)
				End While
			End While
			Return all
		End Function

		Public Function GetOfficeServices(ByVal yyyymm As String) As IList Implements IOfficeServiceList.GetOfficeServices
			Dim all As IList = New ArrayList
			Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
			Dim services As IList
			While (values.MoveNext)
				services = values.Current
				Dim iter As IEnumerator = services.GetEnumerator
				While (iter.MoveNext)
					Dim service As OfficeService = iter.Current
					Dim startMonth As String = service.GetStartMonth
					Dim endMonth As String = service.GetEndMonth
					' Both bounds are inclusive: a service spanning "201904" to "202003" is
					' returned for "201904" and "202003" but not for "202004".
					If (startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0) Then
						all.Add(service)
					End If
				End While
			End While
			Return all
		End Function

		Public Function GetOfficeServices(ByVal yyyymm As String, ByVal styleNo As String) As IList Implements IOfficeServiceList.GetOfficeServices
			Dim all As IList = New ArrayList
			Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
			Dim services As IList
			While (values.MoveNext)
				services = values.Current
				Dim iter As IEnumerator = services.GetEnumerator
				While (iter.MoveNext)
					Dim service As OfficeService = iter.Current
                    ' Every entry needs an identification number here, or reading its style number
                    ' throws; the style check runs before the month check.
                    Dim Identification As IdentificationNo = service.GetIdentificationNo
                    Dim startMonth As String = service.GetStartMonth
                    Dim endMonth As String = service.GetEndMonth
                    If (Identification.GetStyleNo.Equals(styleNo)) Then
                        If (startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0) Then
                            all.Add(service)
                        End If
                    End If
				End While
			End While
			Return all
		End Function

        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
            ' Filters by month first, then returns the first entry with the kind code in key
            ' order, so when two service types share a code, the group with the smaller key wins.
            Dim services As IList = GetOfficeServices(yyyymm)
            If (services Is Nothing) Then
                Return Nothing
            End If

            Dim iter As IEnumerator = services.GetEnumerator
            While (iter.MoveNext)
                Dim service As OfficeService = iter.Current
                If (service.GetServiceKindCode().Equals(serviceKindCode)) Then
                    Return service
                End If
            End While

            Return Nothing
        End Function

		Public Function GetOfficeService(ByVal serviceType As ServiceType, ByVal serviceKindCode As String, ByVal yyyymm As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
			Dim services As IList = GetOfficeServices(yyyymm)
			If (services Is Nothing) Then
				Return Nothing
			End If

			Dim iter As IEnumerator = services.GetEnumerator
			While (iter.MoveNext)
				Dim service As OfficeService = iter.Current
				' Same search as the two-argument overload, but the service type must also match,
				' so a code shared across types resolves to the requested one.
				If ((service.GetServiceKind.GetServiceType = serviceType) AndAlso service.GetServiceKindCode().Equals(serviceKindCode)) Then
					Return service
				End If
			End While

			Return Nothing
		End Function


        Public Function GetOfficeService(ByVal serviceKindCode As String, ByVal yyyymm As String, ByVal styleNo As String) As OfficeService Implements IOfficeServiceList.GetOfficeService
            Dim services As IList = GetOfficeServices(yyyymm)
            If (services Is Nothing) Then
                Return Nothing
            End If

            Dim iter As IEnumerator = services.GetEnumerator
            While (iter.MoveNext)
                Dim service As OfficeService = iter.Current
                ' Both the kind code and the identification's style number must match; an entry
                ' lacking an identification makes this line throw.
                If (service.GetServiceKindCode().Equals(serviceKindCode) AndAlso service.GetIdentificationNo.GetStyleNo.Equals(styleNo)) Then
                    Return service
                End If
            End While

            Return Nothing
        End Function

		Public Function HasOfficeService(ByVal serviceKindCode As String) As Boolean Implements IOfficeServiceList.HasOfficeService
			' Month ranges are ignored: any entry in any history with the code counts, whatever
			' period it covers.
			Dim services As IList = Me.GetOfficeServices
			Dim iter As IEnumerator = services.GetEnumerator
			While (iter.MoveNext)
				Dim service As OfficeService = iter.Current
				If (service.GetServiceKindCode().Equals(serviceKindCode)) Then
					Return True
				End If
			End While
			Return False
		End Function

		''' <summary>
		''' Returns every entry flagged IsSocialWelfareReduction across all months and style
		''' numbers.
		''' </summary>
		Public Function GetSocialWelfareReductionServices() As System.Collections.IList Implements IOfficeServiceList.GetSocialWelfareReductionServices
			Dim all As IList = New ArrayList
			Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
			Dim services As IList
			While (values.MoveNext)
				services = values.Current
				Dim iter As IEnumerator = services.GetEnumerator
				While (iter.MoveNext)
					Dim service As OfficeService = iter.Current
					If (service.IsSocialWelfareReduction) Then
						all.Add(service)
					End If
				End While
			End While
			Return all
		End Function

        ''' <summary>
        ''' Applies style number, then month range, then the reduction flag; all three must hold for
        ''' an entry to be returned.
        ''' </summary>
        Public Function GetSocialWelfareReductionServices(ByVal yyyymm As String, ByVal styleNo As String) As System.Collections.IList Implements IOfficeServiceList.GetSocialWelfareReductionServices
            Dim all As IList = New ArrayList
            Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
            Dim services As IList
            While (values.MoveNext)
                services = values.Current
                Dim iter As IEnumerator = services.GetEnumerator
                While (iter.MoveNext)
                    Dim service As OfficeService = iter.Current
                    Dim Identification As IdentificationNo = service.GetIdentificationNo
                    Dim startMonth As String = service.GetStartMonth
                    Dim endMonth As String = service.GetEndMonth
                    If (Identification.GetStyleNo.Equals(styleNo)) Then
                        If (startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0) Then
                            If (service.IsSocialWelfareReduction) Then
                                all.Add(service)
                            End If
                        End If
                    End If
                End While
            End While
            Return all
        End Function


        '入力可能な給付管理票のリスト
        Public Function GetAvailableBenefitStyleInfo(ByVal yyyymm As String) As System.Collections.IList Implements IOfficeServiceList.GetAvailableBenefitStyleInfo

            ' Returns as soon as the first qualifying service is found in walk order, so only one
            ' service's identification ever appears in the result.
            Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
            Dim services As IList
            While (values.MoveNext)
                services = values.Current
                Dim iter As IEnumerator = services.GetEnumerator
                While (iter.MoveNext)
                    Dim service As OfficeService = iter.Current
                    Dim serviceKindCode As String = service.GetServiceKindCode()
                    ' Only these six kind codes qualify; services of any other code are passed
                    ' over.
                    If (serviceKindCode.Equals("43") OrElse serviceKindCode.Equals("46") OrElse serviceKindCode.Equals("73") OrElse serviceKindCode.Equals("75") OrElse serviceKindCode.Equals("77") OrElse serviceKindCode.Equals("AF")) Then
                        Dim startMonth As String = service.GetStartMonth
                        Dim endMonth As String = service.GetEndMonth
                        Dim identification As IdentificationNo = service.GetIdentificationNo
                        If (startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0) Then
                            ' A qualifying service without an identification number is skipped and
                            ' the scan continues with the next entry.
                            If (Not identification Is Nothing) Then
                                Dim availableStyles As IList = New ArrayList
                                Dim style As IdentificationNo = New IdentificationNo()
                                ' The month is parsed as an integer here: "200403" gives 200403,
                                ' below 200404, so number "8221" is used; "200404" and later give
                                ' "8222".
                                If (CInt(yyyymm) < 200404) Then
                                    style.SetNo("8221")
                                Else
                                    style.SetNo("8222")
                                End If
                                ' The built style copies its start and end months from the
                                ' service's identification, not from the service itself.
                                style.SetEndMonth(identification.GetEndMonth)
                                style.SetStartMonth(identification.GetStartMonth)
                                style.SetStyleName("給付管理票")
                                style.SetStyleNo("13")
                                availableStyles.Add(style)
                                ' Result order is fixed: the built style-number "13" entry first,
                                ' then the service's own identification.
                                availableStyles.Add(identification)
                                Return availableStyles
                            End If
                        End If
                    End If
                End While
            End While

            ' An empty list, never Nothing, when no service qualifies for the month.
            Return New ArrayList
        End Function


        '入力可能な請求管理票のリスト
        Public Function GetAvailableInvoiceStyleInfo(ByVal yyyymm As String) As System.Collections.IList Implements IOfficeServiceList.GetAvailableInvoiceStyleInfo

            ' Keyed by style number, so each style appears once and the master lookup runs only
            ' for the first service found with that style.
            Dim stylesFound As SortedList = New SortedList
            Dim VALID_STYLES As IdentificationNoMaster = IdentificationNoMaster.GetInstance
            Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
            Dim services As IList
            While (values.MoveNext)
                services = values.Current
                Dim iter As IEnumerator = services.GetEnumerator
                While (iter.MoveNext)
                    Dim service As OfficeService = iter.Current
                    Dim serviceKindCode As String = service.GetServiceKindCode()
                    ' Exit While leaves only this inner loop, so the rest of the current group is
                    ' skipped and the scan moves on to the next group.
                    If (serviceKindCode.Equals("43")) Then
                        Exit While
                    End If
                    If (serviceKindCode.Equals("46") OrElse serviceKindCode.Equals("AF")) Then
                        Exit While
                    End If
                    Dim startMonth As String = service.GetStartMonth
                    Dim endMonth As String = service.GetEndMonth
                    If (startMonth.CompareTo(yyyymm) <= 0 AndAlso endMonth.CompareTo(yyyymm) >= 0) Then
                        If (Not service.GetIdentificationNo Is Nothing) Then
                            Dim styleNo As String = service.GetIdentificationNo.GetStyleNo
                            If (Not stylesFound.ContainsKey(styleNo)) Then
                                ' Stores the master's IdentificationNo for this style number and
                                ' month, not the service's own identification.
                                stylesFound.Add(styleNo, VALID_STYLES.GetIdentificationNoFromStyleNo(service.GetIdentificationNo.GetStyleNo, yyyymm))
                            End If
                        End If
                    End If
                End While
            End While

            '請求管理票に順番をつけてリストにして返す
            Dim styles As ArrayList = New ArrayList
            Dim style As IdentificationNo

            ' Found styles are emitted in this fixed sequence, not the SortedList's key order:
            ' found "01", "03" and "26" come out as 01, 26, 03. Any style number found that is not
            ' among the 29 listed here is dropped from the result.
            If (stylesFound.ContainsKey("01")) Then
                style = CType(stylesFound.Item("01"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("02")) Then
                style = CType(stylesFound.Item("02"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("26")) Then
                style = CType(stylesFound.Item("26"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("03")) Then
                style = CType(stylesFound.Item("03"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("14")) Then
                style = CType(stylesFound.Item("14"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("27")) Then
                style = CType(stylesFound.Item("27"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("04")) Then
                style = CType(stylesFound.Item("04"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("15")) Then
                style = CType(stylesFound.Item("15"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("05")) Then
                style = CType(stylesFound.Item("05"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("16")) Then
                style = CType(stylesFound.Item("16"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("06")) Then
                style = CType(stylesFound.Item("06"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("17")) Then
                style = CType(stylesFound.Item("17"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("07")) Then
                style = CType(stylesFound.Item("07"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("18")) Then
                style = CType(stylesFound.Item("18"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("19")) Then
                style = CType(stylesFound.Item("19"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("20")) Then
                style = CType(stylesFound.Item("20"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("21")) Then
                style = CType(stylesFound.Item("21"), IdentificationNo)
                styles.Add(style) '追加
            End If
            If (stylesFound.ContainsKey("22")) Then
                style = CType(stylesFound.Item("22"), IdentificationNo)
                styles.Add(style) '追加
            End If
            If (stylesFound.ContainsKey("23")) Then
                style = CType(stylesFound.Item("23"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("25")) Then
                style = CType(stylesFound.Item("25"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("12")) Then
                style = CType(stylesFound.Item("12"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("24")) Then
                style = CType(stylesFound.Item("24"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("28")) Then
                style = CType(stylesFound.Item("28"), IdentificationNo)
                styles.Add(style)
            End If

            If (stylesFound.ContainsKey("08")) Then
                style = CType(stylesFound.Item("08"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("09")) Then
                style = CType(stylesFound.Item("09"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("10")) Then
                style = CType(stylesFound.Item("10"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("11")) Then
                style = CType(stylesFound.Item("11"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("13")) Then
                style = CType(stylesFound.Item("13"), IdentificationNo)
                styles.Add(style)
            End If
            If (stylesFound.ContainsKey("99")) Then
                style = CType(stylesFound.Item("99"), IdentificationNo)
                styles.Add(style)
            End If

            Return styles
        End Function


        ''' <summary>
        ''' Inserts a new service into a history ordered newest start first, for a single service
        ''' kind, adjusting end months so the new period meets its neighbours.
        ''' </summary>
        Private Sub DivideOfficeService(ByVal services As IList, ByVal officeService As OfficeService)
			Dim i As Integer
			Dim service As OfficeService
			' Scanning from the oldest end, the first entry starting later than the new service is
			' its newer neighbour, and the new service goes just after it.
			For i = services.Count - 1 To 0 Step -1
				service = services(i)
				If (service.GetStartMonth.CompareTo(officeService.GetStartMonth) > 0) Then
					' The new service ends at GetPreMonth of its newer neighbour's start; the
					' older neighbour's end month is left unchanged.
					officeService.SetEndMonth(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.GetPreMonth(service.GetStartMonth))
					services.Insert(i + 1, officeService)
					Return
				End If
			Next

			' Reached only when no entry starts later, so the new service is the newest or ties
			' with an existing start.
			For i = 0 To services.Count - 1

				service = services(i)
				' An equal start replaces the existing entry outright, and the new service
				' inherits its end month.
				If (service.GetStartMonth.CompareTo(officeService.GetStartMonth) = 0) Then
					officeService.SetEndMonth(service.GetEndMonth)
					services.RemoveAt(i)
					services.Insert(i, officeService)
					Return
				ElseIf (service.GetStartMonth.CompareTo(officeService.GetStartMonth) < 0) AndAlso (service.GetEndMonth.CompareTo(officeService.GetStartMonth) > 0) Then
					' An older entry running past the new start is split: with A from "201804" to
					' "202512" and new C from "202004", C takes "202512" as its end, A ends at
					' GetPreMonth("202004"), and C goes before A.
					officeService.SetEndMonth(service.GetEndMonth)
					service.SetEndMonth(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.GetPreMonth(officeService.GetStartMonth))
					services.Insert(i, officeService)
					Return
				End If

			Next

			' No entry overlaps or ties, so the new service, newer than all, goes to the front
			' with its own end month kept.
			services.Insert(0, officeService)

		End Sub

		''' <summary>
		''' 履歴を持つ複数事業種別がある場合に使用
		''' </summary>
		''' <param name="services"></param>
		''' <param name="officeService"></param>
		''' <remarks></remarks>
		Private Sub DivideOfficeServiceForHistory(ByVal services As IList, ByVal officeService As OfficeService)
			Dim i As Integer
			Dim service As OfficeService
			For i = services.Count - 1 To 0 Step -1
				service = services(i)
				If (service.GetStartMonth.CompareTo(officeService.GetStartMonth) > 0) Then
					' Unlike DivideOfficeService, the inserted service keeps its own end month
					' here, so its period may reach past its newer neighbour's start.
					services.Insert(i + 1, officeService)
					Return
				End If
			Next

			For i = 0 To services.Count - 1

				service = services(i)
				' The tie and split cases below behave exactly as in DivideOfficeService.
				If (service.GetStartMonth.CompareTo(officeService.GetStartMonth) = 0) Then
					officeService.SetEndMonth(service.GetEndMonth)
					services.RemoveAt(i)
					services.Insert(i, officeService)
					Return
				ElseIf (service.GetStartMonth.CompareTo(officeService.GetStartMonth) < 0) AndAlso (service.GetEndMonth.CompareTo(officeService.GetStartMonth) > 0) Then
					officeService.SetEndMonth(service.GetEndMonth)
					service.SetEndMonth(Solratra.Zalvaria.Jigyosyo.Util.DateUtil.GetPreMonth(officeService.GetStartMonth))
					services.Insert(i, officeService)
					Return
				End If

			Next

			services.Insert(0, officeService)

		End Sub


        '管理台帳での変株用
        Public Function GetOfficeEnterpriseServices(ByVal styleNo As String) As System.Collections.IList Implements IOfficeServiceList.GetOfficeEnterpriseServices
            ' Returns every entry whose identification's style number matches, across all months;
            ' each entry must have an identification or the style check throws.
            Dim all1 As IList = New ArrayList
            Dim all2 As IList = New ArrayList
            Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
            Dim services As IList
            While (values.MoveNext)
                services = values.Current
                Dim iter As IEnumerator = services.GetEnumerator
                While (iter.MoveNext)
                    Dim service As OfficeService = iter.Current
                    Dim Identification As IdentificationNo = service.GetIdentificationNo
                    Dim startMonth As String = service.GetStartMonth
                    Dim endMonth As String = service.GetEndMonth
                    If (Identification.GetStyleNo.Equals(styleNo)) Then
                        all1.Add(service)
                    End If
                End While
            End While
            Return all1
        End Function

        '管理台帳での変株用
        Public Function GetOfficeStyleTwoServices(ByVal styleNo As String) As System.Collections.IList Implements IOfficeServiceList.GetOfficeStyleTwoServices
            Dim all1 As IList = New ArrayList
            Dim all2 As IList = New ArrayList
            Dim values As IEnumerator = officeServices.GetValueList.GetEnumerator
            Dim services As IList
            While (values.MoveNext)
                services = values.Current
                Dim iter As IEnumerator = services.GetEnumerator
                While (iter.MoveNext)
                    Dim service As OfficeService = iter.Current
                    Dim kind As ServiceKind = service.GetServiceKind
                    Dim Identification As IdentificationNo = service.GetIdentificationNo
                    Dim kindType As ServiceType = kind.GetServiceType
                    ' Keeps only entries of ServiceType.Office whose style number matches, across
                    ' all months, in key order.
                    If kindType.Equals(ServiceType.Office) AndAlso Identification.GetStyleNo.Equals(styleNo) Then
                        all1.Add(service)
                    End If
                End While
            End While
            Return all1
        End Function

	End Class

End Namespace
