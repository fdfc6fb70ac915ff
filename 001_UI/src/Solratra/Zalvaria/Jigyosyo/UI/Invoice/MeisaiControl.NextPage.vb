#Region "名称空間インポート"

Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice
Imports Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO
Imports Solratra.Zalvaria.Jigyosyo.Business.Master
Imports Solratra.Zalvaria.Jigyosyo.Business.Master.TO
Imports Solratra.Zalvaria.Jigyosyo.UI
Imports Solratra.Zalvaria.Jigyosyo.Util
Imports Solratra.Zalvaria.Jigyosyo.Util.Resource

#End Region

Namespace Solratra.Zalvaria.Jigyosyo.UI.Invoice
	Partial Public Class MeisaiControl
		Inherits System.Windows.Forms.UserControl
		Implements IInvoiceDataOperation

#Region "請求画面固有処理"

        ''' <summary>
        '''  登録確認ボタンクリック時の処理
        ''' </summary>
        ''' <remarks></remarks>
        Private Sub ctrl_ScreenSwitchControl_ClickNext() Handles ctrl_ScreenSwitchControl.ClickNext

            ''参照モードではないのに、サービスコードコントロールが使用可能でない場合、ユーザにメッセージ表示
            If currentMode <> PageMode.Reference And imsk_ServiceCode.Enabled = False Then
                ' In edit mode a disabled service-code field blocks moving on. Reference mode
                ' skips every check and recalculation below and goes straight to the next page.
                MessageBoxViewer.ShowDialog("N129")
                ' Leaving here skips the Try block entirely, so there is no navigation and flgNext
                ' keeps whatever value it had before the click.
                Exit Sub
            End If

            ' Fetched once in edit mode. Both the accumulation loop and the sort-key loop walk
            ' this list by index, and its Count also sets the width of the row number inside each
            ' sort key.
            Dim detailInfoList As System.Collections.IList
            ' Data model of the detail grid; the surcharge loop writes rows through it by grid row
            ' index, not by list position in the sorted list.
            Dim model As FarPoint.Win.Spread.Model.ISheetDataModel
            Dim i As Integer
            ' Per kind code: the running sum of units from rows under supply-limit control that
            ' GetKaSanService accepts. This sum is the base for every percentage surcharge on that
            ' kind.
            Dim serviceKindUnitageTotal As System.Collections.Hashtable
            ' Maps composed string keys to DetailInfo rows; its ascending key order is the order
            ' in which surcharge rows are confirmed and cap-checked.
            Dim serviceKindUnitageListSorted As System.Collections.SortedList
            Dim k As Integer
            ' Per kind code: units of rows whose special-area flag is "2", raised again when a
            ' special-area surcharge is confirmed below.
            Dim detailSpecialAreaServiceUnitageTotal As System.Collections.Hashtable
            ' Per kind code: units of rows whose office flag is "2", raised again when an office
            ' surcharge is confirmed below.
            Dim detailOfficeServiceUnitageTotal As System.Collections.Hashtable
            ' Per kind code: seeded with the first row's units when that row's area flag is "2",
            ' otherwise with 0.
            Dim detailAreaServiceUnitageTotal As System.Collections.Hashtable
            ' The row currently taken from the sorted list in the confirmation and cap loop.
            Dim wDetailInfo As DetailInfo

            ' Sums of units for kinds 17 and 67, keyed by kind code joined with item code rather
            ' than by kind alone.
            Dim welfareToolUnitageTotal As System.Collections.Hashtable

            ' An early Exit Sub or any exception inside this block prevents both the
            ' NotifyNextPage call and the setting of flgNext.
            Try
                '参照モードではない場合
                If currentMode <> PageMode.Reference Then
                    ' Rows are read from styleInvoice here, and each confirmed change is written
                    ' back through UpdateDetailInfo.
                    detailInfoList = styleInvoice.GetDetailInfoList
                    ' Columns 1 and 3 receive unit values and column 12 receives the DetailInfo
                    ' object itself.
                    model = Me.spr_MeisaiList_Sheet1.Models.Data
                    '-----------------------------------------------------------------------
                    serviceKindUnitageListSorted = New System.Collections.SortedList
                    ' These four tables are keyed by kind code; the welfare-tool table is keyed by
                    ' kind code plus item code.
                    serviceKindUnitageTotal = New System.Collections.Hashtable
                    ' All tables are created anew on each click, so no totals carry over from an
                    ' earlier attempt that was declined or failed.
                    detailSpecialAreaServiceUnitageTotal = New System.Collections.Hashtable
                    detailOfficeServiceUnitageTotal = New System.Collections.Hashtable
                    detailAreaServiceUnitageTotal = New System.Collections.Hashtable
                    welfareToolUnitageTotal = New System.Collections.Hashtable

                    '介護保険支給限度単位数確認
                    styleInvoice.CheckDetailList()

                    '各々かかる単位数を積算(通常単位)
                    For i = 0 To detailInfoList.Count - 1

                        ' Each list item is cast to DetailInfo; an item of another type raises
                        ' InvalidCastException, which reaches the general error dialog.
                        With CType(detailInfoList.Item(i), DetailInfo)

                            '正常な明細行でない場合は無視
                            If .IsSyoguKsn() Then
                                ' Rows skipped here add to no total.
                                Continue For
                            End If

                            '02-09-20 福祉用具の単独計算が必要
                            If .GetServiceKindCode().Equals("17") OrElse .GetServiceKindCode().Equals("67") Then
                                ' Kinds 17 and 67 are summed per kind plus item code, whatever
                                ' their limit type and surcharge flags, and never enter the four
                                ' per-kind tables.
                                If Not welfareToolUnitageTotal.Contains(.GetServiceKindCode() + .GetServiceItemCode()) Then
                                    ' The first row for a kind-plus-item key stores its own units
                                    ' as the starting sum.
                                    welfareToolUnitageTotal.Add(.GetServiceKindCode() + .GetServiceItemCode(), .GetServiceUnitage)
                                Else
                                    ' Example: two rows under the same key with 400 and 500 units
                                    ' leave 900 stored for that key.
                                    Dim wksUnitage As Long = CType(welfareToolUnitageTotal(.GetServiceKindCode() + .GetServiceItemCode()), Long)
                                    ' Hashtable.Add throws on an existing key, so the old entry is
                                    ' removed before the new sum is added.
                                    welfareToolUnitageTotal.Remove(.GetServiceKindCode() + .GetServiceItemCode())
                                    welfareToolUnitageTotal.Add(.GetServiceKindCode() + .GetServiceItemCode(), wksUnitage + .GetServiceUnitage)
                                End If
                            Else

                                ' The first row of each kind seeds all four tables, so later
                                ' lookups by kind find an entry even when that row adds 0.
                                If Not serviceKindUnitageTotal.ContainsKey(.GetServiceKindCode) Then
                                    '支給限度管理を行うサービスの場合単位数を追加
                                    If .GetCareService.GetControlConfiguration().GetSupplyLimitType.Equals("1") Then
                                        ' For kinds under supply-limit control, only rows for
                                        ' which GetKaSanService returns True for the service month
                                        ' add their units; kinds without that control stay at 0 in
                                        ' the limit total.
                                        If ServiceMaster.GetInstance.GetKaSanService(.GetServiceKindCode(), .GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm) Then
                                            ' The first row of a kind seeds the limit total with
                                            ' its own units when it is accepted.
                                            serviceKindUnitageTotal.Add(.GetServiceKindCode, .GetServiceUnitage)
                                        Else
                                            ' An unaccepted first row still creates the key with
                                            ' 0, so the ElseIf branch handles every later row of
                                            ' this kind.
                                            serviceKindUnitageTotal.Add(.GetServiceKindCode, 0L)
                                        End If
                                    Else
                                        ' The kind is not under supply-limit control, so its limit
                                        ' total is 0 and any percentage surcharge computed from it
                                        ' is 0.
                                        serviceKindUnitageTotal.Add(.GetServiceKindCode, 0L)
                                    End If

                                    '特別地域加算
                                    If .GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                                        ' Seeds the kind's special-area total with the first row's
                                        ' units; other kinds are seeded with 0 so later reads
                                        ' never miss.
                                        detailSpecialAreaServiceUnitageTotal.Add(.GetServiceKindCode, .GetServiceUnitage())
                                    Else
                                        detailSpecialAreaServiceUnitageTotal.Add(.GetServiceKindCode, 0L)
                                    End If

                                    '事業所区分
                                    If .GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") Then
                                        ' Seeds the kind's office total with the first row's units
                                        ' when the office flag is "2".
                                        detailOfficeServiceUnitageTotal.Add(.GetServiceKindCode, .GetServiceUnitage())
                                    Else
                                        detailOfficeServiceUnitageTotal.Add(.GetServiceKindCode, 0L)
                                    End If

                                    '地域区分
                                    If .GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2") Then
                                        ' Seeds the kind's area total only from the first row of
                                        ' the kind.
                                        detailAreaServiceUnitageTotal.Add(.GetServiceKindCode, .GetServiceUnitage())
                                    Else
                                        detailAreaServiceUnitageTotal.Add(.GetServiceKindCode, 0L)
                                    End If

                                ElseIf serviceKindUnitageTotal.ContainsKey(.GetServiceKindCode) Then

                                    '支給限度管理を行うサービスの場合単位数を追加
                                    If .GetCareService.GetControlConfiguration().GetSupplyLimitType.Equals("1") Then
                                        ' Later rows of the kind add to the limit total only under
                                        ' the same two conditions that decide the seed value.
                                        If ServiceMaster.GetInstance.GetKaSanService(.GetServiceKindCode(), .GetServiceItemCode(), Me.styleInvoice.GetBasicInfo.GetServiceYmm) Then

                                            ' Remove followed by Add replaces the stored value;
                                            ' each key holds a single running sum.
                                            Dim wksUnitage As Long = CType(serviceKindUnitageTotal(.GetServiceKindCode), Long)
                                            ' Example: a stored 1200 plus a row of 800 leaves 2000
                                            ' under the kind code.
                                            serviceKindUnitageTotal.Remove(.GetServiceKindCode)
                                            serviceKindUnitageTotal.Add(.GetServiceKindCode, wksUnitage + .GetServiceUnitage)
                                        End If
                                    End If

                                    '特別地域加算
                                    If .GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") Then
                                        ' Adds this row's units to the kind's special-area sum,
                                        ' which the area surcharge reads later.
                                        Dim wksUnitage As Long = CType(detailSpecialAreaServiceUnitageTotal(.GetServiceKindCode), Long)
                                        detailSpecialAreaServiceUnitageTotal.Remove(.GetServiceKindCode)
                                        detailSpecialAreaServiceUnitageTotal.Add(.GetServiceKindCode, wksUnitage + .GetServiceUnitage)
                                    End If

                                    '事業所区分
                                    If .GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") Then
                                        ' Adds this row's units to the kind's office sum, which
                                        ' the area surcharge reads later.
                                        Dim wksUnitage As Long = CType(detailOfficeServiceUnitageTotal(.GetServiceKindCode), Long)
                                        detailOfficeServiceUnitageTotal.Remove(.GetServiceKindCode)
                                        detailOfficeServiceUnitageTotal.Add(.GetServiceKindCode, wksUnitage + .GetServiceUnitage)
                                    End If

                                End If
                            End If
                        End With
                    Next
                    '*介護保険支給限度単位数確認ここまで*

                    '★ソート用のデータ作成
                    For i = 0 To detailInfoList.Count - 1

                        ' Locals declared in a loop body without an initializer keep their value
                        ' between iterations in VB, so the following lines reset them on each
                        ' pass.
                        Dim sortIndex As Integer
                        ' Because this Dim has New, a fresh builder is created on each pass and no
                        ' key text carries over.
                        Dim sortKey As New System.Text.StringBuilder
                        Dim sortIndexStr As String

                        sortIndex = 0
                        sortIndexStr = ""

                        ' The key is built only from this row's kind, flags and item code, plus
                        ' its position in detailInfoList.
                        With CType(detailInfoList.Item(i), DetailInfo)

                            '正常な明細行でない場合は無視
                            If .GetCareService().GetSearchConfiguration().GetSyoguksn() = "2" _
                                Or .GetCareService().GetSearchConfiguration().GetSyoguksn() = "3" _
                                Or .GetCareService().GetSearchConfiguration().GetSyoguksn() = "4" _
                                Or .GetCareService().GetSearchConfiguration().GetSyoguksn() = "5" Then
                                ' Rows skipped here get no sort key, so the confirmation and cap
                                ' loop never sees them.
                                Continue For
                            End If

                            ' The sort key is kind code, surcharge flag digits, item code and
                            ' zero-padded row number. Within one kind "1" (special area) sorts
                            ' before "2" (office), "3" (area) and "4" (none), so special-area and
                            ' office rows are confirmed, and their totals raised, before an area
                            ' row of the same kind reads those totals.
                            sortKey.Append(.GetServiceKindCode)
                            '02-09-20 福祉用具の特定項目キー変更が必要
                            '特別地域/事業/地域/条件 = 0 の場合
                            If .GetCareService().GetSearchConfiguration().GetSpecialAreaAdder().Equals("0") _
                                    AndAlso .GetCareService().GetSearchConfiguration().GetOfficedivision().Equals("0") _
                                    AndAlso .GetCareService().GetSearchConfiguration.GetAreaivision.Equals("0") Then

                                ' The digit "4" marks a row with no surcharge flag, so these rows
                                ' come last within their kind.
                                sortKey.Append("4")
                            End If
                            '特別地域
                            If .GetCareService().GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") Then
                                ' The digit "1" marks the special-area surcharge, so these rows
                                ' come first within the kind.
                                sortKey.Append("1")
                            End If
                            '事業所
                            If .GetCareService().GetSearchConfiguration().GetOfficedivision().Equals("2") Then
                                ' The digit "2" marks the office surcharge, so these rows come
                                ' after special-area rows and before area rows.
                                sortKey.Append("2")
                            End If
                            '地域
                            If .GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2") Then
                                ' The digit "3" marks the area surcharge. Rows with this digit
                                ' sort after the totals they depend on have been raised.
                                sortKey.Append("3")
                            End If
                            ' The item code follows the flag digits, so rows with the same flags
                            ' within a kind are ordered by item code.
                            sortKey.Append(.GetServiceItemCode())

                            ' Stores the position in detailInfoList; it is later read back from
                            ' the key and used as the grid row.
                            sortIndexStr = CStr(i)
                            ' Padding to the digit count of the row total keeps numeric order
                            ' under string comparison and makes every key unique, since
                            ' SortedList.Add throws on a duplicate key. With 120 rows, row 7
                            ' becomes "007", so a key can read "15" + "1" + "1234" + "007".
                            While sortIndexStr.Length < CStr(detailInfoList.Count).Length
                                ' Example: with 10 rows the width is 2, so row 3 becomes "03";
                                ' with 9 rows no padding is added.
                                sortIndexStr = "0" & sortIndexStr
                            End While

                            ' The padded row number closes the key, which makes each key unique
                            ' and lets the surcharge loop recover the row.
                            sortKey.Append(sortIndexStr)

                            'サービスコード、特別区事業所を基にしてソート
                            serviceKindUnitageListSorted.Add(sortKey.ToString, detailInfoList(i))
                        End With
                    Next
                    '★ここまで

                    '*各々かかる単位数と利用者負担額の比較(通常/特別地域加算)*
                    '修正タグ No.10 ソートした順番に値をチェックするように修正
                    '02-09-20 福祉用具の単独計算が必要
                    For k = 0 To serviceKindUnitageListSorted.Count - 1
                        ' k walks the list in ascending key order, so rows of one kind are handled
                        ' together in the order of their flag digits.
                        wDetailInfo = CType(serviceKindUnitageListSorted.GetByIndex(k), DetailInfo)

                        ' Welfare-tool rows read the total stored under their kind code plus "10"
                        ' and characters 2 and 3 of their own item code. The item code needs at
                        ' least four characters or Substring throws.
                        Dim welfaretool As String = "10" + wDetailInfo.GetServiceItemCode.Substring(2, 2)

                        ' Only rows whose service unitage is still 0 are recalculated and
                        ' confirmed; rows that already carry a value go straight to the cap check
                        ' after this block.
                        If wDetailInfo.GetServiceUnitage = 0 Then

                            '添字と表示値の相違を調整
                            Dim keyList(1) As String

                            ' Holds the row-number digits cut from the end of the sort key.
                            Dim keyPrefixList As String
                            Dim keyIndex As Integer
                            ' The original row number starts at character 7 of the sort key, so
                            ' this relies on kind code, flag digits and item code together taking
                            ' exactly seven characters; its width is the digit count of the row
                            ' total, the same width used when padding. The value is then used as
                            ' the grid row for SetValue, so list position and sheet row must
                            ' match.
                            keyPrefixList = serviceKindUnitageListSorted.GetKey(k).ToString.Substring(7, CStr(detailInfoList.Count).Length)
                            ' Example: with 120 rows, the key "1511234007" gives Substring(7, 3) =
                            ' "007", and CInt turns that into grid row 7.
                            keyIndex = CInt(keyPrefixList)

                            ' Every kind except 17 and 67 takes the percentage path; welfare tools
                            ' take the fixed-fraction path in the Else branch.
                            If Not wDetailInfo.GetServiceKindCode().Equals("17") And Not wDetailInfo.GetServiceKindCode().Equals("67") Then


                                ' Used only for the sign check; the dialogs and setters below
                                ' repeat the same calculation.
                                Dim ccUnitage As Integer

                                ' The surcharge is the kind's limit total times the service
                                ' percentage over 100, passed through MathUtil.ToHalfAjust with
                                ' zero digits; a total of 2000 at 15 gives 300. A kind missing
                                ' from a table reads as Nothing, which CLng turns into 0.
                                ccUnitage = CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0))

                                ' A negative base or percentage gives a negative amount, which
                                ' aborts with BSN017 before any dialog is shown.
                                If ccUnitage < 0 Then
                                    ' The one message parameter is the kind code, so the BSN017
                                    ' text names the kind whose base turned negative.
                                    Dim params As String() = New String(0) {}
                                    params(0) = wDetailInfo.GetServiceKindCode()

                                    '介護保険支給限度単位数を下回る場合警告
                                    Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN017", params), New Exception)
                                End If

                                If wDetailInfo.GetCareService().GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") Then


                                    ' The proposed units shown in C044 use the same formula as
                                    ' ccUnitage, so what the user confirms equals what is stored.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                    ' The second dialog parameter is the service percentage
                                    ' followed by a full-width percent sign.
                                    keyList(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"

                                    ' Declining stops the whole handler without moving on, but
                                    ' rows confirmed earlier in this loop keep their new values in
                                    ' the grid and in styleInvoice.
                                    If MessageBoxViewer.ShowDialog("C044", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        ' Leaving here skips the cap check,
                                        ' CheckTotalServiceUnitage and the meal recalculation, as
                                        ' well as navigation.
                                        Exit Sub
                                    Else
                                        ' The unit value and the service unitage both take the
                                        ' confirmed amount, which makes the row non-zero, so a
                                        ' later click will not offer the dialog again.
                                        wDetailInfo.SetUnitage(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0))
                                        wDetailInfo.SetServiceUnitage(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0))
                                        ' Column 1 shows the unit value and column 3 shows the
                                        ' service unitage; both take the confirmed amount.
                                        model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        ' Puts the modified DetailInfo back into the hidden object
                                        ' column of the same grid row.
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' Pushes the change into the invoice, so
                                        ' CheckTotalServiceUnitage and the later totals see it.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)

                                        '特別地域加算の場合に、加算が合計に含まれるよう修正 仮：公費１（１）を基にチェック
                                        '詳細の公費で加算されたものを合計に含める
                                        Dim wksUnitage As Long = CType(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode), Long)
                                        ' Example: a special-area total of 0 plus a confirmed 300
                                        ' leaves 300, which an area row of the same kind later
                                        ' adds to its base.
                                        detailSpecialAreaServiceUnitageTotal.Remove(wDetailInfo.GetServiceKindCode)
                                        detailSpecialAreaServiceUnitageTotal.Add(wDetailInfo.GetServiceKindCode, wksUnitage + wDetailInfo.GetServiceUnitage)
                                        '*単位数の再設定ここまで*
                                    End If

                                End If

                                ' The three flags are tested with separate Ifs, so a row flagged
                                ' for more than one surcharge goes through each dialog in turn,
                                ' and the later amount overwrites the earlier.
                                If wDetailInfo.GetCareService().GetSearchConfiguration().GetOfficedivision().Equals("2") Then


                                    ' The office amount uses the same limit-total base as the
                                    ' special-area amount, with this row's own percentage.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                    keyList(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"

                                    ' Dialog C045 asks the user to confirm the office surcharge,
                                    ' showing the proposed units and the percentage.
                                    If MessageBoxViewer.ShowDialog("C045", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        Exit Sub
                                    Else
                                        ' CShort throws OverflowException above 32767, which ends
                                        ' in the general error dialog with no page change.
                                        wDetailInfo.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        ' The service unitage is set to the confirmed amount, so
                                        ' the cap check after this block compares equal values and
                                        ' passes.
                                        wDetailInfo.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        ' Grid columns 1 and 3 of the row recovered from the sort
                                        ' key are updated to the confirmed amount.
                                        model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' Sends the confirmed office row back into the invoice.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)

                                        '事業所区分の場合に、加算が合計に含まれるよう修正
                                        '詳細の公費で加算されたものを合計に含める
                                        Dim wksUnitage As Long = CType(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode), Long)
                                        ' Example: an office total of 0 plus a confirmed 100
                                        ' leaves 100 for area rows of the same kind to include.
                                        detailOfficeServiceUnitageTotal.Remove(wDetailInfo.GetServiceKindCode)
                                        detailOfficeServiceUnitageTotal.Add(wDetailInfo.GetServiceKindCode, wksUnitage + wDetailInfo.GetServiceUnitage)
                                        '*単位数の再設定ここまで*

                                    End If

                                End If

                                If wDetailInfo.GetCareService().GetSearchConfiguration.GetAreaivision.Equals("2") Then


                                    ' The area amount is taken on the limit total plus the
                                    ' special-area and office totals of the same kind, which
                                    ' already hold surcharge units confirmed earlier in this loop.
                                    ' For example 2000 + 300 + 100 = 2400 at 10 gives 240.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                    ' Shows the row's percentage, not the combined base, as the
                                    ' second dialog parameter.
                                    keyList(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"

                                    ' Dialog C046 asks the user to confirm the area surcharge on
                                    ' the combined base.
                                    If MessageBoxViewer.ShowDialog("C046", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        Exit Sub
                                    Else
                                        ' The same combined expression is evaluated for the unit
                                        ' value, the service unitage and both grid columns, so all
                                        ' four agree.
                                        wDetailInfo.SetUnitage(CShort(MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        wDetailInfo.SetServiceUnitage(CShort(MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0)))
                                        ' The hidden object column gets the updated row, as in the
                                        ' other two surcharge branches.
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' No total is raised after an area confirmation; the area
                                        ' amount is the last surcharge taken on each kind.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)
                                    End If
                                End If

                            Else
                                ' Holds only the rounded base for the sign check; the fractions
                                ' are applied in the branches below.
                                Dim ccUnitage As Integer

                                ' The welfare-tool base is the summed units for that key with no
                                ' percentage; the three surcharges take all, two thirds or one
                                ' third of it, so a base of 900 gives 900, 600 or 300.
                                ccUnitage = CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)), 0))

                                ' Negative welfare-tool sums are rejected with the same BSN017
                                ' message as the percentage path.
                                If ccUnitage < 0 Then
                                    Dim params As String() = New String(0) {}
                                    ' As on the percentage path, the message parameter is only the
                                    ' kind code.
                                    params(0) = wDetailInfo.GetServiceKindCode()

                                    '介護保険支給限度単位数を下回る場合警告
                                    Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN017", params), New Exception)
                                End If

                                If wDetailInfo.GetCareService().GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") Then

                                    ' Multiplying by 100 and dividing by 100 leaves the base
                                    ' unchanged; the / operator makes the value a Double before
                                    ' rounding.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0)))
                                    ' The welfare-tool path shows a fixed share label instead of
                                    ' the service percentage.
                                    keyList(1) = "100％"

                                    ' Welfare-tool rows reuse the three confirmation dialogs of
                                    ' the percentage path, with different amounts.
                                    If MessageBoxViewer.ShowDialog("C044", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        Exit Sub
                                    Else

                                        ' Only kind 67 rows for which IsWelfareTool returns False
                                        ' get Unitage and grid column 1 rewritten; other
                                        ' welfare-tool rows change only service unitage and column
                                        ' 3.
                                        If wDetailInfo.GetServiceKindCode.Equals("67") AndAlso Not Me.IsWelfareTool(wDetailInfo.GetServiceKindCode, wDetailInfo.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                                            ' The CShort conversion throws OverflowException above
                                            ' 32767 here as well, which ends in the general error
                                            ' dialog.
                                            wDetailInfo.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0)))
                                            model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0)))
                                        End If

                                        ' Every welfare-tool row flagged "2" gets its service
                                        ' unitage and column 3 set, whatever the IsWelfareTool
                                        ' result.
                                        wDetailInfo.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0)))
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' Unlike the percentage path, no welfare-tool confirmation
                                        ' raises any other table, since these rows read only their
                                        ' own sums.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)

                                    End If

                                End If

                                If wDetailInfo.GetCareService().GetSearchConfiguration().GetOfficedivision().Equals("2") Then

                                    ' Two thirds of the summed base; for example, 900 gives 600.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0)))
                                    ' The share label "2/3" is passed as the second dialog
                                    ' parameter.
                                    keyList(1) = "2/3"

                                    If MessageBoxViewer.ShowDialog("C045", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        Exit Sub
                                    Else

                                        ' The same kind 67 and IsWelfareTool test as in the
                                        ' special-area branch decides whether Unitage and column 1
                                        ' are rewritten.
                                        If wDetailInfo.GetServiceKindCode.Equals("67") AndAlso Not Me.IsWelfareTool(wDetailInfo.GetServiceKindCode, wDetailInfo.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                                            wDetailInfo.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0)))
                                            model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0)))
                                        End If

                                        ' The service unitage takes the two-thirds amount, which
                                        ' the office cap check below compares against.
                                        wDetailInfo.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0)))
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' Sends the confirmed welfare-tool row back into the
                                        ' invoice.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)

                                    End If

                                End If

                                If wDetailInfo.GetCareService().GetSearchConfiguration().GetAreaivision().Equals("2") Then

                                    ' One third of the summed base; for example, 900 gives 300.
                                    keyList(0) = CStr(CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0)))
                                    ' The share label "1/3" is passed as the second dialog
                                    ' parameter.
                                    keyList(1) = "1/3"

                                    If MessageBoxViewer.ShowDialog("C046", keyList) <> Windows.Forms.DialogResult.Yes Then
                                        Exit Sub
                                    Else

                                        ' Again only kind 67 rows for which IsWelfareTool returns
                                        ' False get Unitage and column 1 rewritten.
                                        If wDetailInfo.GetServiceKindCode.Equals("67") AndAlso Not Me.IsWelfareTool(wDetailInfo.GetServiceKindCode, wDetailInfo.GetServiceItemCode(), styleInvoice.GetBasicInfo().GetServiceYmm()) Then
                                            wDetailInfo.SetUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0)))
                                            model.SetValue(keyIndex, 1, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0)))
                                        End If

                                        ' The service unitage takes the one-third amount, which
                                        ' the area cap check below compares against.
                                        wDetailInfo.SetServiceUnitage(CShort(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0)))
                                        model.SetValue(keyIndex, 3, CInt(MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0)))
                                        model.SetValue(keyIndex, 12, wDetailInfo)
                                        ' Sends the confirmed welfare-tool row back into the
                                        ' invoice.
                                        styleInvoice.UpdateDetailInfo(wDetailInfo)

                                    End If

                                End If

                            End If

                        End If
                        '*単位数の再設定ここまで*

                        '加算後の単位数が上限を超えていないか確認
                        If wDetailInfo.GetCareService().GetSearchConfiguration().GetSpecialAreaAdder().Equals("2") Then
                            ' Runs for every sorted row, including rows that already had units.
                            ' The If/ElseIf chain checks only the first flag that is "2", in the
                            ' order special area, office, area.
                            If Not wDetailInfo.GetServiceKindCode().Equals("17") AndAlso Not wDetailInfo.GetServiceKindCode().Equals("67") Then
                                ' A service percentage of 0 skips the check; otherwise the row may
                                ' not exceed the amount the confirmation step computes from the
                                ' same base.
                                If Not CType(wDetailInfo.GetCareService(), Service).GetUnitage.Equals(0) AndAlso MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0) < wDetailInfo.GetServiceUnitage Then
                                    ' The BSN050 message gets two parameters: the kind code and
                                    ' the percentage text.
                                    Dim params As String() = New String(1) {}
                                    params(0) = wDetailInfo.GetServiceKindCode.ToString
                                    params(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"
                                    ' Throwing here leaves rows confirmed earlier in this loop as
                                    ' they are, and the InvoiceException handler shows it as a
                                    ' warning.
                                    Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN050", params), New Exception)
                                End If
                            ElseIf MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 100 / 100, 0) < wDetailInfo.GetServiceUnitage Then
                                ' A welfare-tool row may not exceed its whole summed base.
                                Dim params As String() = New String(1) {}
                                params(0) = wDetailInfo.GetServiceKindCode.ToString
                                params(1) = "100％"
                                ' The BSN050 message is shared with the percentage path; only the
                                ' share text differs.
                                Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN050", params), New Exception)
                            End If
                        ElseIf wDetailInfo.GetCareService().GetSearchConfiguration().GetOfficedivision().Equals("2") Then
                            ' The office cap applies to rows whose special-area flag is not "2".
                            If Not wDetailInfo.GetServiceKindCode().Equals("17") AndAlso Not wDetailInfo.GetServiceKindCode().Equals("67") Then
                                ' A zero percentage skips the check; otherwise the row is compared
                                ' with the limit total times its percentage.
                                If Not CType(wDetailInfo.GetCareService(), Service).GetUnitage.Equals(0) AndAlso MathUtil.ToHalfAjust(CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0) < wDetailInfo.GetServiceUnitage Then
                                    Dim params As String() = New String(1) {}
                                    params(0) = wDetailInfo.GetServiceKindCode.ToString
                                    params(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"
                                    ' Exceeding the office cap reports BSN060 with the kind code
                                    ' and the percentage text.
                                    Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN060", params), New Exception)
                                End If
                            ElseIf MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 2 / 3, 0) < wDetailInfo.GetServiceUnitage Then
                                ' A welfare-tool office row may not exceed two thirds of its
                                ' summed base.
                                Dim params As String() = New String(1) {}
                                params(0) = wDetailInfo.GetServiceKindCode.ToString
                                params(1) = "2/3"
                                ' The welfare-tool office cap reports BSN060 with the share text
                                ' "2/3".
                                Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN060", params), New Exception)
                            End If
                        ElseIf wDetailInfo.GetCareService().GetSearchConfiguration().GetAreaivision().Equals("2") Then
                            ' The area cap applies only when neither the special-area flag nor the
                            ' office flag is "2".
                            If Not wDetailInfo.GetServiceKindCode().Equals("17") AndAlso Not wDetailInfo.GetServiceKindCode().Equals("67") Then
                                ' The cap uses the same combined base as the area confirmation, so
                                ' units raised by earlier special-area and office rows count here
                                ' too.
                                If Not CType(wDetailInfo.GetCareService(), Service).GetUnitage.Equals(0) AndAlso MathUtil.ToHalfAjust((CLng(serviceKindUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailSpecialAreaServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString)) + CLng(detailOfficeServiceUnitageTotal(wDetailInfo.GetServiceKindCode.ToString))) * CType(wDetailInfo.GetCareService(), Service).GetUnitage / 100, 0) < wDetailInfo.GetServiceUnitage Then
                                    Dim params As String() = New String(1) {}
                                    params(0) = wDetailInfo.GetServiceKindCode.ToString
                                    params(1) = CType(wDetailInfo.GetCareService(), Service).GetUnitage.ToString + "％"
                                    ' Exceeding the area cap reports BSN061 with the kind code and
                                    ' the percentage text.
                                    Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN061", params), New Exception)
                                End If
                            ElseIf MathUtil.ToHalfAjust(CLng(welfareToolUnitageTotal(wDetailInfo.GetServiceKindCode + welfaretool)) * 1 / 3, 0) < wDetailInfo.GetServiceUnitage Then
                                ' A welfare-tool area row may not exceed one third of its summed
                                ' base.
                                Dim params As String() = New String(1) {}
                                params(0) = wDetailInfo.GetServiceKindCode.ToString
                                params(1) = "1/3"
                                ' The welfare-tool area cap reports BSN061 with the share text
                                ' "1/3".
                                Throw New InvoiceException(ErrorMessageResource.GetInstance().GetMessage("BSN061", params), New Exception)
                            End If
                        End If

                    Next

                    '03-01-21 永続化前にチェックを行う
                    '全行の単位数をチェックする
                    styleInvoice.CheckTotalServiceUnitage()

                    '03-01-08 回復期包括対応
                    If currentMode <> PageMode.Reference Then
                        ' This inner Try catches only failures of the OptionStyleInvoice steps, so
                        ' the meal recalculation still follows for other invoice types.
                        Try
                            ' An invoice that is not an OptionStyleInvoice skips this step; any
                            ' other failure stops the move to the next page.
                            If CType(Me.styleInvoice, OptionStyleInvoice).ExistsrecuperationEmergency() = True Then

                                ' The update call runs only after the matching existence check
                                ' returns True.
                                CType(Me.styleInvoice, OptionStyleInvoice).UpdateRecuperationEmergency()
                            End If

                            ' The second check is independent of the first, so both updates can
                            ' run on one click.
                            If CType(Me.styleInvoice, OptionStyleInvoice).ExistsrecuperationEmergencySyotei = True Then

                                CType(Me.styleInvoice, OptionStyleInvoice).UpdateRecuperationEmergencySyotei()
                            End If
                        Catch ex As Exception
                            ' Throw with no argument rethrows the caught exception to the outer
                            ' handlers, where its type chooses the dialog.
                            If TypeOf Me.styleInvoice Is OptionStyleInvoice Then Throw

                        End Try
                    End If


                    '*食事負担額をここで再設定するように変更*
                    'ここまでに請求明細単位が真でなければならない
                    If currentMode <> PageMode.Reference Then

                        ' The meal rows are rebuilt only after all surcharge units are final,
                        ' since the existing comment above requires the detail units to be correct
                        ' by this point.
                        RemoveSyoguksnService()

                        '02-09-23 特定施設対応のため食事の差し替えが必要
                        If styleInvoice.ExistsFacilityTypeSyoguksnDetail Then
                            ' The facility-type variant is used when
                            ' ExistsFacilityTypeSyoguksnDetail is True; the same flag later
                            ' chooses which detail lists are summed.
                            AddSyoguksnServiceForFacilityType()
                        Else
                            ' Otherwise the plain variant adds the meal rows.
                            AddSyoguksnService()
                        End If
                    End If

                    '03-02-13 食事明細を計算するロジックを追加
                    Dim bTotalInfo As TotalInfo
                    ' Holds the totals returned by CreateTotalInfo; each element is read,
                    ' recalculated and written back in turn.
                    Dim bTotalInfoList As IList

                    ' Only these style numbers get their totals recomputed; other styles go
                    ' straight to navigation after the meal rows are rebuilt.
                    If styleInvoice.GetBasicInfo.GetStyleNo = "07" Or _
                        styleInvoice.GetBasicInfo.GetStyleNo = "18" Or _
                        styleInvoice.GetBasicInfo.GetStyleNo = "19" Or _
                        styleInvoice.GetBasicInfo.GetStyleNo = "08" Or _
                        styleInvoice.GetBasicInfo.GetStyleNo = "09" Or _
                        styleInvoice.GetBasicInfo.GetStyleNo = "10" Then
                        ''請求明細食事の計算を行うようにする 
                        bTotalInfoList = styleInvoice.CreateTotalInfo()

                        ' In edit mode CalcSyoguksn receives the fresh totals before they are
                        ' summed below.
                        If currentMode <> PageMode.Reference Then
                            Try
                                '03-02-13 ここでは計算するようにするのみ
                                CType(Me.styleInvoice, OptionStyleInvoice).CalcSyoguksn(bTotalInfoList)
                            Catch ex As Exception
                                ' As with the recuperation steps, only an invoice that is an
                                ' OptionStyleInvoice passes the failure on.
                                If TypeOf Me.styleInvoice Is OptionStyleInvoice Then Throw

                            End Try
                        End If

                        '明細項目1を合計する
                        Dim bDetailInfo As DetailInfo
                        ' Read once and passed to every CheckPublicExpenseCombination call in the
                        ' loop.
                        Dim bBasicInfo As BasicInfo

                        ' The first of the three parallel lists, holding the detail row for each
                        ' total index.
                        Dim bKekkaDetailInfoList As IList

                        Dim bSienDetailInfoList As IList
                        Dim bHokenDetailInfoList As IList

                        ' Reused first for the service-unitage sum and then for each
                        ' public-expense slot's sum.
                        Dim bKunit As Long

                        ' Read once before the loop.
                        bBasicInfo = styleInvoice.GetBasicInfo

                        ' The three lists start as Nothing and are assigned in one of the two
                        ' branches below.
                        bKekkaDetailInfoList = Nothing
                        bSienDetailInfoList = Nothing
                        bHokenDetailInfoList = Nothing

                        If styleInvoice.ExistsFacilityTypeSyoguksnDetail Then
                            ' The arguments 1, 2 and 3 pick the three detail lists used in the
                            ' facility-type case.
                            bKekkaDetailInfoList = styleInvoice.GetDetailInfoListForSyoguksn(1)
                            bSienDetailInfoList = styleInvoice.GetDetailInfoListForSyoguksn(2)
                            bHokenDetailInfoList = styleInvoice.GetDetailInfoListForSyoguksn(3)
                        Else
                            ' The call without an argument returns the only detail list used in
                            ' the plain case.
                            bKekkaDetailInfoList = styleInvoice.GetDetailInfoListForSyoguksn
                            ' The three lists are indexed in step with bTotalInfoList, so each
                            ' must hold at least as many entries; these one-element placeholders
                            ' holding Nothing cover only the first total.
                            bSienDetailInfoList = New ArrayList
                            bSienDetailInfoList.Add(Nothing)
                            bHokenDetailInfoList = New ArrayList
                            bHokenDetailInfoList.Add(Nothing)
                        End If

                        ' Also reset inside the loop before each sum, so this initial value is not
                        ' read.
                        bKunit = 0

                        ' One instance is reused for every total. Its service unitage and every
                        ' public-expense unit value are reset on each pass, so nothing carries
                        ' over from one total to the next.
                        bDetailInfo = New Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.DetailInfo

                        ' Index i addresses bTotalInfoList and the three detail lists together.
                        For i = 0 To bTotalInfoList.Count - 1

                            ' The element is taken from the list as Object and converted to
                            ' TotalInfo on assignment.
                            bTotalInfo = bTotalInfoList(i)

                            ' If a combination check throws, this total and all later ones are
                            ' left unchanged, while totals already processed stay updated.
                            If Not IsNothing(bKekkaDetailInfoList(i)) Then
                                ' Each non-Nothing detail row is checked before any of its units
                                ' are summed for this total.
                                CheckPublicExpenseCombination(bBasicInfo, CType(bKekkaDetailInfoList(i), DetailInfo))
                            End If

                            If Not IsNothing(bSienDetailInfoList(i)) Then
                                CheckPublicExpenseCombination(bBasicInfo, CType(bSienDetailInfoList(i), DetailInfo))
                            End If

                            If Not IsNothing(bHokenDetailInfoList(i)) Then
                                CheckPublicExpenseCombination(bBasicInfo, CType(bHokenDetailInfoList(i), DetailInfo))
                            End If

                            ' Each total starts from zero, so service units from the previous
                            ' total are never added in.
                            bKunit = 0

                            If Not IsNothing(bKekkaDetailInfoList(i)) Then
                                ' Example: detail rows of 120, 30 and 0 units give a service
                                ' unitage of 150 for this total.
                                bKunit = bKunit + CType(bKekkaDetailInfoList(i), DetailInfo).GetServiceUnitage
                            End If

                            If Not IsNothing(bSienDetailInfoList(i)) Then
                                bKunit = bKunit + CType(bSienDetailInfoList(i), DetailInfo).GetServiceUnitage
                            End If

                            If Not IsNothing(bHokenDetailInfoList(i)) Then
                                bKunit = bKunit + CType(bHokenDetailInfoList(i), DetailInfo).GetServiceUnitage
                            End If

                            ' The summed service units go into the reused DetailInfo before the
                            ' per-slot sums.
                            bDetailInfo.SetServiceUnitage(bKunit)

                            ' Public-expense slots run from 1 to PublicExpenseMaxCount inclusive.
                            For h As Short = 1 To Solratra.Zalvaria.Jigyosyo.Business.Invoice.TO.DetailInfo.PublicExpenseMaxCount

                                ' Each slot sums from zero, so one slot's units never leak into
                                ' the next.
                                bKunit = 0

                                If Not IsNothing(bKekkaDetailInfoList(i)) Then
                                    ' Takes the same slot h from each detail row that is present.
                                    bKunit = bKunit + CType(bKekkaDetailInfoList(i), DetailInfo).GetPublicExpenseServiceUnitage(h)
                                End If

                                If Not IsNothing(bSienDetailInfoList(i)) Then
                                    bKunit = bKunit + CType(bSienDetailInfoList(i), DetailInfo).GetPublicExpenseServiceUnitage(h)
                                End If

                                If Not IsNothing(bHokenDetailInfoList(i)) Then
                                    bKunit = bKunit + CType(bHokenDetailInfoList(i), DetailInfo).GetPublicExpenseServiceUnitage(h)
                                End If

                                ' The value comes first and the slot number second in this
                                ' setter's arguments.
                                bDetailInfo.SetPublicExpenseServiceUnitage(bKunit, h)

                            Next

                            ' CalcTotalInfo receives the summed units of up to three detail rows
                            ' that share this total's index.
                            bTotalInfo = styleInvoice.CalcTotalInfo(bTotalInfo, bDetailInfo)

                            ' Writes the recalculated total back into the invoice before the next
                            ' index is processed.
                            styleInvoice.UpdateTotalInfo(bTotalInfo)

                        Next

                    End If
                    '******************************************************

                End If

                ' 次のページへのナビゲート
                observable.NotifyNextPage(PageTransition.NextPage)

                'True・・・前ページに戻った場合の処理のため
                flgNext = True

            Catch ex As InvalidDataException

                ' The dialog uses the message code and parameters carried by the exception.
                MessageBoxViewer.ShowDialog(ex.GetCode(), ex.GetParams())
                ' Focus moves only when the exception names a control.
                If Not ex.GetControl Is Nothing Then
                    ' Moves focus to the control that the exception names.
                    ex.GetControl.Focus()
                End If

            Catch ex As InvoiceException

                ' An InvoiceException from the limit and cap checks shows as a warning and the
                ' page does not change, but rows already updated in the surcharge loop stay
                ' updated.
                MessageBoxViewer.ShowWarningDialog(ex)

            Catch ex As Exception

                ' Any other failure lands here, including a cast, overflow or Substring error from
                ' the loops above; the page does not change.
                MessageBoxViewer.ShowErrorDialog(ex)

            End Try

        End Sub

#End Region

    End Class

End Namespace
