' Moves invoice detail lines between the entry area, the detail grid and the invoice's detail
' list. SetToDetailInfo copies the entry controls into editDetailInfo, derives the unit totals and
' looks up the unit price. SetTOtoSpread puts detail lines with no user address first, writes that
' order back into styleInvoice and redraws the grid, storing each DetailInfo in hidden cell 13.
' The Delete, Up and double-click handlers read that cell to find the selected line, and then
' either remove it and redraw, or load it into the entry area with SetMesaiSpreadToInputArea.
' SetRowCount counts only visible rows and enables or disables the buttons from that count.
Option Explicit On
Imports Business.Ledger
Imports Business.Invoice.TO
Imports Business.Master.TO
Imports Business.Ledger.MOffice.TO
Imports Business.Invoice
Imports Business
Imports Business.Invoice.DAO
Imports Business.ControlMaster
Imports Controller
Imports Controller.Invoice
Imports Controller.Master

Namespace UI.Invoice
Partial Public Class MeisaiControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region "インスタンス変数"

#End Region

#Region "コントロール"
#End Region


#Region "明細データをTO(DetailInfo)へ退避する"
    ''' <summary>
    ''' 明細データをTO(DetailInfo)へ退避する。
    ''' </summary>
    Private Sub SetToDetailInfo()
        ' 明細情報
        ' サービスコード(2桁)
        editDetailInfo.SetServiceKindCode(imsk_ServiceCode.Text.Substring(0, 2))

        '④サービスコード(ｻｰﾋﾋﾋｺ)
        editDetailInfo.SetServiceItemCode(imsk_ServiceCode.Text.Substring(3, 4))

        '⑤サービス名
        editDetailInfo.SetServiceName(lbl_ServiceMeisyo.Text)

        ' Keeps the per-visit unit value used later for the total; it stays 0 for welfare-tool
        ' codes, so that total does not use the entered value.
        Dim serviceUnitage As Integer

        ' The service code text is split as two characters, a separator at index 2, then four
        ' characters, so "11-1234" gives kind "11" and item "1234"; text shorter than 7 characters
        ' makes Substring throw.
        If IsWelfareTool(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = True Then
            ' 単位数 = 0
            editDetailInfo.SetUnitage(0)
            ' Welfare-tool lines store a unitage of 0 whatever is typed in inm_UnitAge.
            serviceUnitage = 0
        Else
            ' 単位数
            editDetailInfo.SetUnitage(CType(Me.inm_UnitAge.Value, Integer))
            ' CType to Integer raises an exception if the control's value cannot be converted or
            ' falls outside Integer range.
            serviceUnitage = CType(Me.inm_UnitAge.Value, Integer)
        End If

        ' 回数
        editDetailInfo.SetServiceCount(CType(Me.inm_ServiceCount.Value, Short))

        ' Welfare-tool lines take the typed unit value as the total as it is; other lines
        ' multiply, for example 250 units × 4 visits gives 1000.
        If IsWelfareTool(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = True Then
            '単位数
            editDetailInfo.SetServiceUnitage(CType(Me.inm_UnitAge.Value, Integer))
        Else
            ' 単位数 * 回数
            editDetailInfo.SetServiceUnitage(serviceUnitage * CType(Me.inm_ServiceCount.Value, Integer))

        End If

        ' 公１回数１
        editDetailInfo.SetPublicExpenseCount(CType(Me.inm_PublicExpenseCount1.Value, Short), 1)
        ' 公２回数２
        editDetailInfo.SetPublicExpenseCount(CType(Me.inm_PublicExpenseCount2.Value, Short), 2)
        ' 公３回数３
        editDetailInfo.SetPublicExpenseCount(CType(Me.inm_PublicExpenseCount3.Value, Short), 3)

        ' 公１単位数１
        If IsWelfareTool(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") _
            AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSybsgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSmbldgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKansenTiaou.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetTokuteiV.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetIkouMitei.Equals("1") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSeikatuRiha.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = True _
                AndAlso (DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("17") _
                OrElse DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("67"))) = True Then

            ' When the welfare-tool check or any of the listed configuration conditions holds, the
            ' public expense 1 total is taken as typed; ServiceKindCode "17" or "67" matters only
            ' together with the GetKaigoGyomuKeikakuMisakutei flag.
            editDetailInfo.SetPublicExpenseServiceUnitage(CType(Me.inm_PublicExpenseServiceUnitage1.Value, Integer), 1)
        Else
            '---単位数 * 公１回数１
            editDetailInfo.SetPublicExpenseServiceUnitage(CType((CType(Me.inm_UnitAge.Value, Long) * CType(Me.inm_PublicExpenseCount1.Value, Short)), Integer), 1)
        End If

        ' 公２単位数２
        If IsWelfareTool(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") _
            AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSybsgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSmbldgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKansenTiaou.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetTokuteiV.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetIkouMitei.Equals("1") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSeikatuRiha.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = True _
                AndAlso (DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("17") _
                OrElse DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("67"))) = True Then

            ' Same condition as for public expense 1, so slot 2 uses the typed total in the same
            ' cases.
            editDetailInfo.SetPublicExpenseServiceUnitage(CType(Me.inm_PublicExpenseServiceUnitage2.Value, Integer), 2)
        Else
            ' Unit value × public count 2, for example 500 × 3 = 1500; the product is computed as
            ' Long and then narrowed, so a result beyond Integer range throws OverflowException.
            editDetailInfo.SetPublicExpenseServiceUnitage(CType((CType(Me.inm_UnitAge.Value, Long) * CType(Me.inm_PublicExpenseCount2.Value, Short)), Integer), 2)
        End If

        ' 公３単位数３
        If IsWelfareTool(imsk_ServiceCode.Text.Substring(0, 2), imsk_ServiceCode.Text.Substring(3, 4), styleInvoice.GetBasicInfo.GetServiceYmm) = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSpecialAreaAdder.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetOfficedivision.Equals("2") _
            AndAlso editDetailInfo.GetCareService.GetSearchConfiguration.GetScaledivision.Equals("2")) _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetAreaivision.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSybsgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSmbldgsn.Equals("0") = False _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKansenTiaou.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetTokuteiV.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKansenTokurei.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetIkouMitei.Equals("1") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetSeikatuRiha.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoKsyouService.Equals("2") = True _
            OrElse editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoSatelliteTaisei.Equals("2") = True _
            OrElse (editDetailInfo.GetCareService.GetSearchConfiguration.GetKaigoGyomuKeikakuMisakutei.Equals("2") = True _
                AndAlso (DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("17") _
                OrElse DirectCast(editDetailInfo.GetCareService, Business.Master.TO.Service).GetServiceKindCode.Equals("67"))) = True Then

            ' Slot 3 follows the same rule as slots 1 and 2, with the typed total taken when the
            ' condition holds.
            editDetailInfo.SetPublicExpenseServiceUnitage(CType(Me.inm_PublicExpenseServiceUnitage3.Value, Integer), 3)
        Else
            ' Computed total for slot 3: unit value times public count 3, narrowed from Long to
            ' Integer.
            editDetailInfo.SetPublicExpenseServiceUnitage(CType((CType(Me.inm_UnitAge.Value, Long) * CType(Me.inm_PublicExpenseCount3.Value, Short)), Integer), 3)
        End If

        ' 摘要時間
        editDetailInfo.SetRecapitulationTime(Me.inm_CTime.Text)

        ' 摘要日
        editDetailInfo.SetRecapitulationDate(Trim(Me.imsk_RecapitulationDate.Text))

        ' 摘要福祉器具等
        editDetailInfo.SetRecapitulationWelfareTools(Me.imsk_FukushiNo.Text)

        ' 摘要サテライト体制
        If Me.rdo_CTaniRight.Checked = True Then
            ' The satellite setting is stored as "1" when the right-hand radio button is checked.
            editDetailInfo.SetRecapitulationSatellite("1")
        Else
            ' Otherwise an empty string is stored, not a second code.
            editDetailInfo.SetRecapitulationSatellite(String.Empty)
        End If

        ' 割引率
        If Me.inm_CDiscount.Text Is Nothing OrElse CType(Me.inm_CDiscount.Value, Integer) = 0 Then
            ' A zero discount clears the text, so the detail stores an empty string rather than
            ' "0"; the Nothing check runs first through OrElse, so the value conversion is skipped
            ' when the text is Nothing.
            Me.inm_CDiscount.Text = String.Empty
        End If
        ' Stores the discount text itself, not a number, so any formatting the control applies is
        ' kept.
        editDetailInfo.SetRecapitulationDiscountRate(Me.inm_CDiscount.Text)

        ' 摘要多床室区分
        If Me.icmb_TasyoSitsuReason.SelectedItem Is Nothing Then
            ' No selection means an empty room code.
            editDetailInfo.SetrecapitulationMultiFloorRoom(String.Empty)
        Else
            ' Stores the entry of SubItems at the selected index rather than the text shown in the
            ' combo.
            editDetailInfo.SetrecapitulationMultiFloorRoom(Me.icmb_TasyoSitsuReason.SubItems(Me.icmb_TasyoSitsuReason.SelectedIndex))
        End If

        '----------------------------------------
        '②単価
        '----------------------------------------
        Dim areaPriceMaster As New Business.Master.TO.AreaPriceMaster
        ' Used only for the unit-price lookup in the style 27 non-area branch below.
        Dim dataController As New DataController
        ' Address key for the unit-price lookup; it stays empty whenever the line has no user
        ' address.
        Dim strInput As String = String.Empty
        ' An empty or blank combo means no user address, recorded with the sentinel "000000" that
        ' SetTOtoSpread and SetMesaiSpreadToInputArea test for.
        If Me.cmb_ShisetsuInsurance.SelectedItem Is Nothing OrElse String.Empty.Equals(Me.cmb_ShisetsuInsurance.Text) = True Then
            'comboが空かブランクの場合はそのまま
            editDetailInfo.SetUserAddress("000000")
            ' The lookup gets an empty address, not the sentinel.
            strInput = ""
        Else
            ' The SELECTDISPLAY placeholder entry is treated the same as no selection.
            If SELECTDISPLAY.Equals(Me.cmb_ShisetsuInsurance.Text) Then
                ' Same sentinel as for an empty combo.
                editDetailInfo.SetUserAddress("000000")
                ' Keeps the lookup key empty for the placeholder.
                strInput = ""
            Else
                ' The first six characters of the combo text are the address code; combo text
                ' shorter than six characters makes Substring throw.
                editDetailInfo.SetUserAddress(Me.cmb_ShisetsuInsurance.Text.Substring(0, 6))
                ' The same six characters become the key for the unit-price lookup.
                strInput = Me.cmb_ShisetsuInsurance.Text.Substring(0, 6)
            End If
        End If

        '単価を取得する
        If styleInvoice.GetBasicInfo.GetStyleNo = "27" Then
            '様式27の時
            'サービス種類がA1とA5の時は地域単価
            Select Case editDetailInfo.GetServiceKindCode()
                ' In style 27, only kinds A1 and A5 take the area unit price.
                Case "A1", "A5"
                    ' The office service is chosen by service kind and service year-month; its
                    ' area type drives the price.
                    Dim officeService As Business.Ledger.MOffice.TO.OfficeService = _
                                            styleInvoice.GetBasicInfo.GetOffice().GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm)
                    ' The area unit price is looked up by kind, the office's area type and the
                    ' service year-month.
                    Dim unitPrice As Integer = Business.ControlMaster.ServiceUnitPriceMaster.GetInstance _
                                                                  .GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), officeService.GetAreaType(), styleInvoice.GetBasicInfo.GetServiceYmm)
                    ' The area price is set only in this branch; the Case Else branch sets the
                    ' price from the master instead.
                    editDetailInfo.SetUnitPrice(unitPrice)
                ' Every other kind in style 27 is priced from the area price master, keyed by the
                ' insured's number and the address key set above.
                Case Else
                    '地域単価以外の時は単価マスタから取得
                    Dim insNo As String = styleInvoice.GetBasicInfo.GetInsuranceNo
                    ' When the line has no address, strInput is "", so the lookup runs with an
                    ' empty address key.
                    areaPriceMaster = dataController.GetAreaPriceMaster(insNo, strInput, editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm)
                    ' The price taken from the master record is stored on the detail.
                    editDetailInfo.SetUnitPrice(areaPriceMaster.GetUnitPrice)
            End Select
        ElseIf (styleInvoice.GetBasicInfo.GetStyleNo() = "03" OrElse _
                styleInvoice.GetBasicInfo.GetStyleNo() = "14") Then
            '地域単価
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService = _
                                            styleInvoice.GetBasicInfo.GetOffice().GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm)
            ' Styles "03" and "14" use the same area unit price lookup as A1 and A5 in style 27.
            Dim unitPrice As Integer = Business.ControlMaster.ServiceUnitPriceMaster.GetInstance _
                                                          .GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), officeService.GetAreaType(), styleInvoice.GetBasicInfo.GetServiceYmm)
            ' The area price is stored on the detail.
            editDetailInfo.SetUnitPrice(unitPrice)
        Else
            '地域単価
            Dim officeService As Business.Ledger.MOffice.TO.OfficeService = _
                                            styleInvoice.GetBasicInfo.GetOffice().GetOfficeService(editDetailInfo.GetServiceKindCode(), styleInvoice.GetBasicInfo.GetServiceYmm)
            ' Any style other than 27, 03 or 14 also gets the area unit price, so the three
            ' area-price branches match in effect.
            Dim unitPrice As Integer = Business.ControlMaster.ServiceUnitPriceMaster.GetInstance _
                                                          .GetAreaUnitPrice(editDetailInfo.GetServiceKindCode(), officeService.GetAreaType(), styleInvoice.GetBasicInfo.GetServiceYmm)
            ' The area price is stored on the detail.
            editDetailInfo.SetUnitPrice(unitPrice)
        End If

        '給付率
        Dim benefitRate As String = Me.lbl_CareRate.Text
        ' The label text carries a trailing character after the number, so that character is
        ' removed before conversion; "90%" becomes 90.
        If (Not String.IsNullOrEmpty(Me.lbl_CareRate.Text)) Then
            ' Text that is not numeric once the last character is removed makes CType throw.
            editDetailInfo.SetBenefitRate(CType(benefitRate.Remove(benefitRate.Length - 1), Integer))
        Else
            ' An empty rate label is stored as 0.
            editDetailInfo.SetBenefitRate(0)
        End If

        '利用者負担額
        If Not String.IsNullOrEmpty(Me.lbl_HihokensyaAllotment.Text) Then
            ' The label must hold plain integer text; anything else makes CType throw.
            editDetailInfo.SetUserCost(CType(Me.lbl_HihokensyaAllotment.Text, Integer))
        Else
            ' An empty label is stored as a user cost of 0.
            editDetailInfo.SetUserCost(0)
        End If

    End Sub
#End Region


#Region "TOをフォームへ設定する"
    ''' <summary>
    ''' データセットをフォームへ設定する
    ''' </summary>
    Private Sub SetTOtoSpread(Optional ByVal insertFlag As Boolean = False)

        '【Dim宣言】TO一覧を取得する。
        Dim detailInfoList As IList = styleInvoice.GetDetailInfoList()

        'スプレッドの行数を設定する。
        spr_MeisaiList.RowCount = 0
        ' Setting RowCount to 0 first drops the old rows, so the grid is rebuilt with one row per
        ' detail.
        spr_MeisaiList.RowCount = detailInfoList.Count

        '住所なしの明細を先頭に並べ替える
        Dim detailInfoListTmp As New ArrayList


        ' First pass: collects the lines with no user address, keeping their relative order.
        For i As Integer = 0 To detailInfoList.Count - 1

            ' The list is untyped, so each item is cast to DetailInfo.
            Dim detailInfo As DetailInfo = CType(detailInfoList.Item(i), DetailInfo)
            ' "000000" is the no-address sentinel written by SetToDetailInfo.
            If detailInfo.GetUserAddress() = "000000" Then
                ' These lines go to the front of the new list.
                detailInfoListTmp.Add(detailInfo)
            End If

        Next


        ' Second pass: appends every line that has an address, again in list order, so a stable
        ' two-group order results.
        For i As Integer = 0 To detailInfoList.Count - 1
            ' The same cast as in the first pass.
            Dim detailInfo As DetailInfo = CType(detailInfoList.Item(i), DetailInfo)
            ' The complement of the first test, so each line is added exactly once.
            If detailInfo.GetUserAddress() <> "000000" Then
                ' Address lines follow all the no-address lines.
                detailInfoListTmp.Add(detailInfo)
            End If
        Next

        ' The invoice's list is cleared and refilled in the new order, so list order and grid row
        ' order match.
        styleInvoice.RemoveAllDetailInfo()

        ' Each line is added back in the sorted order.
        For i As Integer = 0 To detailInfoListTmp.Count - 1
            ' The second argument is passed as False on every re-add.
            styleInvoice.AddDetailInfo(CType(detailInfoListTmp.Item(i), DetailInfo), False)
        Next

        'スプレッドに表示している順番にTOのリスト中の順番を揃える
        Me.newSyoguksnList = detailInfoListTmp
        ' The row loop runs over the sorted list, whose count equals the RowCount set above.
        Dim intListSyugksn As Integer = detailInfoListTmp.Count

        '【繰り返し】スプレッドの行数分、繰り返す。
        For i As Integer = 0 To intListSyugksn - 1
            'スタイル作成
            Dim ngroupCellStyle As New DataGridViewCellStyle
            'スプレッドに表示している順番にTOを取得する
            Dim detailInfo As DetailInfo = CType(detailInfoListTmp.Item(i), DetailInfo)
            'TOの中身をスプレッドに設定する。
            'サービスコード
            spr_MeisaiList.Rows(i).Cells(0).Value _
            = detailInfo.GetServiceKindCode() & "-" & detailInfo.GetServiceItemCode
            'サービス名
            spr_MeisaiList.Rows(i).Cells(1).Value = DirectCast(detailInfo.GetCareService(), Business.Master.TO.Service).GetServiceName
            '単位(回数)
            spr_MeisaiList.Rows(i).Cells(2).Value = detailInfo.GetUnitage()
            '回数
            spr_MeisaiList.Rows(i).Cells(3).Value = detailInfo.GetServiceCount()
            '単位数
            spr_MeisaiList.Rows(i).Cells(4).Value = detailInfo.GetServiceUnitage()
            '公費回数
            spr_MeisaiList.Rows(i).Cells(5).Value = detailInfo.GetPublicExpenseCount(1)
            '単位数
            spr_MeisaiList.Rows(i).Cells(6).Value = detailInfo.GetPublicExpenseServiceUnitage(1)
            '公費回数
            spr_MeisaiList.Rows(i).Cells(7).Value = detailInfo.GetPublicExpenseCount(2)
            '単位数
            spr_MeisaiList.Rows(i).Cells(8).Value = detailInfo.GetPublicExpenseServiceUnitage(2)
            '公費回数
            spr_MeisaiList.Rows(i).Cells(9).Value = detailInfo.GetPublicExpenseCount(3)
            '単位数
            spr_MeisaiList.Rows(i).Cells(10).Value = detailInfo.GetPublicExpenseServiceUnitage(3)
            '利用者住所
            If detailInfo.GetUserAddress() = "000000" Then
                ' The sentinel is shown as a blank address cell.
                spr_MeisaiList.Rows(i).Cells(11).Value = ""
            Else
                ' A real address is shown as its stored code.
                spr_MeisaiList.Rows(i).Cells(11).Value = detailInfo.GetUserAddress()
            End If
            '摘要
            spr_MeisaiList.Rows(i).Cells(12).Value = detailInfo.GetRecapitulation
            '非表示項目にTOを設定する
            spr_MeisaiList.Rows(i).Cells(13).Value = detailInfo

            ' Lines flagged by any of the three addition checks stay in the list and in cell 13
            ' but are hidden, and SetRowCount skips hidden rows when counting.
            If detailInfo.IsSyoguKsn OrElse detailInfo.IsTokuteiSyoguKsn OrElse detailInfo.IsBaseupSienKsn Then
                '処遇改善加算等の行は非表示にする

                spr_MeisaiList.Rows(i).Visible = False

            End If
            ' After an insert, the line whose service code equals editServiceCode loses its
            ' highlight and its pink flag; the other lines keep their stored flag.
            If insertFlag Then
                '挿入したときのみ効く処理
                If editServiceCode.Equals(detailInfo.GetServiceCode()) = True Then
                    '編集中だった行は色を消してフラグを設定しなおす
                    ngroupCellStyle.BackColor = Nothing
                    ' A new style with no back color restores the grid's default color for the
                    ' edited row.
                    spr_MeisaiList.Rows(i).DefaultCellStyle = ngroupCellStyle
                    ' Clearing the flag keeps later redraws from turning the row pink again.
                    detailInfo.SetPinkFlag(False)
                ElseIf detailInfo.GetPinkFlag() Then
                    'TOに設定されたフラグが立っていればピンク
                    ngroupCellStyle.BackColor = Color.Pink
                    ' A row whose line carries the pink flag is drawn pink.
                    spr_MeisaiList.Rows(i).DefaultCellStyle = ngroupCellStyle
                    ' The flag is set again unchanged, so the line keeps it through later redraws.
                    detailInfo.SetPinkFlag(True)
                Else
                    '条件に合致しない場合、バックカラーは既定
                    ngroupCellStyle.BackColor = Nothing
                    ' Rows without the flag get the default back color.
                    spr_MeisaiList.Rows(i).DefaultCellStyle = ngroupCellStyle
                    ' The flag stays False for these rows.
                    detailInfo.SetPinkFlag(False)
                End If

            Else
                ' Without an insert, the color comes only from the line's stored pink flag.
                If detailInfo.GetPinkFlag() Then
                    ' Pink marks a line whose stored flag is set.
                    ngroupCellStyle.BackColor = Color.Pink
                    ' The style is applied to every cell of the row.
                    spr_MeisaiList.Rows(i).DefaultCellStyle = ngroupCellStyle
                    ' The flag is kept as it was.
                    detailInfo.SetPinkFlag(True)
                Else
                    '条件に合致しない場合、バックカラーは既定
                    ngroupCellStyle.BackColor = Nothing
                    ' Rows without the flag get the default back color.
                    spr_MeisaiList.Rows(i).DefaultCellStyle = ngroupCellStyle
                    ' The flag stays False for these rows.
                    detailInfo.SetPinkFlag(False)
                End If
            End If

            ' Each line is passed back to styleInvoice after its flag has been settled.
            styleInvoice.UpdateSpreadDetailInfo(detailInfo)
        Next
    End Sub
#End Region

#Region "削除ボタン押下処理"
    ''' <summary>
    ''' 削除ボタンイベント
    ''' </summary>
    Private Sub btn_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Delete.Click
        ' With no selected row, SelectedRows(0) throws and the generic handler below shows the
        ' error.
        Try
            '対象明細のTOを取得する
            Dim detailInfo As DetailInfo = CType(spr_MeisaiList.Rows(spr_MeisaiList.SelectedRows(0).Index).Cells(13).Value, DetailInfo)
            '削除
            styleInvoice.RemoveDetailInfo(detailInfo)

            '画面に表示
            SetTOtoSpread()

            '件数設定処理
            Call SetRowCount()

            'サービスコード入力項目の背景色を白にする。
            Me.imsk_ServiceCode.BackColor = Color.White

            '基本摘要行の入力制御
            Call SetGrp_KihonTekiyoDisplayMode()

            'サービスコードへフォーカスがセットされるようにする
            Me.imsk_ServiceCode.Focus()
            'DPCコードラベル
            If Me.imsk_DpcCode.Enabled = True Then
                ' A lime, bold label marks that the DPC code input is enabled.
                lbl_DpcCode.BackColor = Color.Lime
                ' A new Font object is created on each delete.
                lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75!, FontStyle.Bold)
            Else
                ' With DPC input disabled, the label gets the RGB 192,255,255 background and a
                ' regular font.
                lbl_DpcCode.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
                ' The font is the same face and size as above, without bold.
                lbl_DpcCode.Font = New Font("ＭＳ ゴシック", 9.75!)
            End If

        Catch ex As InvalidDataException
            ' Shows the message for the exception's code.
            MessageBoxViewer.ShowDialog(ex.GetCode)
            ' The exception may carry the control that caused it; when it does, focus moves there.
            If Not (ex.GetControl Is Nothing) Then
                ' Moves focus to the control named by the exception.
                ex.GetControl.Focus()
            End If
        Catch ex As Exception
            ' Any other failure, including an empty selection, is shown as an error dialog.
            MessageBoxViewer.ShowErrorDialog(ex)
        End Try
    End Sub
#End Region

#Region "件数設定処理"
    ''' <summary>
    ''' 件数を設定する
    ''' </summary>
    Private Sub SetRowCount()
        ' Counts visible rows only, so the hidden addition rows from SetTOtoSpread are not
        ' included.
        Dim currentRowCount As Integer = 0

        ' Walks every grid row, hidden or not.
        For index As Integer = 0 To Me.spr_MeisaiList.RowCount - 1

            ' Hidden rows are skipped, so every visible row is counted wherever it is placed.
            If Me.spr_MeisaiList.Rows(index).Visible = False Then
                ' Hidden rows add nothing to the count.
                Continue For
            Else
                ' Each visible row adds one.
                currentRowCount += 1
            End If

        Next
        ' The Up button needs at least one visible row to load.
        If currentRowCount = 0 Then
            ' No visible rows, so Up is disabled.
            btn_Up.Enabled = False

        Else
            ' At least one visible row, so Up is enabled.
            btn_Up.Enabled = True

        End If

        ' "##0" shows a zero count as "0", so an empty list reads "0 件".
        lbl_Number.Text = currentRowCount.ToString("##0") & " 件"

        ' The Delete button follows the same rule as Up.
        If currentRowCount = 0 Then
            ' No visible rows, so Delete is disabled.
            btn_Delete.Enabled = False
        Else
            ' At least one visible row, so Delete is enabled.
            btn_Delete.Enabled = True
        End If
    End Sub
#End Region

#Region "上へボタン押下処理"
    ''' <summary>
    ''' 上へボタン押下処理
    ''' </summary>
    Private Sub btn_Up_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btn_Up.Click

        ' The public count and public unitage change handlers are detached while the selected line
        ' is loaded, so filling the fields does not fire them.
        RemoveHandler Me.inm_PublicExpenseCount1.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
        RemoveHandler Me.inm_PublicExpenseCount2.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
        RemoveHandler Me.inm_PublicExpenseCount3.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged

        ' The same applies to the three public unitage fields.
        RemoveHandler Me.inm_PublicExpenseServiceUnitage1.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
        RemoveHandler Me.inm_PublicExpenseServiceUnitage2.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
        RemoveHandler Me.inm_PublicExpenseServiceUnitage3.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged

        '選択した明細のデータを入力エリアに設定
        SetMesaiSpreadToInputArea()

        ' Focus goes to the unit field after loading.
        Me.inm_UnitAge.Focus()

        ' Stores the six-character code without the separator ("11-1234" gives "111234");
        ' SetTOtoSpread compares this with GetServiceCode when insertFlag is True.
        editServiceCode = imsk_ServiceCode.Text.Substring(0, 2) & imsk_ServiceCode.Text.Substring(3, 4)


        ' SetLabel runs before the handlers are reattached.
        SetLabel()

        ' The handlers are reattached in the same sets that were removed, so each field ends with
        ' one subscription.
        AddHandler Me.inm_PublicExpenseCount1.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
        AddHandler Me.inm_PublicExpenseCount2.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged
        AddHandler Me.inm_PublicExpenseCount3.TextChanged, AddressOf inm_PublicExpenseCount_TextChanged

        ' The unitage handlers are restored the same way.
        AddHandler Me.inm_PublicExpenseServiceUnitage1.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
        AddHandler Me.inm_PublicExpenseServiceUnitage2.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged
        AddHandler Me.inm_PublicExpenseServiceUnitage3.TextChanged, AddressOf inm_PublicExpenseServiceUnitage_TextChanged

    End Sub
#End Region

#Region "明細一覧 セルダブルクリック時処理"
    ''' <summary>
    ''' 明細一覧 セルダブルクリック時処理 
    ''' （明細データを入力エリアへ設定）
    ''' </summary>
    Private Sub spr_MeisaiList_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles spr_MeisaiList.CellDoubleClick
        'セル番号が有効な場合、処理を行う。

        If e.RowIndex <> -1 Then
            ' SetMesaiSpreadToInputArea reads SelectedRows(0), so the clicked row is selected
            ' first; RowIndex -1 is the header and is ignored.
            Me.spr_MeisaiList.Rows(e.RowIndex).Cells(0).Selected = True

            '参照モードの場合、ダブルクリック後の処理を行わない。
            If currentMode <> PageMode.Reference Then
                ' In reference mode the row is selected but nothing is loaded.
                SetMesaiSpreadToInputArea()
                ' The same six-character code as in the Up handler.
                editServiceCode = imsk_ServiceCode.Text.Substring(0, 2) & imsk_ServiceCode.Text.Substring(3, 4)
            End If

        End If
    End Sub

#End Region

#Region "明細データを入力エリアへ設定"
    ''' <summary>
    ''' 明細データを入力エリアへ設定する
    ''' </summary>
    Private Sub SetMesaiSpreadToInputArea()

        ' The checkbox handler is detached while the address controls are set, and every exit path
        ' below reattaches it.
        RemoveHandler chk_Jyushothi.CheckedChanged, AddressOf chk_Jyushothi_CheckedChanged

        '明細一覧が空の場合処理を終了する
        If spr_MeisaiList.RowCount = 0 Then
            ' With an empty grid, the handler is reattached before leaving.
            AddHandler chk_Jyushothi.CheckedChanged, AddressOf chk_Jyushothi_CheckedChanged
            ' Nothing is loaded when the grid is empty.
            Exit Sub
        End If

        '編集を行ってもよいか確認
        If IsEditOk() = False Then
            ' IsEditOk returning False also reattaches the handler before leaving.
            AddHandler chk_Jyushothi.CheckedChanged, AddressOf chk_Jyushothi_CheckedChanged
            ' The entry area is left unchanged.
            Exit Sub
        End If

        '【Dim宣言】対象明細のTOを取得する
        editDetailInfo = CType(spr_MeisaiList.Rows(spr_MeisaiList.SelectedRows(0).Index).Cells(13).Value, DetailInfo)

        'コンボボックスの住所を設定

        If Not editDetailInfo.GetUserAddress() = String.Empty Then
            '住所が空でない時

            If Not editDetailInfo.GetUserAddress = "000000" Then
                '住所が000000でない時
                Me.cmb_ShisetsuInsurance.SelectedIndex = GetShisetsuInsuranceIndex(Me.cmb_ShisetsuInsurance, editDetailInfo.GetUserAddress())
                ' A real address selects its combo entry and checks the address box.
                Me.chk_Jyushothi.Checked = True
                ' The combo is enabled here, then disabled further down.
                Me.cmb_ShisetsuInsurance.Enabled = True
            Else
                ' The "000000" sentinel clears the selection.
                Me.cmb_ShisetsuInsurance.SelectedIndex = -1
                ' The address box is unchecked.
                Me.chk_Jyushothi.Checked = False
                ' The combo is disabled.
                Me.cmb_ShisetsuInsurance.Enabled = False
            End If

        Else
            ' An empty address is handled the same as the sentinel.
            Me.cmb_ShisetsuInsurance.SelectedIndex = -1
            ' The address box is unchecked.
            Me.chk_Jyushothi.Checked = False
            ' The combo is disabled.
            Me.cmb_ShisetsuInsurance.Enabled = False
        End If

        '入力エリアコントロール制御
        SetInputArea(DirectCast(spr_MeisaiList.Rows(spr_MeisaiList.SelectedRows(0).Index).Cells(13).Value, DetailInfo).GetCareService())
        ' Fills the entry controls from the DetailInfo in hidden cell 13; this runs after
        ' SetInputArea.
        SetTOToForm(DirectCast(spr_MeisaiList.Rows(spr_MeisaiList.SelectedRows(0).Index).Cells(13).Value, DetailInfo))
        ' SetLimitCount gets the same care service as SetInputArea.
        SetLimitCount(DirectCast(spr_MeisaiList.Rows(spr_MeisaiList.SelectedRows(0).Index).Cells(13).Value, DetailInfo).GetCareService())
        ' The edit flag is set with the selected row's index.
        Me.SetEditFlg(spr_MeisaiList.SelectedRows(0).Index)


        ' While a line is loaded, Delete is disabled and the Decision button clears the service
        ' code instead.
        btn_Delete.Enabled = False
        ' The button caption changes to "Clear service code".
        btn_Decision.Text = "ｻｰﾋﾞｽｺｰﾄﾞをｸﾘｱ"
        ' The service code field is disabled and given the RGB 192,255,192 background.
        imsk_ServiceCode.Enabled = False
        ' The color is applied after the field is disabled.
        imsk_ServiceCode.BackColor = Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))

        ' Down is enabled while a line is loaded.
        Me.btn_Down.Enabled = True
        ' Disabled after the address was set above, so the loaded line's address cannot be changed
        ' here.
        cmb_ShisetsuInsurance.Enabled = False
        '基本摘要パネルのコントロール制御を行う
        Call SetComboBoxBackColor(Color.White, cmb_ShisetsuInsurance)

        ' An empty combo has its selection reset explicitly.
        If Me.cmb_ShisetsuInsurance.Items.Count = 0 Then
            ' The selection is set to -1.
            Me.cmb_ShisetsuInsurance.SelectedIndex = -1
        End If

        ' The address checkbox and the search button are locked for the same reason.
        Me.chk_Jyushothi.Enabled = False
        ' The search button is disabled.
        Me.btn_RetrievalButton.Enabled = False

        ' The handler is reattached only after all address controls are set.
        AddHandler chk_Jyushothi.CheckedChanged, AddressOf chk_Jyushothi_CheckedChanged

        ' Label colors are refreshed last, after every control state above has been set.
        SetLabelColor()

    End Sub

#End Region

End Class
End Namespace
