' Fills the 特定処遇 addition unit fields of the facility totals screen for row i, and supplies the
' master lookups and office checks behind them. SetTktSyoguksnTani first clears twelve unit text
' boxes: insurance and public expenses 1 to 3, each for months 1 to 3. Only when
' IsOfficeTktSyoguksn holds for the code selected in icmb_Code does it fill them again, from
' tktDetailInfoList. A month is filled only if its combo has a selection other than 加算なし.
' GetTktSyoguksnSubName and GetTktSyoguksnService return fresh ArrayList copies of master data
' keyed by the basic info's service year-month, and IsOfficeBaseUpksn repeats the office check for
' the base-up flag.
Imports Business.Invoice
Imports Business.Invoice.TO

Namespace UI.Invoice
Partial Public Class SyukeiShisetsuControl
    Inherits System.Windows.Forms.UserControl
    Implements IInvoiceDataOperation

#Region " 変数定義 "

#End Region

#Region " Private関数 "

    ''' <summary>
    ''' POINT:特定処遇改善保険/公費対象サービスの場合、初期値を設定する
    ''' </summary>
    ''' <param name="i"></param>
    ''' <remarks></remarks>
    Private Sub SetTktSyoguksnTani(ByVal i As Integer)
        '// 開始
        ' ComboBox（月1,2,3）の選択インデックス取得
        Dim comboM1 As Integer = icmb_TktKasan_m1.SelectedIndex                     ' 特定処遇 (月1)
        ' Each index is -1 when its combo has nothing selected. That, like the text 加算なし, leaves
        ' that month's fields blank in every branch below.
        Dim comboM2 As Integer = icmb_TktKasan_m2.SelectedIndex                     ' 特定処遇 (月2)
        Dim comboM3 As Integer = icmb_TktKasan_m3.SelectedIndex                     ' 特定処遇 (月3)
        ' 特定処遇改善加算単位数(月1,2,3)
        inm_Hoken_TktKasanTani_m1.Text = ""                                         ' 保険 (月1)
        ' All twelve fields are blanked before any check. A field the branches below never reach
        ' therefore ends up empty rather than keeping a value from an earlier row. This covers a
        ' non-特定処遇 office, an unselected month and a public expense that fails its check.
        inm_Hoken_TktKasanTani_m2.Text = ""                                         ' 保険 (月2)
        inm_Hoken_TktKasanTani_m3.Text = ""                                         ' 保険 (月3)
        inm_Kouhi1_TktKasanTani_m1.Text = ""                                        ' 公費１ (月1)
        inm_Kouhi1_TktKasanTani_m2.Text = ""                                        ' 公費１ (月2)
        inm_Kouhi1_TktKasanTani_m3.Text = ""                                        ' 公費１ (月3)
        inm_Kouhi2_TktKasanTani_m1.Text = ""                                        ' 公費２ (月1)
        inm_Kouhi2_TktKasanTani_m2.Text = ""                                        ' 公費２ (月2)
        inm_Kouhi2_TktKasanTani_m3.Text = ""                                        ' 公費２ (月3)
        inm_Kouhi3_TktKasanTani_m1.Text = ""                                        ' 公費３ (月1)
        inm_Kouhi3_TktKasanTani_m2.Text = ""                                        ' 公費３ (月2)
        inm_Kouhi3_TktKasanTani_m3.Text = ""                                        ' 公費３ (月3)

        ' The office check reads the row selected in icmb_Code rather than index i, so it needs a
        ' selection there. If it is False, the method ends with every field blank.
        Dim IsOfficeTktSyoguksn As Boolean = Me.IsOfficeTktSyoguksn()               ' 特定処遇事業所の判定
        If IsOfficeTktSyoguksn Then                                                 ' 特定処遇事業所の場合
            ' TradingVolumeForSyoguksn runs only while the initialize flag for row i is set and
            ' the page is not in reference mode. It is called before any detail entry below is
            ' read. Both operands of And are evaluated either way.
            If CBool(flgScreenInitialize.Item(i)) And currentMode <> PageMode.Reference Then                   ' 初期画面表示の場合
                ' 特定処遇適用 の場合のみ
                ' 特定処遇月額累計値 取得、設定
                Me.TradingVolumeForSyoguksn()
            End If
            ' totalInfoList, detailInfoList and tktDetailInfoList are all indexed by the same row
            ' i.
            Dim curTotalInfo As TotalInfo = totalInfoList.Item(i)
            ' 明細情報取得
            Dim dtlInfoUnitNum As DetailInfo = detailInfoList(1).Item(i)
            Dim dtlInfoHokenAmt As DetailInfo = detailInfoList(2).Item(i)
            Dim dtlInfoKohiParFutan As DetailInfo = detailInfoList(3).Item(i)

            Dim dtlInfoUnitNumTKTSK As DetailInfo = tktDetailInfoList(1).Item(i)
            Dim dtlInfoHokenAmtTKTSK As DetailInfo = tktDetailInfoList(2).Item(i)
            Dim dtlInfoKohiParFutanTKTSK As DetailInfo = tktDetailInfoList(3).Item(i)

            ' Items 0 to 2 are read without a count check, so the list must hold at least three
            ' entries, standing for public expenses 1 to 3. DirectCast throws InvalidCastException
            ' for an item that is not a PublicExpenseService.
            Dim publicExpenseServiceList As IList = StyleInvoice.GetUsePublicExpenseServiceList(curTotalInfo.GetServiceKindCode())
            Dim kohi1PubExpSrvice As Business.Master.TO.PublicExpenseService
            Dim kohi2PubExpSrvice As Business.Master.TO.PublicExpenseService
            Dim kohi3PubExpSrvice As Business.Master.TO.PublicExpenseService
            kohi1PubExpSrvice = DirectCast(publicExpenseServiceList.Item(0), Business.Master.TO.PublicExpenseService)
            kohi2PubExpSrvice = DirectCast(publicExpenseServiceList.Item(1), Business.Master.TO.PublicExpenseService)
            kohi3PubExpSrvice = DirectCast(publicExpenseServiceList.Item(2), Business.Master.TO.PublicExpenseService)

            '特定処遇(月１)
            If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                ' A month with a real selection gets "0" first. If its detail entries are missing
                ' below, the field still shows zero instead of blank.
                inm_Hoken_TktKasanTani_m1.Text = "0"
            End If
            '特定処遇(月2)
            If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                inm_Hoken_TktKasanTani_m2.Text = "0"
            End If
            '特定処遇(月3)
            If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                inm_Hoken_TktKasanTani_m3.Text = "0"
            End If
            '特定処遇(月１)

            'POINT:特定処遇改善加算明細が存在しない場合(SetPKTKasaMeisai未実行)null pointer例外になるため条件追加 20240509
            If Not IsNothing(dtlInfoUnitNum) AndAlso Not IsNothing(dtlInfoUnitNumTKTSK) Then
                ' The "0" is overwritten only when both the regular and the 特定処遇 detail entries
                ' for month 1 exist. Otherwise the zero stays.
                If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                    ' Example: the month 1 combo on an addition other than 加算なし and a 特定処遇 detail
                    ' with 120 units gives "120". With combo index -1 the field stays blank.
                    inm_Hoken_TktKasanTani_m1.Text = dtlInfoUnitNumTKTSK.GetServiceUnitage().ToString()
                End If
            End If
            '特定処遇(月2)
            If Not IsNothing(dtlInfoHokenAmt) AndAlso Not IsNothing(dtlInfoHokenAmtTKTSK) Then
                If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                    ' Month 2 reads tktDetailInfoList(2), gated on detailInfoList(2) as well,
                    ' following the same month-to-list pairing.
                    inm_Hoken_TktKasanTani_m2.Text = dtlInfoHokenAmtTKTSK.GetServiceUnitage().ToString()
                End If
            End If
            '特定処遇(月3)
            If Not IsNothing(dtlInfoKohiParFutan) AndAlso Not IsNothing(dtlInfoKohiParFutanTKTSK) Then
                If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                    ' Month 3 reads tktDetailInfoList(3), gated on detailInfoList(3).
                    inm_Hoken_TktKasanTani_m3.Text = dtlInfoKohiParFutanTKTSK.GetServiceUnitage().ToString()
                End If
            End If
            '公費対象サービスで保険外請求でない場合
            '（基本情報の［公費請求］都道府県の公費にチェックなし、かつ公費１が公費対象サービスの場合）
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(1)) AndAlso kohi1PubExpSrvice.IsDetails() Then
                '特定処遇(月１)
                If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                    ' As for insurance, a selected month starts at "0" so that a missing detail
                    ' still shows zero.
                    inm_Kouhi1_TktKasanTani_m1.Text = "0"
                End If
                '特定処遇(月2)
                If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                    inm_Kouhi1_TktKasanTani_m2.Text = "0"
                End If
                '特定処遇(月3)
                If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                    inm_Kouhi1_TktKasanTani_m3.Text = "0"
                End If

                '特定処遇(月１)

                'POINT:特定処遇改善加算明細が存在しない場合(SetPKTKasaMeisai未実行)null pointer例外になるため条件追加 20240509
                If Not IsNothing(dtlInfoUnitNum) AndAlso Not IsNothing(dtlInfoUnitNumTKTSK) Then
                    If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                        ' Reads the public expense 1 unit count of the 特定処遇 detail, using the same
                        ' month-to-list pairing and the same dual presence check as the insurance
                        ' fields.
                        inm_Kouhi1_TktKasanTani_m1.Text = dtlInfoUnitNumTKTSK.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                End If

                '特定処遇(月2)
                If Not IsNothing(dtlInfoHokenAmt) AndAlso Not IsNothing(dtlInfoHokenAmtTKTSK) Then
                    If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                        inm_Kouhi1_TktKasanTani_m2.Text = dtlInfoHokenAmtTKTSK.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                End If
                '特定処遇(月3)
                If Not IsNothing(dtlInfoKohiParFutan) AndAlso Not IsNothing(dtlInfoKohiParFutanTKTSK) Then
                    If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                        inm_Kouhi1_TktKasanTani_m3.Text = dtlInfoKohiParFutanTKTSK.GetPublicExpenseServiceUnitage(1).ToString()
                    End If
                End If
            End If
            ' Same rule for public expense 2, using item 1 of publicExpenseServiceList, basic
            ' public expense 2 and GetPublicExpenseServiceUnitage(2).
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(2)) AndAlso kohi2PubExpSrvice.IsDetails() Then
                '特定処遇(月１)
                If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                    inm_Kouhi2_TktKasanTani_m1.Text = "0"
                End If
                '特定処遇(月2)
                If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                    inm_Kouhi2_TktKasanTani_m2.Text = "0"
                End If
                '特定処遇(月3)
                If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                    inm_Kouhi2_TktKasanTani_m3.Text = "0"
                End If

                '特定処遇(月１)
                'POINT:特定処遇改善加算明細が存在しない場合(SetPKTKasaMeisai未実行)null pointer例外になるため条件追加 20240509
                If Not IsNothing(dtlInfoUnitNum) AndAlso Not IsNothing(dtlInfoUnitNumTKTSK) Then
                    If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                        ' Index 2 selects the public expense 2 unit count from the 特定処遇 detail for
                        ' month 1.
                        inm_Kouhi2_TktKasanTani_m1.Text = dtlInfoUnitNumTKTSK.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                End If
                '特定処遇(月2)
                If Not IsNothing(dtlInfoHokenAmt) AndAlso Not IsNothing(dtlInfoHokenAmtTKTSK) Then
                    If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                        inm_Kouhi2_TktKasanTani_m2.Text = dtlInfoHokenAmtTKTSK.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                End If
                '特定処遇(月3)
                If Not IsNothing(dtlInfoKohiParFutan) AndAlso Not IsNothing(dtlInfoKohiParFutanTKTSK) Then
                    If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                        inm_Kouhi2_TktKasanTani_m3.Text = dtlInfoKohiParFutanTKTSK.GetPublicExpenseServiceUnitage(2).ToString()
                    End If
                End If
            End If
            ' Same rule for public expense 3, using item 2 of publicExpenseServiceList, basic
            ' public expense 3 and GetPublicExpenseServiceUnitage(3).
            If Not IsNothing(StyleInvoice.GetBasicInfo.GetBasicPublicExpense(3)) AndAlso kohi3PubExpSrvice.IsDetails() Then
                '特定処遇(月１)
                If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                    inm_Kouhi3_TktKasanTani_m1.Text = "0"
                End If
                '特定処遇(月2)
                If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                    inm_Kouhi3_TktKasanTani_m2.Text = "0"
                End If
                '特定処遇(月3)
                If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                    inm_Kouhi3_TktKasanTani_m3.Text = "0"
                End If

                '特定処遇(月１)
                'POINT:特定処遇改善加算明細が存在しない場合(SetPKTKasaMeisai未実行)null pointer例外になるため条件追加 20240509
                If Not IsNothing(dtlInfoUnitNum) AndAlso Not IsNothing(dtlInfoUnitNumTKTSK) Then
                    If comboM1 >= 0 AndAlso (icmb_TktKasan_m1.Text).Equals("加算なし") = False Then
                        ' Index 3 selects the public expense 3 unit count from the 特定処遇 detail for
                        ' month 1.
                        inm_Kouhi3_TktKasanTani_m1.Text = dtlInfoUnitNumTKTSK.GetPublicExpenseServiceUnitage(3).ToString()
                    End If
                End If
                '特定処遇(月2)
                If Not IsNothing(dtlInfoHokenAmt) AndAlso Not IsNothing(dtlInfoHokenAmtTKTSK) Then
                    If comboM2 >= 0 AndAlso (icmb_TktKasan_m2.Text).Equals("加算なし") = False Then
                        inm_Kouhi3_TktKasanTani_m2.Text = dtlInfoHokenAmtTKTSK.GetPublicExpenseServiceUnitage(3).ToString()
                    End If
                End If
                '特定処遇(月3)
                If Not IsNothing(dtlInfoKohiParFutan) AndAlso Not IsNothing(dtlInfoKohiParFutanTKTSK) Then
                    If comboM3 >= 0 AndAlso (icmb_TktKasan_m3.Text).Equals("加算なし") = False Then
                        inm_Kouhi3_TktKasanTani_m3.Text = dtlInfoKohiParFutanTKTSK.GetPublicExpenseServiceUnitage(3).ToString()
                    End If
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' POINT:特定処遇改善コードのリストを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">種類コード</param>
    ''' <returns>サービス提供年月をもとに取得した特定処遇改善コードのリスト</returns>
    ''' <remarks></remarks>
    Private Function GetTktSyoguksnSubName(ByVal serviceKindCode As String) As IList
        ' 特定処遇保険/公費サービスマスタ取得
        Dim ret As IList = Nothing                                              '戻り値
        ' The master lookup below is keyed by the service year-month from the basic info.
        Dim retWork As ArrayList = Nothing

        '特定処遇サービスマスタから取得
        Dim servicesymm As String = StyleInvoice.GetBasicInfo().GetServiceYmm()
        ret = Business.ControlMaster.CodeNameMaster.GetInstance().GetTokuteiSyogukaizenCode(servicesymm)

        ' A missing master result becomes an empty ArrayList, so callers never receive Nothing.
        If IsNothing(ret) Then
            retWork = New ArrayList
        Else
            ' The master result is cast to ArrayList, which throws for any other IList type. It is
            ' then shallow-cloned, so callers can add or remove items without changing the list
            ' held by CodeNameMaster, although the element objects are still shared.
            retWork = DirectCast(CType(ret, ArrayList).Clone(), ArrayList)
        End If

        Return retWork
    End Function

    ''' <summary>
    ''' POINT:キー値をもとに特定処遇サービスマスタから特定処遇サービスリストを取得する
    ''' </summary>
    ''' <param name="serviceKindCode">種類コード</param>
    ''' <param name="facilityType">施設種別</param>
    ''' <returns>キー値をもとに特定処遇サービスマスタから特定処遇サービスリストを取得する</returns>
    ''' <remarks></remarks>
    Private Function GetTktSyoguksnService(serviceKindCode As String, facilityType As String) As IList
        Dim serviceManager As Business.Master.ServiceMaster = Business.Master.ServiceMaster.GetInstance()
        Dim servicesymm As String = StyleInvoice.GetBasicInfo().GetServiceYmm()

        Dim ret As IList = Nothing                                              '戻り値
        Dim cs As Business.Master.TO.CareService = Nothing
        Dim returnList As New ArrayList

        ' When facility-type 特定処遇 details exist, the master lookup is also narrowed by
        ' facilityType. Otherwise facilityType is not passed and only year-month and kind code
        ' select the services.
        If StyleInvoice.ExistsFacilityTypeTktSyoguksnDetail() Then
            ret = serviceManager.GetCareServiceMasterForTokuteiSyoguksn(servicesymm, serviceKindCode, facilityType)
        Else
            ret = serviceManager.GetCareServiceMasterForTokuteiSyoguksn(servicesymm, serviceKindCode)
        End If

        ' Items are copied one by one into a new ArrayList, each cast by DirectCast. An element
        ' that is not a CareService throws InvalidCastException, and the returned list is separate
        ' from the one the master returned.
        For i As Integer = 0 To ret.Count - 1
            cs = DirectCast(ret(i), Business.Master.TO.CareService)
            returnList.Add(cs)
        Next

        Return returnList
    End Function

    ''' <summary>
    ''' POINT:当月が特定処遇改善事業所であるか判定する
    ''' </summary>
    ''' <returns>特定処遇改善事業所の場合True</returns>
    ''' <remarks></remarks>
    Private Function IsOfficeTktSyoguksn() As Boolean
        ' Needs a selection in icmb_Code. The office service is found by that row's kind code and
        ' the basic info's service year-month, and its 特定処遇 flag is returned.
        Dim curBasicInfo As [TO].BasicInfo = StyleInvoice.GetBasicInfo()
        Dim selTotalInfo As TotalInfo = DirectCast(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        Return curBasicInfo.GetOffice().GetOfficeService(selTotalInfo.GetServiceKindCode(), curBasicInfo.GetServiceYmm()).IsTokuteiSyogukaizen()
    End Function

    Private Function IsOfficeBaseUpksn() As Boolean
        ' Same lookup as IsOfficeTktSyoguksn, including the need for a selection in icmb_Code, but
        ' returns the office service's base-up flag.
        Dim curBasicInfo As [TO].BasicInfo = StyleInvoice.GetBasicInfo()
        Dim selTotalInfo As TotalInfo = DirectCast(totalInfoList(icmb_Code.SelectedIndex), TotalInfo)
        Return curBasicInfo.GetOffice().GetOfficeService(selTotalInfo.GetServiceKindCode(), curBasicInfo.GetServiceYmm()).IsBaseupSienkaizen()
    End Function
#End Region

End Class
End Namespace
